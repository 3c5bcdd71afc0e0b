Partial Class Prof_Strain_Complet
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Prof_Strain_Complet))
        Me.Label278 = New System.Windows.Forms.Label()
        Me.Lbl_Distance_init_1 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Nud_Distance_Detec_Sample_1 = New System.Windows.Forms.NumericUpDown()
        Me.CB_Spiral_Correction = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Nud_Incidence_angle_1 = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Nud_Isotrop_Nu = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NUD_PROF_Theta_0 = New System.Windows.Forms.NumericUpDown()
        Me.Nud_Isotrop_E = New System.Windows.Forms.NumericUpDown()
        Me.Nud_alpha_sup = New System.Windows.Forms.NumericUpDown()
        Me.Label277 = New System.Windows.Forms.Label()
        Me.NUD_linewidth = New System.Windows.Forms.NumericUpDown()
        Me.CB_markertype = New System.Windows.Forms.ComboBox()
        Me.Label276 = New System.Windows.Forms.Label()
        Me.NUD_markersize = New System.Windows.Forms.NumericUpDown()
        Me.Label275 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Btn_color_line = New System.Windows.Forms.Button()
        Me.Btn_color_Points = New System.Windows.Forms.Button()
        Me.Pic_Box_PROF_Detecteur = New System.Windows.Forms.PictureBox()
        Me.Label279 = New System.Windows.Forms.Label()
        Me.Lbl_Local_Val = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Lbl_Regression_a = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Lbl_Regression_b = New System.Windows.Forms.Label()
        Me.CB_drawmode = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Lbl_Regression_R = New System.Windows.Forms.Label()
        Me.Panel_PROF_Strain_Results = New System.Windows.Forms.Panel()
        Me.GroupBoxML = New System.Windows.Forms.GroupBox()
        Me.lbl_ML_01 = New System.Windows.Forms.Label()
        Me.lbl_ML_00 = New System.Windows.Forms.Label()
        Me.lbl_ML_02 = New System.Windows.Forms.Label()
        Me.lbl_ML_10 = New System.Windows.Forms.Label()
        Me.lbl_ML_11 = New System.Windows.Forms.Label()
        Me.lbl_ML_12 = New System.Windows.Forms.Label()
        Me.lbl_ML_20 = New System.Windows.Forms.Label()
        Me.lbl_ML_21 = New System.Windows.Forms.Label()
        Me.lbl_ML_22 = New System.Windows.Forms.Label()
        Me.lbl_min = New System.Windows.Forms.Label()
        Me.Lbl_hkl_section = New System.Windows.Forms.Label()
        Me.lbl_Max = New System.Windows.Forms.Label()
        Me.Lbl_Stress = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel_Prof_Strain_Data_set = New System.Windows.Forms.Panel()
        Me.RB_View_set_1 = New System.Windows.Forms.RadioButton()
        Me.Lbl_data_set_3 = New System.Windows.Forms.Label()
        Me.Lbl_data_set_2 = New System.Windows.Forms.Label()
        Me.Btn_Load_Data_3 = New System.Windows.Forms.Button()
        Me.Btn_Load_Data_2 = New System.Windows.Forms.Button()
        Me.Btn_Load_Data_1 = New System.Windows.Forms.Button()
        Me.Lbl_data_set_1 = New System.Windows.Forms.Label()
        Me.Lbl_PROF_Data_Sets = New System.Windows.Forms.Label()
        Me.RB_View_set_3 = New System.Windows.Forms.RadioButton()
        Me.RB_View_set_2 = New System.Windows.Forms.RadioButton()
        Me.Panel_PROF_Strain_Options = New System.Windows.Forms.Panel()
        Me.Lbl_Distance_init_3 = New System.Windows.Forms.Label()
        Me.Nud_Distance_Detec_Sample_3 = New System.Windows.Forms.NumericUpDown()
        Me.Nud_Incidence_angle_3 = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_Distance_init_2 = New System.Windows.Forms.Label()
        Me.Nud_Distance_Detec_Sample_2 = New System.Windows.Forms.NumericUpDown()
        Me.Nud_Incidence_angle_2 = New System.Windows.Forms.NumericUpDown()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Lbl_PROF_Options = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.NUD_alpha_inf = New System.Windows.Forms.NumericUpDown()
        Me.CB_nbpt = New System.Windows.Forms.CheckBox()
        Me.RB_Theta_0_enter = New System.Windows.Forms.RadioButton()
        Me.RB_Theta_0_Mean = New System.Windows.Forms.RadioButton()
        Me.Panel_PROF_Strain_Plot_Ligne = New System.Windows.Forms.Panel()
        Me.CB_charttype = New System.Windows.Forms.ComboBox()
        Me.Label274 = New System.Windows.Forms.Label()
        Me.Lbl_PROF_Plot_Ligne = New System.Windows.Forms.Label()
        Me.ColorDialogPoints = New System.Windows.Forms.ColorDialog()
        Me.SaveFileDialog_Prof = New System.Windows.Forms.OpenFileDialog()
        Me.ColorDialogLine = New System.Windows.Forms.ColorDialog()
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
        Me.OpenFileDialog_Strain = New System.Windows.Forms.OpenFileDialog()
        CType(Me.Nud_Distance_Detec_Sample_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nud_Incidence_angle_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nud_Isotrop_Nu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_PROF_Theta_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nud_Isotrop_E, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nud_alpha_sup, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_linewidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_markersize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic_Box_PROF_Detecteur, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_PROF_Strain_Results.SuspendLayout()
        Me.GroupBoxML.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.Panel_Prof_Strain_Data_set.SuspendLayout()
        Me.Panel_PROF_Strain_Options.SuspendLayout()
        CType(Me.Nud_Distance_Detec_Sample_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nud_Incidence_angle_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nud_Distance_Detec_Sample_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nud_Incidence_angle_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_alpha_inf, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_PROF_Strain_Plot_Ligne.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        'Lbl_Distance_init_1
        '
        Me.Lbl_Distance_init_1.AutoSize = True
        Me.Lbl_Distance_init_1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Distance_init_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Distance_init_1.Location = New System.Drawing.Point(212, 154)
        Me.Lbl_Distance_init_1.Name = "Lbl_Distance_init_1"
        Me.Lbl_Distance_init_1.Size = New System.Drawing.Size(41, 15)
        Me.Lbl_Distance_init_1.TabIndex = 440
        Me.Lbl_Distance_init_1.Text = "42.522"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Location = New System.Drawing.Point(114, 135)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(92, 15)
        Me.Label8.TabIndex = 438
        Me.Label8.Text = "Distance (mm):"
        '
        'Nud_Distance_Detec_Sample_1
        '
        Me.Nud_Distance_Detec_Sample_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.Nud_Distance_Detec_Sample_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Nud_Distance_Detec_Sample_1.DecimalPlaces = 2
        Me.Nud_Distance_Detec_Sample_1.Enabled = False
        Me.Nud_Distance_Detec_Sample_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nud_Distance_Detec_Sample_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Nud_Distance_Detec_Sample_1.Location = New System.Drawing.Point(125, 153)
        Me.Nud_Distance_Detec_Sample_1.Maximum = New Decimal(New Integer() {70, 0, 0, 0})
        Me.Nud_Distance_Detec_Sample_1.Name = "Nud_Distance_Detec_Sample_1"
        Me.Nud_Distance_Detec_Sample_1.Size = New System.Drawing.Size(67, 20)
        Me.Nud_Distance_Detec_Sample_1.TabIndex = 439
        Me.Nud_Distance_Detec_Sample_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Nud_Distance_Detec_Sample_1.Value = New Decimal(New Integer() {4252, 0, 0, 131072})
        Me.Nud_Distance_Detec_Sample_1.Visible = False
        '
        'CB_Spiral_Correction
        '
        Me.CB_Spiral_Correction.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_Spiral_Correction.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_Spiral_Correction.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Spiral_Correction.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_Spiral_Correction.FormattingEnabled = True
        Me.CB_Spiral_Correction.Items.AddRange(New Object() {"None", "Linear_keep_Thet(0)", "Linear_keep_Thet(360)", "Linear_change_both"})
        Me.CB_Spiral_Correction.Location = New System.Drawing.Point(102, 238)
        Me.CB_Spiral_Correction.Name = "CB_Spiral_Correction"
        Me.CB_Spiral_Correction.Size = New System.Drawing.Size(143, 23)
        Me.CB_Spiral_Correction.TabIndex = 435
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(25, 245)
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
        Me.Label5.Location = New System.Drawing.Point(23, 135)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(79, 15)
        Me.Label5.TabIndex = 432
        Me.Label5.Text = "incidence (°):"
        '
        'Nud_Incidence_angle_1
        '
        Me.Nud_Incidence_angle_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.Nud_Incidence_angle_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Nud_Incidence_angle_1.DecimalPlaces = 2
        Me.Nud_Incidence_angle_1.Enabled = False
        Me.Nud_Incidence_angle_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nud_Incidence_angle_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Nud_Incidence_angle_1.Location = New System.Drawing.Point(28, 153)
        Me.Nud_Incidence_angle_1.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.Nud_Incidence_angle_1.Name = "Nud_Incidence_angle_1"
        Me.Nud_Incidence_angle_1.Size = New System.Drawing.Size(67, 20)
        Me.Nud_Incidence_angle_1.TabIndex = 433
        Me.Nud_Incidence_angle_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Nud_Incidence_angle_1.Value = New Decimal(New Integer() {35, 0, 0, 0})
        Me.Nud_Incidence_angle_1.Visible = False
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
        'Nud_Isotrop_Nu
        '
        Me.Nud_Isotrop_Nu.BackColor = System.Drawing.Color.DodgerBlue
        Me.Nud_Isotrop_Nu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Nud_Isotrop_Nu.DecimalPlaces = 3
        Me.Nud_Isotrop_Nu.Enabled = False
        Me.Nud_Isotrop_Nu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nud_Isotrop_Nu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Nud_Isotrop_Nu.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.Nud_Isotrop_Nu.Location = New System.Drawing.Point(103, 55)
        Me.Nud_Isotrop_Nu.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Nud_Isotrop_Nu.Name = "Nud_Isotrop_Nu"
        Me.Nud_Isotrop_Nu.Size = New System.Drawing.Size(67, 20)
        Me.Nud_Isotrop_Nu.TabIndex = 431
        Me.Nud_Isotrop_Nu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Nud_Isotrop_Nu.Value = New Decimal(New Integer() {29, 0, 0, 131072})
        Me.Nud_Isotrop_Nu.Visible = False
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
        'NUD_PROF_Theta_0
        '
        Me.NUD_PROF_Theta_0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_PROF_Theta_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_PROF_Theta_0.DecimalPlaces = 3
        Me.NUD_PROF_Theta_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_PROF_Theta_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_PROF_Theta_0.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_PROF_Theta_0.Location = New System.Drawing.Point(165, 293)
        Me.NUD_PROF_Theta_0.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_PROF_Theta_0.Name = "NUD_PROF_Theta_0"
        Me.NUD_PROF_Theta_0.Size = New System.Drawing.Size(80, 20)
        Me.NUD_PROF_Theta_0.TabIndex = 437
        Me.NUD_PROF_Theta_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_PROF_Theta_0.Value = New Decimal(New Integer() {156396, 0, 0, 196608})
        '
        'Nud_Isotrop_E
        '
        Me.Nud_Isotrop_E.BackColor = System.Drawing.Color.DodgerBlue
        Me.Nud_Isotrop_E.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Nud_Isotrop_E.DecimalPlaces = 2
        Me.Nud_Isotrop_E.Enabled = False
        Me.Nud_Isotrop_E.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nud_Isotrop_E.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Nud_Isotrop_E.Location = New System.Drawing.Point(103, 81)
        Me.Nud_Isotrop_E.Maximum = New Decimal(New Integer() {1500, 0, 0, 0})
        Me.Nud_Isotrop_E.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Nud_Isotrop_E.Name = "Nud_Isotrop_E"
        Me.Nud_Isotrop_E.Size = New System.Drawing.Size(67, 20)
        Me.Nud_Isotrop_E.TabIndex = 429
        Me.Nud_Isotrop_E.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Nud_Isotrop_E.Value = New Decimal(New Integer() {210, 0, 0, 0})
        Me.Nud_Isotrop_E.Visible = False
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
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Location = New System.Drawing.Point(15, 270)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(78, 15)
        Me.Label7.TabIndex = 436
        Me.Label7.Text = "2Theta_0 (°):"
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
        'Pic_Box_PROF_Detecteur
        '
        Me.Pic_Box_PROF_Detecteur.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Pic_Box_PROF_Detecteur.Location = New System.Drawing.Point(327, 617)
        Me.Pic_Box_PROF_Detecteur.Name = "Pic_Box_PROF_Detecteur"
        Me.Pic_Box_PROF_Detecteur.Size = New System.Drawing.Size(100, 90)
        Me.Pic_Box_PROF_Detecteur.TabIndex = 466
        Me.Pic_Box_PROF_Detecteur.TabStop = False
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
        'Lbl_Local_Val
        '
        Me.Lbl_Local_Val.AutoSize = True
        Me.Lbl_Local_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Local_Val.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_Local_Val.Location = New System.Drawing.Point(443, 680)
        Me.Lbl_Local_Val.Name = "Lbl_Local_Val"
        Me.Lbl_Local_Val.Size = New System.Drawing.Size(143, 16)
        Me.Lbl_Local_Val.TabIndex = 467
        Me.Lbl_Local_Val.Text = "Minimum Value: 245"
        Me.Lbl_Local_Val.Visible = False
        '
        'Lbl_Regression_a
        '
        Me.Lbl_Regression_a.AutoSize = True
        Me.Lbl_Regression_a.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Regression_a.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_Regression_a.Location = New System.Drawing.Point(16, 164)
        Me.Lbl_Regression_a.Name = "Lbl_Regression_a"
        Me.Lbl_Regression_a.Size = New System.Drawing.Size(172, 16)
        Me.Lbl_Regression_a.TabIndex = 444
        Me.Lbl_Regression_a.Text = "Standard Deviation: 245"
        Me.ToolTip1.SetToolTip(Me.Lbl_Regression_a, "Slope of the Epsilon_1(cos(alpha)) curve")
        Me.Lbl_Regression_a.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(3, 156)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(15, 15)
        Me.Label10.TabIndex = 445
        Me.Label10.Text = "1:"
        Me.ToolTip1.SetToolTip(Me.Label10, "Elastic constant (isotropic case)")
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label11.Location = New System.Drawing.Point(3, 182)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(16, 15)
        Me.Label11.TabIndex = 449
        Me.Label11.Text = "2:"
        Me.ToolTip1.SetToolTip(Me.Label11, "Elastic constant (isotropic case)")
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label13.Location = New System.Drawing.Point(3, 208)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(16, 15)
        Me.Label13.TabIndex = 453
        Me.Label13.Text = "3:"
        Me.ToolTip1.SetToolTip(Me.Label13, "Elastic constant (isotropic case)")
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.Location = New System.Drawing.Point(236, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(34, 15)
        Me.Label12.TabIndex = 447
        Me.Label12.Text = "View"
        Me.ToolTip1.SetToolTip(Me.Label12, "Elastic constant (isotropic case)")
        '
        'Lbl_Regression_b
        '
        Me.Lbl_Regression_b.AutoSize = True
        Me.Lbl_Regression_b.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Regression_b.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_Regression_b.Location = New System.Drawing.Point(83, 209)
        Me.Lbl_Regression_b.Name = "Lbl_Regression_b"
        Me.Lbl_Regression_b.Size = New System.Drawing.Size(172, 16)
        Me.Lbl_Regression_b.TabIndex = 454
        Me.Lbl_Regression_b.Text = "Standard Deviation: 245"
        Me.Lbl_Regression_b.Visible = False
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
        Me.Lbl_Regression_R.Location = New System.Drawing.Point(15, 235)
        Me.Lbl_Regression_R.Name = "Lbl_Regression_R"
        Me.Lbl_Regression_R.Size = New System.Drawing.Size(172, 16)
        Me.Lbl_Regression_R.TabIndex = 455
        Me.Lbl_Regression_R.Text = "Standard Deviation: 245"
        Me.Lbl_Regression_R.Visible = False
        '
        'Panel_PROF_Strain_Results
        '
        Me.Panel_PROF_Strain_Results.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_PROF_Strain_Results.Controls.Add(Me.GroupBoxML)
        Me.Panel_PROF_Strain_Results.Controls.Add(Me.lbl_min)
        Me.Panel_PROF_Strain_Results.Controls.Add(Me.Label9)
        Me.Panel_PROF_Strain_Results.Controls.Add(Me.Lbl_hkl_section)
        Me.Panel_PROF_Strain_Results.Controls.Add(Me.Lbl_Regression_R)
        Me.Panel_PROF_Strain_Results.Controls.Add(Me.lbl_Max)
        Me.Panel_PROF_Strain_Results.Controls.Add(Me.Lbl_Regression_b)
        Me.Panel_PROF_Strain_Results.Controls.Add(Me.Lbl_Regression_a)
        Me.Panel_PROF_Strain_Results.Controls.Add(Me.Lbl_Stress)
        Me.Panel_PROF_Strain_Results.Location = New System.Drawing.Point(3, 619)
        Me.Panel_PROF_Strain_Results.Name = "Panel_PROF_Strain_Results"
        Me.Panel_PROF_Strain_Results.Size = New System.Drawing.Size(280, 294)
        Me.Panel_PROF_Strain_Results.TabIndex = 454
        '
        'GroupBoxML
        '
        Me.GroupBoxML.Controls.Add(Me.lbl_ML_01)
        Me.GroupBoxML.Controls.Add(Me.lbl_ML_00)
        Me.GroupBoxML.Controls.Add(Me.lbl_ML_02)
        Me.GroupBoxML.Controls.Add(Me.lbl_ML_10)
        Me.GroupBoxML.Controls.Add(Me.lbl_ML_11)
        Me.GroupBoxML.Controls.Add(Me.lbl_ML_12)
        Me.GroupBoxML.Controls.Add(Me.lbl_ML_20)
        Me.GroupBoxML.Controls.Add(Me.lbl_ML_21)
        Me.GroupBoxML.Controls.Add(Me.lbl_ML_22)
        Me.GroupBoxML.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.GroupBoxML.ForeColor = System.Drawing.Color.DodgerBlue
        Me.GroupBoxML.Location = New System.Drawing.Point(10, 27)
        Me.GroupBoxML.Name = "GroupBoxML"
        Me.GroupBoxML.Size = New System.Drawing.Size(178, 95)
        Me.GroupBoxML.TabIndex = 456
        Me.GroupBoxML.TabStop = False
        Me.GroupBoxML.Text = "Stress Tensor"
        '
        'lbl_ML_01
        '
        Me.lbl_ML_01.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ML_01.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ML_01.Location = New System.Drawing.Point(60, 20)
        Me.lbl_ML_01.Name = "lbl_ML_01"
        Me.lbl_ML_01.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ML_01.TabIndex = 334
        Me.lbl_ML_01.Text = "150.12345678"
        Me.lbl_ML_01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ML_00
        '
        Me.lbl_ML_00.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ML_00.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ML_00.Location = New System.Drawing.Point(10, 20)
        Me.lbl_ML_00.Name = "lbl_ML_00"
        Me.lbl_ML_00.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ML_00.TabIndex = 333
        Me.lbl_ML_00.Text = "150.12345678"
        Me.lbl_ML_00.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ML_02
        '
        Me.lbl_ML_02.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ML_02.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ML_02.Location = New System.Drawing.Point(110, 20)
        Me.lbl_ML_02.Name = "lbl_ML_02"
        Me.lbl_ML_02.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ML_02.TabIndex = 335
        Me.lbl_ML_02.Text = "150.12345678"
        Me.lbl_ML_02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ML_10
        '
        Me.lbl_ML_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ML_10.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ML_10.Location = New System.Drawing.Point(10, 41)
        Me.lbl_ML_10.Name = "lbl_ML_10"
        Me.lbl_ML_10.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ML_10.TabIndex = 336
        Me.lbl_ML_10.Text = "150.12345678"
        Me.lbl_ML_10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ML_11
        '
        Me.lbl_ML_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ML_11.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ML_11.Location = New System.Drawing.Point(60, 41)
        Me.lbl_ML_11.Name = "lbl_ML_11"
        Me.lbl_ML_11.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ML_11.TabIndex = 337
        Me.lbl_ML_11.Text = "150.12345678"
        Me.lbl_ML_11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ML_12
        '
        Me.lbl_ML_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ML_12.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ML_12.Location = New System.Drawing.Point(110, 41)
        Me.lbl_ML_12.Name = "lbl_ML_12"
        Me.lbl_ML_12.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ML_12.TabIndex = 338
        Me.lbl_ML_12.Text = "150.12345678"
        Me.lbl_ML_12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ML_20
        '
        Me.lbl_ML_20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ML_20.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ML_20.Location = New System.Drawing.Point(10, 62)
        Me.lbl_ML_20.Name = "lbl_ML_20"
        Me.lbl_ML_20.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ML_20.TabIndex = 339
        Me.lbl_ML_20.Text = "150.12345678"
        Me.lbl_ML_20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ML_21
        '
        Me.lbl_ML_21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ML_21.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ML_21.Location = New System.Drawing.Point(60, 62)
        Me.lbl_ML_21.Name = "lbl_ML_21"
        Me.lbl_ML_21.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ML_21.TabIndex = 340
        Me.lbl_ML_21.Text = "150.12345678"
        Me.lbl_ML_21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ML_22
        '
        Me.lbl_ML_22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ML_22.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ML_22.Location = New System.Drawing.Point(110, 62)
        Me.lbl_ML_22.Name = "lbl_ML_22"
        Me.lbl_ML_22.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ML_22.TabIndex = 341
        Me.lbl_ML_22.Text = "150.12345678"
        Me.lbl_ML_22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_min
        '
        Me.lbl_min.AutoSize = True
        Me.lbl_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_min.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_min.Location = New System.Drawing.Point(15, 270)
        Me.lbl_min.Name = "lbl_min"
        Me.lbl_min.Size = New System.Drawing.Size(143, 16)
        Me.lbl_min.TabIndex = 443
        Me.lbl_min.Text = "Minimum Value: 245"
        Me.lbl_min.Visible = False
        '
        'Lbl_hkl_section
        '
        Me.Lbl_hkl_section.AutoSize = True
        Me.Lbl_hkl_section.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_hkl_section.ForeColor = System.Drawing.Color.Honeydew
        Me.Lbl_hkl_section.Location = New System.Drawing.Point(16, 190)
        Me.Lbl_hkl_section.Name = "Lbl_hkl_section"
        Me.Lbl_hkl_section.Size = New System.Drawing.Size(51, 16)
        Me.Lbl_hkl_section.TabIndex = 448
        Me.Lbl_hkl_section.Text = "Figure"
        '
        'lbl_Max
        '
        Me.lbl_Max.AutoSize = True
        Me.lbl_Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Max.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_Max.Location = New System.Drawing.Point(16, 251)
        Me.lbl_Max.Name = "lbl_Max"
        Me.lbl_Max.Size = New System.Drawing.Size(147, 16)
        Me.lbl_Max.TabIndex = 442
        Me.lbl_Max.Text = "Maximum Value: 245"
        Me.lbl_Max.Visible = False
        '
        'Lbl_Stress
        '
        Me.Lbl_Stress.AutoSize = True
        Me.Lbl_Stress.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Stress.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_Stress.Location = New System.Drawing.Point(16, 139)
        Me.Lbl_Stress.Name = "Lbl_Stress"
        Me.Lbl_Stress.Size = New System.Drawing.Size(142, 16)
        Me.Lbl_Stress.TabIndex = 445
        Me.Lbl_Stress.Text = "Average Value: 245"
        Me.Lbl_Stress.Visible = False
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_Prof_Strain_Data_set)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_PROF_Strain_Options)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_PROF_Strain_Plot_Ligne)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_PROF_Strain_Results)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(8, 6)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(290, 697)
        Me.FlowLayoutPanel1.TabIndex = 465
        '
        'Panel_Prof_Strain_Data_set
        '
        Me.Panel_Prof_Strain_Data_set.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Prof_Strain_Data_set.Controls.Add(Me.Label12)
        Me.Panel_Prof_Strain_Data_set.Controls.Add(Me.RB_View_set_1)
        Me.Panel_Prof_Strain_Data_set.Controls.Add(Me.Lbl_data_set_3)
        Me.Panel_Prof_Strain_Data_set.Controls.Add(Me.Lbl_data_set_2)
        Me.Panel_Prof_Strain_Data_set.Controls.Add(Me.Btn_Load_Data_3)
        Me.Panel_Prof_Strain_Data_set.Controls.Add(Me.Btn_Load_Data_2)
        Me.Panel_Prof_Strain_Data_set.Controls.Add(Me.Btn_Load_Data_1)
        Me.Panel_Prof_Strain_Data_set.Controls.Add(Me.Lbl_data_set_1)
        Me.Panel_Prof_Strain_Data_set.Controls.Add(Me.Lbl_PROF_Data_Sets)
        Me.Panel_Prof_Strain_Data_set.Controls.Add(Me.RB_View_set_3)
        Me.Panel_Prof_Strain_Data_set.Controls.Add(Me.RB_View_set_2)
        Me.Panel_Prof_Strain_Data_set.Location = New System.Drawing.Point(3, 3)
        Me.Panel_Prof_Strain_Data_set.Name = "Panel_Prof_Strain_Data_set"
        Me.Panel_Prof_Strain_Data_set.Size = New System.Drawing.Size(280, 125)
        Me.Panel_Prof_Strain_Data_set.TabIndex = 455
        '
        'RB_View_set_1
        '
        Me.RB_View_set_1.AutoSize = True
        Me.RB_View_set_1.Checked = True
        Me.RB_View_set_1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_View_set_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_View_set_1.Location = New System.Drawing.Point(246, 40)
        Me.RB_View_set_1.Name = "RB_View_set_1"
        Me.RB_View_set_1.Size = New System.Drawing.Size(14, 13)
        Me.RB_View_set_1.TabIndex = 446
        Me.RB_View_set_1.TabStop = True
        Me.RB_View_set_1.UseVisualStyleBackColor = True
        '
        'Lbl_data_set_3
        '
        Me.Lbl_data_set_3.AutoSize = True
        Me.Lbl_data_set_3.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Lbl_data_set_3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_data_set_3.Location = New System.Drawing.Point(156, 94)
        Me.Lbl_data_set_3.Name = "Lbl_data_set_3"
        Me.Lbl_data_set_3.Size = New System.Drawing.Size(86, 16)
        Me.Lbl_data_set_3.TabIndex = 445
        Me.Lbl_data_set_3.Text = "y ¹ 0°, f = 90°"
        '
        'Lbl_data_set_2
        '
        Me.Lbl_data_set_2.AutoSize = True
        Me.Lbl_data_set_2.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Lbl_data_set_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_data_set_2.Location = New System.Drawing.Point(156, 63)
        Me.Lbl_data_set_2.Name = "Lbl_data_set_2"
        Me.Lbl_data_set_2.Size = New System.Drawing.Size(79, 16)
        Me.Lbl_data_set_2.TabIndex = 444
        Me.Lbl_data_set_2.Text = "y ¹ 0°, f = 0°"
        '
        'Btn_Load_Data_3
        '
        Me.Btn_Load_Data_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Load_Data_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Load_Data_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Load_Data_3.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Load_Data_3.Location = New System.Drawing.Point(6, 90)
        Me.Btn_Load_Data_3.Name = "Btn_Load_Data_3"
        Me.Btn_Load_Data_3.Size = New System.Drawing.Size(144, 24)
        Me.Btn_Load_Data_3.TabIndex = 443
        Me.Btn_Load_Data_3.Text = "Load Data 3"
        Me.Btn_Load_Data_3.UseVisualStyleBackColor = False
        '
        'Btn_Load_Data_2
        '
        Me.Btn_Load_Data_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Load_Data_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Load_Data_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Load_Data_2.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Load_Data_2.Location = New System.Drawing.Point(6, 60)
        Me.Btn_Load_Data_2.Name = "Btn_Load_Data_2"
        Me.Btn_Load_Data_2.Size = New System.Drawing.Size(144, 24)
        Me.Btn_Load_Data_2.TabIndex = 442
        Me.Btn_Load_Data_2.Text = "Load Data 2"
        Me.Btn_Load_Data_2.UseVisualStyleBackColor = False
        '
        'Btn_Load_Data_1
        '
        Me.Btn_Load_Data_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Load_Data_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Load_Data_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Load_Data_1.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Load_Data_1.Location = New System.Drawing.Point(6, 30)
        Me.Btn_Load_Data_1.Name = "Btn_Load_Data_1"
        Me.Btn_Load_Data_1.Size = New System.Drawing.Size(144, 24)
        Me.Btn_Load_Data_1.TabIndex = 441
        Me.Btn_Load_Data_1.Text = "Load Data 1"
        Me.Btn_Load_Data_1.UseVisualStyleBackColor = False
        '
        'Lbl_data_set_1
        '
        Me.Lbl_data_set_1.AutoSize = True
        Me.Lbl_data_set_1.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Lbl_data_set_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_data_set_1.Location = New System.Drawing.Point(156, 34)
        Me.Lbl_data_set_1.Name = "Lbl_data_set_1"
        Me.Lbl_data_set_1.Size = New System.Drawing.Size(41, 16)
        Me.Lbl_data_set_1.TabIndex = 257
        Me.Lbl_data_set_1.Text = "y = 0°"
        '
        'Lbl_PROF_Data_Sets
        '
        Me.Lbl_PROF_Data_Sets.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_PROF_Data_Sets.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_PROF_Data_Sets.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_PROF_Data_Sets.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_PROF_Data_Sets.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_PROF_Data_Sets.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_PROF_Data_Sets.Name = "Lbl_PROF_Data_Sets"
        Me.Lbl_PROF_Data_Sets.Size = New System.Drawing.Size(280, 19)
        Me.Lbl_PROF_Data_Sets.TabIndex = 42
        Me.Lbl_PROF_Data_Sets.Text = "Data Sets"
        Me.Lbl_PROF_Data_Sets.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RB_View_set_3
        '
        Me.RB_View_set_3.AutoSize = True
        Me.RB_View_set_3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_View_set_3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_View_set_3.Location = New System.Drawing.Point(246, 97)
        Me.RB_View_set_3.Name = "RB_View_set_3"
        Me.RB_View_set_3.Size = New System.Drawing.Size(14, 13)
        Me.RB_View_set_3.TabIndex = 255
        Me.RB_View_set_3.UseVisualStyleBackColor = True
        '
        'RB_View_set_2
        '
        Me.RB_View_set_2.AutoSize = True
        Me.RB_View_set_2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_View_set_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_View_set_2.Location = New System.Drawing.Point(246, 67)
        Me.RB_View_set_2.Name = "RB_View_set_2"
        Me.RB_View_set_2.Size = New System.Drawing.Size(14, 13)
        Me.RB_View_set_2.TabIndex = 256
        Me.RB_View_set_2.UseVisualStyleBackColor = True
        '
        'Panel_PROF_Strain_Options
        '
        Me.Panel_PROF_Strain_Options.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Label13)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Lbl_Distance_init_3)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Nud_Distance_Detec_Sample_3)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Nud_Incidence_angle_3)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Label11)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Lbl_Distance_init_2)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Nud_Distance_Detec_Sample_2)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Nud_Incidence_angle_2)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Label10)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Button1)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Lbl_Distance_init_1)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Label8)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Nud_Distance_Detec_Sample_1)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.CB_Spiral_Correction)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Label6)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Label5)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Nud_Incidence_angle_1)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Label4)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Nud_Isotrop_Nu)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Label2)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.NUD_PROF_Theta_0)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Label7)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Nud_Isotrop_E)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Nud_alpha_sup)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.CB_drawmode)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Label1)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Lbl_PROF_Options)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.Label43)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.NUD_alpha_inf)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.CB_nbpt)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.RB_Theta_0_enter)
        Me.Panel_PROF_Strain_Options.Controls.Add(Me.RB_Theta_0_Mean)
        Me.Panel_PROF_Strain_Options.Location = New System.Drawing.Point(3, 134)
        Me.Panel_PROF_Strain_Options.Name = "Panel_PROF_Strain_Options"
        Me.Panel_PROF_Strain_Options.Size = New System.Drawing.Size(280, 328)
        Me.Panel_PROF_Strain_Options.TabIndex = 441
        '
        'Lbl_Distance_init_3
        '
        Me.Lbl_Distance_init_3.AutoSize = True
        Me.Lbl_Distance_init_3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Distance_init_3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Distance_init_3.Location = New System.Drawing.Point(212, 206)
        Me.Lbl_Distance_init_3.Name = "Lbl_Distance_init_3"
        Me.Lbl_Distance_init_3.Size = New System.Drawing.Size(41, 15)
        Me.Lbl_Distance_init_3.TabIndex = 452
        Me.Lbl_Distance_init_3.Text = "42.522"
        '
        'Nud_Distance_Detec_Sample_3
        '
        Me.Nud_Distance_Detec_Sample_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.Nud_Distance_Detec_Sample_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Nud_Distance_Detec_Sample_3.DecimalPlaces = 2
        Me.Nud_Distance_Detec_Sample_3.Enabled = False
        Me.Nud_Distance_Detec_Sample_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nud_Distance_Detec_Sample_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Nud_Distance_Detec_Sample_3.Location = New System.Drawing.Point(125, 205)
        Me.Nud_Distance_Detec_Sample_3.Maximum = New Decimal(New Integer() {70, 0, 0, 0})
        Me.Nud_Distance_Detec_Sample_3.Name = "Nud_Distance_Detec_Sample_3"
        Me.Nud_Distance_Detec_Sample_3.Size = New System.Drawing.Size(67, 20)
        Me.Nud_Distance_Detec_Sample_3.TabIndex = 451
        Me.Nud_Distance_Detec_Sample_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Nud_Distance_Detec_Sample_3.Value = New Decimal(New Integer() {4252, 0, 0, 131072})
        Me.Nud_Distance_Detec_Sample_3.Visible = False
        '
        'Nud_Incidence_angle_3
        '
        Me.Nud_Incidence_angle_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.Nud_Incidence_angle_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Nud_Incidence_angle_3.DecimalPlaces = 2
        Me.Nud_Incidence_angle_3.Enabled = False
        Me.Nud_Incidence_angle_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nud_Incidence_angle_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Nud_Incidence_angle_3.Location = New System.Drawing.Point(28, 205)
        Me.Nud_Incidence_angle_3.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.Nud_Incidence_angle_3.Name = "Nud_Incidence_angle_3"
        Me.Nud_Incidence_angle_3.Size = New System.Drawing.Size(67, 20)
        Me.Nud_Incidence_angle_3.TabIndex = 450
        Me.Nud_Incidence_angle_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Nud_Incidence_angle_3.Value = New Decimal(New Integer() {35, 0, 0, 0})
        Me.Nud_Incidence_angle_3.Visible = False
        '
        'Lbl_Distance_init_2
        '
        Me.Lbl_Distance_init_2.AutoSize = True
        Me.Lbl_Distance_init_2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Distance_init_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Distance_init_2.Location = New System.Drawing.Point(212, 180)
        Me.Lbl_Distance_init_2.Name = "Lbl_Distance_init_2"
        Me.Lbl_Distance_init_2.Size = New System.Drawing.Size(41, 15)
        Me.Lbl_Distance_init_2.TabIndex = 448
        Me.Lbl_Distance_init_2.Text = "42.522"
        '
        'Nud_Distance_Detec_Sample_2
        '
        Me.Nud_Distance_Detec_Sample_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.Nud_Distance_Detec_Sample_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Nud_Distance_Detec_Sample_2.DecimalPlaces = 2
        Me.Nud_Distance_Detec_Sample_2.Enabled = False
        Me.Nud_Distance_Detec_Sample_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nud_Distance_Detec_Sample_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Nud_Distance_Detec_Sample_2.Location = New System.Drawing.Point(125, 179)
        Me.Nud_Distance_Detec_Sample_2.Maximum = New Decimal(New Integer() {70, 0, 0, 0})
        Me.Nud_Distance_Detec_Sample_2.Name = "Nud_Distance_Detec_Sample_2"
        Me.Nud_Distance_Detec_Sample_2.Size = New System.Drawing.Size(67, 20)
        Me.Nud_Distance_Detec_Sample_2.TabIndex = 447
        Me.Nud_Distance_Detec_Sample_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Nud_Distance_Detec_Sample_2.Value = New Decimal(New Integer() {4252, 0, 0, 131072})
        Me.Nud_Distance_Detec_Sample_2.Visible = False
        '
        'Nud_Incidence_angle_2
        '
        Me.Nud_Incidence_angle_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.Nud_Incidence_angle_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Nud_Incidence_angle_2.DecimalPlaces = 2
        Me.Nud_Incidence_angle_2.Enabled = False
        Me.Nud_Incidence_angle_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Nud_Incidence_angle_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Nud_Incidence_angle_2.Location = New System.Drawing.Point(28, 179)
        Me.Nud_Incidence_angle_2.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.Nud_Incidence_angle_2.Name = "Nud_Incidence_angle_2"
        Me.Nud_Incidence_angle_2.Size = New System.Drawing.Size(67, 20)
        Me.Nud_Incidence_angle_2.TabIndex = 446
        Me.Nud_Incidence_angle_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Nud_Incidence_angle_2.Value = New Decimal(New Integer() {35, 0, 0, 0})
        Me.Nud_Incidence_angle_2.Visible = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button1.Location = New System.Drawing.Point(3, 293)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(89, 24)
        Me.Button1.TabIndex = 444
        Me.Button1.Text = "Calculate"
        Me.Button1.UseVisualStyleBackColor = False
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
        'RB_Theta_0_enter
        '
        Me.RB_Theta_0_enter.AutoSize = True
        Me.RB_Theta_0_enter.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Theta_0_enter.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Theta_0_enter.Location = New System.Drawing.Point(102, 292)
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
        Me.RB_Theta_0_Mean.Location = New System.Drawing.Point(103, 268)
        Me.RB_Theta_0_Mean.Name = "RB_Theta_0_Mean"
        Me.RB_Theta_0_Mean.Size = New System.Drawing.Size(56, 19)
        Me.RB_Theta_0_Mean.TabIndex = 256
        Me.RB_Theta_0_Mean.TabStop = True
        Me.RB_Theta_0_Mean.Text = "Mean"
        Me.RB_Theta_0_Mean.UseVisualStyleBackColor = True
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
        Me.Panel_PROF_Strain_Plot_Ligne.Location = New System.Drawing.Point(3, 468)
        Me.Panel_PROF_Strain_Plot_Ligne.Name = "Panel_PROF_Strain_Plot_Ligne"
        Me.Panel_PROF_Strain_Plot_Ligne.Size = New System.Drawing.Size(280, 145)
        Me.Panel_PROF_Strain_Plot_Ligne.TabIndex = 453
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
        'SaveFileDialog_Prof
        '
        Me.SaveFileDialog_Prof.CheckFileExists = False
        Me.SaveFileDialog_Prof.FileName = "OpenFileDialog1"
        Me.SaveFileDialog_Prof.ShowHelp = True
        Me.SaveFileDialog_Prof.SupportMultiDottedExtensions = True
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
        Me.Chart1.Location = New System.Drawing.Point(304, 6)
        Me.Chart1.Name = "Chart1"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Size = New System.Drawing.Size(901, 667)
        Me.Chart1.TabIndex = 460
        Me.Chart1.Text = "Chart2"
        Title1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title1.ForeColor = System.Drawing.Color.GhostWhite
        Title1.Name = "Title1"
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
        Me.Panel4.Location = New System.Drawing.Point(1, 713)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1425, 1)
        Me.Panel4.TabIndex = 463
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel7.Location = New System.Drawing.Point(1426, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1, 714)
        Me.Panel7.TabIndex = 461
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
        Me.DataGridView1.Location = New System.Drawing.Point(1211, 8)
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
        Me.DataGridView1.Size = New System.Drawing.Size(208, 699)
        Me.DataGridView1.TabIndex = 459
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(1, 714)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1426, 1)
        Me.Panel6.TabIndex = 464
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 715)
        Me.Panel5.TabIndex = 462
        '
        'OpenFileDialog_Strain
        '
        Me.OpenFileDialog_Strain.FileName = "OpenFileDialog1"
        '
        'Prof_Strain_Complet
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1427, 715)
        Me.Controls.Add(Me.Pic_Box_PROF_Detecteur)
        Me.Controls.Add(Me.Lbl_Local_Val)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.Chart1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel5)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Prof_Strain_Complet"
        Me.Text = "- Strain - Complete Tensor"
        CType(Me.Nud_Distance_Detec_Sample_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nud_Incidence_angle_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nud_Isotrop_Nu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_PROF_Theta_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nud_Isotrop_E, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nud_alpha_sup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_linewidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_markersize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic_Box_PROF_Detecteur, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_PROF_Strain_Results.ResumeLayout(False)
        Me.Panel_PROF_Strain_Results.PerformLayout()
        Me.GroupBoxML.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.Panel_Prof_Strain_Data_set.ResumeLayout(False)
        Me.Panel_Prof_Strain_Data_set.PerformLayout()
        Me.Panel_PROF_Strain_Options.ResumeLayout(False)
        Me.Panel_PROF_Strain_Options.PerformLayout()
        CType(Me.Nud_Distance_Detec_Sample_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nud_Incidence_angle_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nud_Distance_Detec_Sample_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nud_Incidence_angle_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_alpha_inf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_PROF_Strain_Plot_Ligne.ResumeLayout(False)
        Me.Panel_PROF_Strain_Plot_Ligne.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip2.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
