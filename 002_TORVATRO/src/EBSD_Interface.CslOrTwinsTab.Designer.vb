Imports System.Windows.Forms.DataVisualization.Charting
Partial Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart10()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EBSD_Interface))
        Dim ChartArea37 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series109 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series110 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series111 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title23 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea38 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series112 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series113 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series114 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Label143.AutoSize = True
        Label143.BackColor = System.Drawing.Color.Transparent
        Label143.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label143.ForeColor = System.Drawing.Color.DodgerBlue
        Label143.Location = New System.Drawing.Point(15, 146)
        Label143.Name = "Label143"
        Label143.Size = New System.Drawing.Size(53, 15)
        Label143.TabIndex = 138
        Label143.Text = "Dis. axis:"
        '
        'CSL_OR
        '
        Me.CSL_OR.AutoScroll = True
        Me.CSL_OR.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CSL_OR.Controls.Add(Me.Panel18)
        Me.CSL_OR.Controls.Add(Me.Panel_GB_CSL_OR)
        Me.CSL_OR.Controls.Add(Me.Panel12)
        Me.CSL_OR.Controls.Add(Me.Panel82)
        Me.CSL_OR.Controls.Add(Me.Panel19)
        Me.CSL_OR.Location = New System.Drawing.Point(4, 22)
        Me.CSL_OR.Margin = New System.Windows.Forms.Padding(0)
        Me.CSL_OR.Name = "CSL_OR"
        Me.CSL_OR.Size = New System.Drawing.Size(304, 866)
        Me.CSL_OR.TabIndex = 7
        Me.CSL_OR.Text = "C.S.L. / O.R."
        '
        'Panel18
        '
        Me.Panel18.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel18.Controls.Add(Me.Panel25)
        Me.Panel18.Controls.Add(Me.Panel24)
        Me.Panel18.Controls.Add(Me.btn_Twin_Detect)
        Me.Panel18.Controls.Add(Me.Label79)
        Me.Panel18.Controls.Add(Me.lbl_GrWT)
        Me.Panel18.Controls.Add(Me.RB_twin_orient)
        Me.Panel18.Controls.Add(Me.lbl_twins_number_frac)
        Me.Panel18.Controls.Add(Me.Label85)
        Me.Panel18.Controls.Add(Me.lbl_GrSize_Twins)
        Me.Panel18.Controls.Add(Me.lbl_twins_surface_frac)
        Me.Panel18.Controls.Add(Me.RB_twin_neig)
        Me.Panel18.Controls.Add(Me.lbl_twins_number)
        Me.Panel18.Controls.Add(Me.NUD_Twin_AngMax)
        Me.Panel18.Controls.Add(Me.NUD_Twin_AngMin)
        Me.Panel18.Controls.Add(Me.CB_less_fifty)
        Me.Panel18.Controls.Add(Me.NUD_Twin_AX3)
        Me.Panel18.Controls.Add(Me.NUD_Twin_AX1)
        Me.Panel18.Controls.Add(Me.Label87)
        Me.Panel18.Controls.Add(Me.NUD_Twin_AX2)
        Me.Panel18.Controls.Add(Me.NUD_Twin_diso_axe_tol)
        Me.Panel18.Controls.Add(Me.Label86)
        Me.Panel18.Location = New System.Drawing.Point(3, 143)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(279, 350)
        Me.Panel18.TabIndex = 381
        '
        'Panel25
        '
        Me.Panel25.Location = New System.Drawing.Point(28, 250)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(199, 2)
        Me.Panel25.TabIndex = 143
        '
        'Panel24
        '
        Me.Panel24.Location = New System.Drawing.Point(27, 169)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(199, 2)
        Me.Panel24.TabIndex = 146
        '
        'btn_Twin_Detect
        '
        Me.btn_Twin_Detect.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Twin_Detect.BackgroundImage = CType(resources.GetObject("btn_Twin_Detect.BackgroundImage"), System.Drawing.Image)
        Me.btn_Twin_Detect.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_Twin_Detect.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_Twin_Detect.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_Twin_Detect.FlatAppearance.BorderSize = 0
        Me.btn_Twin_Detect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Twin_Detect.Location = New System.Drawing.Point(255, 19)
        Me.btn_Twin_Detect.Name = "btn_Twin_Detect"
        Me.btn_Twin_Detect.Size = New System.Drawing.Size(24, 331)
        Me.btn_Twin_Detect.TabIndex = 122
        Me.btn_Twin_Detect.UseVisualStyleBackColor = False
        '
        'Label79
        '
        Me.Label79.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label79.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label79.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label79.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label79.Location = New System.Drawing.Point(0, 0)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(279, 19)
        Me.Label79.TabIndex = 42
        Me.Label79.Text = "Twins Surface Detection"
        '
        'lbl_GrWT
        '
        Me.lbl_GrWT.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_GrWT.AutoSize = True
        Me.lbl_GrWT.BackColor = System.Drawing.Color.Transparent
        Me.lbl_GrWT.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_GrWT.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_GrWT.Location = New System.Drawing.Point(15, 293)
        Me.lbl_GrWT.Name = "lbl_GrWT"
        Me.lbl_GrWT.Size = New System.Drawing.Size(202, 15)
        Me.lbl_GrWT.TabIndex = 144
        Me.lbl_GrWT.Text = "Nb of Grains with Twins: - over - = -%"
        '
        'RB_twin_orient
        '
        Me.RB_twin_orient.AutoSize = True
        Me.RB_twin_orient.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_twin_orient.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_twin_orient.Location = New System.Drawing.Point(36, 201)
        Me.RB_twin_orient.Name = "RB_twin_orient"
        Me.RB_twin_orient.Size = New System.Drawing.Size(136, 19)
        Me.RB_twin_orient.TabIndex = 145
        Me.RB_twin_orient.Text = "Orientation Method"
        Me.RB_twin_orient.UseVisualStyleBackColor = True
        '
        'lbl_twins_number_frac
        '
        Me.lbl_twins_number_frac.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_twins_number_frac.AutoSize = True
        Me.lbl_twins_number_frac.BackColor = System.Drawing.Color.Transparent
        Me.lbl_twins_number_frac.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_twins_number_frac.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_twins_number_frac.Location = New System.Drawing.Point(15, 276)
        Me.lbl_twins_number_frac.Name = "lbl_twins_number_frac"
        Me.lbl_twins_number_frac.Size = New System.Drawing.Size(200, 15)
        Me.lbl_twins_number_frac.TabIndex = 135
        Me.lbl_twins_number_frac.Text = "Average Number of Twins / Grain:  -"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.BackColor = System.Drawing.Color.Transparent
        Me.Label85.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label85.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label85.Location = New System.Drawing.Point(6, 27)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(225, 15)
        Me.Label85.TabIndex = 135
        Me.Label85.Text = "Min / Max Twin Disorientation Angle (°):"
        '
        'lbl_GrSize_Twins
        '
        Me.lbl_GrSize_Twins.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_GrSize_Twins.AutoSize = True
        Me.lbl_GrSize_Twins.BackColor = System.Drawing.Color.Transparent
        Me.lbl_GrSize_Twins.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.lbl_GrSize_Twins.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_GrSize_Twins.Location = New System.Drawing.Point(15, 327)
        Me.lbl_GrSize_Twins.Name = "lbl_GrSize_Twins"
        Me.lbl_GrSize_Twins.Size = New System.Drawing.Size(203, 15)
        Me.lbl_GrSize_Twins.TabIndex = 135
        Me.lbl_GrSize_Twins.Text = "Average Grain Size Without Twins: -"
        '
        'lbl_twins_surface_frac
        '
        Me.lbl_twins_surface_frac.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_twins_surface_frac.AutoSize = True
        Me.lbl_twins_surface_frac.BackColor = System.Drawing.Color.Transparent
        Me.lbl_twins_surface_frac.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.lbl_twins_surface_frac.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_twins_surface_frac.Location = New System.Drawing.Point(15, 310)
        Me.lbl_twins_surface_frac.Name = "lbl_twins_surface_frac"
        Me.lbl_twins_surface_frac.Size = New System.Drawing.Size(106, 15)
        Me.lbl_twins_surface_frac.TabIndex = 135
        Me.lbl_twins_surface_frac.Text = "Surface Fraction: -"
        '
        'RB_twin_neig
        '
        Me.RB_twin_neig.AutoSize = True
        Me.RB_twin_neig.Checked = True
        Me.RB_twin_neig.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_twin_neig.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_twin_neig.Location = New System.Drawing.Point(36, 177)
        Me.RB_twin_neig.Name = "RB_twin_neig"
        Me.RB_twin_neig.Size = New System.Drawing.Size(129, 19)
        Me.RB_twin_neig.TabIndex = 145
        Me.RB_twin_neig.TabStop = True
        Me.RB_twin_neig.Text = "Neighbors Method"
        Me.RB_twin_neig.UseVisualStyleBackColor = True
        '
        'lbl_twins_number
        '
        Me.lbl_twins_number.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_twins_number.AutoSize = True
        Me.lbl_twins_number.BackColor = System.Drawing.Color.Transparent
        Me.lbl_twins_number.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_twins_number.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_twins_number.Location = New System.Drawing.Point(15, 259)
        Me.lbl_twins_number.Name = "lbl_twins_number"
        Me.lbl_twins_number.Size = New System.Drawing.Size(110, 15)
        Me.lbl_twins_number.TabIndex = 135
        Me.lbl_twins_number.Text = "Number of Twins: -"
        '
        'NUD_Twin_AngMax
        '
        Me.NUD_Twin_AngMax.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Twin_AngMax.DecimalPlaces = 1
        Me.NUD_Twin_AngMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Twin_AngMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Twin_AngMax.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Twin_AngMax.Location = New System.Drawing.Point(152, 52)
        Me.NUD_Twin_AngMax.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Twin_AngMax.Name = "NUD_Twin_AngMax"
        Me.NUD_Twin_AngMax.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Twin_AngMax.TabIndex = 143
        Me.NUD_Twin_AngMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Twin_AngMax.Value = New Decimal(New Integer() {62, 0, 0, 0})
        '
        'NUD_Twin_AngMin
        '
        Me.NUD_Twin_AngMin.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Twin_AngMin.DecimalPlaces = 1
        Me.NUD_Twin_AngMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Twin_AngMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Twin_AngMin.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Twin_AngMin.Location = New System.Drawing.Point(86, 52)
        Me.NUD_Twin_AngMin.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Twin_AngMin.Name = "NUD_Twin_AngMin"
        Me.NUD_Twin_AngMin.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Twin_AngMin.TabIndex = 142
        Me.NUD_Twin_AngMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Twin_AngMin.Value = New Decimal(New Integer() {58, 0, 0, 0})
        '
        'CB_less_fifty
        '
        Me.CB_less_fifty.AutoSize = True
        Me.CB_less_fifty.BackColor = System.Drawing.Color.Transparent
        Me.CB_less_fifty.Checked = True
        Me.CB_less_fifty.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_less_fifty.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_less_fifty.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_less_fifty.Location = New System.Drawing.Point(36, 226)
        Me.CB_less_fifty.Name = "CB_less_fifty"
        Me.CB_less_fifty.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_less_fifty.Size = New System.Drawing.Size(159, 19)
        Me.CB_less_fifty.TabIndex = 119
        Me.CB_less_fifty.Text = "Minimize Twins Fraction"
        Me.CB_less_fifty.UseVisualStyleBackColor = False
        '
        'NUD_Twin_AX3
        '
        Me.NUD_Twin_AX3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Twin_AX3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Twin_AX3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Twin_AX3.Location = New System.Drawing.Point(165, 104)
        Me.NUD_Twin_AX3.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Twin_AX3.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_Twin_AX3.Name = "NUD_Twin_AX3"
        Me.NUD_Twin_AX3.Size = New System.Drawing.Size(47, 20)
        Me.NUD_Twin_AX3.TabIndex = 141
        Me.NUD_Twin_AX3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Twin_AX3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_Twin_AX1
        '
        Me.NUD_Twin_AX1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Twin_AX1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Twin_AX1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Twin_AX1.Location = New System.Drawing.Point(56, 104)
        Me.NUD_Twin_AX1.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Twin_AX1.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_Twin_AX1.Name = "NUD_Twin_AX1"
        Me.NUD_Twin_AX1.Size = New System.Drawing.Size(47, 20)
        Me.NUD_Twin_AX1.TabIndex = 140
        Me.NUD_Twin_AX1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Twin_AX1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.BackColor = System.Drawing.Color.Transparent
        Me.Label87.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label87.Location = New System.Drawing.Point(6, 82)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(177, 15)
        Me.Label87.TabIndex = 137
        Me.Label87.Text = "Twin Disorientation axis (uvw):"
        '
        'NUD_Twin_AX2
        '
        Me.NUD_Twin_AX2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Twin_AX2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Twin_AX2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Twin_AX2.Location = New System.Drawing.Point(110, 104)
        Me.NUD_Twin_AX2.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Twin_AX2.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_Twin_AX2.Name = "NUD_Twin_AX2"
        Me.NUD_Twin_AX2.Size = New System.Drawing.Size(47, 20)
        Me.NUD_Twin_AX2.TabIndex = 139
        Me.NUD_Twin_AX2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Twin_AX2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_Twin_diso_axe_tol
        '
        Me.NUD_Twin_diso_axe_tol.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Twin_diso_axe_tol.DecimalPlaces = 1
        Me.NUD_Twin_diso_axe_tol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Twin_diso_axe_tol.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Twin_diso_axe_tol.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Twin_diso_axe_tol.Location = New System.Drawing.Point(178, 135)
        Me.NUD_Twin_diso_axe_tol.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Twin_diso_axe_tol.Name = "NUD_Twin_diso_axe_tol"
        Me.NUD_Twin_diso_axe_tol.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Twin_diso_axe_tol.TabIndex = 136
        Me.NUD_Twin_diso_axe_tol.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Twin_diso_axe_tol.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.BackColor = System.Drawing.Color.Transparent
        Me.Label86.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label86.Location = New System.Drawing.Point(7, 136)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(170, 15)
        Me.Label86.TabIndex = 138
        Me.Label86.Text = "Twin Axis Tolerance Angle (°):"
        '
        'Panel_GB_CSL_OR
        '
        Me.Panel_GB_CSL_OR.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_GB_CSL_OR.Controls.Add(Me.Label185)
        Me.Panel_GB_CSL_OR.Controls.Add(Me.Btn_CSL_Detect)
        Me.Panel_GB_CSL_OR.Controls.Add(Me.btn_OR)
        Me.Panel_GB_CSL_OR.Controls.Add(Me.lbl__GB_CSL_OR)
        Me.Panel_GB_CSL_OR.Controls.Add(Me.Label238)
        Me.Panel_GB_CSL_OR.Location = New System.Drawing.Point(3, 3)
        Me.Panel_GB_CSL_OR.Name = "Panel_GB_CSL_OR"
        Me.Panel_GB_CSL_OR.Size = New System.Drawing.Size(279, 134)
        Me.Panel_GB_CSL_OR.TabIndex = 382
        '
        'Label185
        '
        Me.Label185.AutoSize = True
        Me.Label185.BackColor = System.Drawing.Color.Transparent
        Me.Label185.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label185.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label185.Location = New System.Drawing.Point(66, 104)
        Me.Label185.Name = "Label185"
        Me.Label185.Size = New System.Drawing.Size(42, 15)
        Me.Label185.TabIndex = 135
        Me.Label185.Text = "C. S. L."
        '
        'Btn_CSL_Detect
        '
        Me.Btn_CSL_Detect.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Btn_CSL_Detect.BackgroundImage = My.Resources.Resources.CSL
        Me.Btn_CSL_Detect.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_CSL_Detect.FlatAppearance.BorderSize = 0
        Me.Btn_CSL_Detect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_CSL_Detect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_CSL_Detect.ForeColor = System.Drawing.SystemColors.Window
        Me.Btn_CSL_Detect.Location = New System.Drawing.Point(57, 36)
        Me.Btn_CSL_Detect.Name = "Btn_CSL_Detect"
        Me.Btn_CSL_Detect.Size = New System.Drawing.Size(60, 60)
        Me.Btn_CSL_Detect.TabIndex = 138
        Me.Btn_CSL_Detect.UseVisualStyleBackColor = False
        '
        'btn_OR
        '
        Me.btn_OR.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_OR.BackgroundImage = My.Resources.Resources._OR
        Me.btn_OR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_OR.FlatAppearance.BorderSize = 0
        Me.btn_OR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_OR.Font = New System.Drawing.Font("Candara", 15.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_OR.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_OR.Location = New System.Drawing.Point(159, 36)
        Me.btn_OR.Name = "btn_OR"
        Me.btn_OR.Size = New System.Drawing.Size(60, 60)
        Me.btn_OR.TabIndex = 138
        Me.btn_OR.UseVisualStyleBackColor = False
        '
        'lbl__GB_CSL_OR
        '
        Me.lbl__GB_CSL_OR.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lbl__GB_CSL_OR.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl__GB_CSL_OR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl__GB_CSL_OR.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl__GB_CSL_OR.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl__GB_CSL_OR.Location = New System.Drawing.Point(0, 0)
        Me.lbl__GB_CSL_OR.Name = "lbl__GB_CSL_OR"
        Me.lbl__GB_CSL_OR.Size = New System.Drawing.Size(279, 19)
        Me.lbl__GB_CSL_OR.TabIndex = 42
        Me.lbl__GB_CSL_OR.Text = "C.S.L and O.R. Detections"
        '
        'Label238
        '
        Me.Label238.AutoSize = True
        Me.Label238.BackColor = System.Drawing.Color.Transparent
        Me.Label238.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label238.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label238.Location = New System.Drawing.Point(174, 104)
        Me.Label238.Name = "Label238"
        Me.Label238.Size = New System.Drawing.Size(30, 15)
        Me.Label238.TabIndex = 129
        Me.Label238.Text = "O.R."
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel12.Controls.Add(Me.CB_Twin_phase_color)
        Me.Panel12.Controls.Add(Me.NUD_Twin_phase_color)
        Me.Panel12.Controls.Add(Me.Label10)
        Me.Panel12.Controls.Add(Me.btn_Twin_phase_color)
        Me.Panel12.Controls.Add(Me.Label269)
        Me.Panel12.Location = New System.Drawing.Point(5, 714)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(279, 32)
        Me.Panel12.TabIndex = 384
        Me.Panel12.Visible = False
        '
        'CB_Twin_phase_color
        '
        Me.CB_Twin_phase_color.AutoSize = True
        Me.CB_Twin_phase_color.BackColor = System.Drawing.Color.Transparent
        Me.CB_Twin_phase_color.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Twin_phase_color.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Twin_phase_color.Location = New System.Drawing.Point(28, 33)
        Me.CB_Twin_phase_color.Name = "CB_Twin_phase_color"
        Me.CB_Twin_phase_color.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_Twin_phase_color.Size = New System.Drawing.Size(90, 19)
        Me.CB_Twin_phase_color.TabIndex = 137
        Me.CB_Twin_phase_color.Text = "Color Phase"
        Me.CB_Twin_phase_color.UseVisualStyleBackColor = False
        '
        'NUD_Twin_phase_color
        '
        Me.NUD_Twin_phase_color.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Twin_phase_color.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Twin_phase_color.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Twin_phase_color.Location = New System.Drawing.Point(120, 32)
        Me.NUD_Twin_phase_color.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Twin_phase_color.Name = "NUD_Twin_phase_color"
        Me.NUD_Twin_phase_color.Size = New System.Drawing.Size(49, 20)
        Me.NUD_Twin_phase_color.TabIndex = 138
        Me.NUD_Twin_phase_color.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Twin_phase_color.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(175, 35)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(17, 15)
        Me.Label10.TabIndex = 139
        Me.Label10.Text = "in"
        '
        'btn_Twin_phase_color
        '
        Me.btn_Twin_phase_color.BackColor = System.Drawing.Color.Red
        Me.btn_Twin_phase_color.Location = New System.Drawing.Point(193, 35)
        Me.btn_Twin_phase_color.Name = "btn_Twin_phase_color"
        Me.btn_Twin_phase_color.Size = New System.Drawing.Size(36, 16)
        Me.btn_Twin_phase_color.TabIndex = 140
        Me.btn_Twin_phase_color.UseVisualStyleBackColor = False
        '
        'Label269
        '
        Me.Label269.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label269.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label269.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label269.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label269.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label269.Location = New System.Drawing.Point(0, 0)
        Me.Label269.Name = "Label269"
        Me.Label269.Size = New System.Drawing.Size(279, 19)
        Me.Label269.TabIndex = 42
        Me.Label269.Text = "Map Ploting Options"
        '
        'Panel82
        '
        Me.Panel82.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel82.Controls.Add(Me.ListView2)
        Me.Panel82.Controls.Add(Me.Label396)
        Me.Panel82.Controls.Add(Me.NUD_Twin_Var_phi2)
        Me.Panel82.Controls.Add(Me.NUD_Twin_Var_phi1)
        Me.Panel82.Controls.Add(Me.NUD_Twin_Var_phi0)
        Me.Panel82.Controls.Add(Me.CB_Ideal)
        Me.Panel82.Controls.Add(Me.Button25)
        Me.Panel82.Controls.Add(Me.Label397)
        Me.Panel82.Controls.Add(Me.Label399)
        Me.Panel82.Controls.Add(Me.Label398)
        Me.Panel82.Controls.Add(Me.Label390)
        Me.Panel82.Controls.Add(Me.Label391)
        Me.Panel82.Location = New System.Drawing.Point(2, 779)
        Me.Panel82.Name = "Panel82"
        Me.Panel82.Size = New System.Drawing.Size(279, 28)
        Me.Panel82.TabIndex = 382
        Me.Panel82.Visible = False
        '
        'ListView2
        '
        Me.ListView2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ListView2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView2.ForeColor = System.Drawing.Color.GhostWhite
        Me.ListView2.HideSelection = False
        Me.ListView2.Location = New System.Drawing.Point(7, 149)
        Me.ListView2.MultiSelect = False
        Me.ListView2.Name = "ListView2"
        Me.ListView2.Size = New System.Drawing.Size(231, 10)
        Me.ListView2.TabIndex = 236
        Me.ListView2.UseCompatibleStateImageBehavior = False
        Me.ListView2.View = System.Windows.Forms.View.List
        Me.ListView2.Visible = False
        '
        'Label396
        '
        Me.Label396.AutoSize = True
        Me.Label396.BackColor = System.Drawing.Color.Transparent
        Me.Label396.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label396.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label396.Location = New System.Drawing.Point(14, 31)
        Me.Label396.Name = "Label396"
        Me.Label396.Size = New System.Drawing.Size(77, 15)
        Me.Label396.TabIndex = 235
        Me.Label396.Text = "Twins family:"
        '
        'NUD_Twin_Var_phi2
        '
        Me.NUD_Twin_Var_phi2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Twin_Var_phi2.DecimalPlaces = 1
        Me.NUD_Twin_Var_phi2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Twin_Var_phi2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Twin_Var_phi2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Twin_Var_phi2.Location = New System.Drawing.Point(182, 76)
        Me.NUD_Twin_Var_phi2.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Twin_Var_phi2.Name = "NUD_Twin_Var_phi2"
        Me.NUD_Twin_Var_phi2.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Twin_Var_phi2.TabIndex = 234
        Me.NUD_Twin_Var_phi2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Twin_Var_phi2.Value = New Decimal(New Integer() {58, 0, 0, 0})
        '
        'NUD_Twin_Var_phi1
        '
        Me.NUD_Twin_Var_phi1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Twin_Var_phi1.DecimalPlaces = 1
        Me.NUD_Twin_Var_phi1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Twin_Var_phi1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Twin_Var_phi1.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Twin_Var_phi1.Location = New System.Drawing.Point(24, 76)
        Me.NUD_Twin_Var_phi1.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Twin_Var_phi1.Name = "NUD_Twin_Var_phi1"
        Me.NUD_Twin_Var_phi1.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Twin_Var_phi1.TabIndex = 233
        Me.NUD_Twin_Var_phi1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Twin_Var_phi1.Value = New Decimal(New Integer() {58, 0, 0, 0})
        '
        'NUD_Twin_Var_phi0
        '
        Me.NUD_Twin_Var_phi0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Twin_Var_phi0.DecimalPlaces = 1
        Me.NUD_Twin_Var_phi0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Twin_Var_phi0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Twin_Var_phi0.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Twin_Var_phi0.Location = New System.Drawing.Point(99, 76)
        Me.NUD_Twin_Var_phi0.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Twin_Var_phi0.Name = "NUD_Twin_Var_phi0"
        Me.NUD_Twin_Var_phi0.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Twin_Var_phi0.TabIndex = 232
        Me.NUD_Twin_Var_phi0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Twin_Var_phi0.Value = New Decimal(New Integer() {58, 0, 0, 0})
        '
        'CB_Ideal
        '
        Me.CB_Ideal.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_Ideal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_Ideal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Ideal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_Ideal.FormattingEnabled = True
        Me.CB_Ideal.Items.AddRange(New Object() {"(10.2)<10.1> hcp", "(11.2)<11.3> hcp"})
        Me.CB_Ideal.Location = New System.Drawing.Point(97, 29)
        Me.CB_Ideal.Name = "CB_Ideal"
        Me.CB_Ideal.Size = New System.Drawing.Size(134, 21)
        Me.CB_Ideal.TabIndex = 231
        '
        'Button25
        '
        Me.Button25.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button25.BackgroundImage = CType(resources.GetObject("Button25.BackgroundImage"), System.Drawing.Image)
        Me.Button25.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button25.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button25.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.Button25.FlatAppearance.BorderSize = 0
        Me.Button25.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button25.Location = New System.Drawing.Point(255, 19)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(24, 9)
        Me.Button25.TabIndex = 122
        Me.Button25.UseVisualStyleBackColor = False
        '
        'Label397
        '
        Me.Label397.AutoSize = True
        Me.Label397.BackColor = System.Drawing.Color.Transparent
        Me.Label397.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label397.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label397.Location = New System.Drawing.Point(11, 54)
        Me.Label397.Name = "Label397"
        Me.Label397.Size = New System.Drawing.Size(148, 15)
        Me.Label397.TabIndex = 86
        Me.Label397.Text = "Mother grain orientation:"
        '
        'Label399
        '
        Me.Label399.AutoSize = True
        Me.Label399.BackColor = System.Drawing.Color.Transparent
        Me.Label399.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label399.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label399.Location = New System.Drawing.Point(160, 77)
        Me.Label399.Name = "Label399"
        Me.Label399.Size = New System.Drawing.Size(21, 16)
        Me.Label399.TabIndex = 86
        Me.Label399.Text = "j2"
        '
        'Label398
        '
        Me.Label398.AutoSize = True
        Me.Label398.BackColor = System.Drawing.Color.Transparent
        Me.Label398.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label398.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label398.Location = New System.Drawing.Point(3, 77)
        Me.Label398.Name = "Label398"
        Me.Label398.Size = New System.Drawing.Size(21, 16)
        Me.Label398.TabIndex = 86
        Me.Label398.Text = "j1"
        '
        'Label390
        '
        Me.Label390.AutoSize = True
        Me.Label390.BackColor = System.Drawing.Color.Transparent
        Me.Label390.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label390.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label390.Location = New System.Drawing.Point(86, 76)
        Me.Label390.Name = "Label390"
        Me.Label390.Size = New System.Drawing.Size(12, 16)
        Me.Label390.TabIndex = 86
        Me.Label390.Text = "f"
        '
        'Label391
        '
        Me.Label391.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label391.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label391.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label391.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label391.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label391.Location = New System.Drawing.Point(0, 0)
        Me.Label391.Name = "Label391"
        Me.Label391.Size = New System.Drawing.Size(279, 19)
        Me.Label391.TabIndex = 42
        Me.Label391.Text = "Twin Variants (Manual One Grain)"
        '
        'Panel19
        '
        Me.Panel19.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel19.Controls.Add(Me.Label5)
        Me.Panel19.Controls.Add(Me.NUD_Twin_Variant_AngMax)
        Me.Panel19.Controls.Add(Me.NUD_Twin_Variant_AngMin)
        Me.Panel19.Controls.Add(Me.NUD_Twin_Variant_diso_axe_tol)
        Me.Panel19.Controls.Add(Me.Label6)
        Me.Panel19.Controls.Add(Me.Label4)
        Me.Panel19.Controls.Add(Me.CB_Twin_Variant_Fullmap)
        Me.Panel19.Controls.Add(Me.btn_twin_variant_full_map)
        Me.Panel19.Controls.Add(Me.Label9)
        Me.Panel19.Location = New System.Drawing.Point(5, 749)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(279, 29)
        Me.Panel19.TabIndex = 383
        Me.Panel19.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(12, 58)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(225, 15)
        Me.Label5.TabIndex = 236
        Me.Label5.Text = "Min / Max Twin Disorientation Angle (°):"
        '
        'NUD_Twin_Variant_AngMax
        '
        Me.NUD_Twin_Variant_AngMax.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Twin_Variant_AngMax.DecimalPlaces = 1
        Me.NUD_Twin_Variant_AngMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Twin_Variant_AngMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Twin_Variant_AngMax.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Twin_Variant_AngMax.Location = New System.Drawing.Point(158, 83)
        Me.NUD_Twin_Variant_AngMax.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Twin_Variant_AngMax.Name = "NUD_Twin_Variant_AngMax"
        Me.NUD_Twin_Variant_AngMax.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Twin_Variant_AngMax.TabIndex = 240
        Me.NUD_Twin_Variant_AngMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Twin_Variant_AngMax.Value = New Decimal(New Integer() {62, 0, 0, 0})
        '
        'NUD_Twin_Variant_AngMin
        '
        Me.NUD_Twin_Variant_AngMin.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Twin_Variant_AngMin.DecimalPlaces = 1
        Me.NUD_Twin_Variant_AngMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Twin_Variant_AngMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Twin_Variant_AngMin.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Twin_Variant_AngMin.Location = New System.Drawing.Point(92, 83)
        Me.NUD_Twin_Variant_AngMin.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Twin_Variant_AngMin.Name = "NUD_Twin_Variant_AngMin"
        Me.NUD_Twin_Variant_AngMin.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Twin_Variant_AngMin.TabIndex = 239
        Me.NUD_Twin_Variant_AngMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Twin_Variant_AngMin.Value = New Decimal(New Integer() {58, 0, 0, 0})
        '
        'NUD_Twin_Variant_diso_axe_tol
        '
        Me.NUD_Twin_Variant_diso_axe_tol.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Twin_Variant_diso_axe_tol.DecimalPlaces = 1
        Me.NUD_Twin_Variant_diso_axe_tol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Twin_Variant_diso_axe_tol.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Twin_Variant_diso_axe_tol.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Twin_Variant_diso_axe_tol.Location = New System.Drawing.Point(177, 115)
        Me.NUD_Twin_Variant_diso_axe_tol.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Twin_Variant_diso_axe_tol.Name = "NUD_Twin_Variant_diso_axe_tol"
        Me.NUD_Twin_Variant_diso_axe_tol.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Twin_Variant_diso_axe_tol.TabIndex = 237
        Me.NUD_Twin_Variant_diso_axe_tol.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Twin_Variant_diso_axe_tol.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(6, 116)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(170, 15)
        Me.Label6.TabIndex = 238
        Me.Label6.Text = "Twin Axis Tolerance Angle (°):"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(14, 31)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 15)
        Me.Label4.TabIndex = 235
        Me.Label4.Text = "Twins family:"
        '
        'CB_Twin_Variant_Fullmap
        '
        Me.CB_Twin_Variant_Fullmap.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_Twin_Variant_Fullmap.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_Twin_Variant_Fullmap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Twin_Variant_Fullmap.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_Twin_Variant_Fullmap.FormattingEnabled = True
        Me.CB_Twin_Variant_Fullmap.Items.AddRange(New Object() {"(10.2)<10.1> hcp", "(11.2)<11.3> hcp"})
        Me.CB_Twin_Variant_Fullmap.Location = New System.Drawing.Point(97, 29)
        Me.CB_Twin_Variant_Fullmap.Name = "CB_Twin_Variant_Fullmap"
        Me.CB_Twin_Variant_Fullmap.Size = New System.Drawing.Size(134, 21)
        Me.CB_Twin_Variant_Fullmap.TabIndex = 231
        '
        'btn_twin_variant_full_map
        '
        Me.btn_twin_variant_full_map.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_twin_variant_full_map.BackgroundImage = CType(resources.GetObject("btn_twin_variant_full_map.BackgroundImage"), System.Drawing.Image)
        Me.btn_twin_variant_full_map.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_twin_variant_full_map.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_twin_variant_full_map.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_twin_variant_full_map.FlatAppearance.BorderSize = 0
        Me.btn_twin_variant_full_map.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_twin_variant_full_map.Location = New System.Drawing.Point(255, 19)
        Me.btn_twin_variant_full_map.Name = "btn_twin_variant_full_map"
        Me.btn_twin_variant_full_map.Size = New System.Drawing.Size(24, 10)
        Me.btn_twin_variant_full_map.TabIndex = 122
        Me.btn_twin_variant_full_map.UseVisualStyleBackColor = False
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
        Me.Label9.Size = New System.Drawing.Size(279, 19)
        Me.Label9.TabIndex = 42
        Me.Label9.Text = "Twin Variants (full map)"
        '
        'Interceps
        '
        Me.Interceps.AutoScroll = True
        Me.Interceps.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Interceps.Controls.Add(Me.FlowLayoutPanel3)
        Me.Interceps.Location = New System.Drawing.Point(4, 22)
        Me.Interceps.Margin = New System.Windows.Forms.Padding(0)
        Me.Interceps.Name = "Interceps"
        Me.Interceps.Size = New System.Drawing.Size(304, 866)
        Me.Interceps.TabIndex = 8
        Me.Interceps.Text = "Interceps"
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.Controls.Add(Me.Panel_line_intercepts)
        Me.FlowLayoutPanel3.Controls.Add(Me.Panel_EBSD_Intercepts)
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(281, 806)
        Me.FlowLayoutPanel3.TabIndex = 413
        '
        'Panel_line_intercepts
        '
        Me.Panel_line_intercepts.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_line_intercepts.Controls.Add(Me.CB_intercepts_GB_only)
        Me.Panel_line_intercepts.Controls.Add(Me.Chart_intercepts_Y)
        Me.Panel_line_intercepts.Controls.Add(Me.Chart_intercepts_X)
        Me.Panel_line_intercepts.Controls.Add(Me.TreeView_intercepts)
        Me.Panel_line_intercepts.Controls.Add(Me.Label205)
        Me.Panel_line_intercepts.Controls.Add(Me.btn_export_line_intercepts)
        Me.Panel_line_intercepts.Controls.Add(Me.btn_intercetps)
        Me.Panel_line_intercepts.Controls.Add(Me.lbl_line_intercepts)
        Me.Panel_line_intercepts.Location = New System.Drawing.Point(3, 3)
        Me.Panel_line_intercepts.Name = "Panel_line_intercepts"
        Me.Panel_line_intercepts.Size = New System.Drawing.Size(279, 666)
        Me.Panel_line_intercepts.TabIndex = 412
        '
        'CB_intercepts_GB_only
        '
        Me.CB_intercepts_GB_only.AutoSize = True
        Me.CB_intercepts_GB_only.BackColor = System.Drawing.Color.Transparent
        Me.CB_intercepts_GB_only.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_intercepts_GB_only.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_intercepts_GB_only.Location = New System.Drawing.Point(20, 32)
        Me.CB_intercepts_GB_only.Name = "CB_intercepts_GB_only"
        Me.CB_intercepts_GB_only.Size = New System.Drawing.Size(199, 19)
        Me.CB_intercepts_GB_only.TabIndex = 455
        Me.CB_intercepts_GB_only.Text = "Consider Grain Boundaries Only"
        Me.CB_intercepts_GB_only.UseVisualStyleBackColor = False
        '
        'Chart_intercepts_Y
        '
        Me.Chart_intercepts_Y.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart_intercepts_Y.BackColor = System.Drawing.Color.Transparent
        ChartArea37.AlignmentOrientation = System.Windows.Forms.DataVisualization.Charting.AreaAlignmentOrientations.Horizontal
        ChartArea37.AxisX.IsLabelAutoFit = False
        ChartArea37.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea37.AxisX.LabelAutoFitMinFontSize = 8
        ChartArea37.AxisX.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea37.AxisX.LineColor = System.Drawing.Color.GhostWhite
        ChartArea37.AxisX.MajorGrid.Enabled = False
        ChartArea37.AxisX.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea37.AxisX.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea37.AxisX.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea37.AxisX.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea37.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea37.AxisX.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea37.AxisX2.IsLabelAutoFit = False
        ChartArea37.AxisX2.LabelAutoFitMaxFontSize = 8
        ChartArea37.AxisX2.LabelAutoFitMinFontSize = 8
        ChartArea37.AxisX2.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea37.AxisX2.LineColor = System.Drawing.Color.GhostWhite
        ChartArea37.AxisX2.MajorGrid.Enabled = False
        ChartArea37.AxisX2.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea37.AxisX2.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea37.AxisX2.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea37.AxisX2.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea37.AxisX2.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea37.AxisY.IsLabelAutoFit = False
        ChartArea37.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea37.AxisY.LabelAutoFitMinFontSize = 8
        ChartArea37.AxisY.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea37.AxisY.LineColor = System.Drawing.Color.GhostWhite
        ChartArea37.AxisY.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea37.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea37.AxisY.MajorGrid.LineWidth = 0
        ChartArea37.AxisY.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea37.AxisY.MajorTickMark.Size = 0!
        ChartArea37.AxisY.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea37.AxisY.MinorGrid.LineWidth = 0
        ChartArea37.AxisY.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea37.AxisY.MinorTickMark.Size = 0!
        ChartArea37.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea37.AxisY.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea37.AxisY2.IsLabelAutoFit = False
        ChartArea37.AxisY2.LabelAutoFitMaxFontSize = 8
        ChartArea37.AxisY2.LabelAutoFitMinFontSize = 8
        ChartArea37.AxisY2.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea37.AxisY2.LineColor = System.Drawing.Color.GhostWhite
        ChartArea37.AxisY2.MajorGrid.Enabled = False
        ChartArea37.AxisY2.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea37.AxisY2.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea37.AxisY2.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea37.AxisY2.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea37.AxisY2.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea37.BackColor = System.Drawing.Color.Transparent
        ChartArea37.BackSecondaryColor = System.Drawing.Color.Black
        ChartArea37.BorderColor = System.Drawing.Color.Transparent
        ChartArea37.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea37.BorderWidth = 0
        ChartArea37.Name = "ChartArea1"
        Me.Chart_intercepts_Y.ChartAreas.Add(ChartArea37)
        Me.Chart_intercepts_Y.Location = New System.Drawing.Point(13, 378)
        Me.Chart_intercepts_Y.Name = "Chart_intercepts_Y"
        Series109.ChartArea = "ChartArea1"
        Series109.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series109.Legend = "Legend1"
        Series109.Name = "Series1"
        Series110.ChartArea = "ChartArea1"
        Series110.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series110.Legend = "Legend1"
        Series110.Name = "Series2"
        Series111.ChartArea = "ChartArea1"
        Series111.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series111.Legend = "Legend1"
        Series111.Name = "Series3"
        Me.Chart_intercepts_Y.Series.Add(Series109)
        Me.Chart_intercepts_Y.Series.Add(Series110)
        Me.Chart_intercepts_Y.Series.Add(Series111)
        Me.Chart_intercepts_Y.Size = New System.Drawing.Size(236, 233)
        Me.Chart_intercepts_Y.TabIndex = 454
        Me.Chart_intercepts_Y.Text = "Chart1"
        Title23.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title23.Name = "Title1"
        Me.Chart_intercepts_Y.Titles.Add(Title23)
        '
        'Chart_intercepts_X
        '
        Me.Chart_intercepts_X.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart_intercepts_X.BackColor = System.Drawing.Color.Transparent
        ChartArea38.AlignmentOrientation = System.Windows.Forms.DataVisualization.Charting.AreaAlignmentOrientations.Horizontal
        ChartArea38.AxisX.IsLabelAutoFit = False
        ChartArea38.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea38.AxisX.LabelAutoFitMinFontSize = 8
        ChartArea38.AxisX.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea38.AxisX.LineColor = System.Drawing.Color.GhostWhite
        ChartArea38.AxisX.MajorGrid.Enabled = False
        ChartArea38.AxisX.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea38.AxisX.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea38.AxisX.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea38.AxisX.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea38.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea38.AxisX.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea38.AxisX2.IsLabelAutoFit = False
        ChartArea38.AxisX2.LabelAutoFitMaxFontSize = 8
        ChartArea38.AxisX2.LabelAutoFitMinFontSize = 8
        ChartArea38.AxisX2.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea38.AxisX2.LineColor = System.Drawing.Color.GhostWhite
        ChartArea38.AxisX2.MajorGrid.Enabled = False
        ChartArea38.AxisX2.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea38.AxisX2.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea38.AxisX2.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea38.AxisX2.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea38.AxisX2.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea38.AxisY.IsLabelAutoFit = False
        ChartArea38.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea38.AxisY.LabelAutoFitMinFontSize = 8
        ChartArea38.AxisY.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea38.AxisY.LineColor = System.Drawing.Color.GhostWhite
        ChartArea38.AxisY.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea38.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea38.AxisY.MajorGrid.LineWidth = 0
        ChartArea38.AxisY.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea38.AxisY.MajorTickMark.Size = 0!
        ChartArea38.AxisY.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea38.AxisY.MinorGrid.LineWidth = 0
        ChartArea38.AxisY.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea38.AxisY.MinorTickMark.Size = 0!
        ChartArea38.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea38.AxisY.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea38.AxisY2.IsLabelAutoFit = False
        ChartArea38.AxisY2.LabelAutoFitMaxFontSize = 8
        ChartArea38.AxisY2.LabelAutoFitMinFontSize = 8
        ChartArea38.AxisY2.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea38.AxisY2.LineColor = System.Drawing.Color.GhostWhite
        ChartArea38.AxisY2.MajorGrid.Enabled = False
        ChartArea38.AxisY2.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea38.AxisY2.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea38.AxisY2.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea38.AxisY2.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea38.AxisY2.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea38.BackColor = System.Drawing.Color.Transparent
        ChartArea38.BackSecondaryColor = System.Drawing.Color.Black
        ChartArea38.BorderColor = System.Drawing.Color.Transparent
        ChartArea38.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea38.BorderWidth = 0
        ChartArea38.Name = "ChartArea1"
        ChartArea38.Position.Auto = False
        ChartArea38.Position.Height = 94.0!
        ChartArea38.Position.Width = 94.0!
        ChartArea38.Position.X = 3.0!
        ChartArea38.Position.Y = 5.0!
        Me.Chart_intercepts_X.ChartAreas.Add(ChartArea38)
        Me.Chart_intercepts_X.Location = New System.Drawing.Point(13, 215)
        Me.Chart_intercepts_X.Name = "Chart_intercepts_X"
        Series112.ChartArea = "ChartArea1"
        Series112.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series112.Name = "Series1"
        Series113.ChartArea = "ChartArea1"
        Series113.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series113.Name = "Series2"
        Series114.ChartArea = "ChartArea1"
        Series114.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series114.Name = "Series3"
        Me.Chart_intercepts_X.Series.Add(Series112)
        Me.Chart_intercepts_X.Series.Add(Series113)
        Me.Chart_intercepts_X.Series.Add(Series114)
        Me.Chart_intercepts_X.Size = New System.Drawing.Size(236, 157)
        Me.Chart_intercepts_X.TabIndex = 453
        Me.Chart_intercepts_X.Text = "Chart1"
    End Sub

End Class
