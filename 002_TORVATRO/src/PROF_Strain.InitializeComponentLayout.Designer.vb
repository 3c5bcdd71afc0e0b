Partial Class PROF_Strain
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title1 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PROF_Strain))
        Me.lbl_min = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SaveAsImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToClipboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddToReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.CB_drawmode = New System.Windows.Forms.ComboBox()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyToClipboardToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Lbl_hkl_section = New System.Windows.Forms.Label()
        Me.Lbl_PROF_Options = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.NUD_alpha_inf = New System.Windows.Forms.NumericUpDown()
        Me.CB_nbpt = New System.Windows.Forms.CheckBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Lbl_Regression_a = New System.Windows.Forms.Label()
        Me.Lbl_Stress = New System.Windows.Forms.Label()
        Me.Panel_PROF_Strain_Options = New System.Windows.Forms.Panel()
        Me.NUD_PROF_Theta0_2 = New System.Windows.Forms.NumericUpDown()
        Me.Nud_Isotrop_E_2 = New System.Windows.Forms.NumericUpDown()
        Me.Nud_Isotrop_Nu_2 = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_Select_Phase = New System.Windows.Forms.Label()
        Me.Panel_Select_Phase = New System.Windows.Forms.Panel()
        Me.RB_Phase_2 = New System.Windows.Forms.RadioButton()
        Me.RB_Phase_1 = New System.Windows.Forms.RadioButton()
        Me.Lbl_Distance_init = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Nud_Distance_Detec_Sample = New System.Windows.Forms.NumericUpDown()
        Me.CB_Spiral_Correction = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Nud_Incidence_angle = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Nud_Isotrop_Nu_1 = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NUD_PROF_Theta0_1 = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Nud_Isotrop_E_1 = New System.Windows.Forms.NumericUpDown()
        Me.Nud_alpha_sup = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RB_Theta_0_enter = New System.Windows.Forms.RadioButton()
        Me.RB_Theta_0_Mean = New System.Windows.Forms.RadioButton()
        Me.CB_charttype = New System.Windows.Forms.ComboBox()
        Me.Label274 = New System.Windows.Forms.Label()
        Me.lbl_Max = New System.Windows.Forms.Label()
        Me.Panel_PROF_Strain_Plot_Ligne = New System.Windows.Forms.Panel()
        Me.Lbl_PROF_Plot_Ligne = New System.Windows.Forms.Label()
        Me.Btn_color_line = New System.Windows.Forms.Button()
        Me.Label278 = New System.Windows.Forms.Label()
        Me.Label277 = New System.Windows.Forms.Label()
        Me.NUD_linewidth = New System.Windows.Forms.NumericUpDown()
        Me.CB_markertype = New System.Windows.Forms.ComboBox()
        Me.Label276 = New System.Windows.Forms.Label()
        Me.NUD_markersize = New System.Windows.Forms.NumericUpDown()
        Me.Label275 = New System.Windows.Forms.Label()
        Me.Btn_color_Points = New System.Windows.Forms.Button()
        Me.Label279 = New System.Windows.Forms.Label()
        Me.ColorDialogLine = New System.Windows.Forms.ColorDialog()
        Me.ColorDialogPoints = New System.Windows.Forms.ColorDialog()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel_PROF_Strain_Results = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Lbl_Regression_R = New System.Windows.Forms.Label()
        Me.Lbl_Regression_b = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Pic_Box_PROF_Detecteur = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStrip3 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Lbl_Local_Val = New System.Windows.Forms.Label()
        Me.SaveFileDialog_Prof = New System.Windows.Forms.OpenFileDialog()
        Me.Lbl_Lambda_used = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip2.SuspendLayout()
        CType(Me.NUD_alpha_inf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_PROF_Strain_Options.SuspendLayout()
        CType(Me.NUD_PROF_Theta0_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nud_Isotrop_E_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nud_Isotrop_Nu_2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Select_Phase.SuspendLayout()
        CType(Me.Nud_Distance_Detec_Sample, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nud_Incidence_angle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nud_Isotrop_Nu_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_PROF_Theta0_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nud_Isotrop_E_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nud_alpha_sup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_PROF_Strain_Plot_Ligne.SuspendLayout()
        CType(Me.NUD_linewidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_markersize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.Panel_PROF_Strain_Results.SuspendLayout()
        CType(Me.Pic_Box_PROF_Detecteur, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip3.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_min
        '
        Me.lbl_min.AutoSize = True
        Me.lbl_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_min.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_min.Location = New System.Drawing.Point(15, 164)
        Me.lbl_min.Name = "lbl_min"
        Me.lbl_min.Size = New System.Drawing.Size(143, 16)
        Me.lbl_min.TabIndex = 443
        Me.lbl_min.Text = "Minimum Value: 245"
        Me.lbl_min.Visible = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveAsImageToolStripMenuItem, Me.CopyToClipboardToolStripMenuItem, Me.AddToReportToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(184, 70)
        '
        'SaveAsImageToolStripMenuItem
        '
        Me.SaveAsImageToolStripMenuItem.Name = "SaveAsImageToolStripMenuItem"
        Me.SaveAsImageToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.SaveAsImageToolStripMenuItem.Text = "Save Graph as Image"
        '
        'CopyToClipboardToolStripMenuItem
        '
        Me.CopyToClipboardToolStripMenuItem.Name = "CopyToClipboardToolStripMenuItem"
        Me.CopyToClipboardToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.CopyToClipboardToolStripMenuItem.Text = "Copy to Clipboard"
        '
        'AddToReportToolStripMenuItem
        '
        Me.AddToReportToolStripMenuItem.Name = "AddToReportToolStripMenuItem"
        Me.AddToReportToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.AddToReportToolStripMenuItem.Text = "Add to Report"
        '
        'Chart1
        '
        Me.Chart1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        ChartArea1.AxisX.IsLabelAutoFit = False
        ChartArea1.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea1.AxisX.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX2.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX2.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX2.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX2.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX2.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX2.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX2.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.IsLabelAutoFit = False
        ChartArea1.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea1.AxisY.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        ChartArea1.AxisY.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        ChartArea1.CursorX.Interval = 0.001R
        ChartArea1.CursorX.IsUserSelectionEnabled = True
        ChartArea1.CursorY.Interval = 0.001R
        ChartArea1.CursorY.IsUserSelectionEnabled = True
        ChartArea1.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Me.Chart1.ContextMenuStrip = Me.ContextMenuStrip1
        Legend1.Name = "Legend1"
        Legend1.TitleBackColor = System.Drawing.Color.Transparent
        Legend1.TitleForeColor = System.Drawing.Color.GhostWhite
        Me.Chart1.Legends.Add(Legend1)
        Me.Chart1.Location = New System.Drawing.Point(304, 8)
        Me.Chart1.Name = "Chart1"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Size = New System.Drawing.Size(869, 600)
        Me.Chart1.TabIndex = 447
        Me.Chart1.Text = "Chart2"
        Title1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title1.ForeColor = System.Drawing.Color.GhostWhite
        Title1.Name = "Title1"
        Me.Chart1.Titles.Add(Title1)
        Me.Chart1.Visible = False
        '
        'CB_drawmode
        '
        Me.CB_drawmode.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_drawmode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_drawmode.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_drawmode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_drawmode.FormattingEnabled = True
        Me.CB_drawmode.Items.AddRange(New Object() {"Epsilon_1", "Epsilon_2", "Theta(alpha)", "d(alpha)", "FWHM(alpha)", "Strength(alpha)", "Rwp(alpha)", "Epsilon(alpha)", "Detector"})
        Me.CB_drawmode.Location = New System.Drawing.Point(103, 26)
        Me.CB_drawmode.Name = "CB_drawmode"
        Me.CB_drawmode.Size = New System.Drawing.Size(145, 23)
        Me.CB_drawmode.TabIndex = 258
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyToClipboardToolStripMenuItem1})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(172, 26)
        '
        'CopyToClipboardToolStripMenuItem1
        '
        Me.CopyToClipboardToolStripMenuItem1.Name = "CopyToClipboardToolStripMenuItem1"
        Me.CopyToClipboardToolStripMenuItem1.Size = New System.Drawing.Size(171, 22)
        Me.CopyToClipboardToolStripMenuItem1.Text = "Copy to Clipboard"
        '
        'Lbl_hkl_section
        '
        Me.Lbl_hkl_section.AutoSize = True
        Me.Lbl_hkl_section.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_hkl_section.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_hkl_section.Location = New System.Drawing.Point(16, 78)
        Me.Lbl_hkl_section.Name = "Lbl_hkl_section"
        Me.Lbl_hkl_section.Size = New System.Drawing.Size(51, 16)
        Me.Lbl_hkl_section.TabIndex = 448
        Me.Lbl_hkl_section.Text = "Figure"
        '
        'Lbl_PROF_Options
        '
        Me.Lbl_PROF_Options.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_PROF_Options.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_PROF_Options.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_PROF_Options.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_PROF_Options.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_PROF_Options.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_PROF_Options.Name = "Lbl_PROF_Options"
        Me.Lbl_PROF_Options.Size = New System.Drawing.Size(280, 19)
        Me.Lbl_PROF_Options.TabIndex = 42
        Me.Lbl_PROF_Options.Text = "Options"
        Me.Lbl_PROF_Options.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label43.Location = New System.Drawing.Point(63, 30)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(32, 15)
        Me.Label43.TabIndex = 257
        Me.Label43.Text = "Plot:"
        '
        'NUD_alpha_inf
        '
        Me.NUD_alpha_inf.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_alpha_inf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_alpha_inf.Enabled = False
        Me.NUD_alpha_inf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_alpha_inf.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_alpha_inf.Location = New System.Drawing.Point(102, 107)
        Me.NUD_alpha_inf.Maximum = New Decimal(New Integer() {80, 0, 0, 0})
        Me.NUD_alpha_inf.Name = "NUD_alpha_inf"
        Me.NUD_alpha_inf.Size = New System.Drawing.Size(67, 20)
        Me.NUD_alpha_inf.TabIndex = 426
        Me.NUD_alpha_inf.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_alpha_inf.Visible = False
        '
        'CB_nbpt
        '
        Me.CB_nbpt.AutoSize = True
        Me.CB_nbpt.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_nbpt.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_nbpt.Location = New System.Drawing.Point(176, 57)
        Me.CB_nbpt.Name = "CB_nbpt"
        Me.CB_nbpt.Size = New System.Drawing.Size(99, 19)
        Me.CB_nbpt.TabIndex = 425
        Me.CB_nbpt.Text = "Nb. of Points:"
        Me.CB_nbpt.UseVisualStyleBackColor = True
        Me.CB_nbpt.Visible = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(1, 639)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1408, 1)
        Me.Panel4.TabIndex = 451
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 640)
        Me.Panel5.TabIndex = 450
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel7.Location = New System.Drawing.Point(1409, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1, 640)
        Me.Panel7.TabIndex = 449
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
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.ContextMenuStrip = Me.ContextMenuStrip2
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.EnableHeadersVisualStyles = False
        Me.DataGridView1.GridColor = System.Drawing.Color.White
        Me.DataGridView1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.DataGridView1.Location = New System.Drawing.Point(1179, 8)
        Me.DataGridView1.Name = "DataGridView1"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView1.Size = New System.Drawing.Size(219, 621)
        Me.DataGridView1.TabIndex = 446
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(0, 640)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1410, 1)
        Me.Panel6.TabIndex = 452
        '
        'Lbl_Regression_a
        '
        Me.Lbl_Regression_a.AutoSize = True
        Me.Lbl_Regression_a.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Regression_a.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_Regression_a.Location = New System.Drawing.Point(16, 53)
        Me.Lbl_Regression_a.Name = "Lbl_Regression_a"
        Me.Lbl_Regression_a.Size = New System.Drawing.Size(172, 16)
        Me.Lbl_Regression_a.TabIndex = 444
        Me.Lbl_Regression_a.Text = "Standard Deviation: 245"
        Me.ToolTip1.SetToolTip(Me.Lbl_Regression_a, "Slope of the Epsilon_1(cos(alpha)) curve")
        Me.Lbl_Regression_a.Visible = False
        '
        'Lbl_Stress
        '
        Me.Lbl_Stress.AutoSize = True
        Me.Lbl_Stress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Stress.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_Stress.Location = New System.Drawing.Point(16, 28)
        Me.Lbl_Stress.Name = "Lbl_Stress"
        Me.Lbl_Stress.Size = New System.Drawing.Size(142, 16)
        Me.Lbl_Stress.TabIndex = 445
        Me.Lbl_Stress.Text = "Average Value: 245"
        Me.Lbl_Stress.Visible = False
        '
        'Panel_PROF_Strain_Options
        '
        Me.Panel_PROF_Strain_Options.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Lbl_Lambda_used)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.NUD_PROF_Theta0_2)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Nud_Isotrop_E_2)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Nud_Isotrop_Nu_2)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Lbl_Select_Phase)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Panel_Select_Phase)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Lbl_Distance_init)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Label8)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Nud_Distance_Detec_Sample)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.CB_Spiral_Correction)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Label6)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Label5)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Nud_Incidence_angle)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Label4)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Nud_Isotrop_Nu_1)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Label2)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.NUD_PROF_Theta0_1)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Label7)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Nud_Isotrop_E_1)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Nud_alpha_sup)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.CB_drawmode)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Label1)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Lbl_PROF_Options)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Label43)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.NUD_alpha_inf)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.CB_nbpt)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.RB_Theta_0_enter)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.RB_Theta_0_Mean)
        Me.Panel_PROF_Strain_Options.Location = New System.Drawing.Point(3, 3)
        Me.Panel_PROF_Strain_Options.Name = "Panel_PROF_Strain_Options"
        Me.Panel_PROF_Strain_Options.Size = New System.Drawing.Size(280, 322)
        Me.Panel_PROF_Strain_Options.TabIndex = 441
        '
        'NUD_PROF_Theta0_2
        '
        Me.NUD_PROF_Theta0_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_PROF_Theta0_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_PROF_Theta0_2.DecimalPlaces = 3
        Me.NUD_PROF_Theta0_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_PROF_Theta0_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_PROF_Theta0_2.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_PROF_Theta0_2.Location = New System.Drawing.Point(193, 242)
        Me.NUD_PROF_Theta0_2.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_PROF_Theta0_2.Name = "NUD_PROF_Theta0_2"
        Me.NUD_PROF_Theta0_2.Size = New System.Drawing.Size(80, 20)
        Me.NUD_PROF_Theta0_2.TabIndex = 478
        Me.NUD_PROF_Theta0_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_PROF_Theta0_2.Value = New Decimal(New Integer() {150652, 0, 0, 196608})
        '
        'Nud_Isotrop_E_2
        '
        Me.Nud_Isotrop_E_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.Nud_Isotrop_E_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Nud_Isotrop_E_2.DecimalPlaces = 2
        Me.Nud_Isotrop_E_2.Enabled = False
        Me.Nud_Isotrop_E_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nud_Isotrop_E_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Nud_Isotrop_E_2.Location = New System.Drawing.Point(148, 81)
        Me.Nud_Isotrop_E_2.Maximum = New Decimal(New Integer() {1500, 0, 0, 0})
        Me.Nud_Isotrop_E_2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Nud_Isotrop_E_2.Name = "Nud_Isotrop_E_2"
        Me.Nud_Isotrop_E_2.Size = New System.Drawing.Size(67, 20)
        Me.Nud_Isotrop_E_2.TabIndex = 477
        Me.Nud_Isotrop_E_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Nud_Isotrop_E_2, "Phase2: Young's modulus (GPa)")
        Me.Nud_Isotrop_E_2.Value = New Decimal(New Integer() {193, 0, 0, 0})
        Me.Nud_Isotrop_E_2.Visible = False
        '
        'Nud_Isotrop_Nu_2
        '
        Me.Nud_Isotrop_Nu_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.Nud_Isotrop_Nu_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Nud_Isotrop_Nu_2.DecimalPlaces = 3
        Me.Nud_Isotrop_Nu_2.Enabled = False
        Me.Nud_Isotrop_Nu_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nud_Isotrop_Nu_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Nud_Isotrop_Nu_2.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Nud_Isotrop_Nu_2.Location = New System.Drawing.Point(148, 55)
        Me.Nud_Isotrop_Nu_2.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Nud_Isotrop_Nu_2.Name = "Nud_Isotrop_Nu_2"
        Me.Nud_Isotrop_Nu_2.Size = New System.Drawing.Size(67, 20)
        Me.Nud_Isotrop_Nu_2.TabIndex = 476
        Me.Nud_Isotrop_Nu_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Nud_Isotrop_Nu_2, "Phase 2: Poisson's ratio (nu)")
        Me.Nud_Isotrop_Nu_2.Value = New Decimal(New Integer() {27, 0, 0, 131072})
        Me.Nud_Isotrop_Nu_2.Visible = False
        '
        'Lbl_Select_Phase
        '
        Me.Lbl_Select_Phase.AutoSize = True
        Me.Lbl_Select_Phase.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Select_Phase.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Select_Phase.Location = New System.Drawing.Point(20, 265)
        Me.Lbl_Select_Phase.Name = "Lbl_Select_Phase"
        Me.Lbl_Select_Phase.Size = New System.Drawing.Size(95, 15)
        Me.Lbl_Select_Phase.TabIndex = 475
        Me.Lbl_Select_Phase.Text = "Phase selection:"
        Me.ToolTip1.SetToolTip(Me.Lbl_Select_Phase, "linear correction to ensure that Theta(0°)=Theta(360°)")
        '
        'Panel_Select_Phase
        '
        Me.Panel_Select_Phase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Select_Phase.Controls.Add(Me.RB_Phase_2)
        Me.Panel_Select_Phase.Controls.Add(Me.RB_Phase_1)
        Me.Panel_Select_Phase.Location = New System.Drawing.Point(6, 272)
        Me.Panel_Select_Phase.Name = "Panel_Select_Phase"
        Me.Panel_Select_Phase.Size = New System.Drawing.Size(267, 38)
        Me.Panel_Select_Phase.TabIndex = 474
        Me.ToolTip1.SetToolTip(Me.Panel_Select_Phase, "Scale Bar settings")
        '
        'RB_Phase_2
        '
        Me.RB_Phase_2.AutoSize = True
        Me.RB_Phase_2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Phase_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Phase_2.Location = New System.Drawing.Point(124, 10)
        Me.RB_Phase_2.Name = "RB_Phase_2"
        Me.RB_Phase_2.Size = New System.Drawing.Size(66, 19)
        Me.RB_Phase_2.TabIndex = 476
        Me.RB_Phase_2.Text = "Phase 2"
        Me.RB_Phase_2.UseVisualStyleBackColor = True
        '
        'RB_Phase_1
        '
        Me.RB_Phase_1.AutoSize = True
        Me.RB_Phase_1.Checked = True
        Me.RB_Phase_1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Phase_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Phase_1.Location = New System.Drawing.Point(12, 10)
        Me.RB_Phase_1.Name = "RB_Phase_1"
        Me.RB_Phase_1.Size = New System.Drawing.Size(65, 19)
        Me.RB_Phase_1.TabIndex = 475
        Me.RB_Phase_1.TabStop = True
        Me.RB_Phase_1.Text = "Phase 1"
        Me.RB_Phase_1.UseVisualStyleBackColor = True
        '
        'Lbl_Distance_init
        '
        Me.Lbl_Distance_init.AutoSize = True
        Me.Lbl_Distance_init.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Distance_init.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Distance_init.Location = New System.Drawing.Point(183, 162)
        Me.Lbl_Distance_init.Name = "Lbl_Distance_init"
        Me.Lbl_Distance_init.Size = New System.Drawing.Size(41, 15)
        Me.Lbl_Distance_init.TabIndex = 440
        Me.Lbl_Distance_init.Text = "42.522"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Location = New System.Drawing.Point(3, 162)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(92, 15)
        Me.Label8.TabIndex = 438
        Me.Label8.Text = "Distance (mm):"
        '
        'Nud_Distance_Detec_Sample
        '
        Me.Nud_Distance_Detec_Sample.BackColor = System.Drawing.Color.DodgerBlue
        Me.Nud_Distance_Detec_Sample.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Nud_Distance_Detec_Sample.DecimalPlaces = 2
        Me.Nud_Distance_Detec_Sample.Enabled = False
        Me.Nud_Distance_Detec_Sample.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nud_Distance_Detec_Sample.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Nud_Distance_Detec_Sample.Location = New System.Drawing.Point(102, 160)
        Me.Nud_Distance_Detec_Sample.Maximum = New Decimal(New Integer() {70, 0, 0, 0})
        Me.Nud_Distance_Detec_Sample.Name = "Nud_Distance_Detec_Sample"
        Me.Nud_Distance_Detec_Sample.Size = New System.Drawing.Size(67, 20)
        Me.Nud_Distance_Detec_Sample.TabIndex = 439
        Me.Nud_Distance_Detec_Sample.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Nud_Distance_Detec_Sample.Value = New Decimal(New Integer() {4252, 0, 0, 131072})
        Me.Nud_Distance_Detec_Sample.Visible = False
        '
        'CB_Spiral_Correction
        '
        Me.CB_Spiral_Correction.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_Spiral_Correction.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_Spiral_Correction.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Spiral_Correction.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_Spiral_Correction.FormattingEnabled = True
        Me.CB_Spiral_Correction.Items.AddRange(New Object() {"None", "Linear_keep_Thet(0)", "Linear_keep_Thet(360)", "Linear_change_both"})
        Me.CB_Spiral_Correction.Location = New System.Drawing.Point(102, 187)
        Me.CB_Spiral_Correction.Name = "CB_Spiral_Correction"
        Me.CB_Spiral_Correction.Size = New System.Drawing.Size(143, 23)
        Me.CB_Spiral_Correction.TabIndex = 435
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(25, 194)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 15)
        Me.Label6.TabIndex = 434
        Me.Label6.Text = "Spiral corr.:"
        Me.ToolTip1.SetToolTip(Me.Label6, "linear correction to ensure that Theta(0°)=Theta(360°)")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(16, 135)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(79, 15)
        Me.Label5.TabIndex = 432
        Me.Label5.Text = "incidence (°):"
        '
        'Nud_Incidence_angle
        '
        Me.Nud_Incidence_angle.BackColor = System.Drawing.Color.DodgerBlue
        Me.Nud_Incidence_angle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Nud_Incidence_angle.DecimalPlaces = 2
        Me.Nud_Incidence_angle.Enabled = False
        Me.Nud_Incidence_angle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nud_Incidence_angle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Nud_Incidence_angle.Location = New System.Drawing.Point(102, 133)
        Me.Nud_Incidence_angle.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.Nud_Incidence_angle.Minimum = New Decimal(New Integer() {90, 0, 0, -2147483648})
        Me.Nud_Incidence_angle.Name = "Nud_Incidence_angle"
        Me.Nud_Incidence_angle.Size = New System.Drawing.Size(67, 20)
        Me.Nud_Incidence_angle.TabIndex = 433
        Me.Nud_Incidence_angle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Nud_Incidence_angle.Value = New Decimal(New Integer() {35, 0, 0, 0})
        Me.Nud_Incidence_angle.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(71, 57)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 15)
        Me.Label4.TabIndex = 430
        Me.Label4.Text = "nu:"
        Me.ToolTip1.SetToolTip(Me.Label4, "Elastic constant (isotropic case)")
        '
        'Nud_Isotrop_Nu_1
        '
        Me.Nud_Isotrop_Nu_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.Nud_Isotrop_Nu_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Nud_Isotrop_Nu_1.DecimalPlaces = 3
        Me.Nud_Isotrop_Nu_1.Enabled = False
        Me.Nud_Isotrop_Nu_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nud_Isotrop_Nu_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Nud_Isotrop_Nu_1.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Nud_Isotrop_Nu_1.Location = New System.Drawing.Point(103, 55)
        Me.Nud_Isotrop_Nu_1.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Nud_Isotrop_Nu_1.Name = "Nud_Isotrop_Nu_1"
        Me.Nud_Isotrop_Nu_1.Size = New System.Drawing.Size(67, 20)
        Me.Nud_Isotrop_Nu_1.TabIndex = 431
        Me.Nud_Isotrop_Nu_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Nud_Isotrop_Nu_1, "Phase 1: Poisson's ratio (nu)")
        Me.Nud_Isotrop_Nu_1.Value = New Decimal(New Integer() {29, 0, 0, 131072})
        Me.Nud_Isotrop_Nu_1.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(44, 84)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 15)
        Me.Label2.TabIndex = 428
        Me.Label2.Text = "E (GPa):"
        '
        'NUD_PROF_Theta0_1
        '
        Me.NUD_PROF_Theta0_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_PROF_Theta0_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_PROF_Theta0_1.DecimalPlaces = 3
        Me.NUD_PROF_Theta0_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_PROF_Theta0_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_PROF_Theta0_1.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_PROF_Theta0_1.Location = New System.Drawing.Point(165, 242)
        Me.NUD_PROF_Theta0_1.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_PROF_Theta0_1.Name = "NUD_PROF_Theta0_1"
        Me.NUD_PROF_Theta0_1.Size = New System.Drawing.Size(80, 20)
        Me.NUD_PROF_Theta0_1.TabIndex = 437
        Me.NUD_PROF_Theta0_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_PROF_Theta0_1.Value = New Decimal(New Integer() {156396, 0, 0, 196608})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Location = New System.Drawing.Point(15, 219)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(78, 15)
        Me.Label7.TabIndex = 436
        Me.Label7.Text = "2Theta_0 (°):"
        '
        'Nud_Isotrop_E_1
        '
        Me.Nud_Isotrop_E_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.Nud_Isotrop_E_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Nud_Isotrop_E_1.DecimalPlaces = 2
        Me.Nud_Isotrop_E_1.Enabled = False
        Me.Nud_Isotrop_E_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nud_Isotrop_E_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Nud_Isotrop_E_1.Location = New System.Drawing.Point(103, 81)
        Me.Nud_Isotrop_E_1.Maximum = New Decimal(New Integer() {1500, 0, 0, 0})
        Me.Nud_Isotrop_E_1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Nud_Isotrop_E_1.Name = "Nud_Isotrop_E_1"
        Me.Nud_Isotrop_E_1.Size = New System.Drawing.Size(67, 20)
        Me.Nud_Isotrop_E_1.TabIndex = 429
        Me.Nud_Isotrop_E_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.Nud_Isotrop_E_1, "Phase1: Young's modulus (GPa)")
        Me.Nud_Isotrop_E_1.Value = New Decimal(New Integer() {210, 0, 0, 0})
        Me.Nud_Isotrop_E_1.Visible = False
        '
        'Nud_alpha_sup
        '
        Me.Nud_alpha_sup.BackColor = System.Drawing.Color.DodgerBlue
        Me.Nud_alpha_sup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Nud_alpha_sup.Enabled = False
        Me.Nud_alpha_sup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nud_alpha_sup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Nud_alpha_sup.Location = New System.Drawing.Point(178, 108)
        Me.Nud_alpha_sup.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.Nud_alpha_sup.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Nud_alpha_sup.Name = "Nud_alpha_sup"
        Me.Nud_alpha_sup.Size = New System.Drawing.Size(67, 20)
        Me.Nud_alpha_sup.TabIndex = 427
        Me.Nud_alpha_sup.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Nud_alpha_sup.Value = New Decimal(New Integer() {90, 0, 0, 0})
        Me.Nud_alpha_sup.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(19, 109)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 15)
        Me.Label1.TabIndex = 257
        Me.Label1.Text = "Alpha range:"
        '
        'RB_Theta_0_enter
        '
        Me.RB_Theta_0_enter.AutoSize = True
        Me.RB_Theta_0_enter.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Theta_0_enter.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Theta_0_enter.Location = New System.Drawing.Point(102, 241)
        Me.RB_Theta_0_enter.Name = "RB_Theta_0_enter"
        Me.RB_Theta_0_enter.Size = New System.Drawing.Size(59, 19)
        Me.RB_Theta_0_enter.TabIndex = 255
        Me.RB_Theta_0_enter.Text = "Enter:"
        Me.RB_Theta_0_enter.UseVisualStyleBackColor = True
        '
        'RB_Theta_0_Mean
        '
        Me.RB_Theta_0_Mean.AutoSize = True
        Me.RB_Theta_0_Mean.Checked = True
        Me.RB_Theta_0_Mean.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Theta_0_Mean.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Theta_0_Mean.Location = New System.Drawing.Point(103, 217)
        Me.RB_Theta_0_Mean.Name = "RB_Theta_0_Mean"
        Me.RB_Theta_0_Mean.Size = New System.Drawing.Size(56, 19)
        Me.RB_Theta_0_Mean.TabIndex = 256
        Me.RB_Theta_0_Mean.TabStop = True
        Me.RB_Theta_0_Mean.Text = "Mean"
        Me.RB_Theta_0_Mean.UseVisualStyleBackColor = True
        '
        'CB_charttype
        '
        Me.CB_charttype.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_charttype.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_charttype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_charttype.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_charttype.FormattingEnabled = True
        Me.CB_charttype.Items.AddRange(New Object() {"Polar", "Polar + Points", "Line", "Points", "Line + Points"})
        Me.CB_charttype.Location = New System.Drawing.Point(98, 112)
        Me.CB_charttype.Name = "CB_charttype"
        Me.CB_charttype.Size = New System.Drawing.Size(117, 21)
        Me.CB_charttype.TabIndex = 428
        '
        'Label274
        '
        Me.Label274.AutoSize = True
        Me.Label274.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label274.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label274.Location = New System.Drawing.Point(21, 114)
        Me.Label274.Name = "Label274"
        Me.Label274.Size = New System.Drawing.Size(69, 15)
        Me.Label274.TabIndex = 427
        Me.Label274.Text = "Chart Type:"
        '
        'lbl_Max
        '
        Me.lbl_Max.AutoSize = True
        Me.lbl_Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Max.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_Max.Location = New System.Drawing.Point(16, 145)
        Me.lbl_Max.Name = "lbl_Max"
        Me.lbl_Max.Size = New System.Drawing.Size(147, 16)
        Me.lbl_Max.TabIndex = 442
        Me.lbl_Max.Text = "Maximum Value: 245"
        Me.lbl_Max.Visible = False
        '
        'Panel_PROF_Strain_Plot_Ligne
        '
        Me.Panel_PROF_Strain_Plot_Ligne.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_PROF_Strain_Plot_Ligne.Controls.Add(Me.CB_charttype)
        Me.Panel_PROF_Strain_Plot_Ligne.Controls.Add(Me.Label274)
        Me.Panel_PROF_Strain_Plot_Ligne.Controls.Add(Me.Lbl_PROF_Plot_Ligne)
        Me.Panel_PROF_Strain_Plot_Ligne.Controls.Add(Me.Btn_color_line)
        Me.Panel_PROF_Strain_Plot_Ligne.Controls.Add(Me.Label278)
        Me.Panel_PROF_Strain_Plot_Ligne.Controls.Add(Me.Label277)
        Me.Panel_PROF_Strain_Plot_Ligne.Controls.Add(Me.NUD_linewidth)
        Me.Panel_PROF_Strain_Plot_Ligne.Controls.Add(Me.CB_markertype)
        Me.Panel_PROF_Strain_Plot_Ligne.Controls.Add(Me.Label276)
        Me.Panel_PROF_Strain_Plot_Ligne.Controls.Add(Me.NUD_markersize)
        Me.Panel_PROF_Strain_Plot_Ligne.Controls.Add(Me.Label275)
        Me.Panel_PROF_Strain_Plot_Ligne.Controls.Add(Me.Btn_color_Points)
        Me.Panel_PROF_Strain_Plot_Ligne.Controls.Add(Me.Label279)
        Me.Panel_PROF_Strain_Plot_Ligne.Location = New System.Drawing.Point(3, 331)
        Me.Panel_PROF_Strain_Plot_Ligne.Name = "Panel_PROF_Strain_Plot_Ligne"
        Me.Panel_PROF_Strain_Plot_Ligne.Size = New System.Drawing.Size(280, 145)
        Me.Panel_PROF_Strain_Plot_Ligne.TabIndex = 453
        '
        'Lbl_PROF_Plot_Ligne
        '
        Me.Lbl_PROF_Plot_Ligne.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_PROF_Plot_Ligne.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_PROF_Plot_Ligne.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_PROF_Plot_Ligne.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_PROF_Plot_Ligne.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_PROF_Plot_Ligne.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_PROF_Plot_Ligne.Name = "Lbl_PROF_Plot_Ligne"
        Me.Lbl_PROF_Plot_Ligne.Size = New System.Drawing.Size(280, 19)
        Me.Lbl_PROF_Plot_Ligne.TabIndex = 42
        Me.Lbl_PROF_Plot_Ligne.Text = "Lines / Markers"
        Me.Lbl_PROF_Plot_Ligne.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_color_line
        '
        Me.Btn_color_line.BackColor = System.Drawing.Color.Black
        Me.Btn_color_line.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Btn_color_line.FlatAppearance.BorderSize = 0
        Me.Btn_color_line.Location = New System.Drawing.Point(215, 27)
        Me.Btn_color_line.Name = "Btn_color_line"
        Me.Btn_color_line.Size = New System.Drawing.Size(41, 20)
        Me.Btn_color_line.TabIndex = 325
        Me.Btn_color_line.UseVisualStyleBackColor = False
        '
        'Label278
        '
        Me.Label278.AutoSize = True
        Me.Label278.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label278.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label278.Location = New System.Drawing.Point(150, 29)
        Me.Label278.Name = "Label278"
        Me.Label278.Size = New System.Drawing.Size(65, 15)
        Me.Label278.TabIndex = 318
        Me.Label278.Text = "Line Color:"
        '
        'Label277
        '
        Me.Label277.AutoSize = True
        Me.Label277.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label277.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label277.Location = New System.Drawing.Point(23, 31)
        Me.Label277.Name = "Label277"
        Me.Label277.Size = New System.Drawing.Size(70, 15)
        Me.Label277.TabIndex = 319
        Me.Label277.Text = "Line Width:"
        '
        'NUD_linewidth
        '
        Me.NUD_linewidth.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_linewidth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_linewidth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_linewidth.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_linewidth.Location = New System.Drawing.Point(97, 28)
        Me.NUD_linewidth.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NUD_linewidth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_linewidth.Name = "NUD_linewidth"
        Me.NUD_linewidth.Size = New System.Drawing.Size(43, 20)
        Me.NUD_linewidth.TabIndex = 323
        Me.NUD_linewidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_linewidth.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CB_markertype
        '
        Me.CB_markertype.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_markertype.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_markertype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_markertype.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_markertype.FormattingEnabled = True
        Me.CB_markertype.Items.AddRange(New Object() {"Circle", "Cross", "Triangle", "Square", "Star", "Diamond"})
        Me.CB_markertype.Location = New System.Drawing.Point(98, 55)
        Me.CB_markertype.Name = "CB_markertype"
        Me.CB_markertype.Size = New System.Drawing.Size(117, 21)
        Me.CB_markertype.TabIndex = 324
        '
        'Label276
        '
        Me.Label276.AutoSize = True
        Me.Label276.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label276.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label276.Location = New System.Drawing.Point(14, 57)
        Me.Label276.Name = "Label276"
        Me.Label276.Size = New System.Drawing.Size(79, 15)
        Me.Label276.TabIndex = 321
        Me.Label276.Text = "Marker Type:"
        '
        'NUD_markersize
        '
        Me.NUD_markersize.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_markersize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_markersize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_markersize.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_markersize.Location = New System.Drawing.Point(98, 84)
        Me.NUD_markersize.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NUD_markersize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_markersize.Name = "NUD_markersize"
        Me.NUD_markersize.Size = New System.Drawing.Size(43, 20)
        Me.NUD_markersize.TabIndex = 322
        Me.NUD_markersize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_markersize.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Label275
        '
        Me.Label275.AutoSize = True
        Me.Label275.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label275.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label275.Location = New System.Drawing.Point(60, 86)
        Me.Label275.Name = "Label275"
        Me.Label275.Size = New System.Drawing.Size(33, 15)
        Me.Label275.TabIndex = 320
        Me.Label275.Text = "Size:"
        '
        'Btn_color_Points
        '
        Me.Btn_color_Points.BackColor = System.Drawing.Color.Black
        Me.Btn_color_Points.FlatAppearance.BorderColor = System.Drawing.Color.GhostWhite
        Me.Btn_color_Points.FlatAppearance.BorderSize = 2
        Me.Btn_color_Points.Location = New System.Drawing.Point(215, 86)
        Me.Btn_color_Points.Name = "Btn_color_Points"
        Me.Btn_color_Points.Size = New System.Drawing.Size(41, 20)
        Me.Btn_color_Points.TabIndex = 327
        Me.Btn_color_Points.UseVisualStyleBackColor = False
        '
        'Label279
        '
        Me.Label279.AutoSize = True
        Me.Label279.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label279.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label279.Location = New System.Drawing.Point(176, 88)
        Me.Label279.Name = "Label279"
        Me.Label279.Size = New System.Drawing.Size(39, 15)
        Me.Label279.TabIndex = 326
        Me.Label279.Text = "Color:"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_PROF_Strain_Options)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_PROF_Strain_Plot_Ligne)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_PROF_Strain_Results)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(8, 6)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(290, 627)
        Me.FlowLayoutPanel1.TabIndex = 454
        '
        'Panel_PROF_Strain_Results
        '
        Me.Panel_PROF_Strain_Results.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_PROF_Strain_Results.Controls.Add(Me.lbl_min)
        Me.Panel_PROF_Strain_Results.Controls.Add(Me.Label9)
        Me.Panel_PROF_Strain_Results.Controls.Add(Me.Lbl_hkl_section)
        Me.Panel_PROF_Strain_Results.Controls.Add(Me.Lbl_Regression_R)
        Me.Panel_PROF_Strain_Results.Controls.Add(Me.lbl_Max)
        Me.Panel_PROF_Strain_Results.Controls.Add(Me.Lbl_Regression_b)
        Me.Panel_PROF_Strain_Results.Controls.Add(Me.Lbl_Regression_a)
        Me.Panel_PROF_Strain_Results.Controls.Add(Me.Lbl_Stress)
        Me.Panel_PROF_Strain_Results.Location = New System.Drawing.Point(3, 482)
        Me.Panel_PROF_Strain_Results.Name = "Panel_PROF_Strain_Results"
        Me.Panel_PROF_Strain_Results.Size = New System.Drawing.Size(280, 130)
        Me.Panel_PROF_Strain_Results.TabIndex = 454
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label9.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label9.Location = New System.Drawing.Point(0, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(280, 19)
        Me.Label9.TabIndex = 42
        Me.Label9.Text = "Results"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Regression_R
        '
        Me.Lbl_Regression_R.AutoSize = True
        Me.Lbl_Regression_R.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Regression_R.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_Regression_R.Location = New System.Drawing.Point(15, 129)
        Me.Lbl_Regression_R.Name = "Lbl_Regression_R"
        Me.Lbl_Regression_R.Size = New System.Drawing.Size(172, 16)
        Me.Lbl_Regression_R.TabIndex = 455
        Me.Lbl_Regression_R.Text = "Standard Deviation: 245"
        Me.Lbl_Regression_R.Visible = False
        '
        'Lbl_Regression_b
        '
        Me.Lbl_Regression_b.AutoSize = True
        Me.Lbl_Regression_b.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Regression_b.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_Regression_b.Location = New System.Drawing.Point(16, 103)
        Me.Lbl_Regression_b.Name = "Lbl_Regression_b"
        Me.Lbl_Regression_b.Size = New System.Drawing.Size(172, 16)
        Me.Lbl_Regression_b.TabIndex = 454
        Me.Lbl_Regression_b.Text = "Standard Deviation: 245"
        Me.Lbl_Regression_b.Visible = False
        '
        'Pic_Box_PROF_Detecteur
        '
        Me.Pic_Box_PROF_Detecteur.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pic_Box_PROF_Detecteur.ContextMenuStrip = Me.ContextMenuStrip3
        Me.Pic_Box_PROF_Detecteur.Location = New System.Drawing.Point(327, 587)
        Me.Pic_Box_PROF_Detecteur.Name = "Pic_Box_PROF_Detecteur"
        Me.Pic_Box_PROF_Detecteur.Size = New System.Drawing.Size(83, 46)
        Me.Pic_Box_PROF_Detecteur.TabIndex = 455
        Me.Pic_Box_PROF_Detecteur.TabStop = False
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(181, 48)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.ToolStripMenuItem1.Text = "Copy to Clipboard"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(180, 22)
        Me.ToolStripMenuItem2.Text = "Edit plot parameters"
        '
        'Lbl_Local_Val
        '
        Me.Lbl_Local_Val.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbl_Local_Val.AutoSize = True
        Me.Lbl_Local_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Local_Val.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_Local_Val.Location = New System.Drawing.Point(443, 620)
        Me.Lbl_Local_Val.Name = "Lbl_Local_Val"
        Me.Lbl_Local_Val.Size = New System.Drawing.Size(143, 16)
        Me.Lbl_Local_Val.TabIndex = 456
        Me.Lbl_Local_Val.Text = "Minimum Value: 245"
        Me.Lbl_Local_Val.Visible = False
        '
        'SaveFileDialog_Prof
        '
        Me.SaveFileDialog_Prof.CheckFileExists = False
        Me.SaveFileDialog_Prof.FileName = "OpenFileDialog1"
        Me.SaveFileDialog_Prof.ShowHelp = True
        Me.SaveFileDialog_Prof.SupportMultiDottedExtensions = True
        '
        'Lbl_Lambda_used
        '
        Me.Lbl_Lambda_used.AutoSize = True
        Me.Lbl_Lambda_used.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Lambda_used.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Lambda_used.Location = New System.Drawing.Point(18, 242)
        Me.Lbl_Lambda_used.Name = "Lbl_Lambda_used"
        Me.Lbl_Lambda_used.Size = New System.Drawing.Size(50, 15)
        Me.Lbl_Lambda_used.TabIndex = 479
        Me.Lbl_Lambda_used.Text = "Lambda"
        '
        'PROF_Strain
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1410, 641)
        Me.Controls.Add(Me.Lbl_Local_Val)
        Me.Controls.Add(Me.Pic_Box_PROF_Detecteur)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.Chart1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Panel6)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "PROF_Strain"
        Me.Text = "- Strain"
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip2.ResumeLayout(False)
        CType(Me.NUD_alpha_inf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_PROF_Strain_Options.ResumeLayout(False)
        Me.Panel_PROF_Strain_Options.PerformLayout()
        CType(Me.NUD_PROF_Theta0_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nud_Isotrop_E_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nud_Isotrop_Nu_2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Select_Phase.ResumeLayout(False)
        Me.Panel_Select_Phase.PerformLayout()
        CType(Me.Nud_Distance_Detec_Sample, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nud_Incidence_angle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nud_Isotrop_Nu_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_PROF_Theta0_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nud_Isotrop_E_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nud_alpha_sup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_PROF_Strain_Plot_Ligne.ResumeLayout(False)
        Me.Panel_PROF_Strain_Plot_Ligne.PerformLayout()
        CType(Me.NUD_linewidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_markersize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.Panel_PROF_Strain_Results.ResumeLayout(False)
        Me.Panel_PROF_Strain_Results.PerformLayout()
        CType(Me.Pic_Box_PROF_Detecteur, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
