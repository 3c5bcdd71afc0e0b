Partial Class ODF_CLMN
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Forms
    'Elle peut être modifiée à l'aide du Concepteur Windows Forms.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title2 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ODF_CLMN))
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.lbl_title = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel_CLMN = New System.Windows.Forms.Panel()
        Me.Lbl_Rotation_Done = New System.Windows.Forms.Label()
        Me.Chart_ODF = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Lbl_Isotropic_Part = New System.Windows.Forms.Label()
        Me.Lbl__CLMN_Phase = New System.Windows.Forms.Label()
        Me.Lbl_Lmaxp = New System.Windows.Forms.Label()
        Me.Lbl_Lmaxpp = New System.Windows.Forms.Label()
        Me.Lbl_Lmaxi = New System.Windows.Forms.Label()
        Me.lbl_Texture_Index = New System.Windows.Forms.Label()
        Me.Lbl_Som_Neg = New System.Windows.Forms.Label()
        Me.Lbl_Fdeg_Min = New System.Windows.Forms.Label()
        Me.Lbl_Fdeg_Max = New System.Windows.Forms.Label()
        Me.TreeView_CLMN = New System.Windows.Forms.TreeView()
        Me.Panel_Export_CLMN = New System.Windows.Forms.Panel()
        Me.CB_Export_KU_Binary = New System.Windows.Forms.CheckBox()
        Me.Rb_Export_Other = New System.Windows.Forms.RadioButton()
        Me.Rb_Export_KU_Velvitec = New System.Windows.Forms.RadioButton()
        Me.BTN_CLMN_Export = New System.Windows.Forms.Button()
        Me.CB_Export_KU_ASCII = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.PictureBox_Rotation = New System.Windows.Forms.PictureBox()
        Me.Rb_Euler_Angle = New System.Windows.Forms.RadioButton()
        Me.Rb_Axis_Angle = New System.Windows.Forms.RadioButton()
        Me.Lbl_Z_Phi2 = New System.Windows.Forms.Label()
        Me.Lbl_Y_Phi0 = New System.Windows.Forms.Label()
        Me.NUD_CLMN_Rot_Axe_Z = New System.Windows.Forms.NumericUpDown()
        Me.NUD_CLMN_Rot_Axe_Y = New System.Windows.Forms.NumericUpDown()
        Me.NUD_CLMN_Rot_Axe_X = New System.Windows.Forms.NumericUpDown()
        Me.NUD_CLMN_Rot_Angle = New System.Windows.Forms.NumericUpDown()
        Me.BTN_CLMN_Rot = New System.Windows.Forms.Button()
        Me.CB_New_TORVATRO_File = New System.Windows.Forms.CheckBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Lbl_Rot_Axis_Angle = New System.Windows.Forms.Label()
        Me.Lbl_X_Phi1 = New System.Windows.Forms.Label()
        Me.Panel45 = New System.Windows.Forms.Panel()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TEX_Btn_Plot_Compo = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TEX_Btn_Plot_PF = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TEX_Btn_Plot_IPF = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TEX_Btn_Plot_SECT = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TEX_Btn_Plot_Prop = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TEX_Btn_Plot_Corr = New System.Windows.Forms.Button()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.PictureBox_torvatro = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel4.SuspendLayout()
        Me.Panel_CLMN.SuspendLayout()
        CType(Me.Chart_ODF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Export_CLMN.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.PictureBox_Rotation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_CLMN_Rot_Axe_Z, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_CLMN_Rot_Axe_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_CLMN_Rot_Axe_X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_CLMN_Rot_Angle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel45.SuspendLayout()
        CType(Me.PictureBox_torvatro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Controls.Add(Me.Panel7)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(1241, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 709)
        Me.Panel4.TabIndex = 409
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel7.Location = New System.Drawing.Point(0, 708)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1, 1)
        Me.Panel7.TabIndex = 391
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(0, 707)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1241, 1)
        Me.Panel6.TabIndex = 430
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 708)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1241, 1)
        Me.Panel3.TabIndex = 429
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 707)
        Me.Panel5.TabIndex = 431
        '
        'lbl_title
        '
        Me.lbl_title.AutoSize = True
        Me.lbl_title.BackColor = System.Drawing.Color.Transparent
        Me.lbl_title.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_title.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_title.Location = New System.Drawing.Point(722, -77)
        Me.lbl_title.Name = "lbl_title"
        Me.lbl_title.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_title.Size = New System.Drawing.Size(105, 26)
        Me.lbl_title.TabIndex = 435
        Me.lbl_title.Text = "Label Title"
        Me.lbl_title.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Honeydew
        Me.Label1.Location = New System.Drawing.Point(454, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(105, 26)
        Me.Label1.TabIndex = 436
        Me.Label1.Text = "Label Title"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_CLMN
        '
        Me.Panel_CLMN.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_CLMN.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_CLMN.Controls.Add(Me.Lbl_Rotation_Done)
        Me.Panel_CLMN.Controls.Add(Me.Chart_ODF)
        Me.Panel_CLMN.Controls.Add(Me.Lbl_Isotropic_Part)
        Me.Panel_CLMN.Controls.Add(Me.Lbl__CLMN_Phase)
        Me.Panel_CLMN.Controls.Add(Me.Lbl_Lmaxp)
        Me.Panel_CLMN.Controls.Add(Me.Lbl_Lmaxpp)
        Me.Panel_CLMN.Controls.Add(Me.Lbl_Lmaxi)
        Me.Panel_CLMN.Controls.Add(Me.lbl_Texture_Index)
        Me.Panel_CLMN.Controls.Add(Me.Lbl_Som_Neg)
        Me.Panel_CLMN.Controls.Add(Me.Lbl_Fdeg_Min)
        Me.Panel_CLMN.Controls.Add(Me.Lbl_Fdeg_Max)
        Me.Panel_CLMN.Location = New System.Drawing.Point(703, 69)
        Me.Panel_CLMN.Name = "Panel_CLMN"
        Me.Panel_CLMN.Size = New System.Drawing.Size(531, 636)
        Me.Panel_CLMN.TabIndex = 437
        '
        'Lbl_Rotation_Done
        '
        Me.Lbl_Rotation_Done.AutoSize = True
        Me.Lbl_Rotation_Done.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Rotation_Done.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rotation_Done.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_Rotation_Done.Location = New System.Drawing.Point(14, 105)
        Me.Lbl_Rotation_Done.Name = "Lbl_Rotation_Done"
        Me.Lbl_Rotation_Done.Size = New System.Drawing.Size(116, 21)
        Me.Lbl_Rotation_Done.TabIndex = 405
        Me.Lbl_Rotation_Done.Text = "Rotation Done"
        '
        'Chart_ODF
        '
        Me.Chart_ODF.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart_ODF.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Chart_ODF.BorderlineColor = System.Drawing.Color.Transparent
        Me.Chart_ODF.BorderlineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        Me.Chart_ODF.BorderlineWidth = 2
        ChartArea2.AxisX.IsLabelAutoFit = False
        ChartArea2.AxisX.LabelAutoFitMinFontSize = 5
        ChartArea2.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisX.LabelStyle.ForeColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisX.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisX.MajorGrid.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisX.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea2.AxisX.MajorTickMark.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisX.TitleForeColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisX2.LabelStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea2.AxisX2.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea2.AxisX2.MajorTickMark.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea2.AxisX2.MinorTickMark.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea2.AxisX2.TitleForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea2.AxisY.IsLabelAutoFit = False
        ChartArea2.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisY.LabelStyle.ForeColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisY.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisY.MajorGrid.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea2.AxisY.MajorTickMark.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisY.TitleForeColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisY2.IsLabelAutoFit = False
        ChartArea2.AxisY2.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisY2.LabelStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea2.AxisY2.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea2.AxisY2.MajorGrid.Enabled = False
        ChartArea2.AxisY2.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea2.AxisY2.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea2.AxisY2.MajorTickMark.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea2.AxisY2.TextOrientation = System.Windows.Forms.DataVisualization.Charting.TextOrientation.Rotated270
        ChartArea2.AxisY2.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisY2.TitleForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        ChartArea2.BorderColor = System.Drawing.Color.DodgerBlue
        ChartArea2.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea2.Name = "ChartArea1"
        Me.Chart_ODF.ChartAreas.Add(ChartArea2)
        Me.Chart_ODF.Location = New System.Drawing.Point(6, 129)
        Me.Chart_ODF.Name = "Chart_ODF"
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series2.Legend = "Legend1"
        Series2.MarkerBorderWidth = 5
        Series2.Name = "Series1"
        Me.Chart_ODF.Series.Add(Series2)
        Me.Chart_ODF.Size = New System.Drawing.Size(513, 504)
        Me.Chart_ODF.TabIndex = 375
        Me.Chart_ODF.Text = "Chart1"
        Title2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title2.ForeColor = System.Drawing.Color.DodgerBlue
        Title2.Name = "Title1"
        Title2.Text = "ODF Spectrum"
        Me.Chart_ODF.Titles.Add(Title2)
        '
        'Lbl_Isotropic_Part
        '
        Me.Lbl_Isotropic_Part.AutoSize = True
        Me.Lbl_Isotropic_Part.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Isotropic_Part.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Isotropic_Part.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_Isotropic_Part.Location = New System.Drawing.Point(308, 81)
        Me.Lbl_Isotropic_Part.Name = "Lbl_Isotropic_Part"
        Me.Lbl_Isotropic_Part.Size = New System.Drawing.Size(141, 21)
        Me.Lbl_Isotropic_Part.TabIndex = 374
        Me.Lbl_Isotropic_Part.Text = "Lbl_Isotropic_Part"
        Me.Lbl_Isotropic_Part.Visible = False
        '
        'Lbl__CLMN_Phase
        '
        Me.Lbl__CLMN_Phase.AutoSize = True
        Me.Lbl__CLMN_Phase.BackColor = System.Drawing.Color.Transparent
        Me.Lbl__CLMN_Phase.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl__CLMN_Phase.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl__CLMN_Phase.Location = New System.Drawing.Point(14, 81)
        Me.Lbl__CLMN_Phase.Name = "Lbl__CLMN_Phase"
        Me.Lbl__CLMN_Phase.Size = New System.Drawing.Size(140, 21)
        Me.Lbl__CLMN_Phase.TabIndex = 373
        Me.Lbl__CLMN_Phase.Text = "Lbl__CLMN_Phase"
        '
        'Lbl_Lmaxp
        '
        Me.Lbl_Lmaxp.AutoSize = True
        Me.Lbl_Lmaxp.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Lmaxp.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Lmaxp.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_Lmaxp.Location = New System.Drawing.Point(308, 9)
        Me.Lbl_Lmaxp.Name = "Lbl_Lmaxp"
        Me.Lbl_Lmaxp.Size = New System.Drawing.Size(87, 21)
        Me.Lbl_Lmaxp.TabIndex = 372
        Me.Lbl_Lmaxp.Text = "Lbl_Lmaxp"
        '
        'Lbl_Lmaxpp
        '
        Me.Lbl_Lmaxpp.AutoSize = True
        Me.Lbl_Lmaxpp.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Lmaxpp.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Lmaxpp.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_Lmaxpp.Location = New System.Drawing.Point(308, 33)
        Me.Lbl_Lmaxpp.Name = "Lbl_Lmaxpp"
        Me.Lbl_Lmaxpp.Size = New System.Drawing.Size(97, 21)
        Me.Lbl_Lmaxpp.TabIndex = 371
        Me.Lbl_Lmaxpp.Text = "Lbl_Lmaxpp"
        '
        'Lbl_Lmaxi
        '
        Me.Lbl_Lmaxi.AutoSize = True
        Me.Lbl_Lmaxi.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Lmaxi.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Lmaxi.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_Lmaxi.Location = New System.Drawing.Point(308, 57)
        Me.Lbl_Lmaxi.Name = "Lbl_Lmaxi"
        Me.Lbl_Lmaxi.Size = New System.Drawing.Size(81, 21)
        Me.Lbl_Lmaxi.TabIndex = 370
        Me.Lbl_Lmaxi.Text = "Lbl_Lmaxi"
        '
        'lbl_Texture_Index
        '
        Me.lbl_Texture_Index.AutoSize = True
        Me.lbl_Texture_Index.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Texture_Index.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Texture_Index.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_Texture_Index.Location = New System.Drawing.Point(14, 57)
        Me.lbl_Texture_Index.Name = "lbl_Texture_Index"
        Me.lbl_Texture_Index.Size = New System.Drawing.Size(137, 21)
        Me.lbl_Texture_Index.TabIndex = 369
        Me.lbl_Texture_Index.Text = "lbl_Texture_Index"
        '
        'Lbl_Som_Neg
        '
        Me.Lbl_Som_Neg.AutoSize = True
        Me.Lbl_Som_Neg.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Som_Neg.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Som_Neg.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_Som_Neg.Location = New System.Drawing.Point(308, 105)
        Me.Lbl_Som_Neg.Name = "Lbl_Som_Neg"
        Me.Lbl_Som_Neg.Size = New System.Drawing.Size(110, 21)
        Me.Lbl_Som_Neg.TabIndex = 368
        Me.Lbl_Som_Neg.Text = "Lbl_Som_Neg"
        Me.Lbl_Som_Neg.Visible = False
        '
        'Lbl_Fdeg_Min
        '
        Me.Lbl_Fdeg_Min.AutoSize = True
        Me.Lbl_Fdeg_Min.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Fdeg_Min.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Fdeg_Min.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_Fdeg_Min.Location = New System.Drawing.Point(14, 33)
        Me.Lbl_Fdeg_Min.Name = "Lbl_Fdeg_Min"
        Me.Lbl_Fdeg_Min.Size = New System.Drawing.Size(111, 21)
        Me.Lbl_Fdeg_Min.TabIndex = 367
        Me.Lbl_Fdeg_Min.Text = "Lbl_Fdeg_Min"
        '
        'Lbl_Fdeg_Max
        '
        Me.Lbl_Fdeg_Max.AutoSize = True
        Me.Lbl_Fdeg_Max.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Fdeg_Max.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Fdeg_Max.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_Fdeg_Max.Location = New System.Drawing.Point(14, 9)
        Me.Lbl_Fdeg_Max.Name = "Lbl_Fdeg_Max"
        Me.Lbl_Fdeg_Max.Size = New System.Drawing.Size(113, 21)
        Me.Lbl_Fdeg_Max.TabIndex = 366
        Me.Lbl_Fdeg_Max.Text = "Lbl_Fdeg_max"
        '
        'TreeView_CLMN
        '
        Me.TreeView_CLMN.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TreeView_CLMN.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.TreeView_CLMN.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView_CLMN.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView_CLMN.ForeColor = System.Drawing.Color.DodgerBlue
        Me.TreeView_CLMN.HotTracking = True
        Me.TreeView_CLMN.Location = New System.Drawing.Point(4, 22)
        Me.TreeView_CLMN.Name = "TreeView_CLMN"
        Me.TreeView_CLMN.ShowNodeToolTips = True
        Me.TreeView_CLMN.Size = New System.Drawing.Size(410, 627)
        Me.TreeView_CLMN.TabIndex = 611
        '
        'Panel_Export_CLMN
        '
        Me.Panel_Export_CLMN.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Export_CLMN.Controls.Add(Me.CB_Export_KU_Binary)
        Me.Panel_Export_CLMN.Controls.Add(Me.Rb_Export_Other)
        Me.Panel_Export_CLMN.Controls.Add(Me.Rb_Export_KU_Velvitec)
        Me.Panel_Export_CLMN.Controls.Add(Me.BTN_CLMN_Export)
        Me.Panel_Export_CLMN.Controls.Add(Me.CB_Export_KU_ASCII)
        Me.Panel_Export_CLMN.Controls.Add(Me.Label8)
        Me.Panel_Export_CLMN.Controls.Add(Me.Label9)
        Me.Panel_Export_CLMN.Location = New System.Drawing.Point(7, 540)
        Me.Panel_Export_CLMN.Name = "Panel_Export_CLMN"
        Me.Panel_Export_CLMN.Size = New System.Drawing.Size(270, 82)
        Me.Panel_Export_CLMN.TabIndex = 405
        '
        'CB_Export_KU_Binary
        '
        Me.CB_Export_KU_Binary.AutoSize = True
        Me.CB_Export_KU_Binary.BackColor = System.Drawing.Color.Transparent
        Me.CB_Export_KU_Binary.Checked = True
        Me.CB_Export_KU_Binary.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Export_KU_Binary.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Export_KU_Binary.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Export_KU_Binary.Location = New System.Drawing.Point(168, 27)
        Me.CB_Export_KU_Binary.Name = "CB_Export_KU_Binary"
        Me.CB_Export_KU_Binary.Size = New System.Drawing.Size(61, 19)
        Me.CB_Export_KU_Binary.TabIndex = 141
        Me.CB_Export_KU_Binary.Text = "Binary"
        Me.CB_Export_KU_Binary.UseVisualStyleBackColor = False
        '
        'Rb_Export_Other
        '
        Me.Rb_Export_Other.AutoSize = True
        Me.Rb_Export_Other.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rb_Export_Other.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Rb_Export_Other.Location = New System.Drawing.Point(15, 52)
        Me.Rb_Export_Other.Name = "Rb_Export_Other"
        Me.Rb_Export_Other.Size = New System.Drawing.Size(63, 19)
        Me.Rb_Export_Other.TabIndex = 140
        Me.Rb_Export_Other.Text = "Others"
        Me.Rb_Export_Other.UseVisualStyleBackColor = True
        '
        'Rb_Export_KU_Velvitec
        '
        Me.Rb_Export_KU_Velvitec.AutoSize = True
        Me.Rb_Export_KU_Velvitec.Checked = True
        Me.Rb_Export_KU_Velvitec.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rb_Export_KU_Velvitec.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Rb_Export_KU_Velvitec.Location = New System.Drawing.Point(15, 27)
        Me.Rb_Export_KU_Velvitec.Name = "Rb_Export_KU_Velvitec"
        Me.Rb_Export_KU_Velvitec.Size = New System.Drawing.Size(85, 19)
        Me.Rb_Export_KU_Velvitec.TabIndex = 139
        Me.Rb_Export_KU_Velvitec.TabStop = True
        Me.Rb_Export_KU_Velvitec.Text = "KU Velvitec"
        Me.Rb_Export_KU_Velvitec.UseVisualStyleBackColor = True
        '
        'BTN_CLMN_Export
        '
        Me.BTN_CLMN_Export.BackColor = System.Drawing.Color.DodgerBlue
        Me.BTN_CLMN_Export.BackgroundImage = CType(resources.GetObject("BTN_CLMN_Export.BackgroundImage"), System.Drawing.Image)
        Me.BTN_CLMN_Export.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BTN_CLMN_Export.Dock = System.Windows.Forms.DockStyle.Right
        Me.BTN_CLMN_Export.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.BTN_CLMN_Export.FlatAppearance.BorderSize = 0
        Me.BTN_CLMN_Export.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTN_CLMN_Export.Location = New System.Drawing.Point(246, 19)
        Me.BTN_CLMN_Export.Name = "BTN_CLMN_Export"
        Me.BTN_CLMN_Export.Size = New System.Drawing.Size(24, 63)
        Me.BTN_CLMN_Export.TabIndex = 122
        Me.BTN_CLMN_Export.UseVisualStyleBackColor = False
        '
        'CB_Export_KU_ASCII
        '
        Me.CB_Export_KU_ASCII.AutoSize = True
        Me.CB_Export_KU_ASCII.BackColor = System.Drawing.Color.Transparent
        Me.CB_Export_KU_ASCII.Checked = True
        Me.CB_Export_KU_ASCII.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Export_KU_ASCII.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Export_KU_ASCII.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Export_KU_ASCII.Location = New System.Drawing.Point(106, 27)
        Me.CB_Export_KU_ASCII.Name = "CB_Export_KU_ASCII"
        Me.CB_Export_KU_ASCII.Size = New System.Drawing.Size(56, 19)
        Me.CB_Export_KU_ASCII.TabIndex = 123
        Me.CB_Export_KU_ASCII.Text = "ASCII"
        Me.CB_Export_KU_ASCII.UseVisualStyleBackColor = False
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
        Me.Label8.Size = New System.Drawing.Size(270, 19)
        Me.Label8.TabIndex = 42
        Me.Label8.Text = "Export ODF Coefficients"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label9.Location = New System.Drawing.Point(106, 54)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(109, 15)
        Me.Label9.TabIndex = 88
        Me.Label9.Text = "Rotation Angle (°):"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label9.Visible = False
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel8.Controls.Add(Me.PictureBox_Rotation)
        Me.Panel8.Controls.Add(Me.Rb_Euler_Angle)
        Me.Panel8.Controls.Add(Me.Rb_Axis_Angle)
        Me.Panel8.Controls.Add(Me.Lbl_Z_Phi2)
        Me.Panel8.Controls.Add(Me.Lbl_Y_Phi0)
        Me.Panel8.Controls.Add(Me.NUD_CLMN_Rot_Axe_Z)
        Me.Panel8.Controls.Add(Me.NUD_CLMN_Rot_Axe_Y)
        Me.Panel8.Controls.Add(Me.NUD_CLMN_Rot_Axe_X)
        Me.Panel8.Controls.Add(Me.NUD_CLMN_Rot_Angle)
        Me.Panel8.Controls.Add(Me.BTN_CLMN_Rot)
        Me.Panel8.Controls.Add(Me.CB_New_TORVATRO_File)
        Me.Panel8.Controls.Add(Me.Label22)
        Me.Panel8.Controls.Add(Me.Lbl_Rot_Axis_Angle)
        Me.Panel8.Controls.Add(Me.Lbl_X_Phi1)
        Me.Panel8.Location = New System.Drawing.Point(7, 163)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(270, 371)
        Me.Panel8.TabIndex = 404
        '
        'PictureBox_Rotation
        '
        Me.PictureBox_Rotation.Location = New System.Drawing.Point(12, 205)
        Me.PictureBox_Rotation.Name = "PictureBox_Rotation"
        Me.PictureBox_Rotation.Size = New System.Drawing.Size(220, 157)
        Me.PictureBox_Rotation.TabIndex = 332
        Me.PictureBox_Rotation.TabStop = False
        '
        'Rb_Euler_Angle
        '
        Me.Rb_Euler_Angle.AutoSize = True
        Me.Rb_Euler_Angle.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rb_Euler_Angle.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Rb_Euler_Angle.Location = New System.Drawing.Point(123, 35)
        Me.Rb_Euler_Angle.Name = "Rb_Euler_Angle"
        Me.Rb_Euler_Angle.Size = New System.Drawing.Size(92, 19)
        Me.Rb_Euler_Angle.TabIndex = 140
        Me.Rb_Euler_Angle.Text = "Euler angles"
        Me.Rb_Euler_Angle.UseVisualStyleBackColor = True
        '
        'Rb_Axis_Angle
        '
        Me.Rb_Axis_Angle.AutoSize = True
        Me.Rb_Axis_Angle.Checked = True
        Me.Rb_Axis_Angle.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rb_Axis_Angle.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Rb_Axis_Angle.Location = New System.Drawing.Point(17, 35)
        Me.Rb_Axis_Angle.Name = "Rb_Axis_Angle"
        Me.Rb_Axis_Angle.Size = New System.Drawing.Size(89, 19)
        Me.Rb_Axis_Angle.TabIndex = 139
        Me.Rb_Axis_Angle.TabStop = True
        Me.Rb_Axis_Angle.Text = "Axis - Angle"
        Me.Rb_Axis_Angle.UseVisualStyleBackColor = True
        '
        'Lbl_Z_Phi2
        '
        Me.Lbl_Z_Phi2.AutoSize = True
        Me.Lbl_Z_Phi2.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Z_Phi2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Z_Phi2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Z_Phi2.Location = New System.Drawing.Point(12, 119)
        Me.Lbl_Z_Phi2.Name = "Lbl_Z_Phi2"
        Me.Lbl_Z_Phi2.Size = New System.Drawing.Size(113, 15)
        Me.Lbl_Z_Phi2.TabIndex = 138
        Me.Lbl_Z_Phi2.Text = "Sample Rot. Axis Z:"
        Me.Lbl_Z_Phi2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_Y_Phi0
        '
        Me.Lbl_Y_Phi0.AutoSize = True
        Me.Lbl_Y_Phi0.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Y_Phi0.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Y_Phi0.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Y_Phi0.Location = New System.Drawing.Point(13, 94)
        Me.Lbl_Y_Phi0.Name = "Lbl_Y_Phi0"
        Me.Lbl_Y_Phi0.Size = New System.Drawing.Size(113, 15)
        Me.Lbl_Y_Phi0.TabIndex = 137
        Me.Lbl_Y_Phi0.Text = "Sample Rot. Axis Y:"
        Me.Lbl_Y_Phi0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NUD_CLMN_Rot_Axe_Z
        '
        Me.NUD_CLMN_Rot_Axe_Z.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_CLMN_Rot_Axe_Z.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_CLMN_Rot_Axe_Z.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_CLMN_Rot_Axe_Z.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_CLMN_Rot_Axe_Z.Location = New System.Drawing.Point(137, 118)
        Me.NUD_CLMN_Rot_Axe_Z.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_CLMN_Rot_Axe_Z.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_CLMN_Rot_Axe_Z.Name = "NUD_CLMN_Rot_Axe_Z"
        Me.NUD_CLMN_Rot_Axe_Z.Size = New System.Drawing.Size(65, 20)
        Me.NUD_CLMN_Rot_Axe_Z.TabIndex = 136
        Me.NUD_CLMN_Rot_Axe_Z.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_CLMN_Rot_Axe_Z.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_CLMN_Rot_Axe_Y
        '
        Me.NUD_CLMN_Rot_Axe_Y.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_CLMN_Rot_Axe_Y.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_CLMN_Rot_Axe_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_CLMN_Rot_Axe_Y.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_CLMN_Rot_Axe_Y.Location = New System.Drawing.Point(137, 93)
        Me.NUD_CLMN_Rot_Axe_Y.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_CLMN_Rot_Axe_Y.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_CLMN_Rot_Axe_Y.Name = "NUD_CLMN_Rot_Axe_Y"
        Me.NUD_CLMN_Rot_Axe_Y.Size = New System.Drawing.Size(65, 20)
        Me.NUD_CLMN_Rot_Axe_Y.TabIndex = 135
        Me.NUD_CLMN_Rot_Axe_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_CLMN_Rot_Axe_X
        '
        Me.NUD_CLMN_Rot_Axe_X.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_CLMN_Rot_Axe_X.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_CLMN_Rot_Axe_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_CLMN_Rot_Axe_X.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_CLMN_Rot_Axe_X.Location = New System.Drawing.Point(137, 67)
        Me.NUD_CLMN_Rot_Axe_X.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_CLMN_Rot_Axe_X.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_CLMN_Rot_Axe_X.Name = "NUD_CLMN_Rot_Axe_X"
        Me.NUD_CLMN_Rot_Axe_X.Size = New System.Drawing.Size(65, 20)
        Me.NUD_CLMN_Rot_Axe_X.TabIndex = 134
        Me.NUD_CLMN_Rot_Axe_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_CLMN_Rot_Angle
        '
        Me.NUD_CLMN_Rot_Angle.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_CLMN_Rot_Angle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_CLMN_Rot_Angle.DecimalPlaces = 1
        Me.NUD_CLMN_Rot_Angle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_CLMN_Rot_Angle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_CLMN_Rot_Angle.Location = New System.Drawing.Point(137, 148)
        Me.NUD_CLMN_Rot_Angle.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_CLMN_Rot_Angle.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NUD_CLMN_Rot_Angle.Name = "NUD_CLMN_Rot_Angle"
        Me.NUD_CLMN_Rot_Angle.Size = New System.Drawing.Size(65, 20)
        Me.NUD_CLMN_Rot_Angle.TabIndex = 133
        Me.NUD_CLMN_Rot_Angle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'BTN_CLMN_Rot
        '
        Me.BTN_CLMN_Rot.BackColor = System.Drawing.Color.DodgerBlue
        Me.BTN_CLMN_Rot.BackgroundImage = CType(resources.GetObject("BTN_CLMN_Rot.BackgroundImage"), System.Drawing.Image)
        Me.BTN_CLMN_Rot.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.BTN_CLMN_Rot.Dock = System.Windows.Forms.DockStyle.Right
        Me.BTN_CLMN_Rot.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.BTN_CLMN_Rot.FlatAppearance.BorderSize = 0
        Me.BTN_CLMN_Rot.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTN_CLMN_Rot.Location = New System.Drawing.Point(246, 19)
        Me.BTN_CLMN_Rot.Name = "BTN_CLMN_Rot"
        Me.BTN_CLMN_Rot.Size = New System.Drawing.Size(24, 352)
        Me.BTN_CLMN_Rot.TabIndex = 122
        Me.BTN_CLMN_Rot.UseVisualStyleBackColor = False
        '
        'CB_New_TORVATRO_File
        '
        Me.CB_New_TORVATRO_File.AutoSize = True
        Me.CB_New_TORVATRO_File.BackColor = System.Drawing.Color.Transparent
        Me.CB_New_TORVATRO_File.Checked = True
        Me.CB_New_TORVATRO_File.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_New_TORVATRO_File.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_New_TORVATRO_File.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_New_TORVATRO_File.Location = New System.Drawing.Point(15, 181)
        Me.CB_New_TORVATRO_File.Name = "CB_New_TORVATRO_File"
        Me.CB_New_TORVATRO_File.Size = New System.Drawing.Size(151, 19)
        Me.CB_New_TORVATRO_File.TabIndex = 123
        Me.CB_New_TORVATRO_File.Text = "Create a new TORVATRO file"
        Me.CB_New_TORVATRO_File.UseVisualStyleBackColor = False
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label22.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label22.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label22.Location = New System.Drawing.Point(0, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(270, 19)
        Me.Label22.TabIndex = 42
        Me.Label22.Text = "Rotate Data"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rot_Axis_Angle
        '
        Me.Lbl_Rot_Axis_Angle.AutoSize = True
        Me.Lbl_Rot_Axis_Angle.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Rot_Axis_Angle.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rot_Axis_Angle.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Rot_Axis_Angle.Location = New System.Drawing.Point(17, 149)
        Me.Lbl_Rot_Axis_Angle.Name = "Lbl_Rot_Axis_Angle"
        Me.Lbl_Rot_Axis_Angle.Size = New System.Drawing.Size(109, 15)
        Me.Lbl_Rot_Axis_Angle.TabIndex = 88
        Me.Lbl_Rot_Axis_Angle.Text = "Rotation Angle (°):"
        Me.Lbl_Rot_Axis_Angle.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_X_Phi1
        '
        Me.Lbl_X_Phi1.AutoSize = True
        Me.Lbl_X_Phi1.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_X_Phi1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_X_Phi1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_X_Phi1.Location = New System.Drawing.Point(13, 68)
        Me.Lbl_X_Phi1.Name = "Lbl_X_Phi1"
        Me.Lbl_X_Phi1.Size = New System.Drawing.Size(113, 15)
        Me.Lbl_X_Phi1.TabIndex = 86
        Me.Lbl_X_Phi1.Text = "Sample Rot. Axis X:"
        Me.Lbl_X_Phi1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel45
        '
        Me.Panel45.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel45.Controls.Add(Me.Label53)
        Me.Panel45.Controls.Add(Me.Label21)
        Me.Panel45.Controls.Add(Me.TEX_Btn_Plot_Compo)
        Me.Panel45.Controls.Add(Me.Label6)
        Me.Panel45.Controls.Add(Me.TEX_Btn_Plot_PF)
        Me.Panel45.Controls.Add(Me.Label16)
        Me.Panel45.Controls.Add(Me.TEX_Btn_Plot_IPF)
        Me.Panel45.Controls.Add(Me.Label2)
        Me.Panel45.Controls.Add(Me.TEX_Btn_Plot_SECT)
        Me.Panel45.Controls.Add(Me.Label4)
        Me.Panel45.Controls.Add(Me.TEX_Btn_Plot_Prop)
        Me.Panel45.Controls.Add(Me.Label5)
        Me.Panel45.Controls.Add(Me.TEX_Btn_Plot_Corr)
        Me.Panel45.Location = New System.Drawing.Point(7, 52)
        Me.Panel45.Name = "Panel45"
        Me.Panel45.Size = New System.Drawing.Size(270, 105)
        Me.Panel45.TabIndex = 403
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label53.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label53.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label53.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label53.Location = New System.Drawing.Point(0, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(270, 19)
        Me.Label53.TabIndex = 42
        Me.Label53.Text = "Textures"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label21.Location = New System.Drawing.Point(112, 296)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(86, 19)
        Me.Label21.TabIndex = 37
        Me.Label21.Text = "Correlation"
        Me.Label21.Visible = False
        '
        'TEX_Btn_Plot_Compo
        '
        Me.TEX_Btn_Plot_Compo.BackColor = System.Drawing.Color.Transparent
        Me.TEX_Btn_Plot_Compo.BackgroundImage = CType(resources.GetObject("TEX_Btn_Plot_Compo.BackgroundImage"), System.Drawing.Image)
        Me.TEX_Btn_Plot_Compo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.TEX_Btn_Plot_Compo.FlatAppearance.BorderSize = 0
        Me.TEX_Btn_Plot_Compo.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TEX_Btn_Plot_Compo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TEX_Btn_Plot_Compo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TEX_Btn_Plot_Compo.Location = New System.Drawing.Point(209, 26)
        Me.TEX_Btn_Plot_Compo.Name = "TEX_Btn_Plot_Compo"
        Me.TEX_Btn_Plot_Compo.Size = New System.Drawing.Size(50, 50)
        Me.TEX_Btn_Plot_Compo.TabIndex = 41
        Me.TEX_Btn_Plot_Compo.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(217, 79)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 15)
        Me.Label6.TabIndex = 38
        Me.Label6.Text = "Comp."
        '
        'TEX_Btn_Plot_PF
        '
        Me.TEX_Btn_Plot_PF.BackColor = System.Drawing.Color.Transparent
        Me.TEX_Btn_Plot_PF.BackgroundImage = CType(resources.GetObject("TEX_Btn_Plot_PF.BackgroundImage"), System.Drawing.Image)
        Me.TEX_Btn_Plot_PF.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.TEX_Btn_Plot_PF.FlatAppearance.BorderSize = 0
        Me.TEX_Btn_Plot_PF.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TEX_Btn_Plot_PF.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TEX_Btn_Plot_PF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TEX_Btn_Plot_PF.Location = New System.Drawing.Point(11, 26)
        Me.TEX_Btn_Plot_PF.Name = "TEX_Btn_Plot_PF"
        Me.TEX_Btn_Plot_PF.Size = New System.Drawing.Size(50, 50)
        Me.TEX_Btn_Plot_PF.TabIndex = 34
        Me.TEX_Btn_Plot_PF.UseVisualStyleBackColor = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label16.Location = New System.Drawing.Point(146, 299)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(80, 19)
        Me.Label16.TabIndex = 36
        Me.Label16.Text = "Properties"
        Me.Label16.Visible = False
        '
        'TEX_Btn_Plot_IPF
        '
        Me.TEX_Btn_Plot_IPF.BackColor = System.Drawing.Color.Transparent
        Me.TEX_Btn_Plot_IPF.BackgroundImage = CType(resources.GetObject("TEX_Btn_Plot_IPF.BackgroundImage"), System.Drawing.Image)
        Me.TEX_Btn_Plot_IPF.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.TEX_Btn_Plot_IPF.FlatAppearance.BorderSize = 0
        Me.TEX_Btn_Plot_IPF.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TEX_Btn_Plot_IPF.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TEX_Btn_Plot_IPF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TEX_Btn_Plot_IPF.Location = New System.Drawing.Point(77, 26)
        Me.TEX_Btn_Plot_IPF.Name = "TEX_Btn_Plot_IPF"
        Me.TEX_Btn_Plot_IPF.Size = New System.Drawing.Size(50, 50)
        Me.TEX_Btn_Plot_IPF.TabIndex = 33
        Me.TEX_Btn_Plot_IPF.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(86, 79)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 15)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "I. P. F."
        '
        'TEX_Btn_Plot_SECT
        '
        Me.TEX_Btn_Plot_SECT.BackColor = System.Drawing.Color.Transparent
        Me.TEX_Btn_Plot_SECT.BackgroundImage = CType(resources.GetObject("TEX_Btn_Plot_SECT.BackgroundImage"), System.Drawing.Image)
        Me.TEX_Btn_Plot_SECT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.TEX_Btn_Plot_SECT.FlatAppearance.BorderSize = 0
        Me.TEX_Btn_Plot_SECT.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TEX_Btn_Plot_SECT.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TEX_Btn_Plot_SECT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TEX_Btn_Plot_SECT.Location = New System.Drawing.Point(143, 26)
        Me.TEX_Btn_Plot_SECT.Name = "TEX_Btn_Plot_SECT"
        Me.TEX_Btn_Plot_SECT.Size = New System.Drawing.Size(50, 50)
        Me.TEX_Btn_Plot_SECT.TabIndex = 35
        Me.TEX_Btn_Plot_SECT.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(9, 79)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 15)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "Pole Fig."
        '
        'TEX_Btn_Plot_Prop
        '
        Me.TEX_Btn_Plot_Prop.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TEX_Btn_Plot_Prop.BackgroundImage = CType(resources.GetObject("TEX_Btn_Plot_Prop.BackgroundImage"), System.Drawing.Image)
        Me.TEX_Btn_Plot_Prop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.TEX_Btn_Plot_Prop.FlatAppearance.BorderSize = 0
        Me.TEX_Btn_Plot_Prop.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TEX_Btn_Plot_Prop.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TEX_Btn_Plot_Prop.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TEX_Btn_Plot_Prop.Location = New System.Drawing.Point(150, 228)
        Me.TEX_Btn_Plot_Prop.Name = "TEX_Btn_Plot_Prop"
        Me.TEX_Btn_Plot_Prop.Size = New System.Drawing.Size(65, 65)
        Me.TEX_Btn_Plot_Prop.TabIndex = 39
        Me.TEX_Btn_Plot_Prop.UseVisualStyleBackColor = False
        Me.TEX_Btn_Plot_Prop.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(144, 79)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(54, 15)
        Me.Label5.TabIndex = 30
        Me.Label5.Text = "Sections"
        '
        'TEX_Btn_Plot_Corr
        '
        Me.TEX_Btn_Plot_Corr.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TEX_Btn_Plot_Corr.BackgroundImage = CType(resources.GetObject("TEX_Btn_Plot_Corr.BackgroundImage"), System.Drawing.Image)
        Me.TEX_Btn_Plot_Corr.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.TEX_Btn_Plot_Corr.FlatAppearance.BorderSize = 0
        Me.TEX_Btn_Plot_Corr.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TEX_Btn_Plot_Corr.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TEX_Btn_Plot_Corr.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TEX_Btn_Plot_Corr.Location = New System.Drawing.Point(123, 225)
        Me.TEX_Btn_Plot_Corr.Name = "TEX_Btn_Plot_Corr"
        Me.TEX_Btn_Plot_Corr.Size = New System.Drawing.Size(65, 65)
        Me.TEX_Btn_Plot_Corr.TabIndex = 40
        Me.TEX_Btn_Plot_Corr.UseVisualStyleBackColor = False
        Me.TEX_Btn_Plot_Corr.Visible = False
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label36.Location = New System.Drawing.Point(108, 14)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(306, 25)
        Me.Label36.TabIndex = 560
        Me.Label36.Text = "Module for Orientations Density Function"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox_torvatro
        '
        Me.PictureBox_torvatro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox_torvatro.Image = My.Resources.Resources.TORVATRO_LOGO_1
        Me.PictureBox_torvatro.Location = New System.Drawing.Point(7, 7)
        Me.PictureBox_torvatro.Name = "PictureBox_torvatro"
        Me.PictureBox_torvatro.Size = New System.Drawing.Size(106, 39)
        Me.PictureBox_torvatro.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_torvatro.TabIndex = 559
        Me.PictureBox_torvatro.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.TreeView_CLMN)
        Me.Panel1.Location = New System.Drawing.Point(283, 52)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(416, 653)
        Me.Panel1.TabIndex = 612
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
        Me.Label3.Size = New System.Drawing.Size(416, 19)
        Me.Label3.TabIndex = 42
        Me.Label3.Text = "My Data"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = CType(resources.GetObject("Button1.BackgroundImage"), System.Drawing.Image)
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(601, -1)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(50, 50)
        Me.Button1.TabIndex = 34
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Visible = False
        '
        'ODF_CLMN
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1242, 709)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel_Export_CLMN)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.PictureBox_torvatro)
        Me.Controls.Add(Me.Panel45)
        Me.Controls.Add(Me.Panel_CLMN)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbl_title)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ODF_CLMN"
        Me.Text = "- ODF"
        Me.Panel4.ResumeLayout(False)
        Me.Panel_CLMN.ResumeLayout(False)
        Me.Panel_CLMN.PerformLayout()
        CType(Me.Chart_ODF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Export_CLMN.ResumeLayout(False)
        Me.Panel_Export_CLMN.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.PictureBox_Rotation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_CLMN_Rot_Axe_Z, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_CLMN_Rot_Axe_Y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_CLMN_Rot_Axe_X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_CLMN_Rot_Angle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel45.ResumeLayout(False)
        Me.Panel45.PerformLayout()
        CType(Me.PictureBox_torvatro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
