<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Raman_Distribution
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Title1 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Raman_Distribution))
        Me.CB_probability = New System.Windows.Forms.CheckBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.NUD_classes = New System.Windows.Forms.NumericUpDown()
        Me.NUD_interval = New System.Windows.Forms.NumericUpDown()
        Me.CB_interval = New System.Windows.Forms.CheckBox()
        Me.CB_Classes = New System.Windows.Forms.CheckBox()
        Me.CB_minmax = New System.Windows.Forms.CheckBox()
        Me.NUD_Min = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Max = New System.Windows.Forms.NumericUpDown()
        Me.btn_actu_res = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.RB_Histogram = New System.Windows.Forms.RadioButton()
        Me.RB_line = New System.Windows.Forms.RadioButton()
        Me.CartesianChart1 = New LiveCharts.WinForms.CartesianChart()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddToReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsPngToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.btn_snap_distrib = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.lbl_moy_abs = New System.Windows.Forms.Label()
        Me.lbl_snap = New System.Windows.Forms.Label()
        Me.TreeView_distrib = New System.Windows.Forms.TreeView()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.lbl_moy = New System.Windows.Forms.Label()
        Me.Panel7.SuspendLayout()
        CType(Me.NUD_classes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_interval, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Max, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel19.SuspendLayout()
        Me.SuspendLayout()
        '
        'CB_probability
        '
        Me.CB_probability.AutoSize = True
        Me.CB_probability.BackColor = System.Drawing.Color.Transparent
        Me.CB_probability.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_probability.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_probability.Location = New System.Drawing.Point(6, 602)
        Me.CB_probability.Name = "CB_probability"
        Me.CB_probability.Size = New System.Drawing.Size(82, 19)
        Me.CB_probability.TabIndex = 405
        Me.CB_probability.Text = "Probabilty"
        Me.CB_probability.UseVisualStyleBackColor = False
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.NUD_classes)
        Me.Panel7.Controls.Add(Me.NUD_interval)
        Me.Panel7.Controls.Add(Me.CB_interval)
        Me.Panel7.Controls.Add(Me.CB_Classes)
        Me.Panel7.Controls.Add(Me.CB_minmax)
        Me.Panel7.Controls.Add(Me.NUD_Min)
        Me.Panel7.Controls.Add(Me.NUD_Max)
        Me.Panel7.Location = New System.Drawing.Point(7, 28)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(511, 59)
        Me.Panel7.TabIndex = 410
        '
        'NUD_classes
        '
        Me.NUD_classes.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_classes.Enabled = False
        Me.NUD_classes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_classes.ForeColor = System.Drawing.Color.FromArgb(38, 46, 54)
        Me.NUD_classes.Location = New System.Drawing.Point(144, 3)
        Me.NUD_classes.Maximum = New Decimal(New Integer() {-1530494976, 232830, 0, 0})
        Me.NUD_classes.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_classes.Name = "NUD_classes"
        Me.NUD_classes.Size = New System.Drawing.Size(62, 20)
        Me.NUD_classes.TabIndex = 402
        Me.NUD_classes.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_classes.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_interval
        '
        Me.NUD_interval.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_interval.DecimalPlaces = 5
        Me.NUD_interval.Enabled = False
        Me.NUD_interval.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_interval.ForeColor = System.Drawing.Color.FromArgb(38, 46, 54)
        Me.NUD_interval.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_interval.Location = New System.Drawing.Point(114, 30)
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
        Me.CB_interval.Location = New System.Drawing.Point(9, 29)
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
        'CB_minmax
        '
        Me.CB_minmax.AutoSize = True
        Me.CB_minmax.BackColor = System.Drawing.Color.Transparent
        Me.CB_minmax.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_minmax.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_minmax.Location = New System.Drawing.Point(222, 5)
        Me.CB_minmax.Name = "CB_minmax"
        Me.CB_minmax.Size = New System.Drawing.Size(83, 19)
        Me.CB_minmax.TabIndex = 405
        Me.CB_minmax.Text = "Min / Max:"
        Me.CB_minmax.UseVisualStyleBackColor = False
        '
        'NUD_Min
        '
        Me.NUD_Min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Min.DecimalPlaces = 5
        Me.NUD_Min.Enabled = False
        Me.NUD_Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Min.ForeColor = System.Drawing.Color.FromArgb(38, 46, 54)
        Me.NUD_Min.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_Min.Location = New System.Drawing.Point(311, 5)
        Me.NUD_Min.Maximum = New Decimal(New Integer() {1661992960, 1808227885, 5, 0})
        Me.NUD_Min.Minimum = New Decimal(New Integer() {1661992960, 1808227885, 5, -2147483648})
        Me.NUD_Min.Name = "NUD_Min"
        Me.NUD_Min.Size = New System.Drawing.Size(92, 20)
        Me.NUD_Min.TabIndex = 403
        Me.NUD_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Min.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_Max
        '
        Me.NUD_Max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Max.DecimalPlaces = 5
        Me.NUD_Max.Enabled = False
        Me.NUD_Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Max.ForeColor = System.Drawing.Color.FromArgb(38, 46, 54)
        Me.NUD_Max.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_Max.Location = New System.Drawing.Point(409, 5)
        Me.NUD_Max.Maximum = New Decimal(New Integer() {1661992960, 1808227885, 5, 0})
        Me.NUD_Max.Minimum = New Decimal(New Integer() {1661992960, 1808227885, 5, -2147483648})
        Me.NUD_Max.Name = "NUD_Max"
        Me.NUD_Max.Size = New System.Drawing.Size(92, 20)
        Me.NUD_Max.TabIndex = 404
        Me.NUD_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Max.Value = New Decimal(New Integer() {1, 0, 0, 0})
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
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(38, 46, 54)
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
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.RB_Histogram)
        Me.Panel8.Controls.Add(Me.RB_line)
        Me.Panel8.Location = New System.Drawing.Point(759, 654)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(229, 29)
        Me.Panel8.TabIndex = 465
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
        'CartesianChart1
        '
        Me.CartesianChart1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.CartesianChart1.Location = New System.Drawing.Point(342, 109)
        Me.CartesianChart1.Name = "CartesianChart1"
        Me.CartesianChart1.Size = New System.Drawing.Size(621, 514)
        Me.CartesianChart1.TabIndex = 463
        Me.CartesianChart1.Text = "CartesianChart1"
        Me.CartesianChart1.Visible = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddToReportToolStripMenuItem, Me.SaveAsPngToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(146, 48)
        '
        'AddToReportToolStripMenuItem
        '
        Me.AddToReportToolStripMenuItem.Name = "AddToReportToolStripMenuItem"
        Me.AddToReportToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.AddToReportToolStripMenuItem.Text = "Add to report"
        '
        'SaveAsPngToolStripMenuItem
        '
        Me.SaveAsPngToolStripMenuItem.Name = "SaveAsPngToolStripMenuItem"
        Me.SaveAsPngToolStripMenuItem.Size = New System.Drawing.Size(145, 22)
        Me.SaveAsPngToolStripMenuItem.Text = "Save as Png"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(43, 51, 59)
        Me.Panel6.Controls.Add(Me.Panel7)
        Me.Panel6.Controls.Add(Me.btn_actu_res)
        Me.Panel6.Controls.Add(Me.Label1)
        Me.Panel6.Location = New System.Drawing.Point(342, 8)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(621, 95)
        Me.Panel6.TabIndex = 462
        '
        'btn_snap_distrib
        '
        Me.btn_snap_distrib.BackColor = System.Drawing.Color.FromArgb(38, 46, 54)
        Me.btn_snap_distrib.BackgroundImage = My.Resources.Resources.camera2
        Me.btn_snap_distrib.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_snap_distrib.FlatAppearance.BorderSize = 0
        Me.btn_snap_distrib.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_snap_distrib.ForeColor = System.Drawing.Color.White
        Me.btn_snap_distrib.Location = New System.Drawing.Point(365, 639)
        Me.btn_snap_distrib.Name = "btn_snap_distrib"
        Me.btn_snap_distrib.Size = New System.Drawing.Size(28, 24)
        Me.btn_snap_distrib.TabIndex = 453
        Me.btn_snap_distrib.UseVisualStyleBackColor = False
        Me.btn_snap_distrib.Visible = False
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label5.Location = New System.Drawing.Point(6, 624)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(318, 51)
        Me.Label5.TabIndex = 447
        Me.Label5.Text = "This is a histogram, the integral is equal to 1, to get the sum = 100% don't forget to multiply each values by the width of the classes (and by 100 !)."
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(68, 76, 84)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(1299, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 707)
        Me.Panel4.TabIndex = 449
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.FromArgb(38, 46, 54)
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.FromArgb(38, 46, 54)
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(38, 46, 54)
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(38, 46, 54)
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(38, 46, 54)
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.EnableHeadersVisualStyles = False
        Me.DataGridView1.GridColor = System.Drawing.Color.White
        Me.DataGridView1.Location = New System.Drawing.Point(975, 0)
        Me.DataGridView1.Name = "DataGridView1"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(38, 46, 54)
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.FromArgb(38, 46, 54)
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(38, 46, 54)
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.FromArgb(38, 46, 54)
        Me.DataGridView1.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView1.Size = New System.Drawing.Size(325, 678)
        Me.DataGridView1.TabIndex = 450
        Me.DataGridView1.Visible = False
        '
        'Column1
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(38, 46, 54)
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.FromArgb(38, 46, 54)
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
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(68, 76, 84)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(1, 707)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1299, 1)
        Me.Panel3.TabIndex = 448
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(68, 76, 84)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 708)
        Me.Panel5.TabIndex = 447
        '
        'Chart1
        '
        Me.Chart1.BackColor = System.Drawing.Color.Transparent
        ChartArea1.AxisX.LabelAutoFitMaxFontSize = 12
        ChartArea1.AxisX.LabelAutoFitMinFontSize = 8
        ChartArea1.AxisX.LabelStyle.ForeColor = System.Drawing.Color.DodgerBlue
        ChartArea1.AxisX.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea1.AxisX.MajorTickMark.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea1.AxisX.MinorGrid.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea1.AxisX.MinorTickMark.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea1.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX.TitleForeColor = System.Drawing.Color.DodgerBlue
        ChartArea1.AxisY.LabelAutoFitMaxFontSize = 12
        ChartArea1.AxisY.LabelAutoFitMinFontSize = 8
        ChartArea1.AxisY.LabelStyle.ForeColor = System.Drawing.Color.DodgerBlue
        ChartArea1.AxisY.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea1.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea1.AxisY.MajorTickMark.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea1.AxisY.MinorGrid.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea1.AxisY.MinorTickMark.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea1.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.TitleForeColor = System.Drawing.Color.DodgerBlue
        ChartArea1.BackColor = System.Drawing.Color.Transparent
        ChartArea1.BackSecondaryColor = System.Drawing.Color.Black
        ChartArea1.BorderColor = System.Drawing.Color.Transparent
        ChartArea1.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea1.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Me.Chart1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Chart1.Location = New System.Drawing.Point(670, 600)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.Size = New System.Drawing.Size(110, 88)
        Me.Chart1.TabIndex = 451
        Me.Chart1.Text = "Chart1"
        Title1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title1.Name = "Title1"
        Me.Chart1.Titles.Add(Title1)
        Me.Chart1.Visible = False
        '
        'lbl_moy_abs
        '
        Me.lbl_moy_abs.AutoSize = True
        Me.lbl_moy_abs.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_moy_abs.ForeColor = System.Drawing.Color.OrangeRed
        Me.lbl_moy_abs.Location = New System.Drawing.Point(422, 643)
        Me.lbl_moy_abs.Name = "lbl_moy_abs"
        Me.lbl_moy_abs.Size = New System.Drawing.Size(285, 18)
        Me.lbl_moy_abs.TabIndex = 460
        Me.lbl_moy_abs.Text = "Moyenne: 45.252 - Standart Deviation: 12.125"
        Me.lbl_moy_abs.Visible = False
        '
        'lbl_snap
        '
        Me.lbl_snap.AutoSize = True
        Me.lbl_snap.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_snap.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_snap.Location = New System.Drawing.Point(352, 668)
        Me.lbl_snap.Name = "lbl_snap"
        Me.lbl_snap.Size = New System.Drawing.Size(58, 15)
        Me.lbl_snap.TabIndex = 457
        Me.lbl_snap.Text = "Snapshot"
        Me.lbl_snap.Visible = False
        '
        'TreeView_distrib
        '
        Me.TreeView_distrib.BackColor = System.Drawing.Color.FromArgb(43, 51, 59)
        Me.TreeView_distrib.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TreeView_distrib.CheckBoxes = True
        Me.TreeView_distrib.Font = New System.Drawing.Font("Candara", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView_distrib.ForeColor = System.Drawing.Color.GhostWhite
        Me.TreeView_distrib.LineColor = System.Drawing.Color.White
        Me.TreeView_distrib.Location = New System.Drawing.Point(6, 23)
        Me.TreeView_distrib.Name = "TreeView_distrib"
        Me.TreeView_distrib.Size = New System.Drawing.Size(318, 573)
        Me.TreeView_distrib.TabIndex = 406
        '
        'Label99
        '
        Me.Label99.BackColor = System.Drawing.Color.FromArgb(38, 46, 54)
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
        'Panel19
        '
        Me.Panel19.BackColor = System.Drawing.Color.FromArgb(43, 51, 59)
        Me.Panel19.Controls.Add(Me.CB_probability)
        Me.Panel19.Controls.Add(Me.Label5)
        Me.Panel19.Controls.Add(Me.TreeView_distrib)
        Me.Panel19.Controls.Add(Me.Label99)
        Me.Panel19.Location = New System.Drawing.Point(5, 7)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(331, 684)
        Me.Panel19.TabIndex = 461
        '
        'lbl_moy
        '
        Me.lbl_moy.AutoSize = True
        Me.lbl_moy.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_moy.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_moy.Location = New System.Drawing.Point(422, 661)
        Me.lbl_moy.Name = "lbl_moy"
        Me.lbl_moy.Size = New System.Drawing.Size(285, 18)
        Me.lbl_moy.TabIndex = 459
        Me.lbl_moy.Text = "Moyenne: 45.252 - Standart Deviation: 12.125"
        Me.lbl_moy.Visible = False
        '
        'Raman_Distribution
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(38, 46, 54)
        Me.ClientSize = New System.Drawing.Size(1300, 708)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.CartesianChart1)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.btn_snap_distrib)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Chart1)
        Me.Controls.Add(Me.lbl_moy_abs)
        Me.Controls.Add(Me.lbl_snap)
        Me.Controls.Add(Me.Panel19)
        Me.Controls.Add(Me.lbl_moy)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Raman_Distribution"
        Me.Text = " - Raman Distribution"
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.NUD_classes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_interval, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Max, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents CB_probability As System.Windows.Forms.CheckBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents NUD_classes As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_interval As System.Windows.Forms.NumericUpDown
    Friend WithEvents CB_interval As System.Windows.Forms.CheckBox
    Friend WithEvents CB_Classes As System.Windows.Forms.CheckBox
    Friend WithEvents CB_minmax As System.Windows.Forms.CheckBox
    Friend WithEvents NUD_Min As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Max As System.Windows.Forms.NumericUpDown
    Friend WithEvents btn_actu_res As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents RB_Histogram As System.Windows.Forms.RadioButton
    Friend WithEvents RB_line As System.Windows.Forms.RadioButton
    Friend WithEvents CartesianChart1 As LiveCharts.WinForms.CartesianChart
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents AddToReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsPngToolStripMenuItem As ToolStripMenuItem

    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents btn_snap_distrib As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn

    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents lbl_moy_abs As System.Windows.Forms.Label
    Friend WithEvents lbl_snap As System.Windows.Forms.Label
    Friend WithEvents TreeView_distrib As System.Windows.Forms.TreeView
    Friend WithEvents Label99 As System.Windows.Forms.Label
    Friend WithEvents Panel19 As System.Windows.Forms.Panel
    Friend WithEvents lbl_moy As System.Windows.Forms.Label
End Class
