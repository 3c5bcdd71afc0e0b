<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Internal_Length_FFT_Images
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Internal_Length_FFT_Images))
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.CB_zoom = New System.Windows.Forms.ComboBox()
        Me.TB_Y_max = New System.Windows.Forms.TextBox()
        Me.TB_X_max = New System.Windows.Forms.TextBox()
        Me.lbl_rot_average = New System.Windows.Forms.Label()
        Me.CB_Ylog = New System.Windows.Forms.CheckBox()
        Me.lbl_power_spectrum = New System.Windows.Forms.Label()
        Me.lbl_area = New System.Windows.Forms.Label()
        Me.btn_actualise_graph = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CB_inverse = New System.Windows.Forms.CheckBox()
        Me.CB_X_reciproc = New System.Windows.Forms.CheckBox()
        Me.btn_create = New System.Windows.Forms.Button()
        Me.btn_open = New System.Windows.Forms.Button()
        Me.NUD_size_circle = New System.Windows.Forms.NumericUpDown()
        Me.NUD_step = New System.Windows.Forms.NumericUpDown()
        Me.NUD_size = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TB_pixel_size = New System.Windows.Forms.TextBox()
        Me.CB_absolute_value = New System.Windows.Forms.CheckBox()
        Me.SaveFileDialog_internal = New System.Windows.Forms.SaveFileDialog()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.Label193 = New System.Windows.Forms.Label()
        Me.NUD_Y_PD2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_X_PD2 = New System.Windows.Forms.NumericUpDown()
        Me.Label195 = New System.Windows.Forms.Label()
        Me.Label194 = New System.Windows.Forms.Label()
        Me.CB_Size = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SaveAsImagepngToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip_FFT = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PB_FFT = New System.Windows.Forms.PictureBox()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.lbl_nb_wave = New System.Windows.Forms.Label()
        Me.lbl_nb_prof = New System.Windows.Forms.Label()
        Me.PB_image_zone = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStrip_Area = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PB_FFTintegre = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStrip_Rota = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.PB_IMAGE = New System.Windows.Forms.PictureBox()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbl_zoom = New System.Windows.Forms.Label()
        Me.btn_compute = New System.Windows.Forms.Button()
        Me.lbl_charac_dist = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel_graph_option = New System.Windows.Forms.Panel()
        Me.CB_X_Log = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.nud_random = New System.Windows.Forms.NumericUpDown()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CB_remove_rand = New System.Windows.Forms.CheckBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.NUD_size_circle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_step, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_size, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Y_PD2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_X_PD2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip_FFT.SuspendLayout()
        CType(Me.PB_FFT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_image_zone, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip_Area.SuspendLayout()
        CType(Me.PB_FFTintegre, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip_Rota.SuspendLayout()
        CType(Me.PB_IMAGE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel_graph_option.SuspendLayout()
        CType(Me.nud_random, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CB_zoom
        '
        Me.CB_zoom.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_zoom.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_zoom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_zoom.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_zoom.FormattingEnabled = True
        Me.CB_zoom.Items.AddRange(New Object() {"1", "2", "4", "8", "16", "32", "64", "128"})
        Me.CB_zoom.Location = New System.Drawing.Point(762, 313)
        Me.CB_zoom.Name = "CB_zoom"
        Me.CB_zoom.Size = New System.Drawing.Size(47, 21)
        Me.CB_zoom.TabIndex = 551
        Me.CB_zoom.Visible = False
        '
        'TB_Y_max
        '
        Me.TB_Y_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Y_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_Y_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Y_max.Location = New System.Drawing.Point(172, 6)
        Me.TB_Y_max.Name = "TB_Y_max"
        Me.TB_Y_max.Size = New System.Drawing.Size(76, 20)
        Me.TB_Y_max.TabIndex = 559
        Me.TB_Y_max.Text = "0"
        Me.TB_Y_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_X_max
        '
        Me.TB_X_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_X_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_X_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_X_max.Location = New System.Drawing.Point(303, 6)
        Me.TB_X_max.Name = "TB_X_max"
        Me.TB_X_max.Size = New System.Drawing.Size(76, 20)
        Me.TB_X_max.TabIndex = 559
        Me.TB_X_max.Text = "0"
        Me.TB_X_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_rot_average
        '
        Me.lbl_rot_average.AutoSize = True
        Me.lbl_rot_average.BackColor = System.Drawing.Color.Transparent
        Me.lbl_rot_average.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_rot_average.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_rot_average.Location = New System.Drawing.Point(568, 29)
        Me.lbl_rot_average.Name = "lbl_rot_average"
        Me.lbl_rot_average.Size = New System.Drawing.Size(258, 17)
        Me.lbl_rot_average.TabIndex = 558
        Me.lbl_rot_average.Text = "Rotationally Averaged FFT Power Spectrum"
        Me.lbl_rot_average.Visible = False
        '
        'CB_Ylog
        '
        Me.CB_Ylog.AutoSize = True
        Me.CB_Ylog.BackColor = System.Drawing.Color.Transparent
        Me.CB_Ylog.Checked = True
        Me.CB_Ylog.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Ylog.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Ylog.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Ylog.Location = New System.Drawing.Point(3, 7)
        Me.CB_Ylog.Name = "CB_Ylog"
        Me.CB_Ylog.Size = New System.Drawing.Size(53, 19)
        Me.CB_Ylog.TabIndex = 558
        Me.CB_Ylog.Text = "Y log"
        Me.CB_Ylog.UseVisualStyleBackColor = False
        '
        'lbl_power_spectrum
        '
        Me.lbl_power_spectrum.AutoSize = True
        Me.lbl_power_spectrum.BackColor = System.Drawing.Color.Transparent
        Me.lbl_power_spectrum.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_power_spectrum.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_power_spectrum.Location = New System.Drawing.Point(296, 29)
        Me.lbl_power_spectrum.Name = "lbl_power_spectrum"
        Me.lbl_power_spectrum.Size = New System.Drawing.Size(126, 17)
        Me.lbl_power_spectrum.TabIndex = 558
        Me.lbl_power_spectrum.Text = "FFT Power Spectrum"
        Me.lbl_power_spectrum.Visible = False
        '
        'lbl_area
        '
        Me.lbl_area.AutoSize = True
        Me.lbl_area.BackColor = System.Drawing.Color.Transparent
        Me.lbl_area.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_area.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_area.Location = New System.Drawing.Point(23, 29)
        Me.lbl_area.Name = "lbl_area"
        Me.lbl_area.Size = New System.Drawing.Size(91, 17)
        Me.lbl_area.TabIndex = 558
        Me.lbl_area.Text = "Analyzed Area"
        Me.lbl_area.Visible = False
        '
        'btn_actualise_graph
        '
        Me.btn_actualise_graph.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_actualise_graph.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_actualise_graph.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_actualise_graph.FlatAppearance.BorderSize = 0
        Me.btn_actualise_graph.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_actualise_graph.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_actualise_graph.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_actualise_graph.Location = New System.Drawing.Point(383, 6)
        Me.btn_actualise_graph.Name = "btn_actualise_graph"
        Me.btn_actualise_graph.Size = New System.Drawing.Size(253, 20)
        Me.btn_actualise_graph.TabIndex = 432
        Me.btn_actualise_graph.Text = "Redraw Graphic"
        Me.btn_actualise_graph.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(839, 25)
        Me.Label4.TabIndex = 42
        Me.Label4.Text = "Results"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CB_inverse
        '
        Me.CB_inverse.AutoSize = True
        Me.CB_inverse.BackColor = System.Drawing.Color.Transparent
        Me.CB_inverse.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_inverse.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_inverse.Location = New System.Drawing.Point(182, 72)
        Me.CB_inverse.Name = "CB_inverse"
        Me.CB_inverse.Size = New System.Drawing.Size(71, 19)
        Me.CB_inverse.TabIndex = 559
        Me.CB_inverse.Text = "Reverse"
        Me.CB_inverse.UseVisualStyleBackColor = False
        '
        'CB_X_reciproc
        '
        Me.CB_X_reciproc.AutoSize = True
        Me.CB_X_reciproc.BackColor = System.Drawing.Color.Transparent
        Me.CB_X_reciproc.Checked = True
        Me.CB_X_reciproc.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_X_reciproc.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_X_reciproc.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_X_reciproc.Location = New System.Drawing.Point(272, 74)
        Me.CB_X_reciproc.Name = "CB_X_reciproc"
        Me.CB_X_reciproc.Size = New System.Drawing.Size(219, 19)
        Me.CB_X_reciproc.TabIndex = 558
        Me.CB_X_reciproc.Text = "X vlaues in Reciprocal Space (µm-1)"
        Me.CB_X_reciproc.UseVisualStyleBackColor = False
        Me.CB_X_reciproc.Visible = False
        '
        'btn_create
        '
        Me.btn_create.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_create.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_create.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_create.FlatAppearance.BorderSize = 0
        Me.btn_create.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_create.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_create.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_create.Location = New System.Drawing.Point(365, 28)
        Me.btn_create.Name = "btn_create"
        Me.btn_create.Size = New System.Drawing.Size(68, 108)
        Me.btn_create.TabIndex = 432
        Me.btn_create.Text = "create image"
        Me.btn_create.UseVisualStyleBackColor = False
        '
        'btn_open
        '
        Me.btn_open.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_open.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_open.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_open.FlatAppearance.BorderSize = 0
        Me.btn_open.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_open.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btn_open.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_open.Location = New System.Drawing.Point(6, 66)
        Me.btn_open.Name = "btn_open"
        Me.btn_open.Size = New System.Drawing.Size(439, 37)
        Me.btn_open.TabIndex = 432
        Me.btn_open.Text = "Load an Image"
        Me.btn_open.UseVisualStyleBackColor = False
        '
        'NUD_size_circle
        '
        Me.NUD_size_circle.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_size_circle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_size_circle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_size_circle.Location = New System.Drawing.Point(110, 97)
        Me.NUD_size_circle.Maximum = New Decimal(New Integer() {1024, 0, 0, 0})
        Me.NUD_size_circle.Name = "NUD_size_circle"
        Me.NUD_size_circle.Size = New System.Drawing.Size(59, 20)
        Me.NUD_size_circle.TabIndex = 433
        Me.NUD_size_circle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_size_circle.Value = New Decimal(New Integer() {16, 0, 0, 0})
        '
        'NUD_step
        '
        Me.NUD_step.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_step.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_step.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_step.Location = New System.Drawing.Point(110, 71)
        Me.NUD_step.Maximum = New Decimal(New Integer() {1024, 0, 0, 0})
        Me.NUD_step.Name = "NUD_step"
        Me.NUD_step.Size = New System.Drawing.Size(59, 20)
        Me.NUD_step.TabIndex = 433
        Me.NUD_step.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_step.Value = New Decimal(New Integer() {128, 0, 0, 0})
        '
        'NUD_size
        '
        Me.NUD_size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_size.Location = New System.Drawing.Point(110, 45)
        Me.NUD_size.Maximum = New Decimal(New Integer() {5096, 0, 0, 0})
        Me.NUD_size.Name = "NUD_size"
        Me.NUD_size.Size = New System.Drawing.Size(59, 20)
        Me.NUD_size.TabIndex = 433
        Me.NUD_size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_size.Value = New Decimal(New Integer() {1024, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label3.Location = New System.Drawing.Point(267, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 15)
        Me.Label3.TabIndex = 560
        Me.Label3.Text = "Pixel size [µm]:"
        '
        'TB_pixel_size
        '
        Me.TB_pixel_size.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_pixel_size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_pixel_size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_pixel_size.Location = New System.Drawing.Point(354, 60)
        Me.TB_pixel_size.Name = "TB_pixel_size"
        Me.TB_pixel_size.Size = New System.Drawing.Size(76, 20)
        Me.TB_pixel_size.TabIndex = 559
        Me.TB_pixel_size.Text = "1"
        Me.TB_pixel_size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CB_absolute_value
        '
        Me.CB_absolute_value.AutoSize = True
        Me.CB_absolute_value.BackColor = System.Drawing.Color.Transparent
        Me.CB_absolute_value.Checked = True
        Me.CB_absolute_value.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_absolute_value.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_absolute_value.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_absolute_value.Location = New System.Drawing.Point(10, 60)
        Me.CB_absolute_value.Name = "CB_absolute_value"
        Me.CB_absolute_value.Size = New System.Drawing.Size(244, 19)
        Me.CB_absolute_value.TabIndex = 558
        Me.CB_absolute_value.Text = "Consider the Absolute Value of the Map"
        Me.CB_absolute_value.UseVisualStyleBackColor = False
        '
        'LinkLabel2
        '
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel2.ForeColor = System.Drawing.Color.GreenYellow
        Me.LinkLabel2.LinkColor = System.Drawing.Color.GreenYellow
        Me.LinkLabel2.Location = New System.Drawing.Point(6, 780)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(1193, 19)
        Me.LinkLabel2.TabIndex = 568
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = resources.GetString("LinkLabel2.Text")
        Me.LinkLabel2.VisitedLinkColor = System.Drawing.Color.GreenYellow
        '
        'Label193
        '
        Me.Label193.AutoSize = True
        Me.Label193.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label193.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label193.Location = New System.Drawing.Point(7, 36)
        Me.Label193.Name = "Label193"
        Me.Label193.Size = New System.Drawing.Size(112, 15)
        Me.Label193.TabIndex = 556
        Me.Label193.Text = "Suggested area size:"
        '
        'NUD_Y_PD2
        '
        Me.NUD_Y_PD2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Y_PD2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Y_PD2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Y_PD2.Location = New System.Drawing.Point(370, 34)
        Me.NUD_Y_PD2.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_Y_PD2.Name = "NUD_Y_PD2"
        Me.NUD_Y_PD2.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Y_PD2.TabIndex = 555
        Me.NUD_Y_PD2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_X_PD2
        '
        Me.NUD_X_PD2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_X_PD2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_X_PD2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_X_PD2.Location = New System.Drawing.Point(273, 34)
        Me.NUD_X_PD2.Maximum = New Decimal(New Integer() {15000, 0, 0, 0})
        Me.NUD_X_PD2.Name = "NUD_X_PD2"
        Me.NUD_X_PD2.Size = New System.Drawing.Size(60, 20)
        Me.NUD_X_PD2.TabIndex = 552
        Me.NUD_X_PD2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label195
        '
        Me.Label195.AutoSize = True
        Me.Label195.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label195.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label195.Location = New System.Drawing.Point(248, 37)
        Me.Label195.Name = "Label195"
        Me.Label195.Size = New System.Drawing.Size(21, 15)
        Me.Label195.TabIndex = 553
        Me.Label195.Text = "X0"
        '
        'Label194
        '
        Me.Label194.AutoSize = True
        Me.Label194.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label194.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label194.Location = New System.Drawing.Point(347, 37)
        Me.Label194.Name = "Label194"
        Me.Label194.Size = New System.Drawing.Size(21, 15)
        Me.Label194.TabIndex = 554
        Me.Label194.Text = "Y0"
        '
        'CB_Size
        '
        Me.CB_Size.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_Size.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_Size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_Size.FormattingEnabled = True
        Me.CB_Size.Items.AddRange(New Object() {"32 x 32", "64 x 64", "128 x128", "512 x512", "1024 x 1024", "Full", "Custom"})
        Me.CB_Size.Location = New System.Drawing.Point(122, 33)
        Me.CB_Size.Name = "CB_Size"
        Me.CB_Size.Size = New System.Drawing.Size(114, 21)
        Me.CB_Size.TabIndex = 551
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(437, 25)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "Options"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SaveAsImagepngToolStripMenuItem
        '
        Me.SaveAsImagepngToolStripMenuItem.Name = "SaveAsImagepngToolStripMenuItem"
        Me.SaveAsImagepngToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.SaveAsImagepngToolStripMenuItem.Text = "Save as image (*.png)"
        '
        'ContextMenuStrip_FFT
        '
        Me.ContextMenuStrip_FFT.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveAsImagepngToolStripMenuItem})
        Me.ContextMenuStrip_FFT.Name = "ContextMenuStrip_FFT"
        Me.ContextMenuStrip_FFT.Size = New System.Drawing.Size(189, 26)
        '
        'PB_FFT
        '
        Me.PB_FFT.ContextMenuStrip = Me.ContextMenuStrip_FFT
        Me.PB_FFT.Location = New System.Drawing.Point(293, 50)
        Me.PB_FFT.Name = "PB_FFT"
        Me.PB_FFT.Size = New System.Drawing.Size(256, 256)
        Me.PB_FFT.TabIndex = 430
        Me.PB_FFT.TabStop = False
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(188, 22)
        Me.ToolStripMenuItem2.Text = "Save as image (*.png)"
        '
        'lbl_nb_wave
        '
        Me.lbl_nb_wave.AutoSize = True
        Me.lbl_nb_wave.BackColor = System.Drawing.Color.Transparent
        Me.lbl_nb_wave.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_nb_wave.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_nb_wave.Location = New System.Drawing.Point(468, 510)
        Me.lbl_nb_wave.Name = "lbl_nb_wave"
        Me.lbl_nb_wave.Size = New System.Drawing.Size(33, 19)
        Me.lbl_nb_wave.TabIndex = 524
        Me.lbl_nb_wave.Text = "639"
        '
        'lbl_nb_prof
        '
        Me.lbl_nb_prof.AutoSize = True
        Me.lbl_nb_prof.BackColor = System.Drawing.Color.Transparent
        Me.lbl_nb_prof.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_nb_prof.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_nb_prof.Location = New System.Drawing.Point(468, 533)
        Me.lbl_nb_prof.Name = "lbl_nb_prof"
        Me.lbl_nb_prof.Size = New System.Drawing.Size(40, 19)
        Me.lbl_nb_prof.TabIndex = 524
        Me.lbl_nb_prof.Text = "1240"
        '
        'PB_image_zone
        '
        Me.PB_image_zone.ContextMenuStrip = Me.ContextMenuStrip_Area
        Me.PB_image_zone.Location = New System.Drawing.Point(20, 50)
        Me.PB_image_zone.Name = "PB_image_zone"
        Me.PB_image_zone.Size = New System.Drawing.Size(256, 256)
        Me.PB_image_zone.TabIndex = 432
        Me.PB_image_zone.TabStop = False
        '
        'ContextMenuStrip_Area
        '
        Me.ContextMenuStrip_Area.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
        Me.ContextMenuStrip_Area.Name = "ContextMenuStrip_FFT"
        Me.ContextMenuStrip_Area.Size = New System.Drawing.Size(189, 26)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(188, 22)
        Me.ToolStripMenuItem1.Text = "Save as image (*.png)"
        '
        'PB_FFTintegre
        '
        Me.PB_FFTintegre.ContextMenuStrip = Me.ContextMenuStrip_Rota
        Me.PB_FFTintegre.Location = New System.Drawing.Point(566, 50)
        Me.PB_FFTintegre.Name = "PB_FFTintegre"
        Me.PB_FFTintegre.Size = New System.Drawing.Size(256, 256)
        Me.PB_FFTintegre.TabIndex = 431
        Me.PB_FFTintegre.TabStop = False
        '
        'ContextMenuStrip_Rota
        '
        Me.ContextMenuStrip_Rota.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2})
        Me.ContextMenuStrip_Rota.Name = "ContextMenuStrip_FFT"
        Me.ContextMenuStrip_Rota.Size = New System.Drawing.Size(189, 26)
        '
        'PB_IMAGE
        '
        Me.PB_IMAGE.Location = New System.Drawing.Point(3, 84)
        Me.PB_IMAGE.Name = "PB_IMAGE"
        Me.PB_IMAGE.Size = New System.Drawing.Size(430, 430)
        Me.PB_IMAGE.TabIndex = 0
        Me.PB_IMAGE.TabStop = False
        '
        'Chart1
        '
        Me.Chart1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        ChartArea1.AxisX.IsLabelAutoFit = False
        ChartArea1.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX.LabelStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisX.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisX.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea1.AxisX.MajorTickMark.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisX.MajorTickMark.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea1.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX.TitleForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisX2.LineColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(202, Byte), Integer))
        ChartArea1.AxisY.IsLabelAutoFit = False
        ChartArea1.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.LabelStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisY.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea1.AxisY.MajorTickMark.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        ChartArea1.AxisY.TitleForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        ChartArea1.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Me.Chart1.Location = New System.Drawing.Point(4, 312)
        Me.Chart1.Name = "Chart1"
        Series1.ChartArea = "ChartArea1"
        Series1.Name = "Series1"
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Size = New System.Drawing.Size(637, 425)
        Me.Chart1.TabIndex = 429
        Me.Chart1.Text = "Chart1"
        Me.Chart1.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.TB_pixel_size)
        Me.Panel2.Controls.Add(Me.CB_absolute_value)
        Me.Panel2.Controls.Add(Me.Label193)
        Me.Panel2.Controls.Add(Me.NUD_Y_PD2)
        Me.Panel2.Controls.Add(Me.NUD_X_PD2)
        Me.Panel2.Controls.Add(Me.Label195)
        Me.Panel2.Controls.Add(Me.Label194)
        Me.Panel2.Controls.Add(Me.CB_Size)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.lbl_nb_wave)
        Me.Panel2.Controls.Add(Me.lbl_nb_prof)
        Me.Panel2.Controls.Add(Me.PB_IMAGE)
        Me.Panel2.Location = New System.Drawing.Point(5, 256)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(439, 520)
        Me.Panel2.TabIndex = 566
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label1.Location = New System.Drawing.Point(217, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(228, 56)
        Me.Label1.TabIndex = 565
        Me.Label1.Text = "Characteristic Length by Fast Fourier Transform" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_zoom
        '
        Me.lbl_zoom.AutoSize = True
        Me.lbl_zoom.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbl_zoom.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_zoom.Location = New System.Drawing.Point(714, 315)
        Me.lbl_zoom.Name = "lbl_zoom"
        Me.lbl_zoom.Size = New System.Drawing.Size(42, 15)
        Me.lbl_zoom.TabIndex = 556
        Me.lbl_zoom.Text = "Zoom:"
        Me.lbl_zoom.Visible = False
        '
        'btn_compute
        '
        Me.btn_compute.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_compute.BackgroundImage = My.Resources.Resources.play3_ghost
        Me.btn_compute.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_compute.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_compute.FlatAppearance.BorderSize = 0
        Me.btn_compute.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_compute.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_compute.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_compute.Location = New System.Drawing.Point(450, 66)
        Me.btn_compute.Name = "btn_compute"
        Me.btn_compute.Size = New System.Drawing.Size(32, 710)
        Me.btn_compute.TabIndex = 563
        Me.btn_compute.UseVisualStyleBackColor = False
        '
        'lbl_charac_dist
        '
        Me.lbl_charac_dist.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_charac_dist.AutoSize = True
        Me.lbl_charac_dist.BackColor = System.Drawing.Color.Transparent
        Me.lbl_charac_dist.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_charac_dist.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_charac_dist.Location = New System.Drawing.Point(174, 343)
        Me.lbl_charac_dist.Name = "lbl_charac_dist"
        Me.lbl_charac_dist.Size = New System.Drawing.Size(371, 17)
        Me.lbl_charac_dist.TabIndex = 562
        Me.lbl_charac_dist.Text = "Characteristic Distance --> move the mouse over the curve"
        Me.lbl_charac_dist.Visible = False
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
        Me.DataGridView1.Location = New System.Drawing.Point(646, 345)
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
        Me.DataGridView1.Size = New System.Drawing.Size(190, 419)
        Me.DataGridView1.TabIndex = 561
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
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(123, 9)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(43, 15)
        Me.Label10.TabIndex = 560
        Me.Label10.Text = "Y max:"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Panel_graph_option)
        Me.Panel1.Controls.Add(Me.lbl_charac_dist)
        Me.Panel1.Controls.Add(Me.DataGridView1)
        Me.Panel1.Controls.Add(Me.lbl_zoom)
        Me.Panel1.Controls.Add(Me.CB_zoom)
        Me.Panel1.Controls.Add(Me.lbl_rot_average)
        Me.Panel1.Controls.Add(Me.lbl_power_spectrum)
        Me.Panel1.Controls.Add(Me.lbl_area)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.PB_image_zone)
        Me.Panel1.Controls.Add(Me.PB_FFTintegre)
        Me.Panel1.Controls.Add(Me.Chart1)
        Me.Panel1.Controls.Add(Me.PB_FFT)
        Me.Panel1.Location = New System.Drawing.Point(488, 7)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(841, 769)
        Me.Panel1.TabIndex = 567
        '
        'Panel_graph_option
        '
        Me.Panel_graph_option.Controls.Add(Me.CB_X_Log)
        Me.Panel_graph_option.Controls.Add(Me.Label10)
        Me.Panel_graph_option.Controls.Add(Me.Label8)
        Me.Panel_graph_option.Controls.Add(Me.TB_Y_max)
        Me.Panel_graph_option.Controls.Add(Me.TB_X_max)
        Me.Panel_graph_option.Controls.Add(Me.CB_Ylog)
        Me.Panel_graph_option.Controls.Add(Me.btn_actualise_graph)
        Me.Panel_graph_option.Location = New System.Drawing.Point(5, 738)
        Me.Panel_graph_option.Name = "Panel_graph_option"
        Me.Panel_graph_option.Size = New System.Drawing.Size(641, 34)
        Me.Panel_graph_option.TabIndex = 564
        Me.Panel_graph_option.Visible = False
        '
        'CB_X_Log
        '
        Me.CB_X_Log.AutoSize = True
        Me.CB_X_Log.BackColor = System.Drawing.Color.Transparent
        Me.CB_X_Log.Checked = True
        Me.CB_X_Log.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_X_Log.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_X_Log.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_X_Log.Location = New System.Drawing.Point(64, 7)
        Me.CB_X_Log.Name = "CB_X_Log"
        Me.CB_X_Log.Size = New System.Drawing.Size(53, 19)
        Me.CB_X_Log.TabIndex = 563
        Me.CB_X_Log.Text = "X log"
        Me.CB_X_Log.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Location = New System.Drawing.Point(254, 9)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(43, 15)
        Me.Label8.TabIndex = 560
        Me.Label8.Text = "X max:"
        '
        'nud_random
        '
        Me.nud_random.BackColor = System.Drawing.Color.DodgerBlue
        Me.nud_random.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.nud_random.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.nud_random.Location = New System.Drawing.Point(269, 99)
        Me.nud_random.Maximum = New Decimal(New Integer() {1024, 0, 0, 0})
        Me.nud_random.Name = "nud_random"
        Me.nud_random.Size = New System.Drawing.Size(59, 20)
        Me.nud_random.TabIndex = 569
        Me.nud_random.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nud_random.Value = New Decimal(New Integer() {16, 0, 0, 0})
        Me.nud_random.Visible = False
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.btn_create)
        Me.Panel3.Controls.Add(Me.Label15)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.Label17)
        Me.Panel3.Controls.Add(Me.Label13)
        Me.Panel3.Controls.Add(Me.nud_random)
        Me.Panel3.Controls.Add(Me.CB_X_reciproc)
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.CB_remove_rand)
        Me.Panel3.Controls.Add(Me.CB_inverse)
        Me.Panel3.Controls.Add(Me.NUD_size)
        Me.Panel3.Controls.Add(Me.NUD_step)
        Me.Panel3.Controls.Add(Me.NUD_size_circle)
        Me.Panel3.Location = New System.Drawing.Point(6, 109)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(439, 141)
        Me.Panel3.TabIndex = 570
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label15.Location = New System.Drawing.Point(0, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(437, 25)
        Me.Label15.TabIndex = 42
        Me.Label15.Text = "Or Create an Image to test"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label16.Location = New System.Drawing.Point(468, 510)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(33, 19)
        Me.Label16.TabIndex = 524
        Me.Label16.Text = "639"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label17.Location = New System.Drawing.Point(468, 533)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(40, 19)
        Me.Label17.TabIndex = 524
        Me.Label17.Text = "1240"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label13.Location = New System.Drawing.Point(34, 99)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(71, 15)
        Me.Label13.TabIndex = 556
        Me.Label13.Text = "Pattern Size:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.Location = New System.Drawing.Point(9, 73)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(96, 15)
        Me.Label12.TabIndex = 556
        Me.Label12.Text = "Pattern Distance:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label11.Location = New System.Drawing.Point(39, 46)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(66, 15)
        Me.Label11.TabIndex = 556
        Me.Label11.Text = "Image Size:"
        '
        'CB_remove_rand
        '
        Me.CB_remove_rand.AutoSize = True
        Me.CB_remove_rand.BackColor = System.Drawing.Color.Transparent
        Me.CB_remove_rand.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_remove_rand.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_remove_rand.Location = New System.Drawing.Point(182, 46)
        Me.CB_remove_rand.Name = "CB_remove_rand"
        Me.CB_remove_rand.Size = New System.Drawing.Size(178, 19)
        Me.CB_remove_rand.TabIndex = 559
        Me.CB_remove_rand.Text = "Remove Pattern Randomly "
        Me.CB_remove_rand.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Image = My.Resources.Resources.TORVATRO_LOGO_1
        Me.PictureBox1.Location = New System.Drawing.Point(5, 6)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(212, 57)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 571
        Me.PictureBox1.TabStop = False
        '
        'Internal_Length_FFT_Images
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1334, 807)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.btn_open)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btn_compute)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Internal_Length_FFT_Images"
        Me.Text = " - Internal Length FFT Images"
        CType(Me.NUD_size_circle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_step, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_size, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Y_PD2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_X_PD2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip_FFT.ResumeLayout(False)
        CType(Me.PB_FFT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_image_zone, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip_Area.ResumeLayout(False)
        CType(Me.PB_FFTintegre, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip_Rota.ResumeLayout(False)
        CType(Me.PB_IMAGE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel_graph_option.ResumeLayout(False)
        Me.Panel_graph_option.PerformLayout()
        CType(Me.nud_random, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CB_zoom As ComboBox
    Friend WithEvents TB_Y_max As TextBox
    Friend WithEvents TB_X_max As TextBox
    Friend WithEvents lbl_rot_average As Label
    Friend WithEvents CB_Ylog As CheckBox
    Friend WithEvents lbl_power_spectrum As Label
    Friend WithEvents lbl_area As Label
    Friend WithEvents btn_actualise_graph As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents CB_inverse As CheckBox
    Friend WithEvents CB_X_reciproc As CheckBox
    Friend WithEvents btn_create As Button
    Friend WithEvents btn_open As Button
    Friend WithEvents NUD_size_circle As NumericUpDown
    Friend WithEvents NUD_step As NumericUpDown
    Friend WithEvents NUD_size As NumericUpDown
    Friend WithEvents Label3 As Label
    Friend WithEvents TB_pixel_size As TextBox
    Friend WithEvents CB_absolute_value As CheckBox
    Friend WithEvents SaveFileDialog_internal As SaveFileDialog
    Friend WithEvents LinkLabel2 As LinkLabel
    Friend WithEvents Label193 As Label
    Friend WithEvents NUD_Y_PD2 As NumericUpDown
    Friend WithEvents NUD_X_PD2 As NumericUpDown
    Friend WithEvents Label195 As Label
    Friend WithEvents Label194 As Label
    Friend WithEvents CB_Size As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents SaveAsImagepngToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ContextMenuStrip_FFT As ContextMenuStrip
    Friend WithEvents PB_FFT As PictureBox
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents lbl_nb_wave As Label
    Friend WithEvents lbl_nb_prof As Label
    Friend WithEvents PB_image_zone As PictureBox
    Friend WithEvents ContextMenuStrip_Area As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents PB_FFTintegre As PictureBox
    Friend WithEvents ContextMenuStrip_Rota As ContextMenuStrip
    Friend WithEvents PB_IMAGE As PictureBox
    Friend WithEvents Chart1 As DataVisualization.Charting.Chart

    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents lbl_zoom As Label
    Friend WithEvents btn_compute As Button
    Friend WithEvents lbl_charac_dist As Label
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Label10 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Label8 As Label
    Friend WithEvents nud_random As NumericUpDown
    Friend WithEvents CB_X_Log As CheckBox
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label15 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents CB_remove_rand As CheckBox
    Friend WithEvents Panel_graph_option As Panel
    Friend WithEvents PictureBox1 As PictureBox
End Class
