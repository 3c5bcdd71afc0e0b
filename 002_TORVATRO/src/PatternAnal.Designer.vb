Partial Class PatternAnal
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem4 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem5 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem6 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem7 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem8 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem9 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem10 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem11 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem12 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Title1 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PatternAnal))
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.NUD_Y = New System.Windows.Forms.NumericUpDown()
        Me.btn_noisered = New System.Windows.Forms.Button()
        Me.NUD_X = New System.Windows.Forms.NumericUpDown()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.NUD_Y0 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_X0 = New System.Windows.Forms.NumericUpDown()
        Me.CB_ROI = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Lbl_X0 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CB_Profile = New System.Windows.Forms.CheckBox()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Chk_Mask_Secteur_custom = New System.Windows.Forms.CheckBox()
        Me.Chk_Mask_Secteur = New System.Windows.Forms.CheckBox()
        Me.ChK_Mask_Circulaire = New System.Windows.Forms.CheckBox()
        Me.Chk_Mask_Annulaire = New System.Windows.Forms.CheckBox()
        Me.ChK_Mask_Rectangulaire = New System.Windows.Forms.CheckBox()
        Me.NUD_custom_sector = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Secteur = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Rext_Sect = New System.Windows.Forms.NumericUpDown()
        Me.NuD_Annulaire_R_HAADF_Ext = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Rint_Sect = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.NuD_Annulaire_R_HAADF_int = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NuD_Rectangle = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.NuD_Centre_Y = New System.Windows.Forms.NumericUpDown()
        Me.NuD_Centre_X = New System.Windows.Forms.NumericUpDown()
        Me.NuD_Annulaire_R_Ext = New System.Windows.Forms.NumericUpDown()
        Me.NuD_Annulaire_R_int = New System.Windows.Forms.NumericUpDown()
        Me.Nud_Mask_Circulaire = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Prof_V = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Prof_H = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Panel_subset = New System.Windows.Forms.Panel()
        Me.Label_subset = New System.Windows.Forms.Label()
        Me.Panel_areas = New System.Windows.Forms.Panel()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.NUD_CDF_R = New System.Windows.Forms.NumericUpDown()
        Me.Chk_Mask_CDF = New System.Windows.Forms.CheckBox()
        Me.NUD_CDF_Step = New System.Windows.Forms.NumericUpDown()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.NUD_CDF_App = New System.Windows.Forms.NumericUpDown()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Panel_fsd = New System.Windows.Forms.Panel()
        Me.NUD_FSD_Hauteur = New System.Windows.Forms.NumericUpDown()
        Me.CB_horizontal_FSD = New System.Windows.Forms.CheckBox()
        Me.NUD_FSD_Position = New System.Windows.Forms.NumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Chk_Mask_FSD = New System.Windows.Forms.CheckBox()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Panel_annular = New System.Windows.Forms.Panel()
        Me.Chk_Mask_Jet = New System.Windows.Forms.CheckBox()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Panel_rect = New System.Windows.Forms.Panel()
        Me.CB_rect_vertical_only = New System.Windows.Forms.CheckBox()
        Me.CB_rect_horizontal_only = New System.Windows.Forms.CheckBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel_sector = New System.Windows.Forms.Panel()
        Me.btn_compute = New System.Windows.Forms.Button()
        Me.Label_areas = New System.Windows.Forms.Label()
        Me.Panel_progressbar = New System.Windows.Forms.Panel()
        Me.lbl_info = New System.Windows.Forms.Label()
        Me.lbl_pgbar = New System.Windows.Forms.Label()
        Me.PanBgPGB = New System.Windows.Forms.Panel()
        Me.PanFgPGB = New System.Windows.Forms.Panel()
        Me.PnPG2 = New System.Windows.Forms.Panel()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.LbL_Info_Cliche = New System.Windows.Forms.Label()
        Me.Panel_operations = New System.Windows.Forms.Panel()
        Me.Panel_use_kernel = New System.Windows.Forms.Panel()
        Me.lbl_kernel_size = New System.Windows.Forms.Label()
        Me.NUD_kernel_size = New System.Windows.Forms.NumericUpDown()
        Me.Panel_Use_Reference = New System.Windows.Forms.Panel()
        Me.RB_Add = New System.Windows.Forms.RadioButton()
        Me.RB_Min = New System.Windows.Forms.RadioButton()
        Me.RB_difference = New System.Windows.Forms.RadioButton()
        Me.RB_Max = New System.Windows.Forms.RadioButton()
        Me.Label_operations = New System.Windows.Forms.Label()
        Me.CB_kernel = New System.Windows.Forms.CheckBox()
        Me.CB_Use_Reference = New System.Windows.Forms.CheckBox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.PB_Ki_Carto = New System.Windows.Forms.PictureBox()
        Me.PatternImage = New System.Windows.Forms.PictureBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.NUD_SmoothLevel_custommap = New System.Windows.Forms.NumericUpDown()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.NUD_Size_Bound_custommap = New System.Windows.Forms.NumericUpDown()
        Me.CB_GB_custommap = New System.Windows.Forms.CheckBox()
        Me.Label325 = New System.Windows.Forms.Label()
        Me.btn_tallaza_color_custommap = New System.Windows.Forms.Button()
        Me.btn_custommap_colorbar = New System.Windows.Forms.Button()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Panel_Line = New System.Windows.Forms.Panel()
        Me.NUD_trim_X1_CC = New System.Windows.Forms.NumericUpDown()
        Me.NUD_trim_Y2_CC = New System.Windows.Forms.NumericUpDown()
        Me.NUD_trim_Y1_CC = New System.Windows.Forms.NumericUpDown()
        Me.Label320 = New System.Windows.Forms.Label()
        Me.Label319 = New System.Windows.Forms.Label()
        Me.NUD_trim_X2_CC = New System.Windows.Forms.NumericUpDown()
        Me.Label318 = New System.Windows.Forms.Label()
        Me.Label317 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NUD_ray_thickness = New System.Windows.Forms.NumericUpDown()
        Me.CB_mask_ray = New System.Windows.Forms.CheckBox()
        Me.Panel_ray = New System.Windows.Forms.Panel()
        Me.Map = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        CType(Me.NUD_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Y0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_X0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_custom_sector, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Secteur, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Rext_Sect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NuD_Annulaire_R_HAADF_Ext, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Rint_Sect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NuD_Annulaire_R_HAADF_int, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NuD_Rectangle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NuD_Centre_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NuD_Centre_X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NuD_Annulaire_R_Ext, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NuD_Annulaire_R_int, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nud_Mask_Circulaire, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Prof_V, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Prof_H, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_subset.SuspendLayout()
        Me.Panel_areas.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.Panel14.SuspendLayout()
        CType(Me.NUD_CDF_R, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_CDF_Step, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_CDF_App, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel13.SuspendLayout()
        Me.Panel_fsd.SuspendLayout()
        CType(Me.NUD_FSD_Hauteur, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_FSD_Position, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel12.SuspendLayout()
        Me.Panel_annular.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel_rect.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel_sector.SuspendLayout()
        Me.Panel_progressbar.SuspendLayout()
        Me.PanBgPGB.SuspendLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_operations.SuspendLayout()
        Me.Panel_use_kernel.SuspendLayout()
        CType(Me.NUD_kernel_size, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Use_Reference.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.PB_Ki_Carto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PatternImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        CType(Me.NUD_SmoothLevel_custommap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Size_Bound_custommap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Line.SuspendLayout()
        CType(Me.NUD_trim_X1_CC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_trim_Y2_CC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_trim_Y1_CC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_trim_X2_CC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_ray_thickness, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_ray.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 835)
        Me.Panel5.TabIndex = 398
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel7.Location = New System.Drawing.Point(1153, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1, 835)
        Me.Panel7.TabIndex = 399
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(1, 833)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1152, 1)
        Me.Panel6.TabIndex = 401
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(1, 834)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1152, 1)
        Me.Panel4.TabIndex = 400
        '
        'NUD_Y
        '
        Me.NUD_Y.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Y.Enabled = False
        Me.NUD_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Y.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Y.Location = New System.Drawing.Point(219, 53)
        Me.NUD_Y.Maximum = New Decimal(New Integer() {480, 0, 0, 0})
        Me.NUD_Y.Name = "NUD_Y"
        Me.NUD_Y.Size = New System.Drawing.Size(65, 20)
        Me.NUD_Y.TabIndex = 7
        Me.NUD_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Y.Value = New Decimal(New Integer() {384, 0, 0, 0})
        '
        'btn_noisered
        '
        Me.btn_noisered.BackColor = System.Drawing.Color.FromArgb(CType(CType(151, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(62, Byte), Integer))
        Me.btn_noisered.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_noisered.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_noisered.Location = New System.Drawing.Point(19, 56)
        Me.btn_noisered.Name = "btn_noisered"
        Me.btn_noisered.Size = New System.Drawing.Size(31, 17)
        Me.btn_noisered.TabIndex = 128
        Me.btn_noisered.UseVisualStyleBackColor = False
        Me.btn_noisered.Visible = False
        '
        'NUD_X
        '
        Me.NUD_X.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_X.Enabled = False
        Me.NUD_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_X.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_X.Location = New System.Drawing.Point(219, 30)
        Me.NUD_X.Maximum = New Decimal(New Integer() {480, 0, 0, 0})
        Me.NUD_X.Name = "NUD_X"
        Me.NUD_X.Size = New System.Drawing.Size(65, 20)
        Me.NUD_X.TabIndex = 6
        Me.NUD_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_X.Value = New Decimal(New Integer() {384, 0, 0, 0})
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label31.ForeColor = System.Drawing.Color.White
        Me.Label31.Location = New System.Drawing.Point(13, 57)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(83, 15)
        Me.Label31.TabIndex = 125
        Me.Label31.Text = "Save Patterns"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label31.Visible = False
        '
        'NUD_Y0
        '
        Me.NUD_Y0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Y0.Enabled = False
        Me.NUD_Y0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Y0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Y0.Location = New System.Drawing.Point(126, 53)
        Me.NUD_Y0.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.NUD_Y0.Name = "NUD_Y0"
        Me.NUD_Y0.Size = New System.Drawing.Size(65, 20)
        Me.NUD_Y0.TabIndex = 5
        Me.NUD_Y0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Y0.Value = New Decimal(New Integer() {46, 0, 0, 0})
        '
        'NUD_X0
        '
        Me.NUD_X0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_X0.Enabled = False
        Me.NUD_X0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_X0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_X0.Location = New System.Drawing.Point(126, 30)
        Me.NUD_X0.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.NUD_X0.Name = "NUD_X0"
        Me.NUD_X0.Size = New System.Drawing.Size(65, 20)
        Me.NUD_X0.TabIndex = 4
        Me.NUD_X0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_X0.Value = New Decimal(New Integer() {47, 0, 0, 0})
        '
        'CB_ROI
        '
        Me.CB_ROI.AutoSize = True
        Me.CB_ROI.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_ROI.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_ROI.Location = New System.Drawing.Point(19, 31)
        Me.CB_ROI.Name = "CB_ROI"
        Me.CB_ROI.Size = New System.Drawing.Size(82, 18)
        Me.CB_ROI.TabIndex = 31
        Me.CB_ROI.Text = "Use Subset"
        Me.CB_ROI.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label9.Location = New System.Drawing.Point(202, 56)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(15, 14)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "H"
        '
        'Lbl_X0
        '
        Me.Lbl_X0.AutoSize = True
        Me.Lbl_X0.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_X0.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_X0.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_X0.Location = New System.Drawing.Point(102, 33)
        Me.Lbl_X0.Name = "Lbl_X0"
        Me.Lbl_X0.Size = New System.Drawing.Size(21, 14)
        Me.Lbl_X0.TabIndex = 0
        Me.Lbl_X0.Text = "X0"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Location = New System.Drawing.Point(199, 33)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(18, 14)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "W"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Location = New System.Drawing.Point(102, 56)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(21, 14)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Y0"
        '
        'CB_Profile
        '
        Me.CB_Profile.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CB_Profile.AutoSize = True
        Me.CB_Profile.BackColor = System.Drawing.Color.Transparent
        Me.CB_Profile.Checked = True
        Me.CB_Profile.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Profile.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Profile.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Profile.Location = New System.Drawing.Point(848, 768)
        Me.CB_Profile.Name = "CB_Profile"
        Me.CB_Profile.Size = New System.Drawing.Size(111, 18)
        Me.CB_Profile.TabIndex = 406
        Me.CB_Profile.Text = "Show Profiles H:"
        Me.CB_Profile.UseVisualStyleBackColor = False
        '
        'ListView1
        '
        Me.ListView1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView1.CheckBoxes = True
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListView1.ForeColor = System.Drawing.Color.Yellow
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HideSelection = False
        ListViewItem1.StateImageIndex = 0
        ListViewItem2.StateImageIndex = 0
        ListViewItem3.StateImageIndex = 0
        ListViewItem4.StateImageIndex = 0
        ListViewItem5.StateImageIndex = 0
        ListViewItem6.StateImageIndex = 0
        ListViewItem7.StateImageIndex = 0
        ListViewItem8.StateImageIndex = 0
        ListViewItem9.StateImageIndex = 0
        ListViewItem10.StateImageIndex = 0
        ListViewItem11.StateImageIndex = 0
        ListViewItem12.StateImageIndex = 0
        Me.ListView1.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem2, ListViewItem3, ListViewItem4, ListViewItem5, ListViewItem6, ListViewItem7, ListViewItem8, ListViewItem9, ListViewItem10, ListViewItem11, ListViewItem12})
        Me.ListView1.Location = New System.Drawing.Point(138, 3)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(88, 104)
        Me.ListView1.TabIndex = 133
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.List
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Width = 40
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeColumns = False
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.DataGridView2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView2.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView2.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Orange
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Orange
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.Orange
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Orange
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView2.Enabled = False
        Me.DataGridView2.EnableHeadersVisualStyles = False
        Me.DataGridView2.GridColor = System.Drawing.Color.White
        Me.DataGridView2.Location = New System.Drawing.Point(28, 36)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.RowHeadersVisible = False
        Me.DataGridView2.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView2.Size = New System.Drawing.Size(198, 126)
        Me.DataGridView2.TabIndex = 278
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "#1"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 50
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "#2"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 50
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "#3"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 50
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "#4"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Width = 50
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "#5"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Width = 50
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Orange
        Me.Label13.Location = New System.Drawing.Point(9, 81)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(17, 14)
        Me.Label13.TabIndex = 276
        Me.Label13.Text = "Y:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.749999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Orange
        Me.Label14.Location = New System.Drawing.Point(7, 101)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(18, 16)
        Me.Label14.TabIndex = 273
        Me.Label14.Text = "a:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Orange
        Me.Label15.Location = New System.Drawing.Point(8, 125)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(17, 14)
        Me.Label15.TabIndex = 274
        Me.Label15.Text = "R:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Orange
        Me.Label16.Location = New System.Drawing.Point(9, 59)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(17, 14)
        Me.Label16.TabIndex = 275
        Me.Label16.Text = "X:"
        '
        'Chk_Mask_Secteur_custom
        '
        Me.Chk_Mask_Secteur_custom.AutoSize = True
        Me.Chk_Mask_Secteur_custom.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_Mask_Secteur_custom.ForeColor = System.Drawing.Color.Orange
        Me.Chk_Mask_Secteur_custom.Location = New System.Drawing.Point(13, 637)
        Me.Chk_Mask_Secteur_custom.Name = "Chk_Mask_Secteur_custom"
        Me.Chk_Mask_Secteur_custom.Size = New System.Drawing.Size(101, 18)
        Me.Chk_Mask_Secteur_custom.TabIndex = 127
        Me.Chk_Mask_Secteur_custom.Text = "Custom Sector"
        Me.Chk_Mask_Secteur_custom.UseVisualStyleBackColor = True
        '
        'Chk_Mask_Secteur
        '
        Me.Chk_Mask_Secteur.AutoSize = True
        Me.Chk_Mask_Secteur.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_Mask_Secteur.ForeColor = System.Drawing.Color.Yellow
        Me.Chk_Mask_Secteur.Location = New System.Drawing.Point(13, 159)
        Me.Chk_Mask_Secteur.Name = "Chk_Mask_Secteur"
        Me.Chk_Mask_Secteur.Size = New System.Drawing.Size(59, 18)
        Me.Chk_Mask_Secteur.TabIndex = 127
        Me.Chk_Mask_Secteur.Text = "Sector"
        Me.Chk_Mask_Secteur.UseVisualStyleBackColor = True
        '
        'ChK_Mask_Circulaire
        '
        Me.ChK_Mask_Circulaire.AutoSize = True
        Me.ChK_Mask_Circulaire.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChK_Mask_Circulaire.ForeColor = System.Drawing.Color.OrangeRed
        Me.ChK_Mask_Circulaire.Location = New System.Drawing.Point(13, 116)
        Me.ChK_Mask_Circulaire.Name = "ChK_Mask_Circulaire"
        Me.ChK_Mask_Circulaire.Size = New System.Drawing.Size(66, 18)
        Me.ChK_Mask_Circulaire.TabIndex = 126
        Me.ChK_Mask_Circulaire.Text = "Circular"
        Me.ChK_Mask_Circulaire.UseVisualStyleBackColor = True
        '
        'Chk_Mask_Annulaire
        '
        Me.Chk_Mask_Annulaire.AutoSize = True
        Me.Chk_Mask_Annulaire.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_Mask_Annulaire.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Chk_Mask_Annulaire.Location = New System.Drawing.Point(13, 268)
        Me.Chk_Mask_Annulaire.Name = "Chk_Mask_Annulaire"
        Me.Chk_Mask_Annulaire.Size = New System.Drawing.Size(68, 18)
        Me.Chk_Mask_Annulaire.TabIndex = 125
        Me.Chk_Mask_Annulaire.Text = "Annular"
        Me.Chk_Mask_Annulaire.UseVisualStyleBackColor = True
        '
        'ChK_Mask_Rectangulaire
        '
        Me.ChK_Mask_Rectangulaire.AutoSize = True
        Me.ChK_Mask_Rectangulaire.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChK_Mask_Rectangulaire.ForeColor = System.Drawing.Color.GreenYellow
        Me.ChK_Mask_Rectangulaire.Location = New System.Drawing.Point(13, 51)
        Me.ChK_Mask_Rectangulaire.Name = "ChK_Mask_Rectangulaire"
        Me.ChK_Mask_Rectangulaire.Size = New System.Drawing.Size(88, 18)
        Me.ChK_Mask_Rectangulaire.TabIndex = 124
        Me.ChK_Mask_Rectangulaire.Text = "Rectangular"
        Me.ChK_Mask_Rectangulaire.UseVisualStyleBackColor = True
        '
        'NUD_custom_sector
        '
        Me.NUD_custom_sector.BackColor = System.Drawing.Color.Orange
        Me.NUD_custom_sector.Enabled = False
        Me.NUD_custom_sector.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_custom_sector.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_custom_sector.Location = New System.Drawing.Point(116, 9)
        Me.NUD_custom_sector.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.NUD_custom_sector.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_custom_sector.Name = "NUD_custom_sector"
        Me.NUD_custom_sector.Size = New System.Drawing.Size(54, 20)
        Me.NUD_custom_sector.TabIndex = 43
        Me.NUD_custom_sector.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_custom_sector.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'NUD_Secteur
        '
        Me.NUD_Secteur.BackColor = System.Drawing.Color.Yellow
        Me.NUD_Secteur.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Secteur.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Secteur.Location = New System.Drawing.Point(51, 7)
        Me.NUD_Secteur.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.NUD_Secteur.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Secteur.Name = "NUD_Secteur"
        Me.NUD_Secteur.Size = New System.Drawing.Size(54, 20)
        Me.NUD_Secteur.TabIndex = 43
        Me.NUD_Secteur.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Secteur.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'NUD_Rext_Sect
        '
        Me.NUD_Rext_Sect.BackColor = System.Drawing.Color.Yellow
        Me.NUD_Rext_Sect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Rext_Sect.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Rext_Sect.Location = New System.Drawing.Point(51, 39)
        Me.NUD_Rext_Sect.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Rext_Sect.Name = "NUD_Rext_Sect"
        Me.NUD_Rext_Sect.Size = New System.Drawing.Size(54, 20)
        Me.NUD_Rext_Sect.TabIndex = 45
        Me.NUD_Rext_Sect.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Rext_Sect.Value = New Decimal(New Integer() {250, 0, 0, 0})
        '
        'NuD_Annulaire_R_HAADF_Ext
        '
        Me.NuD_Annulaire_R_HAADF_Ext.BackColor = System.Drawing.Color.DodgerBlue
        Me.NuD_Annulaire_R_HAADF_Ext.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NuD_Annulaire_R_HAADF_Ext.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NuD_Annulaire_R_HAADF_Ext.Location = New System.Drawing.Point(55, 6)
        Me.NuD_Annulaire_R_HAADF_Ext.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NuD_Annulaire_R_HAADF_Ext.Name = "NuD_Annulaire_R_HAADF_Ext"
        Me.NuD_Annulaire_R_HAADF_Ext.Size = New System.Drawing.Size(60, 20)
        Me.NuD_Annulaire_R_HAADF_Ext.TabIndex = 45
        Me.NuD_Annulaire_R_HAADF_Ext.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_Rint_Sect
        '
        Me.NUD_Rint_Sect.BackColor = System.Drawing.Color.Yellow
        Me.NUD_Rint_Sect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Rint_Sect.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Rint_Sect.Location = New System.Drawing.Point(51, 65)
        Me.NUD_Rint_Sect.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Rint_Sect.Name = "NUD_Rint_Sect"
        Me.NUD_Rint_Sect.Size = New System.Drawing.Size(54, 20)
        Me.NUD_Rint_Sect.TabIndex = 42
        Me.NUD_Rint_Sect.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Rint_Sect.Value = New Decimal(New Integer() {150, 0, 0, 0})
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Yellow
        Me.Label12.Location = New System.Drawing.Point(5, 40)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(39, 14)
        Me.Label12.TabIndex = 44
        Me.Label12.Text = "R ext.:"
        '
        'NuD_Annulaire_R_HAADF_int
        '
        Me.NuD_Annulaire_R_HAADF_int.BackColor = System.Drawing.Color.DodgerBlue
        Me.NuD_Annulaire_R_HAADF_int.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NuD_Annulaire_R_HAADF_int.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NuD_Annulaire_R_HAADF_int.Location = New System.Drawing.Point(55, 34)
        Me.NuD_Annulaire_R_HAADF_int.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NuD_Annulaire_R_HAADF_int.Name = "NuD_Annulaire_R_HAADF_int"
        Me.NuD_Annulaire_R_HAADF_int.Size = New System.Drawing.Size(60, 20)
        Me.NuD_Annulaire_R_HAADF_int.TabIndex = 42
        Me.NuD_Annulaire_R_HAADF_int.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Yellow
        Me.Label6.Location = New System.Drawing.Point(7, 65)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 14)
        Me.Label6.TabIndex = 43
        Me.Label6.Text = "R int.:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(9, 9)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 14)
        Me.Label10.TabIndex = 44
        Me.Label10.Text = "R1 ext."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(12, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 14)
        Me.Label1.TabIndex = 43
        Me.Label1.Text = "R1 int."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.BlueViolet
        Me.Label3.Location = New System.Drawing.Point(118, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 14)
        Me.Label3.TabIndex = 44
        Me.Label3.Text = "R2 ext."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.BlueViolet
        Me.Label2.Location = New System.Drawing.Point(121, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 14)
        Me.Label2.TabIndex = 43
        Me.Label2.Text = "R2 int."
        '
        'NuD_Rectangle
        '
        Me.NuD_Rectangle.BackColor = System.Drawing.Color.GreenYellow
        Me.NuD_Rectangle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NuD_Rectangle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NuD_Rectangle.Location = New System.Drawing.Point(86, 3)
        Me.NuD_Rectangle.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NuD_Rectangle.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NuD_Rectangle.Name = "NuD_Rectangle"
        Me.NuD_Rectangle.Size = New System.Drawing.Size(54, 20)
        Me.NuD_Rectangle.TabIndex = 41
        Me.NuD_Rectangle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NuD_Rectangle.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(144, 31)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(17, 14)
        Me.Label5.TabIndex = 40
        Me.Label5.Text = "Y:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label11.Location = New System.Drawing.Point(19, 31)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(54, 14)
        Me.Label11.TabIndex = 39
        Me.Label11.Text = "Center X:"
        '
        'NuD_Centre_Y
        '
        Me.NuD_Centre_Y.BackColor = System.Drawing.Color.DodgerBlue
        Me.NuD_Centre_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NuD_Centre_Y.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NuD_Centre_Y.Location = New System.Drawing.Point(167, 29)
        Me.NuD_Centre_Y.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NuD_Centre_Y.Name = "NuD_Centre_Y"
        Me.NuD_Centre_Y.Size = New System.Drawing.Size(60, 20)
        Me.NuD_Centre_Y.TabIndex = 38
        Me.NuD_Centre_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NuD_Centre_X
        '
        Me.NuD_Centre_X.BackColor = System.Drawing.Color.DodgerBlue
        Me.NuD_Centre_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NuD_Centre_X.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NuD_Centre_X.Location = New System.Drawing.Point(79, 29)
        Me.NuD_Centre_X.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NuD_Centre_X.Name = "NuD_Centre_X"
        Me.NuD_Centre_X.Size = New System.Drawing.Size(60, 20)
        Me.NuD_Centre_X.TabIndex = 37
        Me.NuD_Centre_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NuD_Annulaire_R_Ext
        '
        Me.NuD_Annulaire_R_Ext.BackColor = System.Drawing.Color.BlueViolet
        Me.NuD_Annulaire_R_Ext.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NuD_Annulaire_R_Ext.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NuD_Annulaire_R_Ext.Location = New System.Drawing.Point(164, 6)
        Me.NuD_Annulaire_R_Ext.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NuD_Annulaire_R_Ext.Name = "NuD_Annulaire_R_Ext"
        Me.NuD_Annulaire_R_Ext.Size = New System.Drawing.Size(60, 20)
        Me.NuD_Annulaire_R_Ext.TabIndex = 36
        Me.NuD_Annulaire_R_Ext.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NuD_Annulaire_R_int
        '
        Me.NuD_Annulaire_R_int.BackColor = System.Drawing.Color.BlueViolet
        Me.NuD_Annulaire_R_int.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NuD_Annulaire_R_int.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NuD_Annulaire_R_int.Location = New System.Drawing.Point(164, 34)
        Me.NuD_Annulaire_R_int.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NuD_Annulaire_R_int.Name = "NuD_Annulaire_R_int"
        Me.NuD_Annulaire_R_int.Size = New System.Drawing.Size(60, 20)
        Me.NuD_Annulaire_R_int.TabIndex = 35
        Me.NuD_Annulaire_R_int.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Nud_Mask_Circulaire
        '
        Me.Nud_Mask_Circulaire.BackColor = System.Drawing.Color.OrangeRed
        Me.Nud_Mask_Circulaire.Enabled = False
        Me.Nud_Mask_Circulaire.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Nud_Mask_Circulaire.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Nud_Mask_Circulaire.Location = New System.Drawing.Point(130, 4)
        Me.Nud_Mask_Circulaire.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.Nud_Mask_Circulaire.Name = "Nud_Mask_Circulaire"
        Me.Nud_Mask_Circulaire.Size = New System.Drawing.Size(54, 20)
        Me.Nud_Mask_Circulaire.TabIndex = 34
        Me.Nud_Mask_Circulaire.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_Prof_V
        '
        Me.NUD_Prof_V.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NUD_Prof_V.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Prof_V.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Prof_V.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Prof_V.Location = New System.Drawing.Point(1052, 767)
        Me.NUD_Prof_V.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_Prof_V.Name = "NUD_Prof_V"
        Me.NUD_Prof_V.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Prof_V.TabIndex = 403
        Me.NUD_Prof_V.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_Prof_H
        '
        Me.NUD_Prof_H.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NUD_Prof_H.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Prof_H.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Prof_H.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Prof_H.Location = New System.Drawing.Point(964, 767)
        Me.NUD_Prof_H.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_Prof_H.Name = "NUD_Prof_H"
        Me.NUD_Prof_H.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Prof_H.TabIndex = 402
        Me.NUD_Prof_H.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label17.Location = New System.Drawing.Point(1031, 770)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(17, 14)
        Me.Label17.TabIndex = 404
        Me.Label17.Text = "V:"
        '
        'Panel_subset
        '
        Me.Panel_subset.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_subset.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_subset.Controls.Add(Me.NUD_Y)
        Me.Panel_subset.Controls.Add(Me.btn_noisered)
        Me.Panel_subset.Controls.Add(Me.Label_subset)
        Me.Panel_subset.Controls.Add(Me.NUD_X)
        Me.Panel_subset.Controls.Add(Me.Label7)
        Me.Panel_subset.Controls.Add(Me.Label31)
        Me.Panel_subset.Controls.Add(Me.Label8)
        Me.Panel_subset.Controls.Add(Me.NUD_Y0)
        Me.Panel_subset.Controls.Add(Me.Lbl_X0)
        Me.Panel_subset.Controls.Add(Me.NUD_X0)
        Me.Panel_subset.Controls.Add(Me.Label9)
        Me.Panel_subset.Controls.Add(Me.CB_ROI)
        Me.Panel_subset.Location = New System.Drawing.Point(828, 92)
        Me.Panel_subset.Name = "Panel_subset"
        Me.Panel_subset.Size = New System.Drawing.Size(320, 92)
        Me.Panel_subset.TabIndex = 411
        '
        'Label_subset
        '
        Me.Label_subset.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_subset.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_subset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_subset.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_subset.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_subset.Location = New System.Drawing.Point(0, 0)
        Me.Label_subset.Name = "Label_subset"
        Me.Label_subset.Size = New System.Drawing.Size(320, 19)
        Me.Label_subset.TabIndex = 42
        Me.Label_subset.Text = "Subset"
        Me.Label_subset.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_areas
        '
        Me.Panel_areas.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_areas.Controls.Add(Me.Chk_Mask_FSD)
        Me.Panel_areas.Controls.Add(Me.Chk_Mask_Secteur)
        Me.Panel_areas.Controls.Add(Me.CB_mask_ray)
        Me.Panel_areas.Controls.Add(Me.Chk_Mask_CDF)
        Me.Panel_areas.Controls.Add(Me.Chk_Mask_Annulaire)
        Me.Panel_areas.Controls.Add(Me.Chk_Mask_Secteur_custom)
        Me.Panel_areas.Controls.Add(Me.ChK_Mask_Rectangulaire)
        Me.Panel_areas.Controls.Add(Me.ChK_Mask_Circulaire)
        Me.Panel_areas.Controls.Add(Me.Panel_Line)
        Me.Panel_areas.Controls.Add(Me.Panel15)
        Me.Panel_areas.Controls.Add(Me.Panel14)
        Me.Panel_areas.Controls.Add(Me.Panel13)
        Me.Panel_areas.Controls.Add(Me.Panel12)
        Me.Panel_areas.Controls.Add(Me.Panel11)
        Me.Panel_areas.Controls.Add(Me.Panel10)
        Me.Panel_areas.Controls.Add(Me.Panel3)
        Me.Panel_areas.Controls.Add(Me.btn_compute)
        Me.Panel_areas.Controls.Add(Me.Label_areas)
        Me.Panel_areas.Controls.Add(Me.NuD_Centre_X)
        Me.Panel_areas.Controls.Add(Me.NuD_Centre_Y)
        Me.Panel_areas.Controls.Add(Me.Label11)
        Me.Panel_areas.Controls.Add(Me.Label5)
        Me.Panel_areas.Location = New System.Drawing.Point(3, 3)
        Me.Panel_areas.Name = "Panel_areas"
        Me.Panel_areas.Size = New System.Drawing.Size(278, 820)
        Me.Panel_areas.TabIndex = 410
        '
        'Panel15
        '
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Controls.Add(Me.Label28)
        Me.Panel15.Controls.Add(Me.DataGridView2)
        Me.Panel15.Controls.Add(Me.NUD_custom_sector)
        Me.Panel15.Controls.Add(Me.Label16)
        Me.Panel15.Controls.Add(Me.Label15)
        Me.Panel15.Controls.Add(Me.Label14)
        Me.Panel15.Controls.Add(Me.Label13)
        Me.Panel15.Location = New System.Drawing.Point(5, 645)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(240, 170)
        Me.Panel15.TabIndex = 294
        '
        'Panel14
        '
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.Label27)
        Me.Panel14.Controls.Add(Me.NUD_CDF_R)
        Me.Panel14.Controls.Add(Me.NUD_CDF_Step)
        Me.Panel14.Controls.Add(Me.Label19)
        Me.Panel14.Controls.Add(Me.NUD_CDF_App)
        Me.Panel14.Controls.Add(Me.Label20)
        Me.Panel14.Location = New System.Drawing.Point(5, 443)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(240, 72)
        Me.Panel14.TabIndex = 293
        '
        'NUD_CDF_R
        '
        Me.NUD_CDF_R.BackColor = System.Drawing.Color.HotPink
        Me.NUD_CDF_R.Enabled = False
        Me.NUD_CDF_R.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_CDF_R.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_CDF_R.Location = New System.Drawing.Point(125, 9)
        Me.NUD_CDF_R.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_CDF_R.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_CDF_R.Name = "NUD_CDF_R"
        Me.NUD_CDF_R.Size = New System.Drawing.Size(54, 20)
        Me.NUD_CDF_R.TabIndex = 281
        Me.NUD_CDF_R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_CDF_R.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Chk_Mask_CDF
        '
        Me.Chk_Mask_CDF.AutoSize = True
        Me.Chk_Mask_CDF.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_Mask_CDF.ForeColor = System.Drawing.Color.HotPink
        Me.Chk_Mask_CDF.Location = New System.Drawing.Point(13, 435)
        Me.Chk_Mask_CDF.Name = "Chk_Mask_CDF"
        Me.Chk_Mask_CDF.Size = New System.Drawing.Size(89, 18)
        Me.Chk_Mask_CDF.TabIndex = 282
        Me.Chk_Mask_CDF.Text = "Conical D.F. "
        Me.Chk_Mask_CDF.UseVisualStyleBackColor = True
        '
        'NUD_CDF_Step
        '
        Me.NUD_CDF_Step.BackColor = System.Drawing.Color.HotPink
        Me.NUD_CDF_Step.Enabled = False
        Me.NUD_CDF_Step.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_CDF_Step.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_CDF_Step.Location = New System.Drawing.Point(181, 38)
        Me.NUD_CDF_Step.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_CDF_Step.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_CDF_Step.Name = "NUD_CDF_Step"
        Me.NUD_CDF_Step.Size = New System.Drawing.Size(54, 20)
        Me.NUD_CDF_Step.TabIndex = 283
        Me.NUD_CDF_Step.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_CDF_Step.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.HotPink
        Me.Label19.Location = New System.Drawing.Point(4, 41)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(61, 14)
        Me.Label19.TabIndex = 284
        Me.Label19.Text = "Apperture:"
        '
        'NUD_CDF_App
        '
        Me.NUD_CDF_App.BackColor = System.Drawing.Color.HotPink
        Me.NUD_CDF_App.Enabled = False
        Me.NUD_CDF_App.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_CDF_App.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_CDF_App.Location = New System.Drawing.Point(67, 38)
        Me.NUD_CDF_App.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_CDF_App.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_CDF_App.Name = "NUD_CDF_App"
        Me.NUD_CDF_App.Size = New System.Drawing.Size(61, 20)
        Me.NUD_CDF_App.TabIndex = 285
        Me.NUD_CDF_App.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_CDF_App.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.HotPink
        Me.Label20.Location = New System.Drawing.Point(131, 41)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(47, 14)
        Me.Label20.TabIndex = 286
        Me.Label20.Text = "Step (°):"
        '
        'Panel13
        '
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Controls.Add(Me.Panel_fsd)
        Me.Panel13.Location = New System.Drawing.Point(5, 377)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(240, 55)
        Me.Panel13.TabIndex = 292
        '
        'Panel_fsd
        '
        Me.Panel_fsd.BackColor = System.Drawing.Color.Transparent
        Me.Panel_fsd.Controls.Add(Me.NUD_FSD_Hauteur)
        Me.Panel_fsd.Controls.Add(Me.CB_horizontal_FSD)
        Me.Panel_fsd.Controls.Add(Me.NUD_FSD_Position)
        Me.Panel_fsd.Controls.Add(Me.Label26)
        Me.Panel_fsd.Controls.Add(Me.Label18)
        Me.Panel_fsd.Enabled = False
        Me.Panel_fsd.Location = New System.Drawing.Point(68, 2)
        Me.Panel_fsd.Name = "Panel_fsd"
        Me.Panel_fsd.Size = New System.Drawing.Size(170, 51)
        Me.Panel_fsd.TabIndex = 281
        '
        'NUD_FSD_Hauteur
        '
        Me.NUD_FSD_Hauteur.BackColor = System.Drawing.Color.Cyan
        Me.NUD_FSD_Hauteur.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_FSD_Hauteur.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_FSD_Hauteur.Location = New System.Drawing.Point(29, 5)
        Me.NUD_FSD_Hauteur.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_FSD_Hauteur.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_FSD_Hauteur.Name = "NUD_FSD_Hauteur"
        Me.NUD_FSD_Hauteur.Size = New System.Drawing.Size(54, 20)
        Me.NUD_FSD_Hauteur.TabIndex = 41
        Me.NUD_FSD_Hauteur.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_FSD_Hauteur.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CB_horizontal_FSD
        '
        Me.CB_horizontal_FSD.AutoSize = True
        Me.CB_horizontal_FSD.BackColor = System.Drawing.Color.Transparent
        Me.CB_horizontal_FSD.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_horizontal_FSD.ForeColor = System.Drawing.Color.Cyan
        Me.CB_horizontal_FSD.Location = New System.Drawing.Point(10, 29)
        Me.CB_horizontal_FSD.Name = "CB_horizontal_FSD"
        Me.CB_horizontal_FSD.Size = New System.Drawing.Size(80, 18)
        Me.CB_horizontal_FSD.TabIndex = 124
        Me.CB_horizontal_FSD.Text = "Horizontal"
        Me.CB_horizontal_FSD.UseVisualStyleBackColor = False
        '
        'NUD_FSD_Position
        '
        Me.NUD_FSD_Position.BackColor = System.Drawing.Color.Cyan
        Me.NUD_FSD_Position.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_FSD_Position.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_FSD_Position.Location = New System.Drawing.Point(111, 5)
        Me.NUD_FSD_Position.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_FSD_Position.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_FSD_Position.Name = "NUD_FSD_Position"
        Me.NUD_FSD_Position.Size = New System.Drawing.Size(54, 20)
        Me.NUD_FSD_Position.TabIndex = 279
        Me.NUD_FSD_Position.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_FSD_Position.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Cyan
        Me.Label18.Location = New System.Drawing.Point(90, 8)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(17, 14)
        Me.Label18.TabIndex = 280
        Me.Label18.Text = "Y:"
        '
        'Chk_Mask_FSD
        '
        Me.Chk_Mask_FSD.AutoSize = True
        Me.Chk_Mask_FSD.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_Mask_FSD.ForeColor = System.Drawing.Color.Cyan
        Me.Chk_Mask_FSD.Location = New System.Drawing.Point(13, 369)
        Me.Chk_Mask_FSD.Name = "Chk_Mask_FSD"
        Me.Chk_Mask_FSD.Size = New System.Drawing.Size(63, 18)
        Me.Chk_Mask_FSD.TabIndex = 124
        Me.Chk_Mask_FSD.Text = "F. S. D. "
        Me.Chk_Mask_FSD.UseVisualStyleBackColor = True
        '
        'Panel12
        '
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.Panel_annular)
        Me.Panel12.Controls.Add(Me.Chk_Mask_Jet)
        Me.Panel12.Location = New System.Drawing.Point(5, 277)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(240, 86)
        Me.Panel12.TabIndex = 291
        '
        'Panel_annular
        '
        Me.Panel_annular.BackColor = System.Drawing.Color.Transparent
        Me.Panel_annular.Controls.Add(Me.NuD_Annulaire_R_Ext)
        Me.Panel_annular.Controls.Add(Me.NuD_Annulaire_R_HAADF_int)
        Me.Panel_annular.Controls.Add(Me.NuD_Annulaire_R_HAADF_Ext)
        Me.Panel_annular.Controls.Add(Me.Label10)
        Me.Panel_annular.Controls.Add(Me.Label1)
        Me.Panel_annular.Controls.Add(Me.Label3)
        Me.Panel_annular.Controls.Add(Me.Label2)
        Me.Panel_annular.Controls.Add(Me.NuD_Annulaire_R_int)
        Me.Panel_annular.Enabled = False
        Me.Panel_annular.Location = New System.Drawing.Point(6, 21)
        Me.Panel_annular.Name = "Panel_annular"
        Me.Panel_annular.Size = New System.Drawing.Size(228, 63)
        Me.Panel_annular.TabIndex = 126
        '
        'Chk_Mask_Jet
        '
        Me.Chk_Mask_Jet.AutoSize = True
        Me.Chk_Mask_Jet.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_Mask_Jet.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Chk_Mask_Jet.Location = New System.Drawing.Point(166, 3)
        Me.Chk_Mask_Jet.Name = "Chk_Mask_Jet"
        Me.Chk_Mask_Jet.Size = New System.Drawing.Size(67, 18)
        Me.Chk_Mask_Jet.TabIndex = 125
        Me.Chk_Mask_Jet.Text = "Colored"
        Me.Chk_Mask_Jet.UseVisualStyleBackColor = True
        Me.Chk_Mask_Jet.Visible = False
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.Transparent
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.Label24)
        Me.Panel11.Controls.Add(Me.Nud_Mask_Circulaire)
        Me.Panel11.Location = New System.Drawing.Point(5, 125)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(240, 29)
        Me.Panel11.TabIndex = 290
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.Panel_rect)
        Me.Panel10.Location = New System.Drawing.Point(5, 59)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(240, 53)
        Me.Panel10.TabIndex = 289
        '
        'Panel_rect
        '
        Me.Panel_rect.BackColor = System.Drawing.Color.Transparent
        Me.Panel_rect.Controls.Add(Me.Label21)
        Me.Panel_rect.Controls.Add(Me.CB_rect_vertical_only)
        Me.Panel_rect.Controls.Add(Me.CB_rect_horizontal_only)
        Me.Panel_rect.Controls.Add(Me.NuD_Rectangle)
        Me.Panel_rect.Enabled = False
        Me.Panel_rect.Location = New System.Drawing.Point(65, 1)
        Me.Panel_rect.Name = "Panel_rect"
        Me.Panel_rect.Size = New System.Drawing.Size(160, 51)
        Me.Panel_rect.TabIndex = 127
        '
        'CB_rect_vertical_only
        '
        Me.CB_rect_vertical_only.AutoSize = True
        Me.CB_rect_vertical_only.BackColor = System.Drawing.Color.Transparent
        Me.CB_rect_vertical_only.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_rect_vertical_only.ForeColor = System.Drawing.Color.GreenYellow
        Me.CB_rect_vertical_only.Location = New System.Drawing.Point(95, 28)
        Me.CB_rect_vertical_only.Name = "CB_rect_vertical_only"
        Me.CB_rect_vertical_only.Size = New System.Drawing.Size(64, 18)
        Me.CB_rect_vertical_only.TabIndex = 126
        Me.CB_rect_vertical_only.Text = "Vertical"
        Me.CB_rect_vertical_only.UseVisualStyleBackColor = False
        '
        'CB_rect_horizontal_only
        '
        Me.CB_rect_horizontal_only.AutoSize = True
        Me.CB_rect_horizontal_only.BackColor = System.Drawing.Color.Transparent
        Me.CB_rect_horizontal_only.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_rect_horizontal_only.ForeColor = System.Drawing.Color.GreenYellow
        Me.CB_rect_horizontal_only.Location = New System.Drawing.Point(9, 28)
        Me.CB_rect_horizontal_only.Name = "CB_rect_horizontal_only"
        Me.CB_rect_horizontal_only.Size = New System.Drawing.Size(80, 18)
        Me.CB_rect_horizontal_only.TabIndex = 125
        Me.CB_rect_horizontal_only.Text = "Horizontal"
        Me.CB_rect_horizontal_only.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Panel_sector)
        Me.Panel3.Controls.Add(Me.ListView1)
        Me.Panel3.Location = New System.Drawing.Point(5, 167)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(240, 95)
        Me.Panel3.TabIndex = 287
        '
        'Panel_sector
        '
        Me.Panel_sector.BackColor = System.Drawing.Color.Transparent
        Me.Panel_sector.Controls.Add(Me.Label25)
        Me.Panel_sector.Controls.Add(Me.NUD_Rext_Sect)
        Me.Panel_sector.Controls.Add(Me.Label12)
        Me.Panel_sector.Controls.Add(Me.NUD_Rint_Sect)
        Me.Panel_sector.Controls.Add(Me.Label6)
        Me.Panel_sector.Controls.Add(Me.NUD_Secteur)
        Me.Panel_sector.Enabled = False
        Me.Panel_sector.Location = New System.Drawing.Point(27, 2)
        Me.Panel_sector.Name = "Panel_sector"
        Me.Panel_sector.Size = New System.Drawing.Size(106, 92)
        Me.Panel_sector.TabIndex = 134
        '
        'btn_compute
        '
        Me.btn_compute.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_compute.BackgroundImage = My.Resources.Resources.play3_ghost
        Me.btn_compute.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_compute.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_compute.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_compute.FlatAppearance.BorderSize = 0
        Me.btn_compute.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_compute.Location = New System.Drawing.Point(254, 19)
        Me.btn_compute.Name = "btn_compute"
        Me.btn_compute.Size = New System.Drawing.Size(24, 801)
        Me.btn_compute.TabIndex = 122
        Me.btn_compute.UseVisualStyleBackColor = False
        '
        'Label_areas
        '
        Me.Label_areas.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_areas.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_areas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_areas.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_areas.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_areas.Location = New System.Drawing.Point(0, 0)
        Me.Label_areas.Name = "Label_areas"
        Me.Label_areas.Size = New System.Drawing.Size(278, 19)
        Me.Label_areas.TabIndex = 42
        Me.Label_areas.Text = "Select Areas"
        Me.Label_areas.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_progressbar
        '
        Me.Panel_progressbar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel_progressbar.Controls.Add(Me.lbl_info)
        Me.Panel_progressbar.Controls.Add(Me.lbl_pgbar)
        Me.Panel_progressbar.Controls.Add(Me.PanBgPGB)
        Me.Panel_progressbar.Location = New System.Drawing.Point(289, 791)
        Me.Panel_progressbar.Name = "Panel_progressbar"
        Me.Panel_progressbar.Size = New System.Drawing.Size(859, 38)
        Me.Panel_progressbar.TabIndex = 412
        Me.Panel_progressbar.Visible = False
        '
        'lbl_info
        '
        Me.lbl_info.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_info.AutoSize = True
        Me.lbl_info.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_info.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_info.Location = New System.Drawing.Point(5, 3)
        Me.lbl_info.Name = "lbl_info"
        Me.lbl_info.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_info.Size = New System.Drawing.Size(192, 19)
        Me.lbl_info.TabIndex = 5
        Me.lbl_info.Text = "Loading Files, please wait..."
        Me.lbl_info.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_pgbar
        '
        Me.lbl_pgbar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_pgbar.AutoSize = True
        Me.lbl_pgbar.BackColor = System.Drawing.Color.Transparent
        Me.lbl_pgbar.Font = New System.Drawing.Font("Candara", 12.0!)
        Me.lbl_pgbar.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_pgbar.Location = New System.Drawing.Point(816, 3)
        Me.lbl_pgbar.Name = "lbl_pgbar"
        Me.lbl_pgbar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_pgbar.Size = New System.Drawing.Size(41, 19)
        Me.lbl_pgbar.TabIndex = 5
        Me.lbl_pgbar.Text = "100%"
        Me.lbl_pgbar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanBgPGB
        '
        Me.PanBgPGB.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PanBgPGB.Controls.Add(Me.PanFgPGB)
        Me.PanBgPGB.Controls.Add(Me.PnPG2)
        Me.PanBgPGB.Location = New System.Drawing.Point(9, 26)
        Me.PanBgPGB.Name = "PanBgPGB"
        Me.PanBgPGB.Size = New System.Drawing.Size(848, 10)
        Me.PanBgPGB.TabIndex = 4
        '
        'PanFgPGB
        '
        Me.PanFgPGB.BackColor = System.Drawing.Color.DodgerBlue
        Me.PanFgPGB.Location = New System.Drawing.Point(0, 2)
        Me.PanFgPGB.Name = "PanFgPGB"
        Me.PanFgPGB.Size = New System.Drawing.Size(245, 4)
        Me.PanFgPGB.TabIndex = 5
        '
        'PnPG2
        '
        Me.PnPG2.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.PnPG2.Location = New System.Drawing.Point(171, 0)
        Me.PnPG2.Name = "PnPG2"
        Me.PnPG2.Size = New System.Drawing.Size(245, 8)
        Me.PnPG2.TabIndex = 6
        Me.PnPG2.Visible = False
        '
        'Chart1
        '
        Me.Chart1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart1.BackColor = System.Drawing.Color.Transparent
        ChartArea1.AlignmentOrientation = System.Windows.Forms.DataVisualization.Charting.AreaAlignmentOrientations.Horizontal
        ChartArea1.AxisX.IsLabelAutoFit = False
        ChartArea1.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea1.AxisX.LabelAutoFitMinFontSize = 8
        ChartArea1.AxisX.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.MajorGrid.Enabled = False
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX2.IsLabelAutoFit = False
        ChartArea1.AxisX2.LabelAutoFitMaxFontSize = 8
        ChartArea1.AxisX2.LabelAutoFitMinFontSize = 8
        ChartArea1.AxisX2.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX2.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX2.MajorGrid.Enabled = False
        ChartArea1.AxisX2.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX2.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX2.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX2.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX2.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.IsLabelAutoFit = False
        ChartArea1.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea1.AxisY.LabelAutoFitMinFontSize = 8
        ChartArea1.AxisY.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea1.AxisY.MajorGrid.LineWidth = 0
        ChartArea1.AxisY.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.MajorTickMark.Size = 0!
        ChartArea1.AxisY.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.MinorGrid.LineWidth = 0
        ChartArea1.AxisY.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.MinorTickMark.Size = 0!
        ChartArea1.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.IsLabelAutoFit = False
        ChartArea1.AxisY2.LabelAutoFitMaxFontSize = 8
        ChartArea1.AxisY2.LabelAutoFitMinFontSize = 8
        ChartArea1.AxisY2.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.MajorGrid.Enabled = False
        ChartArea1.AxisY2.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.BackColor = System.Drawing.Color.Transparent
        ChartArea1.BackSecondaryColor = System.Drawing.Color.Black
        ChartArea1.BorderColor = System.Drawing.Color.Transparent
        ChartArea1.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea1.BorderWidth = 0
        ChartArea1.Name = "ChartArea1"
        ChartArea1.Position.Auto = False
        ChartArea1.Position.Height = 94.0!
        ChartArea1.Position.Width = 94.0!
        ChartArea1.Position.X = 3.0!
        ChartArea1.Position.Y = 5.0!
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Me.Chart1.Location = New System.Drawing.Point(828, 311)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.Size = New System.Drawing.Size(321, 450)
        Me.Chart1.TabIndex = 416
        Me.Chart1.Text = "Chart1"
        Title1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title1.Name = "Title1"
        Me.Chart1.Titles.Add(Title1)
        '
        'LbL_Info_Cliche
        '
        Me.LbL_Info_Cliche.AutoSize = True
        Me.LbL_Info_Cliche.BackColor = System.Drawing.Color.Transparent
        Me.LbL_Info_Cliche.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold)
        Me.LbL_Info_Cliche.ForeColor = System.Drawing.Color.GreenYellow
        Me.LbL_Info_Cliche.Location = New System.Drawing.Point(294, 6)
        Me.LbL_Info_Cliche.Name = "LbL_Info_Cliche"
        Me.LbL_Info_Cliche.Size = New System.Drawing.Size(119, 19)
        Me.LbL_Info_Cliche.TabIndex = 414
        Me.LbL_Info_Cliche.Text = "LbL_Info_Cliche"
        '
        'Panel_operations
        '
        Me.Panel_operations.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_operations.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_operations.Controls.Add(Me.Panel_use_kernel)
        Me.Panel_operations.Controls.Add(Me.Panel_Use_Reference)
        Me.Panel_operations.Controls.Add(Me.Label_operations)
        Me.Panel_operations.Controls.Add(Me.CB_kernel)
        Me.Panel_operations.Controls.Add(Me.CB_Use_Reference)
        Me.Panel_operations.Location = New System.Drawing.Point(828, 191)
        Me.Panel_operations.Name = "Panel_operations"
        Me.Panel_operations.Size = New System.Drawing.Size(320, 107)
        Me.Panel_operations.TabIndex = 418
        '
        'Panel_use_kernel
        '
        Me.Panel_use_kernel.Controls.Add(Me.lbl_kernel_size)
        Me.Panel_use_kernel.Controls.Add(Me.NUD_kernel_size)
        Me.Panel_use_kernel.Location = New System.Drawing.Point(186, 43)
        Me.Panel_use_kernel.Name = "Panel_use_kernel"
        Me.Panel_use_kernel.Size = New System.Drawing.Size(124, 54)
        Me.Panel_use_kernel.TabIndex = 46
        '
        'lbl_kernel_size
        '
        Me.lbl_kernel_size.AutoSize = True
        Me.lbl_kernel_size.BackColor = System.Drawing.Color.Transparent
        Me.lbl_kernel_size.Enabled = False
        Me.lbl_kernel_size.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_kernel_size.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_kernel_size.Location = New System.Drawing.Point(4, 18)
        Me.lbl_kernel_size.Name = "lbl_kernel_size"
        Me.lbl_kernel_size.Size = New System.Drawing.Size(62, 14)
        Me.lbl_kernel_size.TabIndex = 1
        Me.lbl_kernel_size.Text = "Kernel size"
        '
        'NUD_kernel_size
        '
        Me.NUD_kernel_size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_kernel_size.Enabled = False
        Me.NUD_kernel_size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_kernel_size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_kernel_size.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_kernel_size.Location = New System.Drawing.Point(68, 16)
        Me.NUD_kernel_size.Maximum = New Decimal(New Integer() {27, 0, 0, 0})
        Me.NUD_kernel_size.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_kernel_size.Name = "NUD_kernel_size"
        Me.NUD_kernel_size.Size = New System.Drawing.Size(49, 20)
        Me.NUD_kernel_size.TabIndex = 5
        Me.NUD_kernel_size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_kernel_size.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Panel_Use_Reference
        '
        Me.Panel_Use_Reference.Controls.Add(Me.RB_Add)
        Me.Panel_Use_Reference.Controls.Add(Me.RB_Min)
        Me.Panel_Use_Reference.Controls.Add(Me.RB_difference)
        Me.Panel_Use_Reference.Controls.Add(Me.RB_Max)
        Me.Panel_Use_Reference.Enabled = False
        Me.Panel_Use_Reference.Location = New System.Drawing.Point(4, 44)
        Me.Panel_Use_Reference.Name = "Panel_Use_Reference"
        Me.Panel_Use_Reference.Size = New System.Drawing.Size(171, 54)
        Me.Panel_Use_Reference.TabIndex = 45
        '
        'RB_Add
        '
        Me.RB_Add.AutoSize = True
        Me.RB_Add.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Add.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Add.Location = New System.Drawing.Point(12, 30)
        Me.RB_Add.Name = "RB_Add"
        Me.RB_Add.Size = New System.Drawing.Size(82, 17)
        Me.RB_Add.TabIndex = 44
        Me.RB_Add.Text = "Cumulative"
        Me.RB_Add.UseVisualStyleBackColor = True
        '
        'RB_Min
        '
        Me.RB_Min.AutoSize = True
        Me.RB_Min.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Min.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Min.Location = New System.Drawing.Point(96, 30)
        Me.RB_Min.Name = "RB_Min"
        Me.RB_Min.Size = New System.Drawing.Size(73, 17)
        Me.RB_Min.TabIndex = 44
        Me.RB_Min.Text = "Minimum"
        Me.RB_Min.UseVisualStyleBackColor = True
        '
        'RB_difference
        '
        Me.RB_difference.AutoSize = True
        Me.RB_difference.Checked = True
        Me.RB_difference.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_difference.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_difference.Location = New System.Drawing.Point(12, 7)
        Me.RB_difference.Name = "RB_difference"
        Me.RB_difference.Size = New System.Drawing.Size(78, 17)
        Me.RB_difference.TabIndex = 44
        Me.RB_difference.TabStop = True
        Me.RB_difference.Text = "Difference"
        Me.RB_difference.UseVisualStyleBackColor = True
        '
        'RB_Max
        '
        Me.RB_Max.AutoSize = True
        Me.RB_Max.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Max.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Max.Location = New System.Drawing.Point(96, 7)
        Me.RB_Max.Name = "RB_Max"
        Me.RB_Max.Size = New System.Drawing.Size(74, 17)
        Me.RB_Max.TabIndex = 44
        Me.RB_Max.Text = "Maximum"
        Me.RB_Max.UseVisualStyleBackColor = True
        '
        'Label_operations
        '
        Me.Label_operations.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_operations.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_operations.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_operations.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_operations.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_operations.Location = New System.Drawing.Point(0, 0)
        Me.Label_operations.Name = "Label_operations"
        Me.Label_operations.Size = New System.Drawing.Size(320, 19)
        Me.Label_operations.TabIndex = 42
        Me.Label_operations.Text = "Operations"
        Me.Label_operations.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CB_kernel
        '
        Me.CB_kernel.AutoSize = True
        Me.CB_kernel.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_kernel.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_kernel.Location = New System.Drawing.Point(196, 26)
        Me.CB_kernel.Name = "CB_kernel"
        Me.CB_kernel.Size = New System.Drawing.Size(87, 19)
        Me.CB_kernel.TabIndex = 31
        Me.CB_kernel.Text = "Use Kernel"
        Me.CB_kernel.UseVisualStyleBackColor = True
        '
        'CB_Use_Reference
        '
        Me.CB_Use_Reference.AutoSize = True
        Me.CB_Use_Reference.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Use_Reference.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Use_Reference.Location = New System.Drawing.Point(4, 26)
        Me.CB_Use_Reference.Name = "CB_Use_Reference"
        Me.CB_Use_Reference.Size = New System.Drawing.Size(108, 19)
        Me.CB_Use_Reference.TabIndex = 31
        Me.CB_Use_Reference.Text = "Use Reference"
        Me.CB_Use_Reference.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_areas)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(2, 6)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(286, 825)
        Me.FlowLayoutPanel1.TabIndex = 419
        '
        'PB_Ki_Carto
        '
        Me.PB_Ki_Carto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_Ki_Carto.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.PB_Ki_Carto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PB_Ki_Carto.Location = New System.Drawing.Point(293, 532)
        Me.PB_Ki_Carto.Name = "PB_Ki_Carto"
        Me.PB_Ki_Carto.Size = New System.Drawing.Size(529, 253)
        Me.PB_Ki_Carto.TabIndex = 415
        Me.PB_Ki_Carto.TabStop = False
        '
        'PatternImage
        '
        Me.PatternImage.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.PatternImage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PatternImage.Location = New System.Drawing.Point(293, 30)
        Me.PatternImage.Name = "PatternImage"
        Me.PatternImage.Size = New System.Drawing.Size(530, 481)
        Me.PatternImage.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PatternImage.TabIndex = 413
        Me.PatternImage.TabStop = False
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel8.Controls.Add(Me.Label106)
        Me.Panel8.Controls.Add(Me.NUD_SmoothLevel_custommap)
        Me.Panel8.Controls.Add(Me.Label44)
        Me.Panel8.Controls.Add(Me.NUD_Size_Bound_custommap)
        Me.Panel8.Controls.Add(Me.CB_GB_custommap)
        Me.Panel8.Controls.Add(Me.Label325)
        Me.Panel8.Controls.Add(Me.btn_tallaza_color_custommap)
        Me.Panel8.Controls.Add(Me.btn_custommap_colorbar)
        Me.Panel8.Controls.Add(Me.Label108)
        Me.Panel8.Controls.Add(Me.Label22)
        Me.Panel8.Controls.Add(Me.Label23)
        Me.Panel8.Controls.Add(Me.Button3)
        Me.Panel8.Location = New System.Drawing.Point(828, 33)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(321, 53)
        Me.Panel8.TabIndex = 445
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.BackColor = System.Drawing.Color.Transparent
        Me.Label106.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label106.Location = New System.Drawing.Point(311, 133)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(100, 15)
        Me.Label106.TabIndex = 454
        Me.Label106.Text = "Smoothing level:"
        '
        'NUD_SmoothLevel_custommap
        '
        Me.NUD_SmoothLevel_custommap.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_SmoothLevel_custommap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_SmoothLevel_custommap.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_SmoothLevel_custommap.Location = New System.Drawing.Point(417, 132)
        Me.NUD_SmoothLevel_custommap.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_SmoothLevel_custommap.Name = "NUD_SmoothLevel_custommap"
        Me.NUD_SmoothLevel_custommap.Size = New System.Drawing.Size(49, 20)
        Me.NUD_SmoothLevel_custommap.TabIndex = 455
        Me.NUD_SmoothLevel_custommap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_SmoothLevel_custommap.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label44.Location = New System.Drawing.Point(242, 54)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(63, 15)
        Me.Label44.TabIndex = 452
        Me.Label44.Text = "Thickness:"
        Me.Label44.Visible = False
        '
        'NUD_Size_Bound_custommap
        '
        Me.NUD_Size_Bound_custommap.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Size_Bound_custommap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Size_Bound_custommap.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Size_Bound_custommap.Location = New System.Drawing.Point(311, 52)
        Me.NUD_Size_Bound_custommap.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.NUD_Size_Bound_custommap.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Size_Bound_custommap.Name = "NUD_Size_Bound_custommap"
        Me.NUD_Size_Bound_custommap.Size = New System.Drawing.Size(77, 20)
        Me.NUD_Size_Bound_custommap.TabIndex = 453
        Me.NUD_Size_Bound_custommap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Size_Bound_custommap.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Size_Bound_custommap.Visible = False
        '
        'CB_GB_custommap
        '
        Me.CB_GB_custommap.AutoSize = True
        Me.CB_GB_custommap.BackColor = System.Drawing.Color.Transparent
        Me.CB_GB_custommap.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_GB_custommap.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_GB_custommap.Location = New System.Drawing.Point(7, 52)
        Me.CB_GB_custommap.Name = "CB_GB_custommap"
        Me.CB_GB_custommap.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_GB_custommap.Size = New System.Drawing.Size(145, 19)
        Me.CB_GB_custommap.TabIndex = 449
        Me.CB_GB_custommap.Text = "Add Grain Boundaries"
        Me.CB_GB_custommap.UseVisualStyleBackColor = False
        Me.CB_GB_custommap.Visible = False
        '
        'Label325
        '
        Me.Label325.AutoSize = True
        Me.Label325.BackColor = System.Drawing.Color.Transparent
        Me.Label325.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label325.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label325.Location = New System.Drawing.Point(151, 53)
        Me.Label325.Name = "Label325"
        Me.Label325.Size = New System.Drawing.Size(17, 15)
        Me.Label325.TabIndex = 450
        Me.Label325.Text = "in"
        Me.Label325.Visible = False
        '
        'btn_tallaza_color_custommap
        '
        Me.btn_tallaza_color_custommap.BackColor = System.Drawing.Color.Black
        Me.btn_tallaza_color_custommap.Location = New System.Drawing.Point(171, 53)
        Me.btn_tallaza_color_custommap.Name = "btn_tallaza_color_custommap"
        Me.btn_tallaza_color_custommap.Size = New System.Drawing.Size(60, 15)
        Me.btn_tallaza_color_custommap.TabIndex = 451
        Me.btn_tallaza_color_custommap.UseVisualStyleBackColor = False
        Me.btn_tallaza_color_custommap.Visible = False
        '
        'btn_custommap_colorbar
        '
        Me.btn_custommap_colorbar.Location = New System.Drawing.Point(64, 26)
        Me.btn_custommap_colorbar.Name = "btn_custommap_colorbar"
        Me.btn_custommap_colorbar.Size = New System.Drawing.Size(242, 19)
        Me.btn_custommap_colorbar.TabIndex = 445
        Me.btn_custommap_colorbar.UseVisualStyleBackColor = True
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.BackColor = System.Drawing.Color.Transparent
        Me.Label108.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label108.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label108.Location = New System.Drawing.Point(6, 28)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(54, 15)
        Me.Label108.TabIndex = 444
        Me.Label108.Text = "Colorbar"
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
        Me.Label22.Size = New System.Drawing.Size(321, 19)
        Me.Label22.TabIndex = 42
        Me.Label22.Text = "Plotting Options"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label23
        '
        Me.Label23.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label23.Location = New System.Drawing.Point(561, -499)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(50, 15)
        Me.Label23.TabIndex = 436
        Me.Label23.Text = "Refresh"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button3.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Button3.BackgroundImage = CType(resources.GetObject("Button3.BackgroundImage"), System.Drawing.Image)
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Location = New System.Drawing.Point(617, -513)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(40, 40)
        Me.Button3.TabIndex = 435
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Panel_Line
        '
        Me.Panel_Line.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Line.Controls.Add(Me.Panel_ray)
        Me.Panel_Line.Location = New System.Drawing.Point(5, 528)
        Me.Panel_Line.Name = "Panel_Line"
        Me.Panel_Line.Size = New System.Drawing.Size(240, 105)
        Me.Panel_Line.TabIndex = 415
        '
        'NUD_trim_X1_CC
        '
        Me.NUD_trim_X1_CC.BackColor = System.Drawing.Color.SpringGreen
        Me.NUD_trim_X1_CC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_trim_X1_CC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_trim_X1_CC.Location = New System.Drawing.Point(23, 7)
        Me.NUD_trim_X1_CC.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_trim_X1_CC.Name = "NUD_trim_X1_CC"
        Me.NUD_trim_X1_CC.Size = New System.Drawing.Size(82, 20)
        Me.NUD_trim_X1_CC.TabIndex = 401
        Me.NUD_trim_X1_CC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_trim_X1_CC.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_trim_Y2_CC
        '
        Me.NUD_trim_Y2_CC.BackColor = System.Drawing.Color.SpringGreen
        Me.NUD_trim_Y2_CC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_trim_Y2_CC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_trim_Y2_CC.Location = New System.Drawing.Point(140, 35)
        Me.NUD_trim_Y2_CC.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_trim_Y2_CC.Name = "NUD_trim_Y2_CC"
        Me.NUD_trim_Y2_CC.Size = New System.Drawing.Size(82, 20)
        Me.NUD_trim_Y2_CC.TabIndex = 408
        Me.NUD_trim_Y2_CC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_trim_Y2_CC.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_trim_Y1_CC
        '
        Me.NUD_trim_Y1_CC.BackColor = System.Drawing.Color.SpringGreen
        Me.NUD_trim_Y1_CC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_trim_Y1_CC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_trim_Y1_CC.Location = New System.Drawing.Point(140, 7)
        Me.NUD_trim_Y1_CC.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_trim_Y1_CC.Name = "NUD_trim_Y1_CC"
        Me.NUD_trim_Y1_CC.Size = New System.Drawing.Size(82, 20)
        Me.NUD_trim_Y1_CC.TabIndex = 406
        Me.NUD_trim_Y1_CC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_trim_Y1_CC.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label320
        '
        Me.Label320.AutoSize = True
        Me.Label320.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label320.ForeColor = System.Drawing.Color.SpringGreen
        Me.Label320.Location = New System.Drawing.Point(1, 9)
        Me.Label320.Name = "Label320"
        Me.Label320.Size = New System.Drawing.Size(19, 15)
        Me.Label320.TabIndex = 405
        Me.Label320.Text = "X1"
        '
        'Label319
        '
        Me.Label319.AutoSize = True
        Me.Label319.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label319.ForeColor = System.Drawing.Color.SpringGreen
        Me.Label319.Location = New System.Drawing.Point(0, 36)
        Me.Label319.Name = "Label319"
        Me.Label319.Size = New System.Drawing.Size(20, 15)
        Me.Label319.TabIndex = 404
        Me.Label319.Text = "X2"
        '
        'NUD_trim_X2_CC
        '
        Me.NUD_trim_X2_CC.BackColor = System.Drawing.Color.SpringGreen
        Me.NUD_trim_X2_CC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_trim_X2_CC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_trim_X2_CC.Location = New System.Drawing.Point(23, 34)
        Me.NUD_trim_X2_CC.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_trim_X2_CC.Name = "NUD_trim_X2_CC"
        Me.NUD_trim_X2_CC.Size = New System.Drawing.Size(82, 20)
        Me.NUD_trim_X2_CC.TabIndex = 407
        Me.NUD_trim_X2_CC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_trim_X2_CC.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label318
        '
        Me.Label318.AutoSize = True
        Me.Label318.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label318.ForeColor = System.Drawing.Color.SpringGreen
        Me.Label318.Location = New System.Drawing.Point(118, 9)
        Me.Label318.Name = "Label318"
        Me.Label318.Size = New System.Drawing.Size(19, 15)
        Me.Label318.TabIndex = 403
        Me.Label318.Text = "Y1"
        '
        'Label317
        '
        Me.Label317.AutoSize = True
        Me.Label317.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label317.ForeColor = System.Drawing.Color.SpringGreen
        Me.Label317.Location = New System.Drawing.Point(117, 37)
        Me.Label317.Name = "Label317"
        Me.Label317.Size = New System.Drawing.Size(20, 15)
        Me.Label317.TabIndex = 402
        Me.Label317.Text = "Y2"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.SpringGreen
        Me.Label4.Location = New System.Drawing.Point(20, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 14)
        Me.Label4.TabIndex = 409
        Me.Label4.Text = "Ray Thickness:"
        '
        'NUD_ray_thickness
        '
        Me.NUD_ray_thickness.BackColor = System.Drawing.Color.SpringGreen
        Me.NUD_ray_thickness.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_ray_thickness.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_ray_thickness.Location = New System.Drawing.Point(108, 62)
        Me.NUD_ray_thickness.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_ray_thickness.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_ray_thickness.Name = "NUD_ray_thickness"
        Me.NUD_ray_thickness.Size = New System.Drawing.Size(61, 20)
        Me.NUD_ray_thickness.TabIndex = 410
        Me.NUD_ray_thickness.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_ray_thickness.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'CB_mask_ray
        '
        Me.CB_mask_ray.AutoSize = True
        Me.CB_mask_ray.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_mask_ray.ForeColor = System.Drawing.Color.SpringGreen
        Me.CB_mask_ray.Location = New System.Drawing.Point(13, 520)
        Me.CB_mask_ray.Name = "CB_mask_ray"
        Me.CB_mask_ray.Size = New System.Drawing.Size(53, 18)
        Me.CB_mask_ray.TabIndex = 411
        Me.CB_mask_ray.Text = "Band"
        Me.CB_mask_ray.UseVisualStyleBackColor = True
        '
        'Panel_ray
        '
        Me.Panel_ray.BackColor = System.Drawing.Color.Transparent
        Me.Panel_ray.Controls.Add(Me.Label4)
        Me.Panel_ray.Controls.Add(Me.NUD_ray_thickness)
        Me.Panel_ray.Controls.Add(Me.NUD_trim_X1_CC)
        Me.Panel_ray.Controls.Add(Me.NUD_trim_Y2_CC)
        Me.Panel_ray.Controls.Add(Me.NUD_trim_Y1_CC)
        Me.Panel_ray.Controls.Add(Me.Label320)
        Me.Panel_ray.Controls.Add(Me.Label319)
        Me.Panel_ray.Controls.Add(Me.NUD_trim_X2_CC)
        Me.Panel_ray.Controls.Add(Me.Label318)
        Me.Panel_ray.Controls.Add(Me.Label317)
        Me.Panel_ray.Enabled = False
        Me.Panel_ray.Location = New System.Drawing.Point(6, 16)
        Me.Panel_ray.Name = "Panel_ray"
        Me.Panel_ray.Size = New System.Drawing.Size(229, 87)
        Me.Panel_ray.TabIndex = 412
        '
        'Map
        '
        Me.Map.AutoSize = True
        Me.Map.BackColor = System.Drawing.Color.Transparent
        Me.Map.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Map.ForeColor = System.Drawing.Color.GreenYellow
        Me.Map.Location = New System.Drawing.Point(294, 512)
        Me.Map.Name = "Map"
        Me.Map.Size = New System.Drawing.Size(40, 19)
        Me.Map.TabIndex = 446
        Me.Map.Text = "Map"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label21.Location = New System.Drawing.Point(31, 6)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(51, 14)
        Me.Label21.TabIndex = 127
        Me.Label21.Text = "Number:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.OrangeRed
        Me.Label24.Location = New System.Drawing.Point(70, 7)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(57, 14)
        Me.Label24.TabIndex = 128
        Me.Label24.Text = "Diameter:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Yellow
        Me.Label25.Location = New System.Drawing.Point(19, 13)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(25, 14)
        Me.Label25.TabIndex = 128
        Me.Label25.Text = "Nb:"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Cyan
        Me.Label26.Location = New System.Drawing.Point(8, 7)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(18, 14)
        Me.Label26.TabIndex = 280
        Me.Label26.Text = "H:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.HotPink
        Me.Label27.Location = New System.Drawing.Point(75, 15)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(40, 14)
        Me.Label27.TabIndex = 287
        Me.Label27.Text = "Diam.:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Orange
        Me.Label28.Location = New System.Drawing.Point(59, 11)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(51, 14)
        Me.Label28.TabIndex = 410
        Me.Label28.Text = "Number:"
        '
        'PatternAnal
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1154, 835)
        Me.Controls.Add(Me.Map)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.Panel_operations)
        Me.Controls.Add(Me.Panel_subset)
        Me.Controls.Add(Me.Chart1)
        Me.Controls.Add(Me.PB_Ki_Carto)
        Me.Controls.Add(Me.LbL_Info_Cliche)
        Me.Controls.Add(Me.PatternImage)
        Me.Controls.Add(Me.Panel_progressbar)
        Me.Controls.Add(Me.CB_Profile)
        Me.Controls.Add(Me.NUD_Prof_V)
        Me.Controls.Add(Me.NUD_Prof_H)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel5)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1170, 830)
        Me.Name = "PatternAnal"
        Me.Text = "- Patterns Analysis"
        CType(Me.NUD_Y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Y0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_X0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_custom_sector, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Secteur, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Rext_Sect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NuD_Annulaire_R_HAADF_Ext, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Rint_Sect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NuD_Annulaire_R_HAADF_int, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NuD_Rectangle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NuD_Centre_Y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NuD_Centre_X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NuD_Annulaire_R_Ext, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NuD_Annulaire_R_int, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nud_Mask_Circulaire, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Prof_V, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Prof_H, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_subset.ResumeLayout(False)
        Me.Panel_subset.PerformLayout()
        Me.Panel_areas.ResumeLayout(False)
        Me.Panel_areas.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        CType(Me.NUD_CDF_R, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_CDF_Step, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_CDF_App, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel13.ResumeLayout(False)
        Me.Panel_fsd.ResumeLayout(False)
        Me.Panel_fsd.PerformLayout()
        CType(Me.NUD_FSD_Hauteur, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_FSD_Position, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel_annular.ResumeLayout(False)
        Me.Panel_annular.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel_rect.ResumeLayout(False)
        Me.Panel_rect.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel_sector.ResumeLayout(False)
        Me.Panel_sector.PerformLayout()
        Me.Panel_progressbar.ResumeLayout(False)
        Me.Panel_progressbar.PerformLayout()
        Me.PanBgPGB.ResumeLayout(False)
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_operations.ResumeLayout(False)
        Me.Panel_operations.PerformLayout()
        Me.Panel_use_kernel.ResumeLayout(False)
        Me.Panel_use_kernel.PerformLayout()
        CType(Me.NUD_kernel_size, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Use_Reference.ResumeLayout(False)
        Me.Panel_Use_Reference.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        CType(Me.PB_Ki_Carto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PatternImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.NUD_SmoothLevel_custommap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Size_Bound_custommap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Line.ResumeLayout(False)
        CType(Me.NUD_trim_X1_CC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_trim_Y2_CC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_trim_Y1_CC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_trim_X2_CC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_ray_thickness, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_ray.ResumeLayout(False)
        Me.Panel_ray.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
