Partial Class PROF_Austenite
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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PROF_Austenite))
        Me.CB_charttype_Ferrite = New System.Windows.Forms.ComboBox()
        Me.CB_Spiral_Correction = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Nud_Incidence_angle = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label274 = New System.Windows.Forms.Label()
        Me.Panel_PROF_Strain_Plot_Ligne_Ferrite = New System.Windows.Forms.Panel()
        Me.Lbl_PROF_Plot_Ligne_Ferrite = New System.Windows.Forms.Label()
        Me.Btn_color_line_Ferrite = New System.Windows.Forms.Button()
        Me.Label278 = New System.Windows.Forms.Label()
        Me.Label277 = New System.Windows.Forms.Label()
        Me.NUD_linewidth_Ferrite = New System.Windows.Forms.NumericUpDown()
        Me.CB_markertype_Ferrite = New System.Windows.Forms.ComboBox()
        Me.Label276 = New System.Windows.Forms.Label()
        Me.NUD_markersize_Ferrite = New System.Windows.Forms.NumericUpDown()
        Me.Label275 = New System.Windows.Forms.Label()
        Me.Btn_color_Points_Ferrite = New System.Windows.Forms.Button()
        Me.Label279 = New System.Windows.Forms.Label()
        Me.lbl_Moyenne_Intens_Fit = New System.Windows.Forms.Label()
        Me.ColorDialogLine = New System.Windows.Forms.ColorDialog()
        Me.ColorDialogPoints = New System.Windows.Forms.ColorDialog()
        Me.Nud_R_Ferrite = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel_PROF_Strain_Options = New System.Windows.Forms.Panel()
        Me.CB_Legende = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Nud_Distance_Detec_Sample = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_Distance_init = New System.Windows.Forms.Label()
        Me.Nud_R_Gamma = New System.Windows.Forms.NumericUpDown()
        Me.Nud_alpha_sup = New System.Windows.Forms.NumericUpDown()
        Me.CB_drawmode = New System.Windows.Forms.ComboBox()
        Me.CB_Annotations = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Lbl_PROF_Options = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.NUD_alpha_inf = New System.Windows.Forms.NumericUpDown()
        Me.RB_Method_Volume = New System.Windows.Forms.RadioButton()
        Me.RB_Method_Intensite = New System.Windows.Forms.RadioButton()
        Me.Panel_PROF_Strain_Plot_Ligne_Austenite = New System.Windows.Forms.Panel()
        Me.CB_charttype_Austenite = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Lbl_PROF_Plot_Ligne_Austenite = New System.Windows.Forms.Label()
        Me.Btn_color_line_Austenite = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.NUD_linewidth_Austenite = New System.Windows.Forms.NumericUpDown()
        Me.CB_markertype_Austenite = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.NUD_markersize_Austenite = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Btn_color_Points_Austenite = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lbl_Moyenne_Intens_Raw = New System.Windows.Forms.Label()
        Me.Lbl_Moyenne_Volume_Raw = New System.Windows.Forms.Label()
        Me.Lbl_Min_Loc = New System.Windows.Forms.Label()
        Me.Lbl_hkl_section = New System.Windows.Forms.Label()
        Me.Lbl_Moyenne_Volume_Fit = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SaveAsImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToClipboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddToReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyToClipboardToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Lbl_status_1 = New System.Windows.Forms.Label()
        Me.Lbl_Status_2 = New System.Windows.Forms.Label()
        Me.SaveFileDialog_Prof = New System.Windows.Forms.OpenFileDialog()
        CType(Me.Nud_Incidence_angle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_PROF_Strain_Plot_Ligne_Ferrite.SuspendLayout()
        CType(Me.NUD_linewidth_Ferrite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_markersize_Ferrite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nud_R_Ferrite, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.Panel_PROF_Strain_Options.SuspendLayout()
        CType(Me.Nud_Distance_Detec_Sample, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nud_R_Gamma, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nud_alpha_sup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_alpha_inf, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_PROF_Strain_Plot_Ligne_Austenite.SuspendLayout()
        CType(Me.NUD_linewidth_Austenite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_markersize_Austenite, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CB_charttype_Ferrite
        '
        Me.CB_charttype_Ferrite.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_charttype_Ferrite.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_charttype_Ferrite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_charttype_Ferrite.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_charttype_Ferrite.FormattingEnabled = True
        Me.CB_charttype_Ferrite.Items.AddRange(New Object() {"Polar", "Polar + Points", "Line", "Points", "Line + Points"})
        Me.CB_charttype_Ferrite.Location = New System.Drawing.Point(98, 112)
        Me.CB_charttype_Ferrite.Name = "CB_charttype_Ferrite"
        Me.CB_charttype_Ferrite.Size = New System.Drawing.Size(117, 21)
        Me.CB_charttype_Ferrite.TabIndex = 428
        '
        'CB_Spiral_Correction
        '
        Me.CB_Spiral_Correction.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_Spiral_Correction.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_Spiral_Correction.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Spiral_Correction.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_Spiral_Correction.FormattingEnabled = True
        Me.CB_Spiral_Correction.Items.AddRange(New Object() {"None", "Linear_keep_Thet(0)", "Linear_keep_Thet(360)", "Linear_change_both"})
        Me.CB_Spiral_Correction.Location = New System.Drawing.Point(102, 190)
        Me.CB_Spiral_Correction.Name = "CB_Spiral_Correction"
        Me.CB_Spiral_Correction.Size = New System.Drawing.Size(143, 23)
        Me.CB_Spiral_Correction.TabIndex = 435
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(21, 193)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 15)
        Me.Label6.TabIndex = 434
        Me.Label6.Text = "Spiral corr.:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(20, 135)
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
        Me.Nud_Incidence_angle.Location = New System.Drawing.Point(102, 134)
        Me.Nud_Incidence_angle.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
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
        Me.Label4.Location = New System.Drawing.Point(21, 57)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 15)
        Me.Label4.TabIndex = 430
        Me.Label4.Text = "R ferr (211):"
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
        'Panel_PROF_Strain_Plot_Ligne_Ferrite
        '
        Me.Panel_PROF_Strain_Plot_Ligne_Ferrite.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_PROF_Strain_Plot_Ligne_Ferrite.Controls.Add(Me.CB_charttype_Ferrite)
        Me.Panel_PROF_Strain_Plot_Ligne_Ferrite.Controls.Add(Me.Label274)
        Me.Panel_PROF_Strain_Plot_Ligne_Ferrite.Controls.Add(Me.Lbl_PROF_Plot_Ligne_Ferrite)
        Me.Panel_PROF_Strain_Plot_Ligne_Ferrite.Controls.Add(Me.Btn_color_line_Ferrite)
        Me.Panel_PROF_Strain_Plot_Ligne_Ferrite.Controls.Add(Me.Label278)
        Me.Panel_PROF_Strain_Plot_Ligne_Ferrite.Controls.Add(Me.Label277)
        Me.Panel_PROF_Strain_Plot_Ligne_Ferrite.Controls.Add(Me.NUD_linewidth_Ferrite)
        Me.Panel_PROF_Strain_Plot_Ligne_Ferrite.Controls.Add(Me.CB_markertype_Ferrite)
        Me.Panel_PROF_Strain_Plot_Ligne_Ferrite.Controls.Add(Me.Label276)
        Me.Panel_PROF_Strain_Plot_Ligne_Ferrite.Controls.Add(Me.NUD_markersize_Ferrite)
        Me.Panel_PROF_Strain_Plot_Ligne_Ferrite.Controls.Add(Me.Label275)
        Me.Panel_PROF_Strain_Plot_Ligne_Ferrite.Controls.Add(Me.Btn_color_Points_Ferrite)
        Me.Panel_PROF_Strain_Plot_Ligne_Ferrite.Controls.Add(Me.Label279)
        Me.Panel_PROF_Strain_Plot_Ligne_Ferrite.Location = New System.Drawing.Point(3, 407)
        Me.Panel_PROF_Strain_Plot_Ligne_Ferrite.Name = "Panel_PROF_Strain_Plot_Ligne_Ferrite"
        Me.Panel_PROF_Strain_Plot_Ligne_Ferrite.Size = New System.Drawing.Size(280, 142)
        Me.Panel_PROF_Strain_Plot_Ligne_Ferrite.TabIndex = 453
        '
        'Lbl_PROF_Plot_Ligne_Ferrite
        '
        Me.Lbl_PROF_Plot_Ligne_Ferrite.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_PROF_Plot_Ligne_Ferrite.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_PROF_Plot_Ligne_Ferrite.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_PROF_Plot_Ligne_Ferrite.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_PROF_Plot_Ligne_Ferrite.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_PROF_Plot_Ligne_Ferrite.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_PROF_Plot_Ligne_Ferrite.Name = "Lbl_PROF_Plot_Ligne_Ferrite"
        Me.Lbl_PROF_Plot_Ligne_Ferrite.Size = New System.Drawing.Size(280, 19)
        Me.Lbl_PROF_Plot_Ligne_Ferrite.TabIndex = 42
        Me.Lbl_PROF_Plot_Ligne_Ferrite.Text = "Lines / Markers Ferrite"
        Me.Lbl_PROF_Plot_Ligne_Ferrite.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_color_line_Ferrite
        '
        Me.Btn_color_line_Ferrite.BackColor = System.Drawing.Color.Black
        Me.Btn_color_line_Ferrite.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Btn_color_line_Ferrite.FlatAppearance.BorderSize = 0
        Me.Btn_color_line_Ferrite.Location = New System.Drawing.Point(215, 27)
        Me.Btn_color_line_Ferrite.Name = "Btn_color_line_Ferrite"
        Me.Btn_color_line_Ferrite.Size = New System.Drawing.Size(41, 20)
        Me.Btn_color_line_Ferrite.TabIndex = 325
        Me.Btn_color_line_Ferrite.UseVisualStyleBackColor = False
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
        'NUD_linewidth_Ferrite
        '
        Me.NUD_linewidth_Ferrite.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_linewidth_Ferrite.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_linewidth_Ferrite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_linewidth_Ferrite.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_linewidth_Ferrite.Location = New System.Drawing.Point(97, 28)
        Me.NUD_linewidth_Ferrite.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NUD_linewidth_Ferrite.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_linewidth_Ferrite.Name = "NUD_linewidth_Ferrite"
        Me.NUD_linewidth_Ferrite.Size = New System.Drawing.Size(43, 20)
        Me.NUD_linewidth_Ferrite.TabIndex = 323
        Me.NUD_linewidth_Ferrite.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_linewidth_Ferrite.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CB_markertype_Ferrite
        '
        Me.CB_markertype_Ferrite.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_markertype_Ferrite.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_markertype_Ferrite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_markertype_Ferrite.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_markertype_Ferrite.FormattingEnabled = True
        Me.CB_markertype_Ferrite.Items.AddRange(New Object() {"Circle", "Cross", "Triangle", "Square", "Star", "Diamond"})
        Me.CB_markertype_Ferrite.Location = New System.Drawing.Point(98, 55)
        Me.CB_markertype_Ferrite.Name = "CB_markertype_Ferrite"
        Me.CB_markertype_Ferrite.Size = New System.Drawing.Size(117, 21)
        Me.CB_markertype_Ferrite.TabIndex = 324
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
        'NUD_markersize_Ferrite
        '
        Me.NUD_markersize_Ferrite.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_markersize_Ferrite.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_markersize_Ferrite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_markersize_Ferrite.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_markersize_Ferrite.Location = New System.Drawing.Point(98, 84)
        Me.NUD_markersize_Ferrite.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NUD_markersize_Ferrite.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_markersize_Ferrite.Name = "NUD_markersize_Ferrite"
        Me.NUD_markersize_Ferrite.Size = New System.Drawing.Size(43, 20)
        Me.NUD_markersize_Ferrite.TabIndex = 322
        Me.NUD_markersize_Ferrite.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_markersize_Ferrite.Value = New Decimal(New Integer() {4, 0, 0, 0})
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
        'Btn_color_Points_Ferrite
        '
        Me.Btn_color_Points_Ferrite.BackColor = System.Drawing.Color.Black
        Me.Btn_color_Points_Ferrite.FlatAppearance.BorderColor = System.Drawing.Color.GhostWhite
        Me.Btn_color_Points_Ferrite.FlatAppearance.BorderSize = 2
        Me.Btn_color_Points_Ferrite.Location = New System.Drawing.Point(215, 86)
        Me.Btn_color_Points_Ferrite.Name = "Btn_color_Points_Ferrite"
        Me.Btn_color_Points_Ferrite.Size = New System.Drawing.Size(41, 20)
        Me.Btn_color_Points_Ferrite.TabIndex = 327
        Me.Btn_color_Points_Ferrite.UseVisualStyleBackColor = False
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
        'lbl_Moyenne_Intens_Fit
        '
        Me.lbl_Moyenne_Intens_Fit.AutoSize = True
        Me.lbl_Moyenne_Intens_Fit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Moyenne_Intens_Fit.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_Moyenne_Intens_Fit.Location = New System.Drawing.Point(3, 568)
        Me.lbl_Moyenne_Intens_Fit.Name = "lbl_Moyenne_Intens_Fit"
        Me.lbl_Moyenne_Intens_Fit.Size = New System.Drawing.Size(147, 16)
        Me.lbl_Moyenne_Intens_Fit.TabIndex = 442
        Me.lbl_Moyenne_Intens_Fit.Text = "Maximum Value: 245"
        Me.lbl_Moyenne_Intens_Fit.Visible = False
        '
        'Nud_R_Ferrite
        '
        Me.Nud_R_Ferrite.BackColor = System.Drawing.Color.DodgerBlue
        Me.Nud_R_Ferrite.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Nud_R_Ferrite.DecimalPlaces = 2
        Me.Nud_R_Ferrite.Enabled = False
        Me.Nud_R_Ferrite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nud_R_Ferrite.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Nud_R_Ferrite.Location = New System.Drawing.Point(103, 56)
        Me.Nud_R_Ferrite.Maximum = New Decimal(New Integer() {1500, 0, 0, 0})
        Me.Nud_R_Ferrite.Name = "Nud_R_Ferrite"
        Me.Nud_R_Ferrite.Size = New System.Drawing.Size(67, 20)
        Me.Nud_R_Ferrite.TabIndex = 431
        Me.Nud_R_Ferrite.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Nud_R_Ferrite.Value = New Decimal(New Integer() {1908, 0, 0, 65536})
        Me.Nud_R_Ferrite.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(21, 83)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 15)
        Me.Label2.TabIndex = 428
        Me.Label2.Text = "R aust  (220):"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_PROF_Strain_Options)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_PROF_Strain_Plot_Ligne_Austenite)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_PROF_Strain_Plot_Ligne_Ferrite)
        Me.FlowLayoutPanel1.Controls.Add(Me.lbl_Moyenne_Intens_Raw)
        Me.FlowLayoutPanel1.Controls.Add(Me.lbl_Moyenne_Intens_Fit)
        Me.FlowLayoutPanel1.Controls.Add(Me.Lbl_Moyenne_Volume_Raw)
        Me.FlowLayoutPanel1.Controls.Add(Me.Lbl_Min_Loc)
        Me.FlowLayoutPanel1.Controls.Add(Me.Lbl_hkl_section)
        Me.FlowLayoutPanel1.Controls.Add(Me.Lbl_Moyenne_Volume_Fit)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(4, 3)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(290, 653)
        Me.FlowLayoutPanel1.TabIndex = 463
        '
        'Panel_PROF_Strain_Options
        '
        Me.Panel_PROF_Strain_Options.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.CB_Legende)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Label15)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Nud_Distance_Detec_Sample)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Lbl_Distance_init)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.CB_Spiral_Correction)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Label6)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Label5)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Nud_Incidence_angle)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Label4)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Nud_R_Ferrite)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Label2)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Nud_R_Gamma)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Nud_alpha_sup)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.CB_drawmode)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.CB_Annotations)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Label1)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Lbl_PROF_Options)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Label43)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.NUD_alpha_inf)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.RB_Method_Volume)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.RB_Method_Intensite)
        Me.Panel_PROF_Strain_Options.Location = New System.Drawing.Point(3, 3)
        Me.Panel_PROF_Strain_Options.Name = "Panel_PROF_Strain_Options"
        Me.Panel_PROF_Strain_Options.Size = New System.Drawing.Size(280, 250)
        Me.Panel_PROF_Strain_Options.TabIndex = 441
        '
        'CB_Legende
        '
        Me.CB_Legende.AutoSize = True
        Me.CB_Legende.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Legende.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Legende.Location = New System.Drawing.Point(4, 223)
        Me.CB_Legende.Name = "CB_Legende"
        Me.CB_Legende.Size = New System.Drawing.Size(101, 19)
        Me.CB_Legende.TabIndex = 439
        Me.CB_Legende.Text = "Show Legend"
        Me.CB_Legende.UseMnemonic = False
        Me.CB_Legende.UseVisualStyleBackColor = True
        Me.CB_Legende.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label15.Location = New System.Drawing.Point(7, 162)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(92, 15)
        Me.Label15.TabIndex = 437
        Me.Label15.Text = "Distance (mm):"
        '
        'Nud_Distance_Detec_Sample
        '
        Me.Nud_Distance_Detec_Sample.BackColor = System.Drawing.Color.DodgerBlue
        Me.Nud_Distance_Detec_Sample.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Nud_Distance_Detec_Sample.DecimalPlaces = 2
        Me.Nud_Distance_Detec_Sample.Enabled = False
        Me.Nud_Distance_Detec_Sample.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nud_Distance_Detec_Sample.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Nud_Distance_Detec_Sample.Location = New System.Drawing.Point(103, 161)
        Me.Nud_Distance_Detec_Sample.Maximum = New Decimal(New Integer() {6000, 0, 0, 0})
        Me.Nud_Distance_Detec_Sample.Name = "Nud_Distance_Detec_Sample"
        Me.Nud_Distance_Detec_Sample.Size = New System.Drawing.Size(67, 20)
        Me.Nud_Distance_Detec_Sample.TabIndex = 438
        Me.Nud_Distance_Detec_Sample.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Nud_Distance_Detec_Sample.Value = New Decimal(New Integer() {4252, 0, 0, 131072})
        Me.Nud_Distance_Detec_Sample.Visible = False
        '
        'Lbl_Distance_init
        '
        Me.Lbl_Distance_init.AutoSize = True
        Me.Lbl_Distance_init.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Distance_init.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Distance_init.Location = New System.Drawing.Point(182, 162)
        Me.Lbl_Distance_init.Name = "Lbl_Distance_init"
        Me.Lbl_Distance_init.Size = New System.Drawing.Size(41, 15)
        Me.Lbl_Distance_init.TabIndex = 436
        Me.Lbl_Distance_init.Text = "42.522"
        '
        'Nud_R_Gamma
        '
        Me.Nud_R_Gamma.BackColor = System.Drawing.Color.DodgerBlue
        Me.Nud_R_Gamma.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Nud_R_Gamma.DecimalPlaces = 2
        Me.Nud_R_Gamma.Enabled = False
        Me.Nud_R_Gamma.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nud_R_Gamma.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Nud_R_Gamma.Location = New System.Drawing.Point(103, 82)
        Me.Nud_R_Gamma.Maximum = New Decimal(New Integer() {1500, 0, 0, 0})
        Me.Nud_R_Gamma.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Nud_R_Gamma.Name = "Nud_R_Gamma"
        Me.Nud_R_Gamma.Size = New System.Drawing.Size(67, 20)
        Me.Nud_R_Gamma.TabIndex = 429
        Me.Nud_R_Gamma.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Nud_R_Gamma.Value = New Decimal(New Integer() {4788, 0, 0, 131072})
        Me.Nud_R_Gamma.Visible = False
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
        'CB_drawmode
        '
        Me.CB_drawmode.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_drawmode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_drawmode.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_drawmode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_drawmode.FormattingEnabled = True
        Me.CB_drawmode.Items.AddRange(New Object() {"Austenite Int", "Austenite Vol", "Theta(alpha)", "d(alpha)", "FWHM(alpha)", "Strength(alpha)", "Rwp(alpha)"})
        Me.CB_drawmode.Location = New System.Drawing.Point(103, 24)
        Me.CB_drawmode.Name = "CB_drawmode"
        Me.CB_drawmode.Size = New System.Drawing.Size(145, 23)
        Me.CB_drawmode.TabIndex = 258
        '
        'CB_Annotations
        '
        Me.CB_Annotations.AutoSize = True
        Me.CB_Annotations.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Annotations.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Annotations.Location = New System.Drawing.Point(118, 223)
        Me.CB_Annotations.Name = "CB_Annotations"
        Me.CB_Annotations.Size = New System.Drawing.Size(130, 19)
        Me.CB_Annotations.TabIndex = 425
        Me.CB_Annotations.Text = "Show Annotations:"
        Me.CB_Annotations.UseMnemonic = False
        Me.CB_Annotations.UseVisualStyleBackColor = True
        Me.CB_Annotations.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(20, 109)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 15)
        Me.Label1.TabIndex = 257
        Me.Label1.Text = "Alpha range:"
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
        Me.Label43.Location = New System.Drawing.Point(22, 27)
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
        Me.NUD_alpha_inf.Location = New System.Drawing.Point(102, 108)
        Me.NUD_alpha_inf.Maximum = New Decimal(New Integer() {80, 0, 0, 0})
        Me.NUD_alpha_inf.Name = "NUD_alpha_inf"
        Me.NUD_alpha_inf.Size = New System.Drawing.Size(67, 20)
        Me.NUD_alpha_inf.TabIndex = 426
        Me.NUD_alpha_inf.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_alpha_inf.Visible = False
        '
        'RB_Method_Volume
        '
        Me.RB_Method_Volume.AutoSize = True
        Me.RB_Method_Volume.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Method_Volume.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Method_Volume.Location = New System.Drawing.Point(178, 55)
        Me.RB_Method_Volume.Name = "RB_Method_Volume"
        Me.RB_Method_Volume.Size = New System.Drawing.Size(96, 19)
        Me.RB_Method_Volume.TabIndex = 255
        Me.RB_Method_Volume.Text = "Volume ratio"
        Me.RB_Method_Volume.UseVisualStyleBackColor = True
        Me.RB_Method_Volume.Visible = False
        '
        'RB_Method_Intensite
        '
        Me.RB_Method_Intensite.AutoSize = True
        Me.RB_Method_Intensite.Checked = True
        Me.RB_Method_Intensite.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Method_Intensite.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Method_Intensite.Location = New System.Drawing.Point(178, 79)
        Me.RB_Method_Intensite.Name = "RB_Method_Intensite"
        Me.RB_Method_Intensite.Size = New System.Drawing.Size(103, 19)
        Me.RB_Method_Intensite.TabIndex = 256
        Me.RB_Method_Intensite.TabStop = True
        Me.RB_Method_Intensite.Text = "Intensity ratio"
        Me.RB_Method_Intensite.UseVisualStyleBackColor = True
        Me.RB_Method_Intensite.Visible = False
        '
        'Panel_PROF_Strain_Plot_Ligne_Austenite
        '
        Me.Panel_PROF_Strain_Plot_Ligne_Austenite.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_PROF_Strain_Plot_Ligne_Austenite.Controls.Add(Me.CB_charttype_Austenite)
        Me.Panel_PROF_Strain_Plot_Ligne_Austenite.Controls.Add(Me.Label7)
        Me.Panel_PROF_Strain_Plot_Ligne_Austenite.Controls.Add(Me.Lbl_PROF_Plot_Ligne_Austenite)
        Me.Panel_PROF_Strain_Plot_Ligne_Austenite.Controls.Add(Me.Btn_color_line_Austenite)
        Me.Panel_PROF_Strain_Plot_Ligne_Austenite.Controls.Add(Me.Label9)
        Me.Panel_PROF_Strain_Plot_Ligne_Austenite.Controls.Add(Me.Label10)
        Me.Panel_PROF_Strain_Plot_Ligne_Austenite.Controls.Add(Me.NUD_linewidth_Austenite)
        Me.Panel_PROF_Strain_Plot_Ligne_Austenite.Controls.Add(Me.CB_markertype_Austenite)
        Me.Panel_PROF_Strain_Plot_Ligne_Austenite.Controls.Add(Me.Label11)
        Me.Panel_PROF_Strain_Plot_Ligne_Austenite.Controls.Add(Me.NUD_markersize_Austenite)
        Me.Panel_PROF_Strain_Plot_Ligne_Austenite.Controls.Add(Me.Label12)
        Me.Panel_PROF_Strain_Plot_Ligne_Austenite.Controls.Add(Me.Btn_color_Points_Austenite)
        Me.Panel_PROF_Strain_Plot_Ligne_Austenite.Controls.Add(Me.Label13)
        Me.Panel_PROF_Strain_Plot_Ligne_Austenite.Location = New System.Drawing.Point(3, 259)
        Me.Panel_PROF_Strain_Plot_Ligne_Austenite.Name = "Panel_PROF_Strain_Plot_Ligne_Austenite"
        Me.Panel_PROF_Strain_Plot_Ligne_Austenite.Size = New System.Drawing.Size(280, 142)
        Me.Panel_PROF_Strain_Plot_Ligne_Austenite.TabIndex = 454
        '
        'CB_charttype_Austenite
        '
        Me.CB_charttype_Austenite.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_charttype_Austenite.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_charttype_Austenite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_charttype_Austenite.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_charttype_Austenite.FormattingEnabled = True
        Me.CB_charttype_Austenite.Items.AddRange(New Object() {"Polar", "Polar + Points", "Line", "Points", "Line + Points"})
        Me.CB_charttype_Austenite.Location = New System.Drawing.Point(98, 112)
        Me.CB_charttype_Austenite.Name = "CB_charttype_Austenite"
        Me.CB_charttype_Austenite.Size = New System.Drawing.Size(117, 21)
        Me.CB_charttype_Austenite.TabIndex = 428
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Location = New System.Drawing.Point(21, 114)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(69, 15)
        Me.Label7.TabIndex = 427
        Me.Label7.Text = "Chart Type:"
        '
        'Lbl_PROF_Plot_Ligne_Austenite
        '
        Me.Lbl_PROF_Plot_Ligne_Austenite.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_PROF_Plot_Ligne_Austenite.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_PROF_Plot_Ligne_Austenite.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_PROF_Plot_Ligne_Austenite.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_PROF_Plot_Ligne_Austenite.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_PROF_Plot_Ligne_Austenite.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_PROF_Plot_Ligne_Austenite.Name = "Lbl_PROF_Plot_Ligne_Austenite"
        Me.Lbl_PROF_Plot_Ligne_Austenite.Size = New System.Drawing.Size(280, 19)
        Me.Lbl_PROF_Plot_Ligne_Austenite.TabIndex = 42
        Me.Lbl_PROF_Plot_Ligne_Austenite.Text = "Lines / Markers Austenite"
        Me.Lbl_PROF_Plot_Ligne_Austenite.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_color_line_Austenite
        '
        Me.Btn_color_line_Austenite.BackColor = System.Drawing.Color.Black
        Me.Btn_color_line_Austenite.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Btn_color_line_Austenite.FlatAppearance.BorderSize = 0
        Me.Btn_color_line_Austenite.Location = New System.Drawing.Point(215, 27)
        Me.Btn_color_line_Austenite.Name = "Btn_color_line_Austenite"
        Me.Btn_color_line_Austenite.Size = New System.Drawing.Size(41, 20)
        Me.Btn_color_line_Austenite.TabIndex = 325
        Me.Btn_color_line_Austenite.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label9.Location = New System.Drawing.Point(150, 29)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 15)
        Me.Label9.TabIndex = 318
        Me.Label9.Text = "Line Color:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(23, 31)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(70, 15)
        Me.Label10.TabIndex = 319
        Me.Label10.Text = "Line Width:"
        '
        'NUD_linewidth_Austenite
        '
        Me.NUD_linewidth_Austenite.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_linewidth_Austenite.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_linewidth_Austenite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_linewidth_Austenite.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_linewidth_Austenite.Location = New System.Drawing.Point(97, 28)
        Me.NUD_linewidth_Austenite.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NUD_linewidth_Austenite.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_linewidth_Austenite.Name = "NUD_linewidth_Austenite"
        Me.NUD_linewidth_Austenite.Size = New System.Drawing.Size(43, 20)
        Me.NUD_linewidth_Austenite.TabIndex = 323
        Me.NUD_linewidth_Austenite.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_linewidth_Austenite.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CB_markertype_Austenite
        '
        Me.CB_markertype_Austenite.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_markertype_Austenite.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_markertype_Austenite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_markertype_Austenite.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_markertype_Austenite.FormattingEnabled = True
        Me.CB_markertype_Austenite.Items.AddRange(New Object() {"Circle", "Cross", "Triangle", "Square", "Star", "Diamond"})
        Me.CB_markertype_Austenite.Location = New System.Drawing.Point(98, 55)
        Me.CB_markertype_Austenite.Name = "CB_markertype_Austenite"
        Me.CB_markertype_Austenite.Size = New System.Drawing.Size(117, 21)
        Me.CB_markertype_Austenite.TabIndex = 324
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label11.Location = New System.Drawing.Point(14, 57)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(79, 15)
        Me.Label11.TabIndex = 321
        Me.Label11.Text = "Marker Type:"
        '
        'NUD_markersize_Austenite
        '
        Me.NUD_markersize_Austenite.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_markersize_Austenite.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_markersize_Austenite.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_markersize_Austenite.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_markersize_Austenite.Location = New System.Drawing.Point(98, 84)
        Me.NUD_markersize_Austenite.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NUD_markersize_Austenite.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_markersize_Austenite.Name = "NUD_markersize_Austenite"
        Me.NUD_markersize_Austenite.Size = New System.Drawing.Size(43, 20)
        Me.NUD_markersize_Austenite.TabIndex = 322
        Me.NUD_markersize_Austenite.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_markersize_Austenite.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.Location = New System.Drawing.Point(60, 86)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(33, 15)
        Me.Label12.TabIndex = 320
        Me.Label12.Text = "Size:"
        '
        'Btn_color_Points_Austenite
        '
        Me.Btn_color_Points_Austenite.BackColor = System.Drawing.Color.Black
        Me.Btn_color_Points_Austenite.FlatAppearance.BorderColor = System.Drawing.Color.GhostWhite
        Me.Btn_color_Points_Austenite.FlatAppearance.BorderSize = 2
        Me.Btn_color_Points_Austenite.Location = New System.Drawing.Point(215, 86)
        Me.Btn_color_Points_Austenite.Name = "Btn_color_Points_Austenite"
        Me.Btn_color_Points_Austenite.Size = New System.Drawing.Size(41, 20)
        Me.Btn_color_Points_Austenite.TabIndex = 327
        Me.Btn_color_Points_Austenite.UseVisualStyleBackColor = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label13.Location = New System.Drawing.Point(176, 88)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(39, 15)
        Me.Label13.TabIndex = 326
        Me.Label13.Text = "Color:"
        '
        'lbl_Moyenne_Intens_Raw
        '
        Me.lbl_Moyenne_Intens_Raw.AutoSize = True
        Me.lbl_Moyenne_Intens_Raw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Moyenne_Intens_Raw.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_Moyenne_Intens_Raw.Location = New System.Drawing.Point(3, 552)
        Me.lbl_Moyenne_Intens_Raw.Name = "lbl_Moyenne_Intens_Raw"
        Me.lbl_Moyenne_Intens_Raw.Size = New System.Drawing.Size(143, 16)
        Me.lbl_Moyenne_Intens_Raw.TabIndex = 443
        Me.lbl_Moyenne_Intens_Raw.Text = "Minimum Value: 245"
        Me.lbl_Moyenne_Intens_Raw.Visible = False
        '
        'Lbl_Moyenne_Volume_Raw
        '
        Me.Lbl_Moyenne_Volume_Raw.AutoSize = True
        Me.Lbl_Moyenne_Volume_Raw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Moyenne_Volume_Raw.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_Moyenne_Volume_Raw.Location = New System.Drawing.Point(3, 584)
        Me.Lbl_Moyenne_Volume_Raw.Name = "Lbl_Moyenne_Volume_Raw"
        Me.Lbl_Moyenne_Volume_Raw.Size = New System.Drawing.Size(142, 16)
        Me.Lbl_Moyenne_Volume_Raw.TabIndex = 445
        Me.Lbl_Moyenne_Volume_Raw.Text = "Average Value: 245"
        Me.Lbl_Moyenne_Volume_Raw.Visible = False
        '
        'Lbl_Min_Loc
        '
        Me.Lbl_Min_Loc.AutoSize = True
        Me.Lbl_Min_Loc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Min_Loc.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_Min_Loc.Location = New System.Drawing.Point(3, 600)
        Me.Lbl_Min_Loc.Name = "Lbl_Min_Loc"
        Me.Lbl_Min_Loc.Size = New System.Drawing.Size(172, 16)
        Me.Lbl_Min_Loc.TabIndex = 444
        Me.Lbl_Min_Loc.Text = "Standard Deviation: 245"
        Me.Lbl_Min_Loc.Visible = False
        '
        'Lbl_hkl_section
        '
        Me.Lbl_hkl_section.AutoSize = True
        Me.Lbl_hkl_section.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_hkl_section.ForeColor = System.Drawing.Color.Honeydew
        Me.Lbl_hkl_section.Location = New System.Drawing.Point(181, 600)
        Me.Lbl_hkl_section.Name = "Lbl_hkl_section"
        Me.Lbl_hkl_section.Size = New System.Drawing.Size(55, 16)
        Me.Lbl_hkl_section.TabIndex = 448
        Me.Lbl_hkl_section.Text = " Figure"
        '
        'Lbl_Moyenne_Volume_Fit
        '
        Me.Lbl_Moyenne_Volume_Fit.AutoSize = True
        Me.Lbl_Moyenne_Volume_Fit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Moyenne_Volume_Fit.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_Moyenne_Volume_Fit.Location = New System.Drawing.Point(3, 616)
        Me.Lbl_Moyenne_Volume_Fit.Name = "Lbl_Moyenne_Volume_Fit"
        Me.Lbl_Moyenne_Volume_Fit.Size = New System.Drawing.Size(142, 16)
        Me.Lbl_Moyenne_Volume_Fit.TabIndex = 455
        Me.Lbl_Moyenne_Volume_Fit.Text = "Average Value: 245"
        Me.Lbl_Moyenne_Volume_Fit.Visible = False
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
        ChartArea1.AxisX2.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        ChartArea1.AxisY2.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY2.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        ChartArea1.CursorX.Interval = 0.001R
        ChartArea1.CursorX.IsUserSelectionEnabled = True
        ChartArea1.CursorY.Interval = 0.001R
        ChartArea1.CursorY.IsUserSelectionEnabled = True
        ChartArea1.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Me.Chart1.ContextMenuStrip = Me.ContextMenuStrip1
        Legend1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Legend1.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Bottom
        Legend1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend1.ForeColor = System.Drawing.Color.GhostWhite
        Legend1.IsTextAutoFit = False
        Legend1.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend1)
        Me.Chart1.Location = New System.Drawing.Point(300, 7)
        Me.Chart1.Name = "Chart1"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Size = New System.Drawing.Size(916, 606)
        Me.Chart1.TabIndex = 458
        Me.Chart1.Text = "Chart2"
        Title1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title1.ForeColor = System.Drawing.Color.GhostWhite
        Title1.Name = "Title1"
        Title1.Text = "titre"
        Me.Chart1.Titles.Add(Title1)
        Me.Chart1.Visible = False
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
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(1, 662)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1442, 1)
        Me.Panel4.TabIndex = 461
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel7.Location = New System.Drawing.Point(1443, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1, 663)
        Me.Panel7.TabIndex = 459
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
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.ContextMenuStrip = Me.ContextMenuStrip2
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridView1.EnableHeadersVisualStyles = False
        Me.DataGridView1.GridColor = System.Drawing.Color.White
        Me.DataGridView1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.DataGridView1.Location = New System.Drawing.Point(1222, 20)
        Me.DataGridView1.Name = "DataGridView1"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView1.Size = New System.Drawing.Size(208, 632)
        Me.DataGridView1.TabIndex = 457
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(1, 663)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1443, 1)
        Me.Panel6.TabIndex = 462
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 664)
        Me.Panel5.TabIndex = 460
        '
        'Lbl_status_1
        '
        Me.Lbl_status_1.AutoSize = True
        Me.Lbl_status_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_status_1.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_status_1.Location = New System.Drawing.Point(349, 616)
        Me.Lbl_status_1.Name = "Lbl_status_1"
        Me.Lbl_status_1.Size = New System.Drawing.Size(172, 16)
        Me.Lbl_status_1.TabIndex = 455
        Me.Lbl_status_1.Text = "Standard Deviation: 245"
        Me.Lbl_status_1.Visible = False
        '
        'Lbl_Status_2
        '
        Me.Lbl_Status_2.AutoSize = True
        Me.Lbl_Status_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Status_2.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_Status_2.Location = New System.Drawing.Point(349, 640)
        Me.Lbl_Status_2.Name = "Lbl_Status_2"
        Me.Lbl_Status_2.Size = New System.Drawing.Size(172, 16)
        Me.Lbl_Status_2.TabIndex = 464
        Me.Lbl_Status_2.Text = "Standard Deviation: 245"
        Me.Lbl_Status_2.Visible = False
        '
        'SaveFileDialog_Prof
        '
        Me.SaveFileDialog_Prof.CheckFileExists = False
        Me.SaveFileDialog_Prof.FileName = "OpenFileDialog1"
        Me.SaveFileDialog_Prof.ShowHelp = True
        Me.SaveFileDialog_Prof.SupportMultiDottedExtensions = True
        '
        'PROF_Austenite
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1444, 664)
        Me.Controls.Add(Me.Lbl_Status_2)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.Chart1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Lbl_status_1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel5)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "PROF_Austenite"
        Me.Text = "- Retained Austenite"
        CType(Me.Nud_Incidence_angle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_PROF_Strain_Plot_Ligne_Ferrite.ResumeLayout(False)
        Me.Panel_PROF_Strain_Plot_Ligne_Ferrite.PerformLayout()
        CType(Me.NUD_linewidth_Ferrite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_markersize_Ferrite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nud_R_Ferrite, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.Panel_PROF_Strain_Options.ResumeLayout(False)
        Me.Panel_PROF_Strain_Options.PerformLayout()
        CType(Me.Nud_Distance_Detec_Sample, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nud_R_Gamma, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nud_alpha_sup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_alpha_inf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_PROF_Strain_Plot_Ligne_Austenite.ResumeLayout(False)
        Me.Panel_PROF_Strain_Plot_Ligne_Austenite.PerformLayout()
        CType(Me.NUD_linewidth_Austenite, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_markersize_Austenite, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip2.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
