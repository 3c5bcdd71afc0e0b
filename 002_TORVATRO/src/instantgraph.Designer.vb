<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class instantgraph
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
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(instantgraph))
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.CB_drawmode = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.NUD_nbpt = New System.Windows.Forms.NumericUpDown()
        Me.CB_nbpt = New System.Windows.Forms.CheckBox()
        Me.RB_OnCircle = New System.Windows.Forms.RadioButton()
        Me.RB_Online = New System.Windows.Forms.RadioButton()
        Me.lbl_total = New System.Windows.Forms.Label()
        Me.lbl_average = New System.Windows.Forms.Label()
        Me.lbl_Max = New System.Windows.Forms.Label()
        Me.lbl_min = New System.Windows.Forms.Label()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SaveAsImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToClipboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddToReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.CopyToClipboardToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Lbl_hkl_section = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Panel_fibres = New System.Windows.Forms.Panel()
        Me.btn_Skeleton_fibre = New System.Windows.Forms.Button()
        Me.TB_ref = New System.Windows.Forms.TextBox()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.TB_Mh = New System.Windows.Forms.TextBox()
        Me.TB_Mu = New System.Windows.Forms.TextBox()
        Me.TB_P1 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TB_P1max = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lbl_eulmin = New System.Windows.Forms.Label()
        Me.lbl_eulmax = New System.Windows.Forms.Label()
        Me.TB_Mk = New System.Windows.Forms.TextBox()
        Me.TB_Ml = New System.Windows.Forms.TextBox()
        Me.TB_Mv = New System.Windows.Forms.TextBox()
        Me.TB_Mw = New System.Windows.Forms.TextBox()
        Me.TB_P0 = New System.Windows.Forms.TextBox()
        Me.TB_P2 = New System.Windows.Forms.TextBox()
        Me.TB_P0max = New System.Windows.Forms.TextBox()
        Me.TB_P2max = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CB_Fibers = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel9.SuspendLayout()
        CType(Me.NUD_nbpt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.Panel_fibres.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel9.Controls.Add(Me.CB_drawmode)
        Me.Panel9.Controls.Add(Me.Label1)
        Me.Panel9.Controls.Add(Me.Label47)
        Me.Panel9.Controls.Add(Me.Label43)
        Me.Panel9.Controls.Add(Me.NUD_nbpt)
        Me.Panel9.Controls.Add(Me.CB_nbpt)
        Me.Panel9.Controls.Add(Me.RB_OnCircle)
        Me.Panel9.Controls.Add(Me.RB_Online)
        Me.Panel9.Location = New System.Drawing.Point(6, 46)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(273, 123)
        Me.Panel9.TabIndex = 418
        '
        'CB_drawmode
        '
        Me.CB_drawmode.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_drawmode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_drawmode.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_drawmode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_drawmode.FormattingEnabled = True
        Me.CB_drawmode.Location = New System.Drawing.Point(108, 54)
        Me.CB_drawmode.Name = "CB_drawmode"
        Me.CB_drawmode.Size = New System.Drawing.Size(141, 23)
        Me.CB_drawmode.TabIndex = 258
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(50, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 15)
        Me.Label1.TabIndex = 257
        Me.Label1.Text = "Shapes:"
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label47.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label47.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label47.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label47.Location = New System.Drawing.Point(0, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(273, 19)
        Me.Label47.TabIndex = 42
        Me.Label47.Text = "Options"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label43.Location = New System.Drawing.Point(7, 57)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(96, 15)
        Me.Label43.TabIndex = 257
        Me.Label43.Text = "Anchor Options:"
        '
        'NUD_nbpt
        '
        Me.NUD_nbpt.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_nbpt.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_nbpt.Enabled = False
        Me.NUD_nbpt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_nbpt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_nbpt.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_nbpt.Location = New System.Drawing.Point(115, 88)
        Me.NUD_nbpt.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_nbpt.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_nbpt.Name = "NUD_nbpt"
        Me.NUD_nbpt.Size = New System.Drawing.Size(67, 20)
        Me.NUD_nbpt.TabIndex = 426
        Me.NUD_nbpt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_nbpt.Value = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_nbpt.Visible = False
        '
        'CB_nbpt
        '
        Me.CB_nbpt.AutoSize = True
        Me.CB_nbpt.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_nbpt.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_nbpt.Location = New System.Drawing.Point(11, 89)
        Me.CB_nbpt.Name = "CB_nbpt"
        Me.CB_nbpt.Size = New System.Drawing.Size(99, 19)
        Me.CB_nbpt.TabIndex = 425
        Me.CB_nbpt.Text = "Nb. of Points:"
        Me.CB_nbpt.UseVisualStyleBackColor = True
        Me.CB_nbpt.Visible = False
        '
        'RB_OnCircle
        '
        Me.RB_OnCircle.AutoSize = True
        Me.RB_OnCircle.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_OnCircle.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_OnCircle.Location = New System.Drawing.Point(175, 29)
        Me.RB_OnCircle.Name = "RB_OnCircle"
        Me.RB_OnCircle.Size = New System.Drawing.Size(56, 19)
        Me.RB_OnCircle.TabIndex = 255
        Me.RB_OnCircle.Text = "Circle"
        Me.RB_OnCircle.UseVisualStyleBackColor = True
        '
        'RB_Online
        '
        Me.RB_Online.AutoSize = True
        Me.RB_Online.Checked = True
        Me.RB_Online.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Online.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Online.Location = New System.Drawing.Point(118, 29)
        Me.RB_Online.Name = "RB_Online"
        Me.RB_Online.Size = New System.Drawing.Size(48, 19)
        Me.RB_Online.TabIndex = 256
        Me.RB_Online.TabStop = True
        Me.RB_Online.Text = "Line"
        Me.RB_Online.UseVisualStyleBackColor = True
        '
        'lbl_total
        '
        Me.lbl_total.AutoSize = True
        Me.lbl_total.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_total.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_total.Location = New System.Drawing.Point(579, 672)
        Me.lbl_total.Name = "lbl_total"
        Me.lbl_total.Size = New System.Drawing.Size(172, 16)
        Me.lbl_total.TabIndex = 422
        Me.lbl_total.Text = "Standard Deviation: 245"
        Me.lbl_total.Visible = False
        '
        'lbl_average
        '
        Me.lbl_average.AutoSize = True
        Me.lbl_average.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_average.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_average.Location = New System.Drawing.Point(579, 644)
        Me.lbl_average.Name = "lbl_average"
        Me.lbl_average.Size = New System.Drawing.Size(98, 16)
        Me.lbl_average.TabIndex = 423
        Me.lbl_average.Text = "Average: 245"
        Me.lbl_average.Visible = False
        '
        'lbl_Max
        '
        Me.lbl_Max.AutoSize = True
        Me.lbl_Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Max.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_Max.Location = New System.Drawing.Point(334, 672)
        Me.lbl_Max.Name = "lbl_Max"
        Me.lbl_Max.Size = New System.Drawing.Size(103, 16)
        Me.lbl_Max.TabIndex = 420
        Me.lbl_Max.Text = "Maximum: 245"
        Me.lbl_Max.Visible = False
        '
        'lbl_min
        '
        Me.lbl_min.AutoSize = True
        Me.lbl_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_min.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_min.Location = New System.Drawing.Point(334, 644)
        Me.lbl_min.Name = "lbl_min"
        Me.lbl_min.Size = New System.Drawing.Size(99, 16)
        Me.lbl_min.TabIndex = 421
        Me.lbl_min.Text = "Minimum: 245"
        Me.lbl_min.Visible = False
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
        ChartArea1.AxisX.TitleForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisX2.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX2.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX2.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX2.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX2.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX2.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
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
        ChartArea1.AxisY.TitleForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisY2.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        ChartArea1.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Me.Chart1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Chart1.Location = New System.Drawing.Point(285, 8)
        Me.Chart1.Name = "Chart1"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series1.Name = "Series1"
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Size = New System.Drawing.Size(681, 608)
        Me.Chart1.TabIndex = 433
        Me.Chart1.Text = "Chart2"
        Me.Chart1.Visible = False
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
        Me.DataGridView1.Location = New System.Drawing.Point(972, 6)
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
        Me.DataGridView1.Size = New System.Drawing.Size(228, 685)
        Me.DataGridView1.TabIndex = 432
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
        Me.Lbl_hkl_section.ForeColor = System.Drawing.Color.Honeydew
        Me.Lbl_hkl_section.Location = New System.Drawing.Point(334, 619)
        Me.Lbl_hkl_section.Name = "Lbl_hkl_section"
        Me.Lbl_hkl_section.Size = New System.Drawing.Size(55, 16)
        Me.Lbl_hkl_section.TabIndex = 434
        Me.Lbl_hkl_section.Text = " Figure"
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel7.Location = New System.Drawing.Point(1209, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1, 699)
        Me.Panel7.TabIndex = 435
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 699)
        Me.Panel5.TabIndex = 436
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(1, 697)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1208, 1)
        Me.Panel6.TabIndex = 438
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(1, 698)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1208, 1)
        Me.Panel4.TabIndex = 437
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.ForeColor = System.Drawing.Color.GreenYellow
        Me.TextBox3.Location = New System.Drawing.Point(6, 8)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(260, 33)
        Me.TextBox3.TabIndex = 439
        Me.TextBox3.Text = "Draw a line (or a circle) on the PF, IPF or Euler sections, the local value will " & _
            "be plotted"
        '
        'Panel_fibres
        '
        Me.Panel_fibres.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_fibres.Controls.Add(Me.btn_Skeleton_fibre)
        Me.Panel_fibres.Controls.Add(Me.TB_ref)
        Me.Panel_fibres.Controls.Add(Me.LinkLabel2)
        Me.Panel_fibres.Controls.Add(Me.LinkLabel1)
        Me.Panel_fibres.Controls.Add(Me.TB_Mh)
        Me.Panel_fibres.Controls.Add(Me.TB_Mu)
        Me.Panel_fibres.Controls.Add(Me.TB_P1)
        Me.Panel_fibres.Controls.Add(Me.Label9)
        Me.Panel_fibres.Controls.Add(Me.TB_P1max)
        Me.Panel_fibres.Controls.Add(Me.Label4)
        Me.Panel_fibres.Controls.Add(Me.Label7)
        Me.Panel_fibres.Controls.Add(Me.Label5)
        Me.Panel_fibres.Controls.Add(Me.lbl_eulmin)
        Me.Panel_fibres.Controls.Add(Me.lbl_eulmax)
        Me.Panel_fibres.Controls.Add(Me.TB_Mk)
        Me.Panel_fibres.Controls.Add(Me.TB_Ml)
        Me.Panel_fibres.Controls.Add(Me.TB_Mv)
        Me.Panel_fibres.Controls.Add(Me.TB_Mw)
        Me.Panel_fibres.Controls.Add(Me.TB_P0)
        Me.Panel_fibres.Controls.Add(Me.TB_P2)
        Me.Panel_fibres.Controls.Add(Me.TB_P0max)
        Me.Panel_fibres.Controls.Add(Me.TB_P2max)
        Me.Panel_fibres.Controls.Add(Me.Label2)
        Me.Panel_fibres.Controls.Add(Me.CB_Fibers)
        Me.Panel_fibres.Controls.Add(Me.Label3)
        Me.Panel_fibres.Location = New System.Drawing.Point(6, 186)
        Me.Panel_fibres.Name = "Panel_fibres"
        Me.Panel_fibres.Size = New System.Drawing.Size(273, 287)
        Me.Panel_fibres.TabIndex = 440
        '
        'btn_Skeleton_fibre
        '
        Me.btn_Skeleton_fibre.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Skeleton_fibre.BackgroundImage = My.Resources.Resources.play3_ghost
        Me.btn_Skeleton_fibre.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_Skeleton_fibre.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_Skeleton_fibre.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_Skeleton_fibre.FlatAppearance.BorderSize = 0
        Me.btn_Skeleton_fibre.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Skeleton_fibre.Location = New System.Drawing.Point(249, 19)
        Me.btn_Skeleton_fibre.Name = "btn_Skeleton_fibre"
        Me.btn_Skeleton_fibre.Size = New System.Drawing.Size(24, 268)
        Me.btn_Skeleton_fibre.TabIndex = 450
        Me.btn_Skeleton_fibre.UseVisualStyleBackColor = False
        '
        'TB_ref
        '
        Me.TB_ref.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.TB_ref.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_ref.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ref.ForeColor = System.Drawing.Color.DodgerBlue
        Me.TB_ref.Location = New System.Drawing.Point(10, 217)
        Me.TB_ref.Name = "TB_ref"
        Me.TB_ref.Size = New System.Drawing.Size(221, 14)
        Me.TB_ref.TabIndex = 442
        Me.TB_ref.Text = "REF"
        Me.TB_ref.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TB_ref.Visible = False
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(8, 202)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(59, 13)
        Me.LinkLabel2.TabIndex = 443
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "LinkLabel2"
        Me.LinkLabel2.Visible = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.LinkColor = System.Drawing.Color.GhostWhite
        Me.LinkLabel1.Location = New System.Drawing.Point(5, 240)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(52, 15)
        Me.LinkLabel1.TabIndex = 441
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "vvvvvvvvv"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkLabel1.Visible = False
        Me.LinkLabel1.VisitedLinkColor = System.Drawing.Color.GhostWhite
        '
        'TB_Mh
        '
        Me.TB_Mh.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Mh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Mh.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Mh.Location = New System.Drawing.Point(61, 69)
        Me.TB_Mh.Name = "TB_Mh"
        Me.TB_Mh.Size = New System.Drawing.Size(50, 20)
        Me.TB_Mh.TabIndex = 430
        Me.TB_Mh.Text = "1"
        Me.TB_Mh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Mu
        '
        Me.TB_Mu.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Mu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Mu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Mu.Location = New System.Drawing.Point(61, 94)
        Me.TB_Mu.Name = "TB_Mu"
        Me.TB_Mu.Size = New System.Drawing.Size(50, 20)
        Me.TB_Mu.TabIndex = 431
        Me.TB_Mu.Text = "1"
        Me.TB_Mu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_P1
        '
        Me.TB_P1.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_P1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_P1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_P1.Location = New System.Drawing.Point(61, 134)
        Me.TB_P1.Name = "TB_P1"
        Me.TB_P1.Size = New System.Drawing.Size(50, 20)
        Me.TB_P1.TabIndex = 432
        Me.TB_P1.Text = "0"
        Me.TB_P1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label9.Location = New System.Drawing.Point(23, 71)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(35, 15)
        Me.Label9.TabIndex = 438
        Me.Label9.Text = "h, k, l"
        '
        'TB_P1max
        '
        Me.TB_P1max.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_P1max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_P1max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_P1max.Location = New System.Drawing.Point(61, 179)
        Me.TB_P1max.Name = "TB_P1max"
        Me.TB_P1max.Size = New System.Drawing.Size(50, 20)
        Me.TB_P1max.TabIndex = 433
        Me.TB_P1max.Text = "0"
        Me.TB_P1max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(20, 165)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 15)
        Me.Label4.TabIndex = 437
        Me.Label4.Text = "max"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Location = New System.Drawing.Point(16, 94)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(42, 15)
        Me.Label7.TabIndex = 439
        Me.Label7.Text = "u, v, w"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(22, 120)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(28, 15)
        Me.Label5.TabIndex = 435
        Me.Label5.Text = "min"
        Me.Label5.Visible = False
        '
        'lbl_eulmin
        '
        Me.lbl_eulmin.AutoSize = True
        Me.lbl_eulmin.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lbl_eulmin.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_eulmin.Location = New System.Drawing.Point(4, 135)
        Me.lbl_eulmin.Name = "lbl_eulmin"
        Me.lbl_eulmin.Size = New System.Drawing.Size(54, 16)
        Me.lbl_eulmin.TabIndex = 436
        Me.lbl_eulmin.Text = "j1, f, j2"
        '
        'lbl_eulmax
        '
        Me.lbl_eulmax.AutoSize = True
        Me.lbl_eulmax.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lbl_eulmax.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_eulmax.Location = New System.Drawing.Point(4, 180)
        Me.lbl_eulmax.Name = "lbl_eulmax"
        Me.lbl_eulmax.Size = New System.Drawing.Size(54, 16)
        Me.lbl_eulmax.TabIndex = 434
        Me.lbl_eulmax.Text = "j1, f, j2"
        '
        'TB_Mk
        '
        Me.TB_Mk.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Mk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Mk.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Mk.Location = New System.Drawing.Point(117, 69)
        Me.TB_Mk.Name = "TB_Mk"
        Me.TB_Mk.Size = New System.Drawing.Size(50, 20)
        Me.TB_Mk.TabIndex = 441
        Me.TB_Mk.Text = "0"
        Me.TB_Mk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Ml
        '
        Me.TB_Ml.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Ml.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Ml.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Ml.Location = New System.Drawing.Point(173, 69)
        Me.TB_Ml.Name = "TB_Ml"
        Me.TB_Ml.Size = New System.Drawing.Size(50, 20)
        Me.TB_Ml.TabIndex = 444
        Me.TB_Ml.Text = "0"
        Me.TB_Ml.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Mv
        '
        Me.TB_Mv.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Mv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Mv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Mv.Location = New System.Drawing.Point(117, 94)
        Me.TB_Mv.Name = "TB_Mv"
        Me.TB_Mv.Size = New System.Drawing.Size(50, 20)
        Me.TB_Mv.TabIndex = 442
        Me.TB_Mv.Text = "1"
        Me.TB_Mv.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Mw
        '
        Me.TB_Mw.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Mw.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Mw.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Mw.Location = New System.Drawing.Point(173, 94)
        Me.TB_Mw.Name = "TB_Mw"
        Me.TB_Mw.Size = New System.Drawing.Size(50, 20)
        Me.TB_Mw.TabIndex = 445
        Me.TB_Mw.Text = "1"
        Me.TB_Mw.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_P0
        '
        Me.TB_P0.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_P0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_P0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_P0.Location = New System.Drawing.Point(117, 134)
        Me.TB_P0.Name = "TB_P0"
        Me.TB_P0.Size = New System.Drawing.Size(50, 20)
        Me.TB_P0.TabIndex = 443
        Me.TB_P0.Text = "0"
        Me.TB_P0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_P2
        '
        Me.TB_P2.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_P2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_P2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_P2.Location = New System.Drawing.Point(173, 134)
        Me.TB_P2.Name = "TB_P2"
        Me.TB_P2.Size = New System.Drawing.Size(50, 20)
        Me.TB_P2.TabIndex = 446
        Me.TB_P2.Text = "0"
        Me.TB_P2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_P0max
        '
        Me.TB_P0max.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_P0max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_P0max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_P0max.Location = New System.Drawing.Point(117, 179)
        Me.TB_P0max.Name = "TB_P0max"
        Me.TB_P0max.Size = New System.Drawing.Size(50, 20)
        Me.TB_P0max.TabIndex = 440
        Me.TB_P0max.Text = "0"
        Me.TB_P0max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_P2max
        '
        Me.TB_P2max.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_P2max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_P2max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_P2max.Location = New System.Drawing.Point(173, 179)
        Me.TB_P2max.Name = "TB_P2max"
        Me.TB_P2max.Size = New System.Drawing.Size(50, 20)
        Me.TB_P2max.TabIndex = 447
        Me.TB_P2max.Text = "0"
        Me.TB_P2max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(14, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 15)
        Me.Label2.TabIndex = 429
        Me.Label2.Text = "Fibres:"
        '
        'CB_Fibers
        '
        Me.CB_Fibers.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_Fibers.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_Fibers.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Fibers.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_Fibers.FormattingEnabled = True
        Me.CB_Fibers.Items.AddRange(New Object() {"BCC - Alpha-fibre", "BCC - Beta-fibre", "BCC - Gamma-fibre", "BCC - Lambda-fibre", "BCC - Epsilon-fibre", "FCC - Alpha-fibre", "FCC - Beta-fibre", "FCC - Tau-fibre", "HCP - B-fibre", "HCP - P-fibre", "HCP - Y-fibre", "HCP - C1-fibre", "HCP - C2-fibre"})
        Me.CB_Fibers.Location = New System.Drawing.Point(63, 33)
        Me.CB_Fibers.Name = "CB_Fibers"
        Me.CB_Fibers.Size = New System.Drawing.Size(131, 21)
        Me.CB_Fibers.TabIndex = 428
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label3.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(273, 19)
        Me.Label3.TabIndex = 42
        Me.Label3.Text = "Predefined Fibres"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'instantgraph
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1210, 699)
        Me.Controls.Add(Me.Panel_fibres)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Lbl_hkl_section)
        Me.Controls.Add(Me.Chart1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.lbl_total)
        Me.Controls.Add(Me.lbl_average)
        Me.Controls.Add(Me.lbl_Max)
        Me.Controls.Add(Me.lbl_min)
        Me.Controls.Add(Me.Panel9)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "instantgraph"
        Me.Text = "- Instant Graph"
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        CType(Me.NUD_nbpt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.Panel_fibres.ResumeLayout(False)
        Me.Panel_fibres.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents CB_drawmode As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents RB_OnCircle As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Online As System.Windows.Forms.RadioButton
    Friend WithEvents lbl_total As System.Windows.Forms.Label
    Friend WithEvents lbl_average As System.Windows.Forms.Label
    Friend WithEvents lbl_Max As System.Windows.Forms.Label
    Friend WithEvents lbl_min As System.Windows.Forms.Label
    Friend WithEvents NUD_nbpt As System.Windows.Forms.NumericUpDown
    Friend WithEvents CB_nbpt As System.Windows.Forms.CheckBox
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SaveAsImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToClipboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddToReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents CopyToClipboardToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Lbl_hkl_section As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Panel_fibres As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CB_Fibers As System.Windows.Forms.ComboBox
    Friend WithEvents TB_Mh As System.Windows.Forms.TextBox
    Friend WithEvents TB_Mu As System.Windows.Forms.TextBox
    Friend WithEvents TB_P1 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TB_P1max As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lbl_eulmin As System.Windows.Forms.Label
    Friend WithEvents lbl_eulmax As System.Windows.Forms.Label
    Friend WithEvents TB_Mk As System.Windows.Forms.TextBox
    Friend WithEvents TB_Ml As System.Windows.Forms.TextBox
    Friend WithEvents TB_Mv As System.Windows.Forms.TextBox
    Friend WithEvents TB_Mw As System.Windows.Forms.TextBox
    Friend WithEvents TB_P0 As System.Windows.Forms.TextBox
    Friend WithEvents TB_P2 As System.Windows.Forms.TextBox
    Friend WithEvents TB_P0max As System.Windows.Forms.TextBox
    Friend WithEvents TB_P2max As System.Windows.Forms.TextBox
    Friend WithEvents TB_ref As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents btn_Skeleton_fibre As System.Windows.Forms.Button
End Class
