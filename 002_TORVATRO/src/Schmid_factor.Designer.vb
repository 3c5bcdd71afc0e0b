Partial Class Schmid_factor
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Schmid_factor))
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.NUD_schmid_min_val = New System.Windows.Forms.NumericUpDown()
        Me.CB_result_file = New System.Windows.Forms.CheckBox()
        Me.CB_GB_IDEAL = New System.Windows.Forms.CheckBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.ComboBoxColoringBGideal = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.TB_Mw = New System.Windows.Forms.NumericUpDown()
        Me.TB_Ml = New System.Windows.Forms.NumericUpDown()
        Me.TB_Mu = New System.Windows.Forms.NumericUpDown()
        Me.TB_Mv = New System.Windows.Forms.NumericUpDown()
        Me.TB_Mk = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TB_Mh = New System.Windows.Forms.NumericUpDown()
        Me.Btn_color = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.NUDPhase = New System.Windows.Forms.NumericUpDown()
        Me.TB_NAME = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.RB_single = New System.Windows.Forms.RadioButton()
        Me.RB_list = New System.Windows.Forms.RadioButton()
        Me.CB_Ideal = New System.Windows.Forms.ComboBox()
        Me.CB_Components = New System.Windows.Forms.ComboBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.NUD_TAU_zero = New System.Windows.Forms.NumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btn_createmapideal = New System.Windows.Forms.Button()
        Me.Btn_instantplots = New System.Windows.Forms.Button()
        Me.btn_Add = New System.Windows.Forms.Button()
        Me.btn_remove = New System.Windows.Forms.Button()
        Me.Btn_Modify = New System.Windows.Forms.Button()
        Me.Btn_Compcolor = New System.Windows.Forms.Button()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel_custom_scale_schmid = New System.Windows.Forms.Panel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.NUD_Schmid_PD_min = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Schmid_min = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Schmid_PD_max = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Schmid_max = New System.Windows.Forms.NumericUpDown()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.CB_colorbartype = New System.Windows.Forms.ComboBox()
        Me.btn_colorbar_Schmid_pd = New System.Windows.Forms.Button()
        Me.btn_colorbar_Schmid = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.CB_custom_scale_schmid = New System.Windows.Forms.CheckBox()
        Me.CB_schmid_export_all_map = New System.Windows.Forms.CheckBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Label_lasym = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.NUD_ST22 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_ST12 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_ST02 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_ST20 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_ST10 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_ST21 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_ST00 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_ST11 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_ST01 = New System.Windows.Forms.NumericUpDown()
        Me.Chart2 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.Savegraph = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        CType(Me.NUD_schmid_min_val, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TB_Mw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TB_Ml, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TB_Mu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TB_Mv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TB_Mk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TB_Mh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDPhase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        CType(Me.NUD_TAU_zero, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel_custom_scale_schmid.SuspendLayout()
        CType(Me.NUD_Schmid_PD_min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Schmid_min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Schmid_PD_max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Schmid_max, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel9.SuspendLayout()
        CType(Me.NUD_ST22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_ST12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_ST02, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_ST20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_ST10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_ST21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_ST00, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_ST11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_ST01, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 736)
        Me.Panel5.TabIndex = 394
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(1, 735)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1196, 1)
        Me.Panel3.TabIndex = 395
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(1196, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 735)
        Me.Panel4.TabIndex = 396
        '
        'NUD_schmid_min_val
        '
        Me.NUD_schmid_min_val.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_schmid_min_val.DecimalPlaces = 2
        Me.NUD_schmid_min_val.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_schmid_min_val.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_schmid_min_val.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_schmid_min_val.Location = New System.Drawing.Point(341, 30)
        Me.NUD_schmid_min_val.Maximum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_schmid_min_val.Name = "NUD_schmid_min_val"
        Me.NUD_schmid_min_val.Size = New System.Drawing.Size(60, 20)
        Me.NUD_schmid_min_val.TabIndex = 257
        Me.NUD_schmid_min_val.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_schmid_min_val.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'CB_result_file
        '
        Me.CB_result_file.AutoSize = True
        Me.CB_result_file.BackColor = System.Drawing.Color.Transparent
        Me.CB_result_file.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_result_file.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_result_file.Location = New System.Drawing.Point(13, 200)
        Me.CB_result_file.Name = "CB_result_file"
        Me.CB_result_file.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_result_file.Size = New System.Drawing.Size(124, 19)
        Me.CB_result_file.TabIndex = 256
        Me.CB_result_file.Text = "Export results file"
        Me.CB_result_file.UseVisualStyleBackColor = False
        '
        'CB_GB_IDEAL
        '
        Me.CB_GB_IDEAL.AutoSize = True
        Me.CB_GB_IDEAL.BackColor = System.Drawing.Color.Transparent
        Me.CB_GB_IDEAL.Checked = True
        Me.CB_GB_IDEAL.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_GB_IDEAL.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_GB_IDEAL.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_GB_IDEAL.Location = New System.Drawing.Point(13, 175)
        Me.CB_GB_IDEAL.Name = "CB_GB_IDEAL"
        Me.CB_GB_IDEAL.RightToLeft = System.Windows.Forms.RightToLeft.No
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
        Me.Label34.Location = New System.Drawing.Point(9, 31)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(80, 15)
        Me.Label34.TabIndex = 254
        Me.Label34.Text = "Bgd coloring:"
        '
        'ComboBoxColoringBGideal
        '
        Me.ComboBoxColoringBGideal.BackColor = System.Drawing.Color.DodgerBlue
        Me.ComboBoxColoringBGideal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxColoringBGideal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxColoringBGideal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ComboBoxColoringBGideal.FormattingEnabled = True
        Me.ComboBoxColoringBGideal.Items.AddRange(New Object() {"Band Contrast", "Band Slope", "M. A. D."})
        Me.ComboBoxColoringBGideal.Location = New System.Drawing.Point(92, 29)
        Me.ComboBoxColoringBGideal.Name = "ComboBoxColoringBGideal"
        Me.ComboBoxColoringBGideal.Size = New System.Drawing.Size(108, 21)
        Me.ComboBoxColoringBGideal.TabIndex = 255
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(235, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(99, 15)
        Me.Label1.TabIndex = 252
        Me.Label1.Text = "Schmid Min. Val:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label14.Location = New System.Drawing.Point(13, 62)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(115, 15)
        Me.Label14.TabIndex = 252
        Me.Label14.Text = "Colorbar Schmid F.:"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label30.Location = New System.Drawing.Point(303, 216)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(33, 15)
        Me.Label30.TabIndex = 126
        Me.Label30.Text = "Save"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label13.Location = New System.Drawing.Point(71, 216)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(36, 15)
        Me.Label13.TabIndex = 126
        Me.Label13.Text = "Color"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label15.Location = New System.Drawing.Point(355, 216)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(49, 15)
        Me.Label15.TabIndex = 126
        Me.Label15.Text = "Do Map"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.Location = New System.Drawing.Point(125, 216)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(45, 15)
        Me.Label12.TabIndex = 126
        Me.Label12.Text = "Modify"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(179, 216)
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
        Me.Label9.Location = New System.Drawing.Point(249, 216)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(29, 15)
        Me.Label9.TabIndex = 126
        Me.Label9.Text = "Add"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ListView1
        '
        Me.ListView1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.ListView1.CheckBoxes = True
        Me.ListView1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView1.ForeColor = System.Drawing.Color.GhostWhite
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(7, 27)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(403, 122)
        Me.ListView1.TabIndex = 234
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.List
        '
        'TB_Mw
        '
        Me.TB_Mw.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Mw.Enabled = False
        Me.TB_Mw.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_Mw.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Mw.Location = New System.Drawing.Point(348, 90)
        Me.TB_Mw.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.TB_Mw.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.TB_Mw.Name = "TB_Mw"
        Me.TB_Mw.Size = New System.Drawing.Size(60, 20)
        Me.TB_Mw.TabIndex = 243
        Me.TB_Mw.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Ml
        '
        Me.TB_Ml.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Ml.Enabled = False
        Me.TB_Ml.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_Ml.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Ml.Location = New System.Drawing.Point(348, 67)
        Me.TB_Ml.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.TB_Ml.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.TB_Ml.Name = "TB_Ml"
        Me.TB_Ml.Size = New System.Drawing.Size(60, 20)
        Me.TB_Ml.TabIndex = 244
        Me.TB_Ml.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_Ml.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TB_Mu
        '
        Me.TB_Mu.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Mu.Enabled = False
        Me.TB_Mu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_Mu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Mu.Location = New System.Drawing.Point(220, 90)
        Me.TB_Mu.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.TB_Mu.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.TB_Mu.Name = "TB_Mu"
        Me.TB_Mu.Size = New System.Drawing.Size(60, 20)
        Me.TB_Mu.TabIndex = 245
        Me.TB_Mu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_Mu.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TB_Mv
        '
        Me.TB_Mv.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Mv.Enabled = False
        Me.TB_Mv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_Mv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Mv.Location = New System.Drawing.Point(284, 90)
        Me.TB_Mv.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.TB_Mv.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.TB_Mv.Name = "TB_Mv"
        Me.TB_Mv.Size = New System.Drawing.Size(60, 20)
        Me.TB_Mv.TabIndex = 240
        Me.TB_Mv.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_Mv.Value = New Decimal(New Integer() {1, 0, 0, -2147483648})
        '
        'TB_Mk
        '
        Me.TB_Mk.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Mk.Enabled = False
        Me.TB_Mk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_Mk.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Mk.Location = New System.Drawing.Point(284, 67)
        Me.TB_Mk.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.TB_Mk.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.TB_Mk.Name = "TB_Mk"
        Me.TB_Mk.Size = New System.Drawing.Size(60, 20)
        Me.TB_Mk.TabIndex = 241
        Me.TB_Mk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_Mk.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(176, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 15)
        Me.Label2.TabIndex = 93
        Me.Label2.Text = "h, k, l"
        '
        'TB_Mh
        '
        Me.TB_Mh.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Mh.Enabled = False
        Me.TB_Mh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_Mh.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Mh.Location = New System.Drawing.Point(220, 67)
        Me.TB_Mh.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.TB_Mh.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.TB_Mh.Name = "TB_Mh"
        Me.TB_Mh.Size = New System.Drawing.Size(60, 20)
        Me.TB_Mh.TabIndex = 242
        Me.TB_Mh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_Mh.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Btn_color
        '
        Me.Btn_color.BackColor = System.Drawing.Color.GhostWhite
        Me.Btn_color.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Btn_color.FlatAppearance.BorderSize = 0
        Me.Btn_color.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_color.Location = New System.Drawing.Point(49, 68)
        Me.Btn_color.Name = "Btn_color"
        Me.Btn_color.Size = New System.Drawing.Size(27, 14)
        Me.Btn_color.TabIndex = 119
        Me.Btn_color.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(285, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 15)
        Me.Label4.TabIndex = 238
        Me.Label4.Text = "Phase:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Location = New System.Drawing.Point(174, 92)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 15)
        Me.Label7.TabIndex = 93
        Me.Label7.Text = "u, v, w"
        '
        'NUDPhase
        '
        Me.NUDPhase.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUDPhase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUDPhase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUDPhase.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUDPhase.Location = New System.Drawing.Point(336, 28)
        Me.NUDPhase.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDPhase.Name = "NUDPhase"
        Me.NUDPhase.Size = New System.Drawing.Size(47, 20)
        Me.NUDPhase.TabIndex = 239
        Me.NUDPhase.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDPhase.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TB_NAME
        '
        Me.TB_NAME.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_NAME.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_NAME.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_NAME.Location = New System.Drawing.Point(127, 65)
        Me.TB_NAME.Name = "TB_NAME"
        Me.TB_NAME.Size = New System.Drawing.Size(41, 20)
        Me.TB_NAME.TabIndex = 136
        Me.TB_NAME.Text = "ID"
        Me.TB_NAME.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_NAME.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(7, 66)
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
        Me.Label6.Location = New System.Drawing.Point(83, 66)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 15)
        Me.Label6.TabIndex = 229
        Me.Label6.Text = "Name:"
        Me.Label6.Visible = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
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
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.EnableHeadersVisualStyles = False
        Me.DataGridView1.GridColor = System.Drawing.Color.White
        Me.DataGridView1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.DataGridView1.Location = New System.Drawing.Point(432, 619)
        Me.DataGridView1.Name = "DataGridView1"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView1.Size = New System.Drawing.Size(658, 81)
        Me.DataGridView1.TabIndex = 400
        '
        'RB_single
        '
        Me.RB_single.AutoSize = True
        Me.RB_single.Checked = True
        Me.RB_single.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_single.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_single.Location = New System.Drawing.Point(11, 33)
        Me.RB_single.Name = "RB_single"
        Me.RB_single.Size = New System.Drawing.Size(72, 19)
        Me.RB_single.TabIndex = 248
        Me.RB_single.TabStop = True
        Me.RB_single.Text = "Families:"
        Me.RB_single.UseVisualStyleBackColor = True
        '
        'RB_list
        '
        Me.RB_list.AutoSize = True
        Me.RB_list.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_list.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_list.Location = New System.Drawing.Point(231, 33)
        Me.RB_list.Name = "RB_list"
        Me.RB_list.Size = New System.Drawing.Size(67, 19)
        Me.RB_list.TabIndex = 247
        Me.RB_list.Text = "Groups:"
        Me.RB_list.UseVisualStyleBackColor = True
        Me.RB_list.Visible = False
        '
        'CB_Ideal
        '
        Me.CB_Ideal.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_Ideal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_Ideal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Ideal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_Ideal.FormattingEnabled = True
        Me.CB_Ideal.Items.AddRange(New Object() {"(111)<110>", "(100)<110>", "(110)<110>", "(110)<100>", "(110)<111>", "(112)<111>", "(123)<111>", "(332)<113>Twin", "(111)<1-21>Twin", "(00.1)<12.0>", "(10.0)<12.0>", "(10.1)<12.0>", "(10.1)<21.3>", "(21.2)<21.3>", "(10.2)<10.1>Twin", "(11.1)<11.6>Twin", "(11.2)<11.3>Twin", "(10.1)<10.2>Twin", "(10.3)<30.2>Twin", "(110)<110>Twin", "(130)<310>Twin", "{111}a'' Type I", "<112>a'' Type II"})
        Me.CB_Ideal.Location = New System.Drawing.Point(84, 33)
        Me.CB_Ideal.Name = "CB_Ideal"
        Me.CB_Ideal.Size = New System.Drawing.Size(134, 21)
        Me.CB_Ideal.TabIndex = 230
        '
        'CB_Components
        '
        Me.CB_Components.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_Components.Enabled = False
        Me.CB_Components.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_Components.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Components.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_Components.FormattingEnabled = True
        Me.CB_Components.Items.AddRange(New Object() {"FCC", "BCC", "B2", "HCP"})
        Me.CB_Components.Location = New System.Drawing.Point(302, 33)
        Me.CB_Components.Name = "CB_Components"
        Me.CB_Components.Size = New System.Drawing.Size(106, 21)
        Me.CB_Components.TabIndex = 230
        Me.CB_Components.Visible = False
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel6.Controls.Add(Me.NUD_TAU_zero)
        Me.Panel6.Controls.Add(Me.Label18)
        Me.Panel6.Controls.Add(Me.RB_single)
        Me.Panel6.Controls.Add(Me.TB_Mw)
        Me.Panel6.Controls.Add(Me.Label8)
        Me.Panel6.Controls.Add(Me.RB_list)
        Me.Panel6.Controls.Add(Me.TB_Ml)
        Me.Panel6.Controls.Add(Me.CB_Components)
        Me.Panel6.Controls.Add(Me.CB_Ideal)
        Me.Panel6.Controls.Add(Me.TB_Mh)
        Me.Panel6.Controls.Add(Me.Label6)
        Me.Panel6.Controls.Add(Me.TB_Mu)
        Me.Panel6.Controls.Add(Me.Label5)
        Me.Panel6.Controls.Add(Me.TB_Mv)
        Me.Panel6.Controls.Add(Me.TB_NAME)
        Me.Panel6.Controls.Add(Me.TB_Mk)
        Me.Panel6.Controls.Add(Me.Label2)
        Me.Panel6.Controls.Add(Me.Label7)
        Me.Panel6.Controls.Add(Me.Btn_color)
        Me.Panel6.Location = New System.Drawing.Point(6, 127)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(420, 123)
        Me.Panel6.TabIndex = 404
        '
        'NUD_TAU_zero
        '
        Me.NUD_TAU_zero.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAU_zero.DecimalPlaces = 3
        Me.NUD_TAU_zero.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_TAU_zero.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAU_zero.Location = New System.Drawing.Point(49, 90)
        Me.NUD_TAU_zero.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_TAU_zero.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_TAU_zero.Name = "NUD_TAU_zero"
        Me.NUD_TAU_zero.Size = New System.Drawing.Size(83, 20)
        Me.NUD_TAU_zero.TabIndex = 250
        Me.NUD_TAU_zero.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAU_zero.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label18.Location = New System.Drawing.Point(5, 92)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(35, 15)
        Me.Label18.TabIndex = 249
        Me.Label18.Text = "Tau0"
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
        Me.Label8.Text = "Select Slip Systems"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel7.Controls.Add(Me.Label30)
        Me.Panel7.Controls.Add(Me.Label11)
        Me.Panel7.Controls.Add(Me.btn_createmapideal)
        Me.Panel7.Controls.Add(Me.ListView1)
        Me.Panel7.Controls.Add(Me.Btn_instantplots)
        Me.Panel7.Controls.Add(Me.btn_Add)
        Me.Panel7.Controls.Add(Me.Label13)
        Me.Panel7.Controls.Add(Me.btn_remove)
        Me.Panel7.Controls.Add(Me.Label15)
        Me.Panel7.Controls.Add(Me.Btn_Modify)
        Me.Panel7.Controls.Add(Me.Label12)
        Me.Panel7.Controls.Add(Me.Btn_Compcolor)
        Me.Panel7.Controls.Add(Me.Label10)
        Me.Panel7.Controls.Add(Me.Label9)
        Me.Panel7.Location = New System.Drawing.Point(6, 256)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(420, 241)
        Me.Panel7.TabIndex = 405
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
        Me.Label11.Text = "Slip Systems Families"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_createmapideal
        '
        Me.btn_createmapideal.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_createmapideal.BackgroundImage = My.Resources.Resources.play3_bleu
        Me.btn_createmapideal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_createmapideal.FlatAppearance.BorderSize = 0
        Me.btn_createmapideal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_createmapideal.ForeColor = System.Drawing.Color.White
        Me.btn_createmapideal.Location = New System.Drawing.Point(352, 158)
        Me.btn_createmapideal.Name = "btn_createmapideal"
        Me.btn_createmapideal.Size = New System.Drawing.Size(55, 55)
        Me.btn_createmapideal.TabIndex = 262
        Me.btn_createmapideal.UseVisualStyleBackColor = False
        '
        'Btn_instantplots
        '
        Me.Btn_instantplots.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Btn_instantplots.BackgroundImage = My.Resources.Resources.camera2
        Me.Btn_instantplots.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_instantplots.FlatAppearance.BorderSize = 0
        Me.Btn_instantplots.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_instantplots.ForeColor = System.Drawing.Color.White
        Me.Btn_instantplots.Location = New System.Drawing.Point(292, 158)
        Me.Btn_instantplots.Name = "Btn_instantplots"
        Me.Btn_instantplots.Size = New System.Drawing.Size(55, 55)
        Me.Btn_instantplots.TabIndex = 125
        Me.Btn_instantplots.UseVisualStyleBackColor = False
        '
        'btn_Add
        '
        Me.btn_Add.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_Add.BackgroundImage = My.Resources.Resources.plus_bleu
        Me.btn_Add.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_Add.FlatAppearance.BorderSize = 0
        Me.btn_Add.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Add.ForeColor = System.Drawing.Color.White
        Me.btn_Add.Location = New System.Drawing.Point(236, 158)
        Me.btn_Add.Name = "btn_Add"
        Me.btn_Add.Size = New System.Drawing.Size(55, 55)
        Me.btn_Add.TabIndex = 232
        Me.btn_Add.UseVisualStyleBackColor = False
        '
        'btn_remove
        '
        Me.btn_remove.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_remove.BackgroundImage = My.Resources.Resources.bin_bleu
        Me.btn_remove.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_remove.FlatAppearance.BorderSize = 0
        Me.btn_remove.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_remove.ForeColor = System.Drawing.Color.White
        Me.btn_remove.Location = New System.Drawing.Point(178, 158)
        Me.btn_remove.Name = "btn_remove"
        Me.btn_remove.Size = New System.Drawing.Size(55, 55)
        Me.btn_remove.TabIndex = 232
        Me.btn_remove.UseVisualStyleBackColor = False
        '
        'Btn_Modify
        '
        Me.Btn_Modify.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Btn_Modify.BackgroundImage = My.Resources.Resources.power_bleu
        Me.Btn_Modify.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Modify.FlatAppearance.BorderSize = 0
        Me.Btn_Modify.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Modify.ForeColor = System.Drawing.Color.White
        Me.Btn_Modify.Location = New System.Drawing.Point(120, 158)
        Me.Btn_Modify.Name = "Btn_Modify"
        Me.Btn_Modify.Size = New System.Drawing.Size(55, 55)
        Me.Btn_Modify.TabIndex = 246
        Me.Btn_Modify.UseVisualStyleBackColor = False
        '
        'Btn_Compcolor
        '
        Me.Btn_Compcolor.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Btn_Compcolor.BackgroundImage = My.Resources.Resources.paint_forma_bleut
        Me.Btn_Compcolor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Compcolor.FlatAppearance.BorderSize = 0
        Me.Btn_Compcolor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Compcolor.ForeColor = System.Drawing.Color.White
        Me.Btn_Compcolor.Location = New System.Drawing.Point(62, 158)
        Me.Btn_Compcolor.Name = "Btn_Compcolor"
        Me.Btn_Compcolor.Size = New System.Drawing.Size(55, 55)
        Me.Btn_Compcolor.TabIndex = 251
        Me.Btn_Compcolor.UseVisualStyleBackColor = False
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel8.Controls.Add(Me.Panel_custom_scale_schmid)
        Me.Panel8.Controls.Add(Me.Label20)
        Me.Panel8.Controls.Add(Me.CB_colorbartype)
        Me.Panel8.Controls.Add(Me.btn_colorbar_Schmid_pd)
        Me.Panel8.Controls.Add(Me.btn_colorbar_Schmid)
        Me.Panel8.Controls.Add(Me.NUD_schmid_min_val)
        Me.Panel8.Controls.Add(Me.Label16)
        Me.Panel8.Controls.Add(Me.CB_custom_scale_schmid)
        Me.Panel8.Controls.Add(Me.CB_schmid_export_all_map)
        Me.Panel8.Controls.Add(Me.CB_result_file)
        Me.Panel8.Controls.Add(Me.ComboBoxColoringBGideal)
        Me.Panel8.Controls.Add(Me.CB_GB_IDEAL)
        Me.Panel8.Controls.Add(Me.Label19)
        Me.Panel8.Controls.Add(Me.Label14)
        Me.Panel8.Controls.Add(Me.Label34)
        Me.Panel8.Controls.Add(Me.Label1)
        Me.Panel8.Location = New System.Drawing.Point(6, 503)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(420, 226)
        Me.Panel8.TabIndex = 406
        '
        'Panel_custom_scale_schmid
        '
        Me.Panel_custom_scale_schmid.BackColor = System.Drawing.Color.Transparent
        Me.Panel_custom_scale_schmid.Controls.Add(Me.Label24)
        Me.Panel_custom_scale_schmid.Controls.Add(Me.Label22)
        Me.Panel_custom_scale_schmid.Controls.Add(Me.Label23)
        Me.Panel_custom_scale_schmid.Controls.Add(Me.Label21)
        Me.Panel_custom_scale_schmid.Controls.Add(Me.NUD_Schmid_PD_min)
        Me.Panel_custom_scale_schmid.Controls.Add(Me.NUD_Schmid_min)
        Me.Panel_custom_scale_schmid.Controls.Add(Me.NUD_Schmid_PD_max)
        Me.Panel_custom_scale_schmid.Controls.Add(Me.NUD_Schmid_max)
        Me.Panel_custom_scale_schmid.Enabled = False
        Me.Panel_custom_scale_schmid.Location = New System.Drawing.Point(109, 112)
        Me.Panel_custom_scale_schmid.Name = "Panel_custom_scale_schmid"
        Me.Panel_custom_scale_schmid.Size = New System.Drawing.Size(296, 56)
        Me.Panel_custom_scale_schmid.TabIndex = 415
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label24.Location = New System.Drawing.Point(171, 32)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(34, 15)
        Me.Label24.TabIndex = 414
        Me.Label24.Text = "max:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label22.Location = New System.Drawing.Point(171, 6)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(34, 15)
        Me.Label22.TabIndex = 414
        Me.Label22.Text = "max:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label23.Location = New System.Drawing.Point(9, 30)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(64, 15)
        Me.Label23.TabIndex = 413
        Me.Label23.Text = "P. / D. min:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label21.Location = New System.Drawing.Point(21, 7)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(50, 15)
        Me.Label21.TabIndex = 413
        Me.Label21.Text = "SF: min:"
        '
        'NUD_Schmid_PD_min
        '
        Me.NUD_Schmid_PD_min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Schmid_PD_min.DecimalPlaces = 2
        Me.NUD_Schmid_PD_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Schmid_PD_min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Schmid_PD_min.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_Schmid_PD_min.Location = New System.Drawing.Point(76, 30)
        Me.NUD_Schmid_PD_min.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Schmid_PD_min.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_Schmid_PD_min.Name = "NUD_Schmid_PD_min"
        Me.NUD_Schmid_PD_min.Size = New System.Drawing.Size(86, 20)
        Me.NUD_Schmid_PD_min.TabIndex = 412
        Me.NUD_Schmid_PD_min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Schmid_PD_min.Value = New Decimal(New Integer() {1, 0, 0, -2147483648})
        '
        'NUD_Schmid_min
        '
        Me.NUD_Schmid_min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Schmid_min.DecimalPlaces = 2
        Me.NUD_Schmid_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Schmid_min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Schmid_min.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_Schmid_min.Location = New System.Drawing.Point(76, 4)
        Me.NUD_Schmid_min.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Schmid_min.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_Schmid_min.Name = "NUD_Schmid_min"
        Me.NUD_Schmid_min.Size = New System.Drawing.Size(86, 20)
        Me.NUD_Schmid_min.TabIndex = 412
        Me.NUD_Schmid_min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_Schmid_PD_max
        '
        Me.NUD_Schmid_PD_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Schmid_PD_max.DecimalPlaces = 2
        Me.NUD_Schmid_PD_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Schmid_PD_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Schmid_PD_max.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Schmid_PD_max.Location = New System.Drawing.Point(209, 30)
        Me.NUD_Schmid_PD_max.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Schmid_PD_max.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_Schmid_PD_max.Name = "NUD_Schmid_PD_max"
        Me.NUD_Schmid_PD_max.Size = New System.Drawing.Size(83, 20)
        Me.NUD_Schmid_PD_max.TabIndex = 411
        Me.NUD_Schmid_PD_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Schmid_PD_max.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_Schmid_max
        '
        Me.NUD_Schmid_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Schmid_max.DecimalPlaces = 2
        Me.NUD_Schmid_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Schmid_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Schmid_max.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Schmid_max.Location = New System.Drawing.Point(209, 4)
        Me.NUD_Schmid_max.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Schmid_max.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_Schmid_max.Name = "NUD_Schmid_max"
        Me.NUD_Schmid_max.Size = New System.Drawing.Size(83, 20)
        Me.NUD_Schmid_max.TabIndex = 411
        Me.NUD_Schmid_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Schmid_max.Value = New Decimal(New Integer() {7, 0, 0, 65536})
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label20.Location = New System.Drawing.Point(174, 177)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(102, 15)
        Me.Label20.TabIndex = 260
        Me.Label20.Text = "Colorbar Options:"
        '
        'CB_colorbartype
        '
        Me.CB_colorbartype.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_colorbartype.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_colorbartype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_colorbartype.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_colorbartype.FormattingEnabled = True
        Me.CB_colorbartype.Items.AddRange(New Object() {"From White", "From Black", "Transparent", "No Variation"})
        Me.CB_colorbartype.Location = New System.Drawing.Point(281, 174)
        Me.CB_colorbartype.Name = "CB_colorbartype"
        Me.CB_colorbartype.Size = New System.Drawing.Size(122, 21)
        Me.CB_colorbartype.TabIndex = 261
        '
        'btn_colorbar_Schmid_pd
        '
        Me.btn_colorbar_Schmid_pd.Location = New System.Drawing.Point(133, 86)
        Me.btn_colorbar_Schmid_pd.Name = "btn_colorbar_Schmid_pd"
        Me.btn_colorbar_Schmid_pd.Size = New System.Drawing.Size(269, 19)
        Me.btn_colorbar_Schmid_pd.TabIndex = 259
        Me.btn_colorbar_Schmid_pd.UseVisualStyleBackColor = True
        '
        'btn_colorbar_Schmid
        '
        Me.btn_colorbar_Schmid.Location = New System.Drawing.Point(133, 60)
        Me.btn_colorbar_Schmid.Name = "btn_colorbar_Schmid"
        Me.btn_colorbar_Schmid.Size = New System.Drawing.Size(269, 19)
        Me.btn_colorbar_Schmid.TabIndex = 258
        Me.btn_colorbar_Schmid.UseVisualStyleBackColor = True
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
        'CB_custom_scale_schmid
        '
        Me.CB_custom_scale_schmid.AutoSize = True
        Me.CB_custom_scale_schmid.BackColor = System.Drawing.Color.Transparent
        Me.CB_custom_scale_schmid.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_custom_scale_schmid.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_custom_scale_schmid.Location = New System.Drawing.Point(13, 115)
        Me.CB_custom_scale_schmid.Name = "CB_custom_scale_schmid"
        Me.CB_custom_scale_schmid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_custom_scale_schmid.Size = New System.Drawing.Size(100, 19)
        Me.CB_custom_scale_schmid.TabIndex = 256
        Me.CB_custom_scale_schmid.Text = "Custom Scale"
        Me.CB_custom_scale_schmid.UseVisualStyleBackColor = False
        '
        'CB_schmid_export_all_map
        '
        Me.CB_schmid_export_all_map.AutoSize = True
        Me.CB_schmid_export_all_map.BackColor = System.Drawing.Color.Transparent
        Me.CB_schmid_export_all_map.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_schmid_export_all_map.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_schmid_export_all_map.Location = New System.Drawing.Point(158, 200)
        Me.CB_schmid_export_all_map.Name = "CB_schmid_export_all_map"
        Me.CB_schmid_export_all_map.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_schmid_export_all_map.Size = New System.Drawing.Size(181, 19)
        Me.CB_schmid_export_all_map.TabIndex = 256
        Me.CB_schmid_export_all_map.Text = "Export map for each system"
        Me.CB_schmid_export_all_map.UseVisualStyleBackColor = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label19.Location = New System.Drawing.Point(15, 88)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(113, 15)
        Me.Label19.TabIndex = 252
        Me.Label19.Text = "Colorbar Dir. / Plan:"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label58.Location = New System.Drawing.Point(18, 29)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(44, 15)
        Me.Label58.TabIndex = 410
        Me.Label58.Text = "Stress:"
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel9.Controls.Add(Me.Label_lasym)
        Me.Panel9.Controls.Add(Me.Label17)
        Me.Panel9.Controls.Add(Me.Label58)
        Me.Panel9.Controls.Add(Me.NUD_ST22)
        Me.Panel9.Controls.Add(Me.NUD_ST12)
        Me.Panel9.Controls.Add(Me.NUD_ST02)
        Me.Panel9.Controls.Add(Me.NUD_ST20)
        Me.Panel9.Controls.Add(Me.NUD_ST10)
        Me.Panel9.Controls.Add(Me.NUD_ST21)
        Me.Panel9.Controls.Add(Me.NUD_ST00)
        Me.Panel9.Controls.Add(Me.NUD_ST11)
        Me.Panel9.Controls.Add(Me.NUD_ST01)
        Me.Panel9.Controls.Add(Me.NUDPhase)
        Me.Panel9.Controls.Add(Me.Label4)
        Me.Panel9.Location = New System.Drawing.Point(6, 9)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(420, 112)
        Me.Panel9.TabIndex = 422
        '
        'Label_lasym
        '
        Me.Label_lasym.AutoSize = True
        Me.Label_lasym.BackColor = System.Drawing.Color.Transparent
        Me.Label_lasym.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_lasym.ForeColor = System.Drawing.Color.Gold
        Me.Label_lasym.Location = New System.Drawing.Point(327, 56)
        Me.Label_lasym.Name = "Label_lasym"
        Me.Label_lasym.Size = New System.Drawing.Size(47, 15)
        Me.Label_lasym.TabIndex = 487
        Me.Label_lasym.Text = """Cubic"""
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
        Me.Label17.Text = "Loading"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUD_ST22
        '
        Me.NUD_ST22.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_ST22.DecimalPlaces = 2
        Me.NUD_ST22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_ST22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_ST22.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_ST22.Location = New System.Drawing.Point(199, 81)
        Me.NUD_ST22.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_ST22.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_ST22.Name = "NUD_ST22"
        Me.NUD_ST22.Size = New System.Drawing.Size(60, 20)
        Me.NUD_ST22.TabIndex = 244
        Me.NUD_ST22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_ST12
        '
        Me.NUD_ST12.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_ST12.DecimalPlaces = 2
        Me.NUD_ST12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_ST12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_ST12.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_ST12.Location = New System.Drawing.Point(199, 55)
        Me.NUD_ST12.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_ST12.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_ST12.Name = "NUD_ST12"
        Me.NUD_ST12.Size = New System.Drawing.Size(60, 20)
        Me.NUD_ST12.TabIndex = 244
        Me.NUD_ST12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_ST02
        '
        Me.NUD_ST02.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_ST02.DecimalPlaces = 2
        Me.NUD_ST02.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_ST02.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_ST02.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_ST02.Location = New System.Drawing.Point(199, 29)
        Me.NUD_ST02.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_ST02.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_ST02.Name = "NUD_ST02"
        Me.NUD_ST02.Size = New System.Drawing.Size(60, 20)
        Me.NUD_ST02.TabIndex = 244
        Me.NUD_ST02.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_ST20
        '
        Me.NUD_ST20.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_ST20.DecimalPlaces = 2
        Me.NUD_ST20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_ST20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_ST20.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_ST20.Location = New System.Drawing.Point(71, 81)
        Me.NUD_ST20.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_ST20.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_ST20.Name = "NUD_ST20"
        Me.NUD_ST20.Size = New System.Drawing.Size(60, 20)
        Me.NUD_ST20.TabIndex = 242
        Me.NUD_ST20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_ST10
        '
        Me.NUD_ST10.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_ST10.DecimalPlaces = 2
        Me.NUD_ST10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_ST10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_ST10.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_ST10.Location = New System.Drawing.Point(71, 55)
        Me.NUD_ST10.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_ST10.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_ST10.Name = "NUD_ST10"
        Me.NUD_ST10.Size = New System.Drawing.Size(60, 20)
        Me.NUD_ST10.TabIndex = 242
        Me.NUD_ST10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_ST21
        '
        Me.NUD_ST21.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_ST21.DecimalPlaces = 2
        Me.NUD_ST21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_ST21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_ST21.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_ST21.Location = New System.Drawing.Point(135, 81)
        Me.NUD_ST21.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_ST21.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_ST21.Name = "NUD_ST21"
        Me.NUD_ST21.Size = New System.Drawing.Size(60, 20)
        Me.NUD_ST21.TabIndex = 241
        Me.NUD_ST21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_ST00
        '
        Me.NUD_ST00.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_ST00.DecimalPlaces = 2
        Me.NUD_ST00.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_ST00.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_ST00.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_ST00.Location = New System.Drawing.Point(71, 29)
        Me.NUD_ST00.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_ST00.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_ST00.Name = "NUD_ST00"
        Me.NUD_ST00.Size = New System.Drawing.Size(60, 20)
        Me.NUD_ST00.TabIndex = 242
        Me.NUD_ST00.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_ST00.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_ST11
        '
        Me.NUD_ST11.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_ST11.DecimalPlaces = 2
        Me.NUD_ST11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_ST11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_ST11.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_ST11.Location = New System.Drawing.Point(135, 55)
        Me.NUD_ST11.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_ST11.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_ST11.Name = "NUD_ST11"
        Me.NUD_ST11.Size = New System.Drawing.Size(60, 20)
        Me.NUD_ST11.TabIndex = 241
        Me.NUD_ST11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_ST01
        '
        Me.NUD_ST01.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_ST01.DecimalPlaces = 2
        Me.NUD_ST01.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_ST01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_ST01.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_ST01.Location = New System.Drawing.Point(135, 29)
        Me.NUD_ST01.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_ST01.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_ST01.Name = "NUD_ST01"
        Me.NUD_ST01.Size = New System.Drawing.Size(60, 20)
        Me.NUD_ST01.TabIndex = 241
        Me.NUD_ST01.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Chart2
        '
        Me.Chart2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Chart2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        ChartArea1.AxisX.IsLabelAutoFit = False
        ChartArea1.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX.LabelStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisX.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisX.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea1.AxisX.MajorTickMark.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX.TitleForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisX2.LineColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(202, Byte), Integer))
        ChartArea1.AxisY.IsLabelAutoFit = False
        ChartArea1.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.LabelStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisY.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea1.AxisY.MajorTickMark.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        ChartArea1.AxisY.TitleForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        ChartArea1.Name = "ChartArea1"
        Me.Chart2.ChartAreas.Add(ChartArea1)
        Me.Chart2.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Chart2.Location = New System.Drawing.Point(432, 8)
        Me.Chart2.Name = "Chart2"
        Series1.ChartArea = "ChartArea1"
        Series1.Name = "Series1"
        Me.Chart2.Series.Add(Series1)
        Me.Chart2.Size = New System.Drawing.Size(504, 591)
        Me.Chart2.TabIndex = 423
        Me.Chart2.Text = "Chart2"
        Me.Chart2.Visible = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Savegraph})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(172, 26)
        '
        'Savegraph
        '
        Me.Savegraph.Name = "Savegraph"
        Me.Savegraph.Size = New System.Drawing.Size(171, 22)
        Me.Savegraph.Text = "Save Graph as png"
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeColumns = False
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.DataGridView2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView2.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView2.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridView2.Dock = System.Windows.Forms.DockStyle.Right
        Me.DataGridView2.EnableHeadersVisualStyles = False
        Me.DataGridView2.GridColor = System.Drawing.Color.White
        Me.DataGridView2.Location = New System.Drawing.Point(950, 0)
        Me.DataGridView2.Name = "DataGridView2"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridView2.RowHeadersVisible = False
        Me.DataGridView2.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.DataGridView2.RowsDefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridView2.Size = New System.Drawing.Size(246, 735)
        Me.DataGridView2.TabIndex = 424
        Me.DataGridView2.Visible = False
        '
        'Column1
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column1.HeaderText = "#1"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 50
        '
        'Column2
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.GreenYellow
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle9
        Me.Column2.HeaderText = "#2"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 50
        '
        'DataGridView3
        '
        Me.DataGridView3.AllowUserToAddRows = False
        Me.DataGridView3.AllowUserToDeleteRows = False
        Me.DataGridView3.AllowUserToResizeColumns = False
        Me.DataGridView3.AllowUserToResizeRows = False
        Me.DataGridView3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView3.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.DataGridView3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView3.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView3.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.GhostWhite
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView3.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView3.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridView3.EnableHeadersVisualStyles = False
        Me.DataGridView3.GridColor = System.Drawing.Color.White
        Me.DataGridView3.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.DataGridView3.Location = New System.Drawing.Point(439, 605)
        Me.DataGridView3.Name = "DataGridView3"
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView3.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridView3.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView3.Size = New System.Drawing.Size(498, 93)
        Me.DataGridView3.TabIndex = 425
        '
        'Schmid_factor
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1197, 736)
        Me.Controls.Add(Me.DataGridView3)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.Chart2)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel5)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Schmid_factor"
        Me.Text = "- Schmid Factor"
        CType(Me.NUD_schmid_min_val, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TB_Mw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TB_Ml, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TB_Mu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TB_Mv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TB_Mk, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TB_Mh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDPhase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.NUD_TAU_zero, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel_custom_scale_schmid.ResumeLayout(False)
        Me.Panel_custom_scale_schmid.PerformLayout()
        CType(Me.NUD_Schmid_PD_min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Schmid_min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Schmid_PD_max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Schmid_max, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        CType(Me.NUD_ST22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_ST12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_ST02, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_ST20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_ST10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_ST21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_ST00, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_ST11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_ST01, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
