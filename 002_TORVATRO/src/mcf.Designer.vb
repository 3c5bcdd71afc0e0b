<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mcf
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
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Title2 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mcf))
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.NUD_MCF_DIST = New System.Windows.Forms.NumericUpDown()
        Me.NUD_MCF_MISOR = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbl_mindist = New System.Windows.Forms.Label()
        Me.lbl_maxdist = New System.Windows.Forms.Label()
        Me.lbl_nbcouple = New System.Windows.Forms.Label()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Panel32 = New System.Windows.Forms.Panel()
        Me.btn_mcf = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label134 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btn_resize = New System.Windows.Forms.PictureBox()
        Me.Panel4.SuspendLayout()
        CType(Me.NUD_MCF_DIST, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MCF_MISOR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel32.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_resize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Controls.Add(Me.Panel3)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(1228, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 693)
        Me.Panel4.TabIndex = 392
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 692)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1, 1)
        Me.Panel3.TabIndex = 391
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel5.Location = New System.Drawing.Point(0, 692)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1228, 1)
        Me.Panel5.TabIndex = 393
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1, 692)
        Me.Panel6.TabIndex = 394
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(39, 95)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(170, 18)
        Me.Label1.TabIndex = 128
        Me.Label1.Text = "Distance Boxes Size (µm):"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.Location = New System.Drawing.Point(29, 34)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(190, 18)
        Me.Label12.TabIndex = 128
        Me.Label12.Text = "Misorientation Boxes Size (°):"
        '
        'NUD_MCF_DIST
        '
        Me.NUD_MCF_DIST.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MCF_DIST.DecimalPlaces = 2
        Me.NUD_MCF_DIST.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_MCF_DIST.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MCF_DIST.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_MCF_DIST.Location = New System.Drawing.Point(78, 119)
        Me.NUD_MCF_DIST.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_MCF_DIST.Minimum = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_MCF_DIST.Name = "NUD_MCF_DIST"
        Me.NUD_MCF_DIST.Size = New System.Drawing.Size(73, 20)
        Me.NUD_MCF_DIST.TabIndex = 127
        Me.NUD_MCF_DIST.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_MCF_DIST.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_MCF_MISOR
        '
        Me.NUD_MCF_MISOR.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MCF_MISOR.DecimalPlaces = 1
        Me.NUD_MCF_MISOR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_MCF_MISOR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MCF_MISOR.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_MCF_MISOR.Location = New System.Drawing.Point(78, 58)
        Me.NUD_MCF_MISOR.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_MCF_MISOR.Minimum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_MCF_MISOR.Name = "NUD_MCF_MISOR"
        Me.NUD_MCF_MISOR.Size = New System.Drawing.Size(73, 20)
        Me.NUD_MCF_MISOR.TabIndex = 127
        Me.NUD_MCF_MISOR.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_MCF_MISOR.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(120, 170)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 18)
        Me.Label2.TabIndex = 126
        Me.Label2.Text = "Smooth"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_mindist
        '
        Me.lbl_mindist.AutoSize = True
        Me.lbl_mindist.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_mindist.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_mindist.Location = New System.Drawing.Point(13, 86)
        Me.lbl_mindist.Name = "lbl_mindist"
        Me.lbl_mindist.Size = New System.Drawing.Size(100, 19)
        Me.lbl_mindist.TabIndex = 105
        Me.lbl_mindist.Text = "Min Distance:"
        '
        'lbl_maxdist
        '
        Me.lbl_maxdist.AutoSize = True
        Me.lbl_maxdist.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_maxdist.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_maxdist.Location = New System.Drawing.Point(13, 62)
        Me.lbl_maxdist.Name = "lbl_maxdist"
        Me.lbl_maxdist.Size = New System.Drawing.Size(104, 19)
        Me.lbl_maxdist.TabIndex = 103
        Me.lbl_maxdist.Text = "Max Distance:"
        '
        'lbl_nbcouple
        '
        Me.lbl_nbcouple.AutoSize = True
        Me.lbl_nbcouple.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_nbcouple.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_nbcouple.Location = New System.Drawing.Point(13, 38)
        Me.lbl_nbcouple.Name = "lbl_nbcouple"
        Me.lbl_nbcouple.Size = New System.Drawing.Size(91, 19)
        Me.lbl_nbcouple.TabIndex = 102
        Me.lbl_nbcouple.Text = "Nb Couples:"
        '
        'Chart1
        '
        Me.Chart1.BackColor = System.Drawing.Color.Transparent
        ChartArea2.AxisX.LabelAutoFitMaxFontSize = 12
        ChartArea2.AxisX.LabelAutoFitMinFontSize = 8
        ChartArea2.AxisX.LabelStyle.ForeColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisX.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisX.MajorGrid.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisX.MajorTickMark.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisX.MinorGrid.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisX.MinorTickMark.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisX.TitleForeColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisY.LabelAutoFitMaxFontSize = 12
        ChartArea2.AxisY.LabelAutoFitMinFontSize = 8
        ChartArea2.AxisY.LabelStyle.ForeColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisY.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisY.MajorGrid.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea2.AxisY.MajorTickMark.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisY.MinorGrid.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisY.MinorTickMark.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisY.TitleForeColor = System.Drawing.Color.DodgerBlue
        ChartArea2.BackColor = System.Drawing.Color.Transparent
        ChartArea2.BackSecondaryColor = System.Drawing.Color.Black
        ChartArea2.BorderColor = System.Drawing.Color.Transparent
        ChartArea2.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea2.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea2)
        Me.Chart1.Location = New System.Drawing.Point(280, 5)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.Size = New System.Drawing.Size(695, 681)
        Me.Chart1.TabIndex = 397
        Me.Chart1.Text = "Chart1"
        Title2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title2.Name = "Title1"
        Me.Chart1.Titles.Add(Title2)
        Me.Chart1.Visible = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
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
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Right
        Me.DataGridView1.EnableHeadersVisualStyles = False
        Me.DataGridView1.GridColor = System.Drawing.Color.GhostWhite
        Me.DataGridView1.Location = New System.Drawing.Point(1002, 0)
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
        Me.DataGridView1.Size = New System.Drawing.Size(226, 692)
        Me.DataGridView1.TabIndex = 398
        Me.DataGridView1.Visible = False
        '
        'Panel32
        '
        Me.Panel32.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel32.Controls.Add(Me.Label2)
        Me.Panel32.Controls.Add(Me.Label1)
        Me.Panel32.Controls.Add(Me.btn_mcf)
        Me.Panel32.Controls.Add(Me.Button2)
        Me.Panel32.Controls.Add(Me.Label12)
        Me.Panel32.Controls.Add(Me.Label134)
        Me.Panel32.Controls.Add(Me.NUD_MCF_DIST)
        Me.Panel32.Controls.Add(Me.NUD_MCF_MISOR)
        Me.Panel32.Location = New System.Drawing.Point(4, 5)
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(270, 214)
        Me.Panel32.TabIndex = 399
        '
        'btn_mcf
        '
        Me.btn_mcf.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_mcf.BackgroundImage = CType(resources.GetObject("btn_mcf.BackgroundImage"), System.Drawing.Image)
        Me.btn_mcf.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_mcf.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_mcf.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_mcf.FlatAppearance.BorderSize = 0
        Me.btn_mcf.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_mcf.Location = New System.Drawing.Point(246, 19)
        Me.btn_mcf.Name = "btn_mcf"
        Me.btn_mcf.Size = New System.Drawing.Size(24, 195)
        Me.btn_mcf.TabIndex = 122
        Me.btn_mcf.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = My.Resources.Resources.cloud_bleu
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.Location = New System.Drawing.Point(180, 146)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(60, 60)
        Me.Button2.TabIndex = 125
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Label134
        '
        Me.Label134.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label134.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label134.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label134.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label134.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label134.Location = New System.Drawing.Point(0, 0)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(270, 19)
        Me.Label134.TabIndex = 42
        Me.Label134.Text = "Parametres"
        Me.Label134.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel8.Controls.Add(Me.lbl_mindist)
        Me.Panel8.Controls.Add(Me.Label9)
        Me.Panel8.Controls.Add(Me.lbl_maxdist)
        Me.Panel8.Controls.Add(Me.lbl_nbcouple)
        Me.Panel8.Location = New System.Drawing.Point(4, 226)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(270, 124)
        Me.Panel8.TabIndex = 400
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
        Me.Label9.Size = New System.Drawing.Size(270, 19)
        Me.Label9.TabIndex = 42
        Me.Label9.Text = "Info"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Location = New System.Drawing.Point(4, 356)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(270, 330)
        Me.PictureBox1.TabIndex = 396
        Me.PictureBox1.TabStop = False
        '
        'btn_resize
        '
        Me.btn_resize.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_resize.BackgroundImage = My.Resources.Resources.resizeform
        Me.btn_resize.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_resize.Location = New System.Drawing.Point(1214, 676)
        Me.btn_resize.Name = "btn_resize"
        Me.btn_resize.Size = New System.Drawing.Size(15, 15)
        Me.btn_resize.TabIndex = 388
        Me.btn_resize.TabStop = False
        '
        'mcf
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1229, 693)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel32)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Chart1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.btn_resize)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "mcf"
        Me.Text = "- Misorientation Correlation Function"
        Me.Panel4.ResumeLayout(False)
        CType(Me.NUD_MCF_DIST, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_MCF_MISOR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel32.ResumeLayout(False)
        Me.Panel32.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_resize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_resize As PictureBox
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents NUD_MCF_DIST As NumericUpDown
    Friend WithEvents NUD_MCF_MISOR As NumericUpDown
    Friend WithEvents Label2 As Label
    Friend WithEvents Button2 As Button
    Friend WithEvents lbl_mindist As Label
    Friend WithEvents lbl_maxdist As Label
    Friend WithEvents lbl_nbcouple As Label
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents Panel32 As Panel
    Friend WithEvents btn_mcf As Button
    Friend WithEvents Label134 As Label
    Friend WithEvents Panel8 As Panel
    Friend WithEvents Label9 As Label
End Class
