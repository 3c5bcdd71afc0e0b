<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Raman_Instant_Plot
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

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea5 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Title2 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Raman_Instant_Plot))
        Me.btn_redraw = New System.Windows.Forms.Button()
        Me.RB_Integr_vert = New System.Windows.Forms.RadioButton()
        Me.RB_Integr_Larg = New System.Windows.Forms.RadioButton()
        Me.NUD_Integr_width = New System.Windows.Forms.NumericUpDown()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.RB_instantplot_abcis_length = New System.Windows.Forms.RadioButton()
        Me.RB_instantplot_abcis_point = New System.Windows.Forms.RadioButton()
        Me.CB_ignore_nonindex = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel_integration = New System.Windows.Forms.Panel()
        Me.RB_Integr_Hori = New System.Windows.Forms.RadioButton()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.NUD_trim_Y2_CC = New System.Windows.Forms.NumericUpDown()
        Me.ComboBoxColoringinstantplot = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.CB_Integration = New System.Windows.Forms.CheckBox()
        Me.CartesianChart_instantplot = New LiveCharts.WinForms.CartesianChart()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.AddToReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveasPngToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveValuesInTextFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NUD_trim_Y1_CC = New System.Windows.Forms.NumericUpDown()
        Me.CB_currentmap = New System.Windows.Forms.CheckBox()
        Me.lbl_export_help = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btn_mini_publication = New System.Windows.Forms.Button()
        Me.btn_small_help = New System.Windows.Forms.Button()
        Me.NUD_Ymax = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Ymin = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Xmax = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Xmin = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.btn_reset = New System.Windows.Forms.Button()
        Me.btn_redraw_histo = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btn_plothisto = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.NUD_trim_X2_CC = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.RBtnCircle = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RBtnLine = New System.Windows.Forms.RadioButton()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.btn_refresh_list = New System.Windows.Forms.Button()
        Me.CB_same_axis = New System.Windows.Forms.CheckBox()
        Me.TreeView_instant_plot = New System.Windows.Forms.TreeView()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.DataGridView_instantplot = New System.Windows.Forms.DataGridView()
        Me.Chart_instantplot = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.NUD_trim_X1_CC = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label317 = New System.Windows.Forms.Label()
        Me.Label318 = New System.Windows.Forms.Label()
        Me.Label319 = New System.Windows.Forms.Label()
        Me.btn_savegraphinstantplot = New System.Windows.Forms.Button()
        Me.Label320 = New System.Windows.Forms.Label()
        Me.CB_custom_point_instant_plot = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.CB_instantplot_EulerSec = New System.Windows.Forms.CheckBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        CType(Me.NUD_Integr_width, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        Me.Panel_integration.SuspendLayout()
        CType(Me.NUD_trim_Y2_CC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.NUD_trim_Y1_CC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Ymax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Ymin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Xmax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Xmin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_trim_X2_CC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel19.SuspendLayout()
        CType(Me.DataGridView_instantplot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart_instantplot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_trim_X1_CC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_redraw
        '
        Me.btn_redraw.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw.BackgroundImage = My.Resources.Resources.play3_ghost
        Me.btn_redraw.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_redraw.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw.FlatAppearance.BorderSize = 0
        Me.btn_redraw.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_redraw.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_redraw.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_redraw.Location = New System.Drawing.Point(296, 42)
        Me.btn_redraw.Name = "btn_redraw"
        Me.btn_redraw.Size = New System.Drawing.Size(23, 36)
        Me.btn_redraw.TabIndex = 411
        Me.btn_redraw.UseVisualStyleBackColor = False
        '
        'RB_Integr_vert
        '
        Me.RB_Integr_vert.AutoSize = True
        Me.RB_Integr_vert.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Integr_vert.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Integr_vert.Location = New System.Drawing.Point(132, 40)
        Me.RB_Integr_vert.Name = "RB_Integr_vert"
        Me.RB_Integr_vert.Size = New System.Drawing.Size(67, 19)
        Me.RB_Integr_vert.TabIndex = 272
        Me.RB_Integr_vert.Text = "Vertical"
        Me.RB_Integr_vert.UseVisualStyleBackColor = True
        '
        'RB_Integr_Larg
        '
        Me.RB_Integr_Larg.AutoSize = True
        Me.RB_Integr_Larg.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Integr_Larg.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Integr_Larg.Location = New System.Drawing.Point(3, 8)
        Me.RB_Integr_Larg.Name = "RB_Integr_Larg"
        Me.RB_Integr_Larg.Size = New System.Drawing.Size(94, 19)
        Me.RB_Integr_Larg.TabIndex = 272
        Me.RB_Integr_Larg.Text = "On a band of"
        Me.RB_Integr_Larg.UseVisualStyleBackColor = True
        '
        'NUD_Integr_width
        '
        Me.NUD_Integr_width.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Integr_width.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Integr_width.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Integr_width.Location = New System.Drawing.Point(100, 8)
        Me.NUD_Integr_width.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_Integr_width.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Integr_width.Name = "NUD_Integr_width"
        Me.NUD_Integr_width.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Integr_width.TabIndex = 402
        Me.NUD_Integr_width.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Integr_width.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.Label12)
        Me.Panel8.Controls.Add(Me.RB_instantplot_abcis_length)
        Me.Panel8.Controls.Add(Me.RB_instantplot_abcis_point)
        Me.Panel8.Location = New System.Drawing.Point(153, 47)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(163, 24)
        Me.Panel8.TabIndex = 411
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.Location = New System.Drawing.Point(3, 5)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(40, 15)
        Me.Label12.TabIndex = 402
        Me.Label12.Text = "X-Axis"
        '
        'RB_instantplot_abcis_length
        '
        Me.RB_instantplot_abcis_length.AutoSize = True
        Me.RB_instantplot_abcis_length.Checked = True
        Me.RB_instantplot_abcis_length.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_instantplot_abcis_length.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_instantplot_abcis_length.Location = New System.Drawing.Point(110, 3)
        Me.RB_instantplot_abcis_length.Name = "RB_instantplot_abcis_length"
        Me.RB_instantplot_abcis_length.Size = New System.Drawing.Size(43, 19)
        Me.RB_instantplot_abcis_length.TabIndex = 399
        Me.RB_instantplot_abcis_length.TabStop = True
        Me.RB_instantplot_abcis_length.Text = "µm"
        Me.RB_instantplot_abcis_length.UseVisualStyleBackColor = True
        '
        'RB_instantplot_abcis_point
        '
        Me.RB_instantplot_abcis_point.AutoSize = True
        Me.RB_instantplot_abcis_point.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_instantplot_abcis_point.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_instantplot_abcis_point.Location = New System.Drawing.Point(50, 3)
        Me.RB_instantplot_abcis_point.Name = "RB_instantplot_abcis_point"
        Me.RB_instantplot_abcis_point.Size = New System.Drawing.Size(59, 19)
        Me.RB_instantplot_abcis_point.TabIndex = 399
        Me.RB_instantplot_abcis_point.Text = "Points"
        Me.RB_instantplot_abcis_point.UseVisualStyleBackColor = True
        '
        'CB_ignore_nonindex
        '
        Me.CB_ignore_nonindex.AutoSize = True
        Me.CB_ignore_nonindex.BackColor = System.Drawing.Color.Transparent
        Me.CB_ignore_nonindex.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_ignore_nonindex.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_ignore_nonindex.Location = New System.Drawing.Point(23, 61)
        Me.CB_ignore_nonindex.Name = "CB_ignore_nonindex"
        Me.CB_ignore_nonindex.Size = New System.Drawing.Size(135, 19)
        Me.CB_ignore_nonindex.TabIndex = 413
        Me.CB_ignore_nonindex.Text = "Ignore non-indexed"
        Me.CB_ignore_nonindex.UseVisualStyleBackColor = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label18.Location = New System.Drawing.Point(119, 42)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(10, 15)
        Me.Label18.TabIndex = 412
        Me.Label18.Text = "/"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Candara", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label6.Location = New System.Drawing.Point(200, 12)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(118, 13)
        Me.Label6.TabIndex = 403
        Me.Label6.Text = "(Draw a line on the map)"
        '
        'Panel_integration
        '
        Me.Panel_integration.BackColor = System.Drawing.Color.Transparent
        Me.Panel_integration.Controls.Add(Me.CB_ignore_nonindex)
        Me.Panel_integration.Controls.Add(Me.Label18)
        Me.Panel_integration.Controls.Add(Me.Label6)
        Me.Panel_integration.Controls.Add(Me.btn_redraw)
        Me.Panel_integration.Controls.Add(Me.RB_Integr_vert)
        Me.Panel_integration.Controls.Add(Me.RB_Integr_Larg)
        Me.Panel_integration.Controls.Add(Me.RB_Integr_Hori)
        Me.Panel_integration.Controls.Add(Me.NUD_Integr_width)
        Me.Panel_integration.Controls.Add(Me.Label17)
        Me.Panel_integration.Controls.Add(Me.Label14)
        Me.Panel_integration.Controls.Add(Me.Label16)
        Me.Panel_integration.Enabled = False
        Me.Panel_integration.Location = New System.Drawing.Point(5, 42)
        Me.Panel_integration.Name = "Panel_integration"
        Me.Panel_integration.Size = New System.Drawing.Size(322, 84)
        Me.Panel_integration.TabIndex = 413
        '
        'RB_Integr_Hori
        '
        Me.RB_Integr_Hori.AutoSize = True
        Me.RB_Integr_Hori.Checked = True
        Me.RB_Integr_Hori.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Integr_Hori.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Integr_Hori.Location = New System.Drawing.Point(40, 39)
        Me.RB_Integr_Hori.Name = "RB_Integr_Hori"
        Me.RB_Integr_Hori.Size = New System.Drawing.Size(82, 19)
        Me.RB_Integr_Hori.TabIndex = 273
        Me.RB_Integr_Hori.TabStop = True
        Me.RB_Integr_Hori.Text = "Horizontal"
        Me.RB_Integr_Hori.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label17.Location = New System.Drawing.Point(196, 42)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(95, 15)
        Me.Label17.TabIndex = 400
        Me.Label17.Text = "lines of the map"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label14.Location = New System.Drawing.Point(162, 10)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(39, 15)
        Me.Label14.TabIndex = 400
        Me.Label14.Text = "pixels"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label16.Location = New System.Drawing.Point(2, 41)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(38, 15)
        Me.Label16.TabIndex = 400
        Me.Label16.Text = "On all"
        '
        'NUD_trim_Y2_CC
        '
        Me.NUD_trim_Y2_CC.BackColor = System.Drawing.Color.Yellow
        Me.NUD_trim_Y2_CC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_trim_Y2_CC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_trim_Y2_CC.Location = New System.Drawing.Point(150, 104)
        Me.NUD_trim_Y2_CC.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_trim_Y2_CC.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_trim_Y2_CC.Name = "NUD_trim_Y2_CC"
        Me.NUD_trim_Y2_CC.Size = New System.Drawing.Size(82, 20)
        Me.NUD_trim_Y2_CC.TabIndex = 408
        Me.NUD_trim_Y2_CC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_trim_Y2_CC.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ComboBoxColoringinstantplot
        '
        Me.ComboBoxColoringinstantplot.BackColor = System.Drawing.Color.DodgerBlue
        Me.ComboBoxColoringinstantplot.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxColoringinstantplot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxColoringinstantplot.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ComboBoxColoringinstantplot.FormattingEnabled = True
        Me.ComboBoxColoringinstantplot.Items.AddRange(New Object() {"Position", "Current Map"})
        Me.ComboBoxColoringinstantplot.Location = New System.Drawing.Point(124, 137)
        Me.ComboBoxColoringinstantplot.Name = "ComboBoxColoringinstantplot"
        Me.ComboBoxColoringinstantplot.Size = New System.Drawing.Size(108, 21)
        Me.ComboBoxColoringinstantplot.TabIndex = 401
        Me.ComboBoxColoringinstantplot.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label15.Location = New System.Drawing.Point(139, 158)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(69, 15)
        Me.Label15.TabIndex = 400
        Me.Label15.Text = "Color With:"
        Me.Label15.Visible = False
        '
        'CB_Integration
        '
        Me.CB_Integration.AutoSize = True
        Me.CB_Integration.BackColor = System.Drawing.Color.Transparent
        Me.CB_Integration.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Integration.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Integration.Location = New System.Drawing.Point(8, 23)
        Me.CB_Integration.Name = "CB_Integration"
        Me.CB_Integration.Size = New System.Drawing.Size(124, 19)
        Me.CB_Integration.TabIndex = 271
        Me.CB_Integration.Text = "Integration Mode"
        Me.CB_Integration.UseVisualStyleBackColor = False
        '
        'CartesianChart_instantplot
        '
        Me.CartesianChart_instantplot.ContextMenuStrip = Me.ContextMenuStrip1
        Me.CartesianChart_instantplot.Location = New System.Drawing.Point(334, 172)
        Me.CartesianChart_instantplot.Name = "CartesianChart_instantplot"
        Me.CartesianChart_instantplot.Size = New System.Drawing.Size(676, 521)
        Me.CartesianChart_instantplot.TabIndex = 450
        Me.CartesianChart_instantplot.Text = "CartesianChart_instantplot"
        Me.CartesianChart_instantplot.Visible = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddToReportToolStripMenuItem, Me.SaveasPngToolStripMenuItem, Me.SaveValuesInTextFileToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(193, 70)
        '
        'AddToReportToolStripMenuItem
        '
        Me.AddToReportToolStripMenuItem.Name = "AddToReportToolStripMenuItem"
        Me.AddToReportToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.AddToReportToolStripMenuItem.Text = "Add to Report"
        '
        'SaveasPngToolStripMenuItem
        '
        Me.SaveasPngToolStripMenuItem.Name = "SaveasPngToolStripMenuItem"
        Me.SaveasPngToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.SaveasPngToolStripMenuItem.Text = "Save as Png"
        '
        'SaveValuesInTextFileToolStripMenuItem
        '
        Me.SaveValuesInTextFileToolStripMenuItem.Name = "SaveValuesInTextFileToolStripMenuItem"
        Me.SaveValuesInTextFileToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.SaveValuesInTextFileToolStripMenuItem.Text = "Save Values in Text File"
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel7.Controls.Add(Me.CB_Integration)
        Me.Panel7.Controls.Add(Me.Panel_integration)
        Me.Panel7.Controls.Add(Me.Label5)
        Me.Panel7.Location = New System.Drawing.Point(675, 34)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(335, 130)
        Me.Panel7.TabIndex = 439
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label5.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(335, 19)
        Me.Label5.TabIndex = 42
        Me.Label5.Text = "Integration Mode Options"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUD_trim_Y1_CC
        '
        Me.NUD_trim_Y1_CC.BackColor = System.Drawing.Color.YellowGreen
        Me.NUD_trim_Y1_CC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_trim_Y1_CC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_trim_Y1_CC.Location = New System.Drawing.Point(150, 76)
        Me.NUD_trim_Y1_CC.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_trim_Y1_CC.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_trim_Y1_CC.Name = "NUD_trim_Y1_CC"
        Me.NUD_trim_Y1_CC.Size = New System.Drawing.Size(82, 20)
        Me.NUD_trim_Y1_CC.TabIndex = 406
        Me.NUD_trim_Y1_CC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_trim_Y1_CC.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CB_currentmap
        '
        Me.CB_currentmap.AutoSize = True
        Me.CB_currentmap.BackColor = System.Drawing.Color.Transparent
        Me.CB_currentmap.Checked = True
        Me.CB_currentmap.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_currentmap.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_currentmap.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_currentmap.Location = New System.Drawing.Point(290, 92)
        Me.CB_currentmap.Name = "CB_currentmap"
        Me.CB_currentmap.Size = New System.Drawing.Size(96, 19)
        Me.CB_currentmap.TabIndex = 271
        Me.CB_currentmap.Text = "Current map"
        Me.CB_currentmap.UseVisualStyleBackColor = False
        Me.CB_currentmap.Visible = False
        '
        'lbl_export_help
        '
        Me.lbl_export_help.AutoSize = True
        Me.lbl_export_help.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_export_help.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_export_help.Location = New System.Drawing.Point(334, 694)
        Me.lbl_export_help.Name = "lbl_export_help"
        Me.lbl_export_help.Size = New System.Drawing.Size(241, 15)
        Me.lbl_export_help.TabIndex = 451
        Me.lbl_export_help.Text = "Right Click on the Graph to export options"
        '
        'btn_mini_publication
        '
        Me.btn_mini_publication.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_mini_publication.BackColor = System.Drawing.Color.Transparent
        Me.btn_mini_publication.BackgroundImage = My.Resources.Resources.DOI_logo
        Me.btn_mini_publication.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_mini_publication.FlatAppearance.BorderSize = 0
        Me.btn_mini_publication.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_mini_publication.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_mini_publication.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_mini_publication.Location = New System.Drawing.Point(958, 5)
        Me.btn_mini_publication.Name = "btn_mini_publication"
        Me.btn_mini_publication.Size = New System.Drawing.Size(17, 17)
        Me.btn_mini_publication.TabIndex = 429
        Me.ToolTip1.SetToolTip(Me.btn_mini_publication, "Associated Publication")
        Me.btn_mini_publication.UseVisualStyleBackColor = False
        Me.btn_mini_publication.Visible = False
        '
        'btn_small_help
        '
        Me.btn_small_help.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_small_help.BackColor = System.Drawing.Color.Transparent
        Me.btn_small_help.BackgroundImage = My.Resources.Resources.bouton_youtube
        Me.btn_small_help.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_small_help.FlatAppearance.BorderSize = 0
        Me.btn_small_help.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_small_help.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_small_help.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_small_help.Location = New System.Drawing.Point(983, 3)
        Me.btn_small_help.Name = "btn_small_help"
        Me.btn_small_help.Size = New System.Drawing.Size(20, 20)
        Me.btn_small_help.TabIndex = 430
        Me.ToolTip1.SetToolTip(Me.btn_small_help, "Contextual Video Help on Youtube")
        Me.btn_small_help.UseVisualStyleBackColor = False
        Me.btn_small_help.Visible = False
        '
        'NUD_Ymax
        '
        Me.NUD_Ymax.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Ymax.DecimalPlaces = 3
        Me.NUD_Ymax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Ymax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Ymax.Location = New System.Drawing.Point(836, 681)
        Me.NUD_Ymax.Maximum = New Decimal(New Integer() {1410065408, 2, 0, 0})
        Me.NUD_Ymax.Name = "NUD_Ymax"
        Me.NUD_Ymax.Size = New System.Drawing.Size(82, 20)
        Me.NUD_Ymax.TabIndex = 447
        Me.NUD_Ymax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Ymax.Visible = False
        '
        'NUD_Ymin
        '
        Me.NUD_Ymin.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Ymin.DecimalPlaces = 3
        Me.NUD_Ymin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Ymin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Ymin.Location = New System.Drawing.Point(704, 681)
        Me.NUD_Ymin.Maximum = New Decimal(New Integer() {1410065408, 2, 0, 0})
        Me.NUD_Ymin.Name = "NUD_Ymin"
        Me.NUD_Ymin.Size = New System.Drawing.Size(82, 20)
        Me.NUD_Ymin.TabIndex = 445
        Me.NUD_Ymin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Ymin.Visible = False
        '
        'NUD_Xmax
        '
        Me.NUD_Xmax.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Xmax.DecimalPlaces = 3
        Me.NUD_Xmax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Xmax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Xmax.Location = New System.Drawing.Point(575, 681)
        Me.NUD_Xmax.Maximum = New Decimal(New Integer() {1410065408, 2, 0, 0})
        Me.NUD_Xmax.Name = "NUD_Xmax"
        Me.NUD_Xmax.Size = New System.Drawing.Size(82, 20)
        Me.NUD_Xmax.TabIndex = 446
        Me.NUD_Xmax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Xmax.Visible = False
        '
        'NUD_Xmin
        '
        Me.NUD_Xmin.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Xmin.DecimalPlaces = 3
        Me.NUD_Xmin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Xmin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Xmin.Location = New System.Drawing.Point(443, 681)
        Me.NUD_Xmin.Maximum = New Decimal(New Integer() {1410065408, 2, 0, 0})
        Me.NUD_Xmin.Name = "NUD_Xmin"
        Me.NUD_Xmin.Size = New System.Drawing.Size(82, 20)
        Me.NUD_Xmin.TabIndex = 440
        Me.NUD_Xmin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Xmin.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Location = New System.Drawing.Point(792, 684)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 15)
        Me.Label7.TabIndex = 441
        Me.Label7.Text = "Ymax"
        Me.Label7.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Location = New System.Drawing.Point(663, 684)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 15)
        Me.Label8.TabIndex = 442
        Me.Label8.Text = "Ymin"
        Me.Label8.Visible = False
        '
        'btn_reset
        '
        Me.btn_reset.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_reset.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_reset.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_reset.FlatAppearance.BorderSize = 0
        Me.btn_reset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_reset.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_reset.Location = New System.Drawing.Point(1016, 680)
        Me.btn_reset.Name = "btn_reset"
        Me.btn_reset.Size = New System.Drawing.Size(60, 23)
        Me.btn_reset.TabIndex = 449
        Me.btn_reset.Text = "Reset"
        Me.btn_reset.UseVisualStyleBackColor = False
        Me.btn_reset.Visible = False
        '
        'btn_redraw_histo
        '
        Me.btn_redraw_histo.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw_histo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_redraw_histo.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw_histo.FlatAppearance.BorderSize = 0
        Me.btn_redraw_histo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_redraw_histo.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_redraw_histo.Location = New System.Drawing.Point(950, 680)
        Me.btn_redraw_histo.Name = "btn_redraw_histo"
        Me.btn_redraw_histo.Size = New System.Drawing.Size(60, 23)
        Me.btn_redraw_histo.TabIndex = 448
        Me.btn_redraw_histo.Text = "Redraw"
        Me.btn_redraw_histo.UseVisualStyleBackColor = False
        Me.btn_redraw_histo.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label9.Location = New System.Drawing.Point(531, 684)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(38, 15)
        Me.Label9.TabIndex = 443
        Me.Label9.Text = "Xmax"
        Me.Label9.Visible = False
        '
        'btn_plothisto
        '
        Me.btn_plothisto.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_plothisto.BackgroundImage = My.Resources.Resources.play3_ghost
        Me.btn_plothisto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_plothisto.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_plothisto.FlatAppearance.BorderSize = 0
        Me.btn_plothisto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_plothisto.Location = New System.Drawing.Point(121, 47)
        Me.btn_plothisto.Name = "btn_plothisto"
        Me.btn_plothisto.Size = New System.Drawing.Size(24, 23)
        Me.btn_plothisto.TabIndex = 410
        Me.btn_plothisto.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(402, 684)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(35, 15)
        Me.Label10.TabIndex = 444
        Me.Label10.Text = "Xmin"
        Me.Label10.Visible = False
        '
        'NUD_trim_X2_CC
        '
        Me.NUD_trim_X2_CC.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_trim_X2_CC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_trim_X2_CC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_trim_X2_CC.Location = New System.Drawing.Point(33, 103)
        Me.NUD_trim_X2_CC.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_trim_X2_CC.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_trim_X2_CC.Name = "NUD_trim_X2_CC"
        Me.NUD_trim_X2_CC.Size = New System.Drawing.Size(82, 20)
        Me.NUD_trim_X2_CC.TabIndex = 407
        Me.NUD_trim_X2_CC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_trim_X2_CC.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label11.Location = New System.Drawing.Point(57, 143)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(58, 15)
        Me.Label11.TabIndex = 404
        Me.Label11.Text = "Snapshot"
        Me.Label11.Visible = False
        '
        'RBtnCircle
        '
        Me.RBtnCircle.AutoSize = True
        Me.RBtnCircle.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBtnCircle.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RBtnCircle.Location = New System.Drawing.Point(62, 25)
        Me.RBtnCircle.Name = "RBtnCircle"
        Me.RBtnCircle.Size = New System.Drawing.Size(56, 19)
        Me.RBtnCircle.TabIndex = 399
        Me.RBtnCircle.Text = "Circle"
        Me.RBtnCircle.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(236, 79)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 15)
        Me.Label1.TabIndex = 401
        Me.Label1.Text = "[Pixels]"
        '
        'RBtnLine
        '
        Me.RBtnLine.AutoSize = True
        Me.RBtnLine.Checked = True
        Me.RBtnLine.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBtnLine.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RBtnLine.Location = New System.Drawing.Point(8, 25)
        Me.RBtnLine.Name = "RBtnLine"
        Me.RBtnLine.Size = New System.Drawing.Size(48, 19)
        Me.RBtnLine.TabIndex = 398
        Me.RBtnLine.TabStop = True
        Me.RBtnLine.Text = "Line"
        Me.RBtnLine.UseVisualStyleBackColor = True
        '
        'Column2
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column2.HeaderText = "#2"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 50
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
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.ForeColor = System.Drawing.Color.GreenYellow
        Me.TextBox3.Location = New System.Drawing.Point(2, 3)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(1008, 24)
        Me.TextBox3.TabIndex = 436
        Me.TextBox3.Text = "Choose the maps bellow, draw a line (or a circle) on the map, the local value wil" & _
    "l be plotted"
        '
        'Panel19
        '
        Me.Panel19.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel19.Controls.Add(Me.btn_refresh_list)
        Me.Panel19.Controls.Add(Me.CB_same_axis)
        Me.Panel19.Controls.Add(Me.TreeView_instant_plot)
        Me.Panel19.Controls.Add(Me.Label99)
        Me.Panel19.Location = New System.Drawing.Point(3, 34)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(325, 676)
        Me.Panel19.TabIndex = 437
        '
        'btn_refresh_list
        '
        Me.btn_refresh_list.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_refresh_list.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_refresh_list.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_refresh_list.FlatAppearance.BorderSize = 0
        Me.btn_refresh_list.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_refresh_list.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_refresh_list.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_refresh_list.Location = New System.Drawing.Point(142, 21)
        Me.btn_refresh_list.Name = "btn_refresh_list"
        Me.btn_refresh_list.Size = New System.Drawing.Size(178, 20)
        Me.btn_refresh_list.TabIndex = 411
        Me.btn_refresh_list.Text = "Actualise Map List"
        Me.btn_refresh_list.UseVisualStyleBackColor = False
        '
        'CB_same_axis
        '
        Me.CB_same_axis.AutoSize = True
        Me.CB_same_axis.BackColor = System.Drawing.Color.Transparent
        Me.CB_same_axis.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_same_axis.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_same_axis.Location = New System.Drawing.Point(6, 22)
        Me.CB_same_axis.Name = "CB_same_axis"
        Me.CB_same_axis.Size = New System.Drawing.Size(135, 19)
        Me.CB_same_axis.TabIndex = 401
        Me.CB_same_axis.Text = "All on the same axis"
        Me.CB_same_axis.UseVisualStyleBackColor = False
        '
        'TreeView_instant_plot
        '
        Me.TreeView_instant_plot.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.TreeView_instant_plot.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView_instant_plot.CheckBoxes = True
        Me.TreeView_instant_plot.Font = New System.Drawing.Font("Candara", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView_instant_plot.ForeColor = System.Drawing.Color.GhostWhite
        Me.TreeView_instant_plot.LineColor = System.Drawing.Color.White
        Me.TreeView_instant_plot.Location = New System.Drawing.Point(2, 45)
        Me.TreeView_instant_plot.Name = "TreeView_instant_plot"
        Me.TreeView_instant_plot.Size = New System.Drawing.Size(318, 624)
        Me.TreeView_instant_plot.TabIndex = 398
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
        Me.Label99.Size = New System.Drawing.Size(325, 19)
        Me.Label99.TabIndex = 42
        Me.Label99.Text = "Selection"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DataGridView_instantplot
        '
        Me.DataGridView_instantplot.AllowUserToAddRows = False
        Me.DataGridView_instantplot.AllowUserToDeleteRows = False
        Me.DataGridView_instantplot.AllowUserToResizeColumns = False
        Me.DataGridView_instantplot.AllowUserToResizeRows = False
        Me.DataGridView_instantplot.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.DataGridView_instantplot.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView_instantplot.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView_instantplot.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_instantplot.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridView_instantplot.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_instantplot.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView_instantplot.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridView_instantplot.Dock = System.Windows.Forms.DockStyle.Right
        Me.DataGridView_instantplot.EnableHeadersVisualStyles = False
        Me.DataGridView_instantplot.GridColor = System.Drawing.Color.White
        Me.DataGridView_instantplot.Location = New System.Drawing.Point(1016, 0)
        Me.DataGridView_instantplot.Name = "DataGridView_instantplot"
        Me.DataGridView_instantplot.RowHeadersVisible = False
        Me.DataGridView_instantplot.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView_instantplot.Size = New System.Drawing.Size(203, 716)
        Me.DataGridView_instantplot.TabIndex = 435
        Me.DataGridView_instantplot.Visible = False
        '
        'Chart_instantplot
        '
        Me.Chart_instantplot.BackColor = System.Drawing.Color.Maroon
        ChartArea5.AxisX.LabelAutoFitMaxFontSize = 12
        ChartArea5.AxisX.LabelAutoFitMinFontSize = 8
        ChartArea5.AxisX.LabelStyle.ForeColor = System.Drawing.Color.DodgerBlue
        ChartArea5.AxisX.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea5.AxisX.MajorGrid.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea5.AxisX.MajorTickMark.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea5.AxisX.MinorGrid.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea5.AxisX.MinorTickMark.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea5.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea5.AxisX.TitleForeColor = System.Drawing.Color.DodgerBlue
        ChartArea5.AxisY.LabelAutoFitMaxFontSize = 12
        ChartArea5.AxisY.LabelAutoFitMinFontSize = 8
        ChartArea5.AxisY.LabelStyle.ForeColor = System.Drawing.Color.DodgerBlue
        ChartArea5.AxisY.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea5.AxisY.MajorGrid.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea5.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea5.AxisY.MajorTickMark.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea5.AxisY.MinorGrid.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea5.AxisY.MinorTickMark.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea5.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea5.AxisY.TitleForeColor = System.Drawing.Color.DodgerBlue
        ChartArea5.BackColor = System.Drawing.Color.Transparent
        ChartArea5.BackSecondaryColor = System.Drawing.Color.Black
        ChartArea5.BorderColor = System.Drawing.Color.Transparent
        ChartArea5.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea5.CursorX.Interval = 0.1R
        ChartArea5.CursorY.Interval = 0.01R
        ChartArea5.Name = "ChartArea1"
        Me.Chart_instantplot.ChartAreas.Add(ChartArea5)
        Me.Chart_instantplot.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Chart_instantplot.Location = New System.Drawing.Point(844, 28)
        Me.Chart_instantplot.Name = "Chart_instantplot"
        Me.Chart_instantplot.Size = New System.Drawing.Size(166, 59)
        Me.Chart_instantplot.TabIndex = 434
        Me.Chart_instantplot.Text = "Chart1"
        Title2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title2.Name = "Title1"
        Me.Chart_instantplot.Titles.Add(Title2)
        Me.Chart_instantplot.Visible = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(1219, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 716)
        Me.Panel4.TabIndex = 433
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(1, 716)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1219, 1)
        Me.Panel3.TabIndex = 432
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 717)
        Me.Panel5.TabIndex = 431
        '
        'NUD_trim_X1_CC
        '
        Me.NUD_trim_X1_CC.BackColor = System.Drawing.Color.OrangeRed
        Me.NUD_trim_X1_CC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_trim_X1_CC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_trim_X1_CC.Location = New System.Drawing.Point(33, 76)
        Me.NUD_trim_X1_CC.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_trim_X1_CC.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_trim_X1_CC.Name = "NUD_trim_X1_CC"
        Me.NUD_trim_X1_CC.Size = New System.Drawing.Size(82, 20)
        Me.NUD_trim_X1_CC.TabIndex = 401
        Me.NUD_trim_X1_CC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_trim_X1_CC.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label2.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(335, 19)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "Options"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label317
        '
        Me.Label317.AutoSize = True
        Me.Label317.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label317.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label317.Location = New System.Drawing.Point(127, 106)
        Me.Label317.Name = "Label317"
        Me.Label317.Size = New System.Drawing.Size(20, 15)
        Me.Label317.TabIndex = 402
        Me.Label317.Text = "Y2"
        '
        'Label318
        '
        Me.Label318.AutoSize = True
        Me.Label318.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label318.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label318.Location = New System.Drawing.Point(128, 78)
        Me.Label318.Name = "Label318"
        Me.Label318.Size = New System.Drawing.Size(19, 15)
        Me.Label318.TabIndex = 403
        Me.Label318.Text = "Y1"
        '
        'Label319
        '
        Me.Label319.AutoSize = True
        Me.Label319.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label319.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label319.Location = New System.Drawing.Point(10, 105)
        Me.Label319.Name = "Label319"
        Me.Label319.Size = New System.Drawing.Size(20, 15)
        Me.Label319.TabIndex = 404
        Me.Label319.Text = "X2"
        '
        'btn_savegraphinstantplot
        '
        Me.btn_savegraphinstantplot.BackColor = System.Drawing.Color.Transparent
        Me.btn_savegraphinstantplot.BackgroundImage = My.Resources.Resources.camera2
        Me.btn_savegraphinstantplot.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_savegraphinstantplot.FlatAppearance.BorderSize = 0
        Me.btn_savegraphinstantplot.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_savegraphinstantplot.ForeColor = System.Drawing.Color.White
        Me.btn_savegraphinstantplot.Location = New System.Drawing.Point(18, 134)
        Me.btn_savegraphinstantplot.Name = "btn_savegraphinstantplot"
        Me.btn_savegraphinstantplot.Size = New System.Drawing.Size(33, 31)
        Me.btn_savegraphinstantplot.TabIndex = 403
        Me.btn_savegraphinstantplot.UseVisualStyleBackColor = False
        Me.btn_savegraphinstantplot.Visible = False
        '
        'Label320
        '
        Me.Label320.AutoSize = True
        Me.Label320.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label320.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label320.Location = New System.Drawing.Point(11, 78)
        Me.Label320.Name = "Label320"
        Me.Label320.Size = New System.Drawing.Size(19, 15)
        Me.Label320.TabIndex = 405
        Me.Label320.Text = "X1"
        '
        'CB_custom_point_instant_plot
        '
        Me.CB_custom_point_instant_plot.AutoSize = True
        Me.CB_custom_point_instant_plot.BackColor = System.Drawing.Color.Transparent
        Me.CB_custom_point_instant_plot.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_custom_point_instant_plot.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_custom_point_instant_plot.Location = New System.Drawing.Point(13, 50)
        Me.CB_custom_point_instant_plot.Name = "CB_custom_point_instant_plot"
        Me.CB_custom_point_instant_plot.Size = New System.Drawing.Size(105, 19)
        Me.CB_custom_point_instant_plot.TabIndex = 400
        Me.CB_custom_point_instant_plot.Text = "Custom Points"
        Me.CB_custom_point_instant_plot.UseVisualStyleBackColor = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label13.Location = New System.Drawing.Point(236, 106)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(49, 15)
        Me.Label13.TabIndex = 401
        Me.Label13.Text = "[Pixels]"
        '
        'CB_instantplot_EulerSec
        '
        Me.CB_instantplot_EulerSec.AutoSize = True
        Me.CB_instantplot_EulerSec.BackColor = System.Drawing.Color.Transparent
        Me.CB_instantplot_EulerSec.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_instantplot_EulerSec.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_instantplot_EulerSec.Location = New System.Drawing.Point(864, 700)
        Me.CB_instantplot_EulerSec.Name = "CB_instantplot_EulerSec"
        Me.CB_instantplot_EulerSec.Size = New System.Drawing.Size(130, 19)
        Me.CB_instantplot_EulerSec.TabIndex = 428
        Me.CB_instantplot_EulerSec.Text = "Plot Euler Sections"
        Me.CB_instantplot_EulerSec.UseVisualStyleBackColor = False
        Me.CB_instantplot_EulerSec.Visible = False
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel6.Controls.Add(Me.Panel8)
        Me.Panel6.Controls.Add(Me.btn_plothisto)
        Me.Panel6.Controls.Add(Me.NUD_trim_Y2_CC)
        Me.Panel6.Controls.Add(Me.ComboBoxColoringinstantplot)
        Me.Panel6.Controls.Add(Me.NUD_trim_Y1_CC)
        Me.Panel6.Controls.Add(Me.CB_currentmap)
        Me.Panel6.Controls.Add(Me.Label15)
        Me.Panel6.Controls.Add(Me.NUD_trim_X2_CC)
        Me.Panel6.Controls.Add(Me.NUD_trim_X1_CC)
        Me.Panel6.Controls.Add(Me.Label2)
        Me.Panel6.Controls.Add(Me.Label317)
        Me.Panel6.Controls.Add(Me.Label318)
        Me.Panel6.Controls.Add(Me.Label11)
        Me.Panel6.Controls.Add(Me.Label319)
        Me.Panel6.Controls.Add(Me.btn_savegraphinstantplot)
        Me.Panel6.Controls.Add(Me.Label320)
        Me.Panel6.Controls.Add(Me.CB_custom_point_instant_plot)
        Me.Panel6.Controls.Add(Me.RBtnCircle)
        Me.Panel6.Controls.Add(Me.Label13)
        Me.Panel6.Controls.Add(Me.Label1)
        Me.Panel6.Controls.Add(Me.RBtnLine)
        Me.Panel6.Location = New System.Drawing.Point(334, 34)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(335, 130)
        Me.Panel6.TabIndex = 438
        '
        'Raman_Instant_Plot
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1220, 717)
        Me.Controls.Add(Me.CartesianChart_instantplot)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.lbl_export_help)
        Me.Controls.Add(Me.btn_mini_publication)
        Me.Controls.Add(Me.btn_small_help)
        Me.Controls.Add(Me.NUD_Ymax)
        Me.Controls.Add(Me.NUD_Ymin)
        Me.Controls.Add(Me.NUD_Xmax)
        Me.Controls.Add(Me.NUD_Xmin)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.btn_reset)
        Me.Controls.Add(Me.btn_redraw_histo)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.Panel19)
        Me.Controls.Add(Me.DataGridView_instantplot)
        Me.Controls.Add(Me.Chart_instantplot)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.CB_instantplot_EulerSec)
        Me.Controls.Add(Me.Panel6)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Raman_Instant_Plot"
        Me.Text = " - Raman Instant Plot"
        CType(Me.NUD_Integr_width, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel_integration.ResumeLayout(False)
        Me.Panel_integration.PerformLayout()
        CType(Me.NUD_trim_Y2_CC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        CType(Me.NUD_trim_Y1_CC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Ymax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Ymin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Xmax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Xmin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_trim_X2_CC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        CType(Me.DataGridView_instantplot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart_instantplot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_trim_X1_CC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btn_redraw As Button
    Friend WithEvents RB_Integr_vert As RadioButton
    Friend WithEvents RB_Integr_Larg As RadioButton
    Friend WithEvents NUD_Integr_width As NumericUpDown
    Friend WithEvents Panel8 As Panel
    Friend WithEvents Label12 As Label
    Friend WithEvents RB_instantplot_abcis_length As RadioButton
    Friend WithEvents RB_instantplot_abcis_point As RadioButton
    Friend WithEvents CB_ignore_nonindex As CheckBox
    Friend WithEvents Label18 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Panel_integration As Panel
    Friend WithEvents RB_Integr_Hori As RadioButton
    Friend WithEvents Label17 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents NUD_trim_Y2_CC As NumericUpDown
    Friend WithEvents ComboBoxColoringinstantplot As ComboBox
    Friend WithEvents Label15 As Label
    Friend WithEvents CB_Integration As CheckBox
    Friend WithEvents CartesianChart_instantplot As LiveCharts.WinForms.CartesianChart
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents AddToReportToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SaveasPngToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SaveValuesInTextFileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Label5 As Label
    Friend WithEvents NUD_trim_Y1_CC As NumericUpDown
    Friend WithEvents CB_currentmap As CheckBox
    Friend WithEvents lbl_export_help As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents btn_mini_publication As Button
    Friend WithEvents btn_small_help As Button
    Friend WithEvents NUD_Ymax As NumericUpDown
    Friend WithEvents NUD_Ymin As NumericUpDown
    Friend WithEvents NUD_Xmax As NumericUpDown
    Friend WithEvents NUD_Xmin As NumericUpDown
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents btn_reset As Button
    Friend WithEvents btn_redraw_histo As Button
    Friend WithEvents Label9 As Label
    Friend WithEvents btn_plothisto As Button
    Friend WithEvents Label10 As Label
    Friend WithEvents NUD_trim_X2_CC As NumericUpDown
    Friend WithEvents Label11 As Label
    Friend WithEvents RBtnCircle As RadioButton
    Friend WithEvents Label1 As Label
    Friend WithEvents RBtnLine As RadioButton
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents Panel19 As Panel
    Friend WithEvents btn_refresh_list As Button
    Friend WithEvents CB_same_axis As CheckBox
    Friend WithEvents TreeView_instant_plot As TreeView
    Friend WithEvents Label99 As Label
    Friend WithEvents DataGridView_instantplot As DataGridView
    Friend WithEvents Chart_instantplot As DataVisualization.Charting.Chart
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents NUD_trim_X1_CC As NumericUpDown
    Friend WithEvents Label2 As Label
    Friend WithEvents Label317 As Label
    Friend WithEvents Label318 As Label
    Friend WithEvents Label319 As Label
    Friend WithEvents btn_savegraphinstantplot As Button
    Friend WithEvents Label320 As Label
    Friend WithEvents CB_custom_point_instant_plot As CheckBox
    Friend WithEvents Label13 As Label
    Friend WithEvents CB_instantplot_EulerSec As CheckBox
    Friend WithEvents Panel6 As Panel
End Class
