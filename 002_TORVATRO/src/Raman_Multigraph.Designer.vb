<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Raman_Multigraph
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Raman_Multigraph))
        Me.NUD_Size_font = New System.Windows.Forms.NumericUpDown()
        Me.TB_Axis_Y_label = New System.Windows.Forms.TextBox()
        Me.TB_Axis_X_label = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.NUD_Axis_Y_tick2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Axis_X_tick2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Axis_Y_tick1 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Axis_X_tick1 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Axis_Y_max = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Axis_Y_min = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Axis_X_min = New System.Windows.Forms.NumericUpDown()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.btn_Prof_multigraph_colorbar = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CB_charttype = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CheckBox_3D = New System.Windows.Forms.CheckBox()
        Me.NUD_marker_thickness = New System.Windows.Forms.NumericUpDown()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.NUD_line_thickness = New System.Windows.Forms.NumericUpDown()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel3D = New System.Windows.Forms.Panel()
        Me.NUD_Rotation = New System.Windows.Forms.NumericUpDown()
        Me.NUD_GAP = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Inclinaison = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Point = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btn_savegraphinstantplot = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.NUD_Axis_X_max = New System.Windows.Forms.NumericUpDown()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Btn_Redraw = New System.Windows.Forms.Button()
        Me.TB_custom_range = New System.Windows.Forms.TextBox()
        Me.CB_custom_range = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lbl_maxpoints = New System.Windows.Forms.Label()
        Me.lbl_maxscans = New System.Windows.Forms.Label()
        Me.NUD_Scan_START = New System.Windows.Forms.NumericUpDown()
        Me.NUD_step_scans = New System.Windows.Forms.NumericUpDown()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.NUD_debut = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Scan_END = New System.Windows.Forms.NumericUpDown()
        Me.NUD_fin = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Chart_prof = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.CB_show_X = New System.Windows.Forms.CheckBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.CB_custom_scale = New System.Windows.Forms.CheckBox()
        Me.Panel_axis = New System.Windows.Forms.Panel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CB_show_Y = New System.Windows.Forms.CheckBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Label178 = New System.Windows.Forms.Label()
        Me.btn_EXport_Several_Maps_Values = New System.Windows.Forms.Button()
        CType(Me.NUD_Size_font, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Axis_Y_tick2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Axis_X_tick2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Axis_Y_tick1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Axis_X_tick1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Axis_Y_max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Axis_Y_min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Axis_X_min, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        CType(Me.NUD_marker_thickness, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_line_thickness, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3D.SuspendLayout()
        CType(Me.NUD_Rotation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_GAP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Inclinaison, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Point, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Axis_X_max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Scan_START, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_step_scans, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel9.SuspendLayout()
        CType(Me.NUD_debut, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Scan_END, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_fin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart_prof, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Panel_axis.SuspendLayout()
        Me.SuspendLayout()
        '
        'NUD_Size_font
        '
        Me.NUD_Size_font.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Size_font.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Size_font.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Size_font.Location = New System.Drawing.Point(262, 25)
        Me.NUD_Size_font.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.NUD_Size_font.Name = "NUD_Size_font"
        Me.NUD_Size_font.Size = New System.Drawing.Size(50, 20)
        Me.NUD_Size_font.TabIndex = 322
        Me.NUD_Size_font.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Size_font.Value = New Decimal(New Integer() {14, 0, 0, 0})
        '
        'TB_Axis_Y_label
        '
        Me.TB_Axis_Y_label.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Axis_Y_label.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_Axis_Y_label.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Axis_Y_label.Location = New System.Drawing.Point(63, 77)
        Me.TB_Axis_Y_label.Name = "TB_Axis_Y_label"
        Me.TB_Axis_Y_label.Size = New System.Drawing.Size(243, 20)
        Me.TB_Axis_Y_label.TabIndex = 431
        Me.TB_Axis_Y_label.Text = "2.55e16"
        Me.TB_Axis_Y_label.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Axis_X_label
        '
        Me.TB_Axis_X_label.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Axis_X_label.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_Axis_X_label.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Axis_X_label.Location = New System.Drawing.Point(63, 51)
        Me.TB_Axis_X_label.Name = "TB_Axis_X_label"
        Me.TB_Axis_X_label.Size = New System.Drawing.Size(243, 20)
        Me.TB_Axis_X_label.TabIndex = 430
        Me.TB_Axis_X_label.Text = "2.55e16"
        Me.TB_Axis_X_label.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label22.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label22.Location = New System.Drawing.Point(297, 4)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(35, 15)
        Me.Label22.TabIndex = 429
        Me.Label22.Text = "Tick2"
        Me.Label22.Visible = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label21.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label21.Location = New System.Drawing.Point(224, 4)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(34, 15)
        Me.Label21.TabIndex = 429
        Me.Label21.Text = "Tick1"
        Me.Label21.Visible = False
        '
        'NUD_Axis_Y_tick2
        '
        Me.NUD_Axis_Y_tick2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Axis_Y_tick2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Axis_Y_tick2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Axis_Y_tick2.Location = New System.Drawing.Point(286, 52)
        Me.NUD_Axis_Y_tick2.Maximum = New Decimal(New Integer() {4096, 0, 0, 0})
        Me.NUD_Axis_Y_tick2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Axis_Y_tick2.Name = "NUD_Axis_Y_tick2"
        Me.NUD_Axis_Y_tick2.Size = New System.Drawing.Size(61, 20)
        Me.NUD_Axis_Y_tick2.TabIndex = 322
        Me.NUD_Axis_Y_tick2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Axis_Y_tick2.Value = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_Axis_Y_tick2.Visible = False
        '
        'NUD_Axis_X_tick2
        '
        Me.NUD_Axis_X_tick2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Axis_X_tick2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Axis_X_tick2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Axis_X_tick2.Location = New System.Drawing.Point(286, 24)
        Me.NUD_Axis_X_tick2.Maximum = New Decimal(New Integer() {4096, 0, 0, 0})
        Me.NUD_Axis_X_tick2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Axis_X_tick2.Name = "NUD_Axis_X_tick2"
        Me.NUD_Axis_X_tick2.Size = New System.Drawing.Size(61, 20)
        Me.NUD_Axis_X_tick2.TabIndex = 322
        Me.NUD_Axis_X_tick2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Axis_X_tick2.Value = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_Axis_X_tick2.Visible = False
        '
        'NUD_Axis_Y_tick1
        '
        Me.NUD_Axis_Y_tick1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Axis_Y_tick1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Axis_Y_tick1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Axis_Y_tick1.Location = New System.Drawing.Point(212, 49)
        Me.NUD_Axis_Y_tick1.Maximum = New Decimal(New Integer() {4096, 0, 0, 0})
        Me.NUD_Axis_Y_tick1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Axis_Y_tick1.Name = "NUD_Axis_Y_tick1"
        Me.NUD_Axis_Y_tick1.Size = New System.Drawing.Size(70, 20)
        Me.NUD_Axis_Y_tick1.TabIndex = 322
        Me.NUD_Axis_Y_tick1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Axis_Y_tick1.Value = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_Axis_Y_tick1.Visible = False
        '
        'NUD_Axis_X_tick1
        '
        Me.NUD_Axis_X_tick1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Axis_X_tick1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Axis_X_tick1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Axis_X_tick1.Location = New System.Drawing.Point(212, 21)
        Me.NUD_Axis_X_tick1.Maximum = New Decimal(New Integer() {4096, 0, 0, 0})
        Me.NUD_Axis_X_tick1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Axis_X_tick1.Name = "NUD_Axis_X_tick1"
        Me.NUD_Axis_X_tick1.Size = New System.Drawing.Size(70, 20)
        Me.NUD_Axis_X_tick1.TabIndex = 322
        Me.NUD_Axis_X_tick1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Axis_X_tick1.Value = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_Axis_X_tick1.Visible = False
        '
        'NUD_Axis_Y_max
        '
        Me.NUD_Axis_Y_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Axis_Y_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Axis_Y_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Axis_Y_max.Location = New System.Drawing.Point(135, 49)
        Me.NUD_Axis_Y_max.Maximum = New Decimal(New Integer() {4096, 0, 0, 0})
        Me.NUD_Axis_Y_max.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Axis_Y_max.Name = "NUD_Axis_Y_max"
        Me.NUD_Axis_Y_max.Size = New System.Drawing.Size(70, 20)
        Me.NUD_Axis_Y_max.TabIndex = 322
        Me.NUD_Axis_Y_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Axis_Y_max.Value = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_Axis_Y_max.Visible = False
        '
        'NUD_Axis_Y_min
        '
        Me.NUD_Axis_Y_min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Axis_Y_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Axis_Y_min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Axis_Y_min.Location = New System.Drawing.Point(58, 49)
        Me.NUD_Axis_Y_min.Maximum = New Decimal(New Integer() {4096, 0, 0, 0})
        Me.NUD_Axis_Y_min.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Axis_Y_min.Name = "NUD_Axis_Y_min"
        Me.NUD_Axis_Y_min.Size = New System.Drawing.Size(70, 20)
        Me.NUD_Axis_Y_min.TabIndex = 322
        Me.NUD_Axis_Y_min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Axis_Y_min.Value = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_Axis_Y_min.Visible = False
        '
        'NUD_Axis_X_min
        '
        Me.NUD_Axis_X_min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Axis_X_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Axis_X_min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Axis_X_min.Location = New System.Drawing.Point(58, 21)
        Me.NUD_Axis_X_min.Maximum = New Decimal(New Integer() {4096, 0, 0, 0})
        Me.NUD_Axis_X_min.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Axis_X_min.Name = "NUD_Axis_X_min"
        Me.NUD_Axis_X_min.Size = New System.Drawing.Size(70, 20)
        Me.NUD_Axis_X_min.TabIndex = 322
        Me.NUD_Axis_X_min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Axis_X_min.Value = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_Axis_X_min.Visible = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label24.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label24.Location = New System.Drawing.Point(11, 79)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(46, 15)
        Me.Label24.TabIndex = 400
        Me.Label24.Text = "Y Label"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label20.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label20.Location = New System.Drawing.Point(40, 52)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(14, 15)
        Me.Label20.TabIndex = 400
        Me.Label20.Text = "Y"
        Me.Label20.Visible = False
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel8.Controls.Add(Me.btn_Prof_multigraph_colorbar)
        Me.Panel8.Controls.Add(Me.Label9)
        Me.Panel8.Controls.Add(Me.CB_charttype)
        Me.Panel8.Controls.Add(Me.Label17)
        Me.Panel8.Controls.Add(Me.Label12)
        Me.Panel8.Controls.Add(Me.CheckBox_3D)
        Me.Panel8.Controls.Add(Me.NUD_marker_thickness)
        Me.Panel8.Controls.Add(Me.Label29)
        Me.Panel8.Controls.Add(Me.NUD_line_thickness)
        Me.Panel8.Controls.Add(Me.Label27)
        Me.Panel8.Location = New System.Drawing.Point(5, 222)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(319, 104)
        Me.Panel8.TabIndex = 479
        '
        'btn_Prof_multigraph_colorbar
        '
        Me.btn_Prof_multigraph_colorbar.Location = New System.Drawing.Point(87, 79)
        Me.btn_Prof_multigraph_colorbar.Name = "btn_Prof_multigraph_colorbar"
        Me.btn_Prof_multigraph_colorbar.Size = New System.Drawing.Size(218, 19)
        Me.btn_Prof_multigraph_colorbar.TabIndex = 401
        Me.btn_Prof_multigraph_colorbar.UseVisualStyleBackColor = True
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
        Me.Label9.Size = New System.Drawing.Size(319, 19)
        Me.Label9.TabIndex = 42
        Me.Label9.Text = "Graphic Options"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CB_charttype
        '
        Me.CB_charttype.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_charttype.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_charttype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_charttype.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_charttype.FormattingEnabled = True
        Me.CB_charttype.Items.AddRange(New Object() {"Histogram", "Histogram + Points", "Line", "Points", "Line + Points", "Area", "Spline", "Spline Area"})
        Me.CB_charttype.Location = New System.Drawing.Point(88, 24)
        Me.CB_charttype.Name = "CB_charttype"
        Me.CB_charttype.Size = New System.Drawing.Size(117, 21)
        Me.CB_charttype.TabIndex = 318
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label17.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label17.Location = New System.Drawing.Point(7, 27)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(80, 15)
        Me.Label17.TabIndex = 400
        Me.Label17.Text = "Graphic Style"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.Location = New System.Drawing.Point(51, 81)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(36, 15)
        Me.Label12.TabIndex = 400
        Me.Label12.Text = "Color"
        '
        'CheckBox_3D
        '
        Me.CheckBox_3D.AutoSize = True
        Me.CheckBox_3D.Checked = True
        Me.CheckBox_3D.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_3D.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.CheckBox_3D.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CheckBox_3D.Location = New System.Drawing.Point(225, 26)
        Me.CheckBox_3D.Name = "CheckBox_3D"
        Me.CheckBox_3D.Size = New System.Drawing.Size(71, 19)
        Me.CheckBox_3D.TabIndex = 332
        Me.CheckBox_3D.Text = "3D Style"
        Me.CheckBox_3D.UseVisualStyleBackColor = True
        '
        'NUD_marker_thickness
        '
        Me.NUD_marker_thickness.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_marker_thickness.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_marker_thickness.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_marker_thickness.Location = New System.Drawing.Point(245, 53)
        Me.NUD_marker_thickness.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_marker_thickness.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_marker_thickness.Name = "NUD_marker_thickness"
        Me.NUD_marker_thickness.Size = New System.Drawing.Size(48, 20)
        Me.NUD_marker_thickness.TabIndex = 322
        Me.NUD_marker_thickness.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_marker_thickness.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label29.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label29.Location = New System.Drawing.Point(168, 55)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(73, 15)
        Me.Label29.TabIndex = 400
        Me.Label29.Text = "Marker Size"
        '
        'NUD_line_thickness
        '
        Me.NUD_line_thickness.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_line_thickness.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_line_thickness.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_line_thickness.Location = New System.Drawing.Point(102, 53)
        Me.NUD_line_thickness.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_line_thickness.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_line_thickness.Name = "NUD_line_thickness"
        Me.NUD_line_thickness.Size = New System.Drawing.Size(48, 20)
        Me.NUD_line_thickness.TabIndex = 322
        Me.NUD_line_thickness.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_line_thickness.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label27.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label27.Location = New System.Drawing.Point(15, 55)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(86, 15)
        Me.Label27.TabIndex = 400
        Me.Label27.Text = "Line Thickness"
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
        Me.Label8.Size = New System.Drawing.Size(319, 19)
        Me.Label8.TabIndex = 42
        Me.Label8.Text = "Options 3D"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel3D
        '
        Me.Panel3D.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel3D.Controls.Add(Me.Label8)
        Me.Panel3D.Controls.Add(Me.NUD_Rotation)
        Me.Panel3D.Controls.Add(Me.NUD_GAP)
        Me.Panel3D.Controls.Add(Me.NUD_Inclinaison)
        Me.Panel3D.Controls.Add(Me.NUD_Point)
        Me.Panel3D.Controls.Add(Me.Label1)
        Me.Panel3D.Controls.Add(Me.Label2)
        Me.Panel3D.Controls.Add(Me.Label3)
        Me.Panel3D.Controls.Add(Me.Label4)
        Me.Panel3D.Location = New System.Drawing.Point(5, 334)
        Me.Panel3D.Name = "Panel3D"
        Me.Panel3D.Size = New System.Drawing.Size(319, 85)
        Me.Panel3D.TabIndex = 477
        '
        'NUD_Rotation
        '
        Me.NUD_Rotation.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Rotation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Rotation.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Rotation.Location = New System.Drawing.Point(230, 54)
        Me.NUD_Rotation.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_Rotation.Name = "NUD_Rotation"
        Me.NUD_Rotation.Size = New System.Drawing.Size(73, 20)
        Me.NUD_Rotation.TabIndex = 321
        Me.NUD_Rotation.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Rotation.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'NUD_GAP
        '
        Me.NUD_GAP.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_GAP.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_GAP.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_GAP.Location = New System.Drawing.Point(76, 28)
        Me.NUD_GAP.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_GAP.Name = "NUD_GAP"
        Me.NUD_GAP.Size = New System.Drawing.Size(77, 20)
        Me.NUD_GAP.TabIndex = 319
        Me.NUD_GAP.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_GAP.Value = New Decimal(New Integer() {500, 0, 0, 0})
        '
        'NUD_Inclinaison
        '
        Me.NUD_Inclinaison.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Inclinaison.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Inclinaison.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Inclinaison.Location = New System.Drawing.Point(230, 28)
        Me.NUD_Inclinaison.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_Inclinaison.Name = "NUD_Inclinaison"
        Me.NUD_Inclinaison.Size = New System.Drawing.Size(73, 20)
        Me.NUD_Inclinaison.TabIndex = 320
        Me.NUD_Inclinaison.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Inclinaison.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'NUD_Point
        '
        Me.NUD_Point.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Point.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Point.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Point.Location = New System.Drawing.Point(76, 54)
        Me.NUD_Point.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Point.Name = "NUD_Point"
        Me.NUD_Point.Size = New System.Drawing.Size(77, 20)
        Me.NUD_Point.TabIndex = 324
        Me.NUD_Point.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Point.Value = New Decimal(New Integer() {500, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(6, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 15)
        Me.Label1.TabIndex = 325
        Me.Label1.Text = "Gap Depth"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(30, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 15)
        Me.Label2.TabIndex = 326
        Me.Label2.Text = "Depth"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label3.Location = New System.Drawing.Point(162, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 15)
        Me.Label3.TabIndex = 327
        Me.Label3.Text = "Inclination"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(172, 57)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 15)
        Me.Label4.TabIndex = 328
        Me.Label4.Text = "Rotation"
        '
        'btn_savegraphinstantplot
        '
        Me.btn_savegraphinstantplot.BackColor = System.Drawing.Color.Transparent
        Me.btn_savegraphinstantplot.BackgroundImage = My.Resources.Resources.camera2
        Me.btn_savegraphinstantplot.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_savegraphinstantplot.FlatAppearance.BorderSize = 0
        Me.btn_savegraphinstantplot.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_savegraphinstantplot.ForeColor = System.Drawing.Color.White
        Me.btn_savegraphinstantplot.Location = New System.Drawing.Point(15, 426)
        Me.btn_savegraphinstantplot.Name = "btn_savegraphinstantplot"
        Me.btn_savegraphinstantplot.Size = New System.Drawing.Size(60, 60)
        Me.btn_savegraphinstantplot.TabIndex = 471
        Me.btn_savegraphinstantplot.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label11.Location = New System.Drawing.Point(16, 488)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(58, 15)
        Me.Label11.TabIndex = 472
        Me.Label11.Text = "Snapshot"
        '
        'NUD_Axis_X_max
        '
        Me.NUD_Axis_X_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Axis_X_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Axis_X_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Axis_X_max.Location = New System.Drawing.Point(135, 21)
        Me.NUD_Axis_X_max.Maximum = New Decimal(New Integer() {4096, 0, 0, 0})
        Me.NUD_Axis_X_max.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Axis_X_max.Name = "NUD_Axis_X_max"
        Me.NUD_Axis_X_max.Size = New System.Drawing.Size(70, 20)
        Me.NUD_Axis_X_max.TabIndex = 322
        Me.NUD_Axis_X_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Axis_X_max.Value = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_Axis_X_max.Visible = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label25.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label25.Location = New System.Drawing.Point(199, 27)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(61, 15)
        Me.Label25.TabIndex = 400
        Me.Label25.Text = "Font Size:"
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic)
        Me.Label28.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label28.Location = New System.Drawing.Point(85, 438)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(151, 47)
        Me.Label28.TabIndex = 482
        Me.Label28.Text = "Maximize the window to increase the quality of the exported image"
        '
        'Btn_Redraw
        '
        Me.Btn_Redraw.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Redraw.FlatAppearance.BorderSize = 0
        Me.Btn_Redraw.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Redraw.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Redraw.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Redraw.Location = New System.Drawing.Point(10, 523)
        Me.Btn_Redraw.Name = "Btn_Redraw"
        Me.Btn_Redraw.Size = New System.Drawing.Size(319, 44)
        Me.Btn_Redraw.TabIndex = 481
        Me.Btn_Redraw.Text = "Redraw"
        Me.Btn_Redraw.UseVisualStyleBackColor = False
        '
        'TB_custom_range
        '
        Me.TB_custom_range.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_custom_range.Enabled = False
        Me.TB_custom_range.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_custom_range.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_custom_range.Location = New System.Drawing.Point(82, 90)
        Me.TB_custom_range.Multiline = True
        Me.TB_custom_range.Name = "TB_custom_range"
        Me.TB_custom_range.Size = New System.Drawing.Size(207, 20)
        Me.TB_custom_range.TabIndex = 431
        Me.TB_custom_range.Text = "1;3;4-8;15"
        Me.TB_custom_range.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_custom_range.Visible = False
        '
        'CB_custom_range
        '
        Me.CB_custom_range.AutoSize = True
        Me.CB_custom_range.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.CB_custom_range.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_custom_range.Location = New System.Drawing.Point(12, 93)
        Me.CB_custom_range.Name = "CB_custom_range"
        Me.CB_custom_range.Size = New System.Drawing.Size(68, 19)
        Me.CB_custom_range.TabIndex = 430
        Me.CB_custom_range.Text = "Custom"
        Me.CB_custom_range.UseVisualStyleBackColor = True
        Me.CB_custom_range.Visible = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label10.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label10.Location = New System.Drawing.Point(0, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(319, 19)
        Me.Label10.TabIndex = 42
        Me.Label10.Text = "Data Options"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_maxpoints
        '
        Me.lbl_maxpoints.AutoSize = True
        Me.lbl_maxpoints.BackColor = System.Drawing.Color.Transparent
        Me.lbl_maxpoints.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic)
        Me.lbl_maxpoints.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_maxpoints.Location = New System.Drawing.Point(271, 100)
        Me.lbl_maxpoints.Name = "lbl_maxpoints"
        Me.lbl_maxpoints.Size = New System.Drawing.Size(41, 30)
        Me.lbl_maxpoints.TabIndex = 429
        Me.lbl_maxpoints.Text = "3096" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Points"
        Me.lbl_maxpoints.Visible = False
        '
        'lbl_maxscans
        '
        Me.lbl_maxscans.AutoSize = True
        Me.lbl_maxscans.BackColor = System.Drawing.Color.Transparent
        Me.lbl_maxscans.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic)
        Me.lbl_maxscans.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_maxscans.Location = New System.Drawing.Point(10, 31)
        Me.lbl_maxscans.Name = "lbl_maxscans"
        Me.lbl_maxscans.Size = New System.Drawing.Size(77, 15)
        Me.lbl_maxscans.TabIndex = 429
        Me.lbl_maxscans.Text = "3096 Profiles"
        '
        'NUD_Scan_START
        '
        Me.NUD_Scan_START.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Scan_START.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Scan_START.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Scan_START.Location = New System.Drawing.Point(105, 110)
        Me.NUD_Scan_START.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_Scan_START.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Scan_START.Name = "NUD_Scan_START"
        Me.NUD_Scan_START.Size = New System.Drawing.Size(63, 20)
        Me.NUD_Scan_START.TabIndex = 329
        Me.NUD_Scan_START.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Scan_START.Value = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_Scan_START.Visible = False
        '
        'NUD_step_scans
        '
        Me.NUD_step_scans.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_step_scans.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_step_scans.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_step_scans.Location = New System.Drawing.Point(191, 28)
        Me.NUD_step_scans.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.NUD_step_scans.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_step_scans.Name = "NUD_step_scans"
        Me.NUD_step_scans.Size = New System.Drawing.Size(63, 20)
        Me.NUD_step_scans.TabIndex = 329
        Me.NUD_step_scans.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_step_scans.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label26.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label26.Location = New System.Drawing.Point(167, 57)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(19, 15)
        Me.Label26.TabIndex = 330
        Me.Label26.Text = "to"
        Me.Label26.UseWaitCursor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label16.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label16.Location = New System.Drawing.Point(173, 113)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(19, 15)
        Me.Label16.TabIndex = 330
        Me.Label16.Text = "to"
        Me.Label16.UseWaitCursor = True
        Me.Label16.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label13.Location = New System.Drawing.Point(104, 31)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(82, 15)
        Me.Label13.TabIndex = 330
        Me.Label13.Text = "with a step of"
        Me.Label13.UseWaitCursor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label14.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label14.Location = New System.Drawing.Point(26, 57)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(68, 15)
        Me.Label14.TabIndex = 330
        Me.Label14.Text = "From Point"
        Me.Label14.UseWaitCursor = True
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel9.Controls.Add(Me.TB_custom_range)
        Me.Panel9.Controls.Add(Me.CB_custom_range)
        Me.Panel9.Controls.Add(Me.Label10)
        Me.Panel9.Controls.Add(Me.NUD_debut)
        Me.Panel9.Controls.Add(Me.lbl_maxpoints)
        Me.Panel9.Controls.Add(Me.lbl_maxscans)
        Me.Panel9.Controls.Add(Me.NUD_Scan_START)
        Me.Panel9.Controls.Add(Me.NUD_step_scans)
        Me.Panel9.Controls.Add(Me.NUD_Scan_END)
        Me.Panel9.Controls.Add(Me.NUD_fin)
        Me.Panel9.Controls.Add(Me.Label26)
        Me.Panel9.Controls.Add(Me.Label16)
        Me.Panel9.Controls.Add(Me.Label13)
        Me.Panel9.Controls.Add(Me.Label14)
        Me.Panel9.Controls.Add(Me.Label5)
        Me.Panel9.Location = New System.Drawing.Point(5, 7)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(319, 88)
        Me.Panel9.TabIndex = 480
        '
        'NUD_debut
        '
        Me.NUD_debut.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_debut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_debut.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_debut.Location = New System.Drawing.Point(99, 54)
        Me.NUD_debut.Maximum = New Decimal(New Integer() {4096, 0, 0, 0})
        Me.NUD_debut.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_debut.Name = "NUD_debut"
        Me.NUD_debut.Size = New System.Drawing.Size(63, 20)
        Me.NUD_debut.TabIndex = 322
        Me.NUD_debut.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_debut.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'NUD_Scan_END
        '
        Me.NUD_Scan_END.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Scan_END.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Scan_END.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Scan_END.Location = New System.Drawing.Point(196, 110)
        Me.NUD_Scan_END.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_Scan_END.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Scan_END.Name = "NUD_Scan_END"
        Me.NUD_Scan_END.Size = New System.Drawing.Size(62, 20)
        Me.NUD_Scan_END.TabIndex = 329
        Me.NUD_Scan_END.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Scan_END.Value = New Decimal(New Integer() {3096, 0, 0, 0})
        Me.NUD_Scan_END.Visible = False
        '
        'NUD_fin
        '
        Me.NUD_fin.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_fin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_fin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_fin.Location = New System.Drawing.Point(191, 54)
        Me.NUD_fin.Maximum = New Decimal(New Integer() {4096, 0, 0, 0})
        Me.NUD_fin.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_fin.Name = "NUD_fin"
        Me.NUD_fin.Size = New System.Drawing.Size(63, 20)
        Me.NUD_fin.TabIndex = 323
        Me.NUD_fin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_fin.Value = New Decimal(New Integer() {500, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(7, 113)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(93, 15)
        Me.Label5.TabIndex = 330
        Me.Label5.Text = "Plot Scans from"
        Me.Label5.UseWaitCursor = True
        Me.Label5.Visible = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label23.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label23.Location = New System.Drawing.Point(11, 53)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(46, 15)
        Me.Label23.TabIndex = 400
        Me.Label23.Text = "X Label"
        '
        'Chart_prof
        '
        Me.Chart_prof.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart_prof.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        ChartArea1.Area3DStyle.LightStyle = System.Windows.Forms.DataVisualization.Charting.LightStyle.Realistic
        ChartArea1.Area3DStyle.WallWidth = 0
        ChartArea1.BorderColor = System.Drawing.Color.Red
        ChartArea1.BorderWidth = 20
        ChartArea1.Name = "ChartArea1"
        ChartArea1.ShadowColor = System.Drawing.Color.White
        Me.Chart_prof.ChartAreas.Add(ChartArea1)
        Legend1.Name = "Legend1"
        Me.Chart_prof.Legends.Add(Legend1)
        Me.Chart_prof.Location = New System.Drawing.Point(329, 4)
        Me.Chart_prof.Name = "Chart_prof"
        Series1.ChartArea = "ChartArea1"
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.Chart_prof.Series.Add(Series1)
        Me.Chart_prof.Size = New System.Drawing.Size(785, 648)
        Me.Chart_prof.TabIndex = 470
        Me.Chart_prof.Text = "Chart_Prof"
        '
        'CB_show_X
        '
        Me.CB_show_X.AutoSize = True
        Me.CB_show_X.Checked = True
        Me.CB_show_X.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_show_X.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.CB_show_X.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_show_X.Location = New System.Drawing.Point(5, 26)
        Me.CB_show_X.Name = "CB_show_X"
        Me.CB_show_X.Size = New System.Drawing.Size(93, 19)
        Me.CB_show_X.TabIndex = 332
        Me.CB_show_X.Text = "Show Axis X"
        Me.CB_show_X.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel3.Controls.Add(Me.TB_Axis_Y_label)
        Me.Panel3.Controls.Add(Me.CB_custom_scale)
        Me.Panel3.Controls.Add(Me.TB_Axis_X_label)
        Me.Panel3.Controls.Add(Me.Panel_axis)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.CB_show_Y)
        Me.Panel3.Controls.Add(Me.CB_show_X)
        Me.Panel3.Controls.Add(Me.Label25)
        Me.Panel3.Controls.Add(Me.NUD_Size_font)
        Me.Panel3.Controls.Add(Me.Label23)
        Me.Panel3.Controls.Add(Me.Label24)
        Me.Panel3.Location = New System.Drawing.Point(5, 104)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(319, 110)
        Me.Panel3.TabIndex = 478
        '
        'CB_custom_scale
        '
        Me.CB_custom_scale.AutoSize = True
        Me.CB_custom_scale.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.CB_custom_scale.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_custom_scale.Location = New System.Drawing.Point(7, 121)
        Me.CB_custom_scale.Name = "CB_custom_scale"
        Me.CB_custom_scale.Size = New System.Drawing.Size(68, 19)
        Me.CB_custom_scale.TabIndex = 332
        Me.CB_custom_scale.Text = "Custom"
        Me.CB_custom_scale.UseVisualStyleBackColor = True
        Me.CB_custom_scale.Visible = False
        '
        'Panel_axis
        '
        Me.Panel_axis.BackColor = System.Drawing.Color.Transparent
        Me.Panel_axis.Controls.Add(Me.Label22)
        Me.Panel_axis.Controls.Add(Me.Label21)
        Me.Panel_axis.Controls.Add(Me.NUD_Axis_Y_tick2)
        Me.Panel_axis.Controls.Add(Me.NUD_Axis_X_tick2)
        Me.Panel_axis.Controls.Add(Me.NUD_Axis_Y_tick1)
        Me.Panel_axis.Controls.Add(Me.NUD_Axis_X_tick1)
        Me.Panel_axis.Controls.Add(Me.NUD_Axis_Y_max)
        Me.Panel_axis.Controls.Add(Me.NUD_Axis_Y_min)
        Me.Panel_axis.Controls.Add(Me.NUD_Axis_X_max)
        Me.Panel_axis.Controls.Add(Me.NUD_Axis_X_min)
        Me.Panel_axis.Controls.Add(Me.Label20)
        Me.Panel_axis.Controls.Add(Me.Label19)
        Me.Panel_axis.Controls.Add(Me.Label18)
        Me.Panel_axis.Controls.Add(Me.Label15)
        Me.Panel_axis.Enabled = False
        Me.Panel_axis.Location = New System.Drawing.Point(24, 120)
        Me.Panel_axis.Name = "Panel_axis"
        Me.Panel_axis.Size = New System.Drawing.Size(311, 80)
        Me.Panel_axis.TabIndex = 432
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label19.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label19.Location = New System.Drawing.Point(40, 24)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(14, 15)
        Me.Label19.TabIndex = 400
        Me.Label19.Text = "X"
        Me.Label19.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label18.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label18.Location = New System.Drawing.Point(149, 4)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(31, 15)
        Me.Label18.TabIndex = 400
        Me.Label18.Text = "Max"
        Me.Label18.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label15.Location = New System.Drawing.Point(73, 3)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(28, 15)
        Me.Label15.TabIndex = 400
        Me.Label15.Text = "Min"
        Me.Label15.Visible = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label7.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label7.Location = New System.Drawing.Point(0, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(319, 19)
        Me.Label7.TabIndex = 42
        Me.Label7.Text = "Axes Options"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CB_show_Y
        '
        Me.CB_show_Y.AutoSize = True
        Me.CB_show_Y.Checked = True
        Me.CB_show_Y.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_show_Y.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.CB_show_Y.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_show_Y.Location = New System.Drawing.Point(100, 26)
        Me.CB_show_Y.Name = "CB_show_Y"
        Me.CB_show_Y.Size = New System.Drawing.Size(93, 19)
        Me.CB_show_Y.TabIndex = 332
        Me.CB_show_Y.Text = "Show Axis Y"
        Me.CB_show_Y.UseVisualStyleBackColor = True
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(1, 654)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1129, 1)
        Me.Panel6.TabIndex = 476
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(1, 655)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1129, 1)
        Me.Panel4.TabIndex = 475
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel7.Location = New System.Drawing.Point(1130, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1, 656)
        Me.Panel7.TabIndex = 474
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 656)
        Me.Panel5.TabIndex = 473
        '
        'Label178
        '
        Me.Label178.AutoSize = True
        Me.Label178.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label178.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label178.Location = New System.Drawing.Point(228, 488)
        Me.Label178.Name = "Label178"
        Me.Label178.Size = New System.Drawing.Size(96, 15)
        Me.Label178.TabIndex = 484
        Me.Label178.Text = "Export TXT Files"
        Me.Label178.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_EXport_Several_Maps_Values
        '
        Me.btn_EXport_Several_Maps_Values.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_EXport_Several_Maps_Values.BackgroundImage = CType(resources.GetObject("btn_EXport_Several_Maps_Values.BackgroundImage"), System.Drawing.Image)
        Me.btn_EXport_Several_Maps_Values.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_EXport_Several_Maps_Values.FlatAppearance.BorderSize = 0
        Me.btn_EXport_Several_Maps_Values.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_EXport_Several_Maps_Values.Location = New System.Drawing.Point(242, 425)
        Me.btn_EXport_Several_Maps_Values.Name = "btn_EXport_Several_Maps_Values"
        Me.btn_EXport_Several_Maps_Values.Size = New System.Drawing.Size(60, 60)
        Me.btn_EXport_Several_Maps_Values.TabIndex = 483
        Me.btn_EXport_Several_Maps_Values.UseVisualStyleBackColor = False
        '
        'Raman_Multigraph
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1131, 656)
        Me.Controls.Add(Me.Label178)
        Me.Controls.Add(Me.btn_EXport_Several_Maps_Values)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel3D)
        Me.Controls.Add(Me.btn_savegraphinstantplot)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Btn_Redraw)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Chart_prof)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel5)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Raman_Multigraph"
        Me.Text = " - Raman - Multigraph Plot"
        CType(Me.NUD_Size_font, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Axis_Y_tick2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Axis_X_tick2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Axis_Y_tick1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Axis_X_tick1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Axis_Y_max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Axis_Y_min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Axis_X_min, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.NUD_marker_thickness, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_line_thickness, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3D.ResumeLayout(False)
        Me.Panel3D.PerformLayout()
        CType(Me.NUD_Rotation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_GAP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Inclinaison, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Point, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Axis_X_max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Scan_START, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_step_scans, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        CType(Me.NUD_debut, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Scan_END, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_fin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart_prof, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel_axis.ResumeLayout(False)
        Me.Panel_axis.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents NUD_Size_font As System.Windows.Forms.NumericUpDown
    Friend WithEvents TB_Axis_Y_label As System.Windows.Forms.TextBox
    Friend WithEvents TB_Axis_X_label As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents NUD_Axis_Y_tick2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Axis_X_tick2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Axis_Y_tick1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Axis_X_tick1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Axis_Y_max As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Axis_Y_min As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Axis_X_min As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents btn_Prof_multigraph_colorbar As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents CB_charttype As System.Windows.Forms.ComboBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_3D As System.Windows.Forms.CheckBox
    Friend WithEvents NUD_marker_thickness As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents NUD_line_thickness As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel3D As System.Windows.Forms.Panel
    Friend WithEvents NUD_Rotation As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_GAP As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Inclinaison As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Point As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btn_savegraphinstantplot As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents NUD_Axis_X_max As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Btn_Redraw As System.Windows.Forms.Button
    Friend WithEvents TB_custom_range As System.Windows.Forms.TextBox
    Friend WithEvents CB_custom_range As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lbl_maxpoints As System.Windows.Forms.Label
    Friend WithEvents lbl_maxscans As System.Windows.Forms.Label
    Friend WithEvents NUD_Scan_START As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_step_scans As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents NUD_debut As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Scan_END As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_fin As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Chart_prof As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents CB_show_X As System.Windows.Forms.CheckBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents CB_custom_scale As System.Windows.Forms.CheckBox
    Friend WithEvents Panel_axis As System.Windows.Forms.Panel
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents CB_show_Y As System.Windows.Forms.CheckBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Label178 As Label
    Friend WithEvents btn_EXport_Several_Maps_Values As Button
End Class
