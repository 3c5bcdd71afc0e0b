Partial Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Il peut être modifié à l'aide du Concepteur Windows Form.  
    'Ne le modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart8()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(EBSD_Interface))
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title1 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title2 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Me.NUD_AxeTolAng.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_AxeTolAng.DecimalPlaces = 1
        Me.NUD_AxeTolAng.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_AxeTolAng.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_AxeTolAng.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_AxeTolAng.Location = New System.Drawing.Point(157, 123)
        Me.NUD_AxeTolAng.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_AxeTolAng.Name = "NUD_AxeTolAng"
        Me.NUD_AxeTolAng.Size = New System.Drawing.Size(63, 20)
        Me.NUD_AxeTolAng.TabIndex = 128
        Me.NUD_AxeTolAng.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_AxeTolAng.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NUD_MaxAngle_par
        '
        Me.NUD_MaxAngle_par.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MaxAngle_par.DecimalPlaces = 1
        Me.NUD_MaxAngle_par.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_MaxAngle_par.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MaxAngle_par.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_MaxAngle_par.Location = New System.Drawing.Point(188, 53)
        Me.NUD_MaxAngle_par.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_MaxAngle_par.Name = "NUD_MaxAngle_par"
        Me.NUD_MaxAngle_par.Size = New System.Drawing.Size(60, 20)
        Me.NUD_MaxAngle_par.TabIndex = 134
        Me.NUD_MaxAngle_par.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_MaxAngle_par.Value = New Decimal(New Integer() {62, 0, 0, 0})
        '
        'NUD_axDes_v
        '
        Me.NUD_axDes_v.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_axDes_v.DecimalPlaces = 3
        Me.NUD_axDes_v.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_axDes_v.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_axDes_v.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_axDes_v.Location = New System.Drawing.Point(88, 98)
        Me.NUD_axDes_v.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_axDes_v.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_axDes_v.Name = "NUD_axDes_v"
        Me.NUD_axDes_v.Size = New System.Drawing.Size(63, 20)
        Me.NUD_axDes_v.TabIndex = 130
        Me.NUD_axDes_v.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_axDes_v.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btn_boundpar
        '
        Me.btn_boundpar.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_boundpar.BackgroundImage = CType(resources.GetObject("btn_boundpar.BackgroundImage"), System.Drawing.Image)
        Me.btn_boundpar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_boundpar.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_boundpar.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_boundpar.FlatAppearance.BorderSize = 0
        Me.btn_boundpar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_boundpar.Location = New System.Drawing.Point(255, 19)
        Me.btn_boundpar.Name = "btn_boundpar"
        Me.btn_boundpar.Size = New System.Drawing.Size(24, 264)
        Me.btn_boundpar.TabIndex = 122
        Me.btn_boundpar.UseVisualStyleBackColor = False
        '
        'Label56
        '
        Me.Label56.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label56.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label56.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label56.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label56.Location = New System.Drawing.Point(0, 0)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(279, 19)
        Me.Label56.TabIndex = 42
        Me.Label56.Text = "Particular Boundary"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label60.Location = New System.Drawing.Point(5, 55)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(114, 15)
        Me.Label60.TabIndex = 86
        Me.Label60.Text = "Min / Max Disor. (°):"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label61.Location = New System.Drawing.Point(18, 76)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(148, 15)
        Me.Label61.TabIndex = 129
        Me.Label61.Text = "Disorientation axis (uvw):"
        '
        'Panel_GB_Custom
        '
        Me.Panel_GB_Custom.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_GB_Custom.Controls.Add(Me.lbl_bound_tot)
        Me.Panel_GB_Custom.Controls.Add(Me.lbl_bound6)
        Me.Panel_GB_Custom.Controls.Add(Me.lbl_bound5)
        Me.Panel_GB_Custom.Controls.Add(Me.lbl_bound4)
        Me.Panel_GB_Custom.Controls.Add(Me.lbl_bound3)
        Me.Panel_GB_Custom.Controls.Add(Me.lbl_bound1)
        Me.Panel_GB_Custom.Controls.Add(Me.lbl_bound2)
        Me.Panel_GB_Custom.Controls.Add(Me.Label247)
        Me.Panel_GB_Custom.Controls.Add(Me.btn_color6)
        Me.Panel_GB_Custom.Controls.Add(Me.btn_colorbound)
        Me.Panel_GB_Custom.Controls.Add(Me.Label244)
        Me.Panel_GB_Custom.Controls.Add(Me.Label241)
        Me.Panel_GB_Custom.Controls.Add(Me.CB_Custom_Bound_All_maps)
        Me.Panel_GB_Custom.Controls.Add(Me.CB_colorbound6)
        Me.Panel_GB_Custom.Controls.Add(Me.Lbl_GB_Custom)
        Me.Panel_GB_Custom.Controls.Add(Me.CB_colorbound5)
        Me.Panel_GB_Custom.Controls.Add(Me.NUD_colorboundmin2)
        Me.Panel_GB_Custom.Controls.Add(Me.CB_colorbound4)
        Me.Panel_GB_Custom.Controls.Add(Me.CB_colorbound3)
        Me.Panel_GB_Custom.Controls.Add(Me.btn_color4)
        Me.Panel_GB_Custom.Controls.Add(Me.NUD_colorboundmax2)
        Me.Panel_GB_Custom.Controls.Add(Me.NUD_colorboundmax6)
        Me.Panel_GB_Custom.Controls.Add(Me.NUD_Th_2)
        Me.Panel_GB_Custom.Controls.Add(Me.btn_color5)
        Me.Panel_GB_Custom.Controls.Add(Me.CB_colorbound2)
        Me.Panel_GB_Custom.Controls.Add(Me.NUD_Th_6)
        Me.Panel_GB_Custom.Controls.Add(Me.NUD_colorboundmin1)
        Me.Panel_GB_Custom.Controls.Add(Me.NUD_colorboundmax4)
        Me.Panel_GB_Custom.Controls.Add(Me.CB_colorbound1)
        Me.Panel_GB_Custom.Controls.Add(Me.NUD_Th_4)
        Me.Panel_GB_Custom.Controls.Add(Me.NUD_colorboundmin3)
        Me.Panel_GB_Custom.Controls.Add(Me.NUD_colorboundmin6)
        Me.Panel_GB_Custom.Controls.Add(Me.NUD_colorboundmax1)
        Me.Panel_GB_Custom.Controls.Add(Me.NUD_colorboundmin4)
        Me.Panel_GB_Custom.Controls.Add(Me.btn_color3)
        Me.Panel_GB_Custom.Controls.Add(Me.NUD_colorboundmax5)
        Me.Panel_GB_Custom.Controls.Add(Me.NUD_Th_1)
        Me.Panel_GB_Custom.Controls.Add(Me.NUD_Th_5)
        Me.Panel_GB_Custom.Controls.Add(Me.NUD_colorboundmin5)
        Me.Panel_GB_Custom.Controls.Add(Me.btn_color2)
        Me.Panel_GB_Custom.Controls.Add(Me.btn_color1)
        Me.Panel_GB_Custom.Controls.Add(Me.NUD_colorboundmax3)
        Me.Panel_GB_Custom.Controls.Add(Me.NUD_Th_3)
        Me.Panel_GB_Custom.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_GB_Custom.Location = New System.Drawing.Point(2, 580)
        Me.Panel_GB_Custom.Name = "Panel_GB_Custom"
        Me.Panel_GB_Custom.Size = New System.Drawing.Size(279, 229)
        Me.Panel_GB_Custom.TabIndex = 385
        '
        'lbl_bound_tot
        '
        Me.lbl_bound_tot.AutoSize = True
        Me.lbl_bound_tot.BackColor = System.Drawing.Color.Transparent
        Me.lbl_bound_tot.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_bound_tot.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_bound_tot.Location = New System.Drawing.Point(4, 204)
        Me.lbl_bound_tot.Name = "lbl_bound_tot"
        Me.lbl_bound_tot.Size = New System.Drawing.Size(143, 15)
        Me.lbl_bound_tot.TabIndex = 141
        Me.lbl_bound_tot.Text = "Tot. Bound Length (µm):"
        '
        'lbl_bound6
        '
        Me.lbl_bound6.AutoSize = True
        Me.lbl_bound6.BackColor = System.Drawing.Color.Transparent
        Me.lbl_bound6.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_bound6.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_bound6.Location = New System.Drawing.Point(209, 178)
        Me.lbl_bound6.Name = "lbl_bound6"
        Me.lbl_bound6.Size = New System.Drawing.Size(10, 15)
        Me.lbl_bound6.TabIndex = 140
        Me.lbl_bound6.Text = "-"
        '
        'lbl_bound5
        '
        Me.lbl_bound5.AutoSize = True
        Me.lbl_bound5.BackColor = System.Drawing.Color.Transparent
        Me.lbl_bound5.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_bound5.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_bound5.Location = New System.Drawing.Point(209, 152)
        Me.lbl_bound5.Name = "lbl_bound5"
        Me.lbl_bound5.Size = New System.Drawing.Size(10, 15)
        Me.lbl_bound5.TabIndex = 140
        Me.lbl_bound5.Text = "-"
        '
        'lbl_bound4
        '
        Me.lbl_bound4.AutoSize = True
        Me.lbl_bound4.BackColor = System.Drawing.Color.Transparent
        Me.lbl_bound4.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_bound4.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_bound4.Location = New System.Drawing.Point(209, 126)
        Me.lbl_bound4.Name = "lbl_bound4"
        Me.lbl_bound4.Size = New System.Drawing.Size(10, 15)
        Me.lbl_bound4.TabIndex = 140
        Me.lbl_bound4.Text = "-"
        '
        'lbl_bound3
        '
        Me.lbl_bound3.AutoSize = True
        Me.lbl_bound3.BackColor = System.Drawing.Color.Transparent
        Me.lbl_bound3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_bound3.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_bound3.Location = New System.Drawing.Point(209, 100)
        Me.lbl_bound3.Name = "lbl_bound3"
        Me.lbl_bound3.Size = New System.Drawing.Size(10, 15)
        Me.lbl_bound3.TabIndex = 140
        Me.lbl_bound3.Text = "-"
        '
        'lbl_bound1
        '
        Me.lbl_bound1.AutoSize = True
        Me.lbl_bound1.BackColor = System.Drawing.Color.Transparent
        Me.lbl_bound1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_bound1.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_bound1.Location = New System.Drawing.Point(209, 48)
        Me.lbl_bound1.Name = "lbl_bound1"
        Me.lbl_bound1.Size = New System.Drawing.Size(10, 15)
        Me.lbl_bound1.TabIndex = 140
        Me.lbl_bound1.Text = "-"
        '
        'lbl_bound2
        '
        Me.lbl_bound2.AutoSize = True
        Me.lbl_bound2.BackColor = System.Drawing.Color.Transparent
        Me.lbl_bound2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_bound2.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_bound2.Location = New System.Drawing.Point(209, 74)
        Me.lbl_bound2.Name = "lbl_bound2"
        Me.lbl_bound2.Size = New System.Drawing.Size(10, 15)
        Me.lbl_bound2.TabIndex = 140
        Me.lbl_bound2.Text = "-"
        '
        'Label247
        '
        Me.Label247.AutoSize = True
        Me.Label247.BackColor = System.Drawing.Color.Transparent
        Me.Label247.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label247.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label247.Location = New System.Drawing.Point(221, 25)
        Me.Label247.Name = "Label247"
        Me.Label247.Size = New System.Drawing.Size(16, 18)
        Me.Label247.TabIndex = 139
        Me.Label247.Text = "%"
        '
        'btn_color6
        '
        Me.btn_color6.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_color6.Enabled = False
        Me.btn_color6.Location = New System.Drawing.Point(143, 173)
        Me.btn_color6.Name = "btn_color6"
        Me.btn_color6.Size = New System.Drawing.Size(23, 25)
        Me.btn_color6.TabIndex = 135
        Me.btn_color6.UseVisualStyleBackColor = False
        '
        'btn_colorbound
        '
        Me.btn_colorbound.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_colorbound.BackgroundImage = CType(resources.GetObject("btn_colorbound.BackgroundImage"), System.Drawing.Image)
        Me.btn_colorbound.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_colorbound.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_colorbound.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_colorbound.FlatAppearance.BorderSize = 0
        Me.btn_colorbound.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_colorbound.Location = New System.Drawing.Point(255, 19)
        Me.btn_colorbound.Name = "btn_colorbound"
        Me.btn_colorbound.Size = New System.Drawing.Size(24, 210)
        Me.btn_colorbound.TabIndex = 122
        Me.btn_colorbound.UseVisualStyleBackColor = False
        '
        'Label244
        '
        Me.Label244.AutoSize = True
        Me.Label244.BackColor = System.Drawing.Color.Transparent
        Me.Label244.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label244.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label244.Location = New System.Drawing.Point(145, 25)
        Me.Label244.Name = "Label244"
        Me.Label244.Size = New System.Drawing.Size(65, 15)
        Me.Label244.TabIndex = 135
        Me.Label244.Text = "Col.  Thick."
        '
        'Label241
        '
        Me.Label241.AutoSize = True
        Me.Label241.BackColor = System.Drawing.Color.Transparent
        Me.Label241.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label241.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label241.Location = New System.Drawing.Point(35, 25)
        Me.Label241.Name = "Label241"
        Me.Label241.Size = New System.Drawing.Size(96, 15)
        Me.Label241.TabIndex = 135
        Me.Label241.Text = "Min/Max Ang (°)"
        '
        'CB_Custom_Bound_All_maps
        '
        Me.CB_Custom_Bound_All_maps.AutoSize = True
        Me.CB_Custom_Bound_All_maps.BackColor = System.Drawing.Color.Transparent
        Me.CB_Custom_Bound_All_maps.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Custom_Bound_All_maps.Location = New System.Drawing.Point(6, 255)
        Me.CB_Custom_Bound_All_maps.Name = "CB_Custom_Bound_All_maps"
        Me.CB_Custom_Bound_All_maps.Size = New System.Drawing.Size(113, 19)
        Me.CB_Custom_Bound_All_maps.TabIndex = 4
        Me.CB_Custom_Bound_All_maps.Text = "Use for all maps"
        Me.CB_Custom_Bound_All_maps.UseVisualStyleBackColor = False
        Me.CB_Custom_Bound_All_maps.Visible = False
        '
        'CB_colorbound6
        '
        Me.CB_colorbound6.AutoSize = True
        Me.CB_colorbound6.BackColor = System.Drawing.Color.Transparent
        Me.CB_colorbound6.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.CB_colorbound6.Location = New System.Drawing.Point(6, 178)
        Me.CB_colorbound6.Name = "CB_colorbound6"
        Me.CB_colorbound6.Size = New System.Drawing.Size(15, 14)
        Me.CB_colorbound6.TabIndex = 4
        Me.CB_colorbound6.UseVisualStyleBackColor = False
        '
        'Lbl_GB_Custom
        '
        Me.Lbl_GB_Custom.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_GB_Custom.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_GB_Custom.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_GB_Custom.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_GB_Custom.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_GB_Custom.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_GB_Custom.Name = "Lbl_GB_Custom"
        Me.Lbl_GB_Custom.Size = New System.Drawing.Size(279, 19)
        Me.Lbl_GB_Custom.TabIndex = 42
        Me.Lbl_GB_Custom.Text = "Custom Colors"
        '
        'CB_colorbound5
        '
        Me.CB_colorbound5.AutoSize = True
        Me.CB_colorbound5.BackColor = System.Drawing.Color.Transparent
        Me.CB_colorbound5.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.CB_colorbound5.Location = New System.Drawing.Point(6, 152)
        Me.CB_colorbound5.Name = "CB_colorbound5"
        Me.CB_colorbound5.Size = New System.Drawing.Size(15, 14)
        Me.CB_colorbound5.TabIndex = 4
        Me.CB_colorbound5.UseVisualStyleBackColor = False
        '
        'NUD_colorboundmin2
        '
        Me.NUD_colorboundmin2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_colorboundmin2.DecimalPlaces = 1
        Me.NUD_colorboundmin2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_colorboundmin2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_colorboundmin2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_colorboundmin2.Location = New System.Drawing.Point(24, 71)
        Me.NUD_colorboundmin2.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_colorboundmin2.Name = "NUD_colorboundmin2"
        Me.NUD_colorboundmin2.Size = New System.Drawing.Size(55, 20)
        Me.NUD_colorboundmin2.TabIndex = 133
        Me.NUD_colorboundmin2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_colorboundmin2.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'CB_colorbound4
        '
        Me.CB_colorbound4.AutoSize = True
        Me.CB_colorbound4.BackColor = System.Drawing.Color.Transparent
        Me.CB_colorbound4.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.CB_colorbound4.Location = New System.Drawing.Point(6, 126)
        Me.CB_colorbound4.Name = "CB_colorbound4"
        Me.CB_colorbound4.Size = New System.Drawing.Size(15, 14)
        Me.CB_colorbound4.TabIndex = 4
        Me.CB_colorbound4.UseVisualStyleBackColor = False
        '
        'CB_colorbound3
        '
        Me.CB_colorbound3.AutoSize = True
        Me.CB_colorbound3.BackColor = System.Drawing.Color.Transparent
        Me.CB_colorbound3.Checked = True
        Me.CB_colorbound3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_colorbound3.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.CB_colorbound3.Location = New System.Drawing.Point(6, 100)
        Me.CB_colorbound3.Name = "CB_colorbound3"
        Me.CB_colorbound3.Size = New System.Drawing.Size(15, 14)
        Me.CB_colorbound3.TabIndex = 4
        Me.CB_colorbound3.UseVisualStyleBackColor = False
        '
        'btn_color4
        '
        Me.btn_color4.BackColor = System.Drawing.Color.White
        Me.btn_color4.Enabled = False
        Me.btn_color4.Location = New System.Drawing.Point(143, 121)
        Me.btn_color4.Name = "btn_color4"
        Me.btn_color4.Size = New System.Drawing.Size(23, 25)
        Me.btn_color4.TabIndex = 135
        Me.btn_color4.UseVisualStyleBackColor = False
        '
        'NUD_colorboundmax2
        '
        Me.NUD_colorboundmax2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_colorboundmax2.DecimalPlaces = 1
        Me.NUD_colorboundmax2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_colorboundmax2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_colorboundmax2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_colorboundmax2.Location = New System.Drawing.Point(84, 71)
        Me.NUD_colorboundmax2.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_colorboundmax2.Name = "NUD_colorboundmax2"
        Me.NUD_colorboundmax2.Size = New System.Drawing.Size(55, 20)
        Me.NUD_colorboundmax2.TabIndex = 134
        Me.NUD_colorboundmax2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_colorboundmax2.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'NUD_colorboundmax6
        '
        Me.NUD_colorboundmax6.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_colorboundmax6.DecimalPlaces = 1
        Me.NUD_colorboundmax6.Enabled = False
        Me.NUD_colorboundmax6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_colorboundmax6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_colorboundmax6.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_colorboundmax6.Location = New System.Drawing.Point(84, 175)
        Me.NUD_colorboundmax6.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_colorboundmax6.Name = "NUD_colorboundmax6"
        Me.NUD_colorboundmax6.Size = New System.Drawing.Size(55, 20)
        Me.NUD_colorboundmax6.TabIndex = 134
        Me.NUD_colorboundmax6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_colorboundmax6.Value = New Decimal(New Integer() {62, 0, 0, 0})
        '
        'NUD_Th_2
        '
        Me.NUD_Th_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Th_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Th_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Th_2.Location = New System.Drawing.Point(170, 71)
        Me.NUD_Th_2.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.NUD_Th_2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Th_2.Name = "NUD_Th_2"
        Me.NUD_Th_2.Size = New System.Drawing.Size(35, 20)
        Me.NUD_Th_2.TabIndex = 134
        Me.NUD_Th_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Th_2.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'btn_color5
        '
        Me.btn_color5.BackColor = System.Drawing.Color.Red
        Me.btn_color5.Enabled = False
        Me.btn_color5.Location = New System.Drawing.Point(143, 147)
        Me.btn_color5.Name = "btn_color5"
        Me.btn_color5.Size = New System.Drawing.Size(23, 25)
        Me.btn_color5.TabIndex = 135
        Me.btn_color5.UseVisualStyleBackColor = False
        '
        'CB_colorbound2
        '
        Me.CB_colorbound2.AutoSize = True
        Me.CB_colorbound2.BackColor = System.Drawing.Color.Transparent
        Me.CB_colorbound2.Checked = True
        Me.CB_colorbound2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_colorbound2.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.CB_colorbound2.Location = New System.Drawing.Point(6, 74)
        Me.CB_colorbound2.Name = "CB_colorbound2"
        Me.CB_colorbound2.Size = New System.Drawing.Size(15, 14)
        Me.CB_colorbound2.TabIndex = 4
        Me.CB_colorbound2.UseVisualStyleBackColor = False
        '
        'NUD_Th_6
        '
        Me.NUD_Th_6.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Th_6.Enabled = False
        Me.NUD_Th_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Th_6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Th_6.Location = New System.Drawing.Point(170, 175)
        Me.NUD_Th_6.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.NUD_Th_6.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Th_6.Name = "NUD_Th_6"
        Me.NUD_Th_6.Size = New System.Drawing.Size(35, 20)
        Me.NUD_Th_6.TabIndex = 134
        Me.NUD_Th_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Th_6.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_colorboundmin1
        '
        Me.NUD_colorboundmin1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_colorboundmin1.DecimalPlaces = 1
        Me.NUD_colorboundmin1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_colorboundmin1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_colorboundmin1.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_colorboundmin1.Location = New System.Drawing.Point(24, 45)
        Me.NUD_colorboundmin1.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_colorboundmin1.Name = "NUD_colorboundmin1"
        Me.NUD_colorboundmin1.Size = New System.Drawing.Size(55, 20)
        Me.NUD_colorboundmin1.TabIndex = 133
        Me.NUD_colorboundmin1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_colorboundmin1.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NUD_colorboundmax4
        '
        Me.NUD_colorboundmax4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_colorboundmax4.DecimalPlaces = 1
        Me.NUD_colorboundmax4.Enabled = False
        Me.NUD_colorboundmax4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_colorboundmax4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_colorboundmax4.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_colorboundmax4.Location = New System.Drawing.Point(84, 123)
        Me.NUD_colorboundmax4.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_colorboundmax4.Name = "NUD_colorboundmax4"
        Me.NUD_colorboundmax4.Size = New System.Drawing.Size(55, 20)
        Me.NUD_colorboundmax4.TabIndex = 134
        Me.NUD_colorboundmax4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_colorboundmax4.Value = New Decimal(New Integer() {62, 0, 0, 0})
        '
        'CB_colorbound1
        '
        Me.CB_colorbound1.AutoSize = True
        Me.CB_colorbound1.BackColor = System.Drawing.Color.Transparent
        Me.CB_colorbound1.Checked = True
        Me.CB_colorbound1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_colorbound1.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.CB_colorbound1.Location = New System.Drawing.Point(6, 48)
        Me.CB_colorbound1.Name = "CB_colorbound1"
        Me.CB_colorbound1.Size = New System.Drawing.Size(15, 14)
        Me.CB_colorbound1.TabIndex = 4
        Me.CB_colorbound1.UseVisualStyleBackColor = False
        '
        'NUD_Th_4
        '
        Me.NUD_Th_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Th_4.Enabled = False
        Me.NUD_Th_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Th_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Th_4.Location = New System.Drawing.Point(170, 123)
        Me.NUD_Th_4.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.NUD_Th_4.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Th_4.Name = "NUD_Th_4"
        Me.NUD_Th_4.Size = New System.Drawing.Size(35, 20)
        Me.NUD_Th_4.TabIndex = 134
        Me.NUD_Th_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Th_4.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_colorboundmin3
        '
        Me.NUD_colorboundmin3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_colorboundmin3.DecimalPlaces = 1
        Me.NUD_colorboundmin3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_colorboundmin3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_colorboundmin3.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_colorboundmin3.Location = New System.Drawing.Point(24, 97)
        Me.NUD_colorboundmin3.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_colorboundmin3.Name = "NUD_colorboundmin3"
        Me.NUD_colorboundmin3.Size = New System.Drawing.Size(55, 20)
        Me.NUD_colorboundmin3.TabIndex = 133
        Me.NUD_colorboundmin3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_colorboundmin3.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'NUD_colorboundmin6
        '
        Me.NUD_colorboundmin6.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_colorboundmin6.DecimalPlaces = 1
        Me.NUD_colorboundmin6.Enabled = False
        Me.NUD_colorboundmin6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_colorboundmin6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_colorboundmin6.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_colorboundmin6.Location = New System.Drawing.Point(24, 175)
        Me.NUD_colorboundmin6.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_colorboundmin6.Name = "NUD_colorboundmin6"
        Me.NUD_colorboundmin6.Size = New System.Drawing.Size(55, 20)
        Me.NUD_colorboundmin6.TabIndex = 133
        Me.NUD_colorboundmin6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_colorboundmin6.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NUD_colorboundmax1
        '
        Me.NUD_colorboundmax1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_colorboundmax1.DecimalPlaces = 1
        Me.NUD_colorboundmax1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_colorboundmax1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_colorboundmax1.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_colorboundmax1.Location = New System.Drawing.Point(84, 45)
        Me.NUD_colorboundmax1.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_colorboundmax1.Name = "NUD_colorboundmax1"
        Me.NUD_colorboundmax1.Size = New System.Drawing.Size(55, 20)
        Me.NUD_colorboundmax1.TabIndex = 134
        Me.NUD_colorboundmax1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_colorboundmax1.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NUD_colorboundmin4
        '
        Me.NUD_colorboundmin4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_colorboundmin4.DecimalPlaces = 1
        Me.NUD_colorboundmin4.Enabled = False
        Me.NUD_colorboundmin4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_colorboundmin4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_colorboundmin4.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_colorboundmin4.Location = New System.Drawing.Point(24, 123)
        Me.NUD_colorboundmin4.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_colorboundmin4.Name = "NUD_colorboundmin4"
        Me.NUD_colorboundmin4.Size = New System.Drawing.Size(55, 20)
        Me.NUD_colorboundmin4.TabIndex = 133
        Me.NUD_colorboundmin4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_colorboundmin4.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'btn_color3
        '
        Me.btn_color3.BackColor = System.Drawing.Color.Black
        Me.btn_color3.Location = New System.Drawing.Point(143, 95)
        Me.btn_color3.Name = "btn_color3"
        Me.btn_color3.Size = New System.Drawing.Size(23, 25)
        Me.btn_color3.TabIndex = 135
        Me.btn_color3.UseVisualStyleBackColor = False
        '
        'NUD_colorboundmax5
        '
        Me.NUD_colorboundmax5.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_colorboundmax5.DecimalPlaces = 1
        Me.NUD_colorboundmax5.Enabled = False
        Me.NUD_colorboundmax5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_colorboundmax5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_colorboundmax5.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_colorboundmax5.Location = New System.Drawing.Point(84, 149)
        Me.NUD_colorboundmax5.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_colorboundmax5.Name = "NUD_colorboundmax5"
        Me.NUD_colorboundmax5.Size = New System.Drawing.Size(55, 20)
        Me.NUD_colorboundmax5.TabIndex = 134
        Me.NUD_colorboundmax5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_colorboundmax5.Value = New Decimal(New Integer() {62, 0, 0, 0})
        '
        'NUD_Th_1
        '
        Me.NUD_Th_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Th_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Th_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Th_1.Location = New System.Drawing.Point(170, 45)
        Me.NUD_Th_1.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.NUD_Th_1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Th_1.Name = "NUD_Th_1"
        Me.NUD_Th_1.Size = New System.Drawing.Size(35, 20)
        Me.NUD_Th_1.TabIndex = 134
        Me.NUD_Th_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Th_1.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NUD_Th_5
        '
        Me.NUD_Th_5.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Th_5.Enabled = False
        Me.NUD_Th_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Th_5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Th_5.Location = New System.Drawing.Point(170, 149)
        Me.NUD_Th_5.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.NUD_Th_5.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Th_5.Name = "NUD_Th_5"
        Me.NUD_Th_5.Size = New System.Drawing.Size(35, 20)
        Me.NUD_Th_5.TabIndex = 134
        Me.NUD_Th_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Th_5.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_colorboundmin5
        '
        Me.NUD_colorboundmin5.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_colorboundmin5.DecimalPlaces = 1
        Me.NUD_colorboundmin5.Enabled = False
        Me.NUD_colorboundmin5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_colorboundmin5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_colorboundmin5.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_colorboundmin5.Location = New System.Drawing.Point(24, 149)
        Me.NUD_colorboundmin5.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_colorboundmin5.Name = "NUD_colorboundmin5"
        Me.NUD_colorboundmin5.Size = New System.Drawing.Size(55, 20)
        Me.NUD_colorboundmin5.TabIndex = 133
        Me.NUD_colorboundmin5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_colorboundmin5.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'btn_color2
        '
        Me.btn_color2.BackColor = System.Drawing.Color.Red
        Me.btn_color2.Location = New System.Drawing.Point(143, 69)
        Me.btn_color2.Name = "btn_color2"
        Me.btn_color2.Size = New System.Drawing.Size(23, 25)
        Me.btn_color2.TabIndex = 135
        Me.btn_color2.UseVisualStyleBackColor = False
        '
        'btn_color1
        '
        Me.btn_color1.BackColor = System.Drawing.Color.White
        Me.btn_color1.Location = New System.Drawing.Point(143, 43)
        Me.btn_color1.Name = "btn_color1"
        Me.btn_color1.Size = New System.Drawing.Size(23, 25)
        Me.btn_color1.TabIndex = 135
        Me.btn_color1.UseVisualStyleBackColor = False
        '
        'NUD_colorboundmax3
        '
        Me.NUD_colorboundmax3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_colorboundmax3.DecimalPlaces = 1
        Me.NUD_colorboundmax3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_colorboundmax3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_colorboundmax3.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_colorboundmax3.Location = New System.Drawing.Point(84, 97)
        Me.NUD_colorboundmax3.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_colorboundmax3.Name = "NUD_colorboundmax3"
        Me.NUD_colorboundmax3.Size = New System.Drawing.Size(55, 20)
        Me.NUD_colorboundmax3.TabIndex = 134
        Me.NUD_colorboundmax3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_colorboundmax3.Value = New Decimal(New Integer() {62, 0, 0, 0})
        '
        'NUD_Th_3
        '
        Me.NUD_Th_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Th_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Th_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Th_3.Location = New System.Drawing.Point(170, 97)
        Me.NUD_Th_3.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.NUD_Th_3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Th_3.Name = "NUD_Th_3"
        Me.NUD_Th_3.Size = New System.Drawing.Size(35, 20)
        Me.NUD_Th_3.TabIndex = 134
        Me.NUD_Th_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Th_3.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Bound_Adv
        '
        Me.Bound_Adv.AutoScroll = True
        Me.Bound_Adv.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Bound_Adv.Controls.Add(Me.FlowLayoutPanel9)
        Me.Bound_Adv.Location = New System.Drawing.Point(4, 22)
        Me.Bound_Adv.Margin = New System.Windows.Forms.Padding(0)
        Me.Bound_Adv.Name = "Bound_Adv"
        Me.Bound_Adv.Size = New System.Drawing.Size(304, 866)
        Me.Bound_Adv.TabIndex = 6
        Me.Bound_Adv.Text = "Bound. Adv."
        '
        'FlowLayoutPanel9
        '
        Me.FlowLayoutPanel9.Controls.Add(Me.Panel_GB_Bound_normal)
        Me.FlowLayoutPanel9.Controls.Add(Me.Panel_GB_Distance)
        Me.FlowLayoutPanel9.Controls.Add(Me.Panel_GB_Triple_point)
        Me.FlowLayoutPanel9.Controls.Add(Me.Panel_GB_Completion)
        Me.FlowLayoutPanel9.Controls.Add(Me.Panel_GB_Exclude)
        Me.FlowLayoutPanel9.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel9.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.FlowLayoutPanel9.Name = "FlowLayoutPanel9"
        Me.FlowLayoutPanel9.Size = New System.Drawing.Size(283, 810)
        Me.FlowLayoutPanel9.TabIndex = 413
        '
        'Panel_GB_Bound_normal
        '
        Me.Panel_GB_Bound_normal.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_GB_Bound_normal.Controls.Add(Me.Panel3)
        Me.Panel_GB_Bound_normal.Controls.Add(Me.CB_Bound_weighted)
        Me.Panel_GB_Bound_normal.Controls.Add(Me.ChartBound_normal_pasdeso)
        Me.Panel_GB_Bound_normal.Controls.Add(Me.ChartBound_normal)
        Me.Panel_GB_Bound_normal.Controls.Add(Me.Panel10)
        Me.Panel_GB_Bound_normal.Controls.Add(Me.Panel9)
        Me.Panel_GB_Bound_normal.Controls.Add(Me.Label112)
        Me.Panel_GB_Bound_normal.Controls.Add(Me.Label177)
        Me.Panel_GB_Bound_normal.Controls.Add(Me.btn_save_normal)
        Me.Panel_GB_Bound_normal.Controls.Add(Me.NUD_arrows_thickness)
        Me.Panel_GB_Bound_normal.Controls.Add(Me.NUD_arrows_size)
        Me.Panel_GB_Bound_normal.Controls.Add(Me.Label146)
        Me.Panel_GB_Bound_normal.Controls.Add(Me.btn_normals)
        Me.Panel_GB_Bound_normal.Controls.Add(Me.NUD_kernel_nomals)
        Me.Panel_GB_Bound_normal.Controls.Add(Me.lbl_GB_Bound_normal)
        Me.Panel_GB_Bound_normal.Controls.Add(Me.Label147)
        Me.Panel_GB_Bound_normal.Location = New System.Drawing.Point(3, 3)
        Me.Panel_GB_Bound_normal.Name = "Panel_GB_Bound_normal"
        Me.Panel_GB_Bound_normal.Size = New System.Drawing.Size(279, 580)
        Me.Panel_GB_Bound_normal.TabIndex = 380
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.RB_GB_normal_vertical)
        Me.Panel3.Controls.Add(Me.RB_GB_normal_horizontal)
        Me.Panel3.Location = New System.Drawing.Point(4, 495)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(245, 29)
        Me.Panel3.TabIndex = 465
        '
        'RB_GB_normal_vertical
        '
        Me.RB_GB_normal_vertical.AutoSize = True
        Me.RB_GB_normal_vertical.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_GB_normal_vertical.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_GB_normal_vertical.Location = New System.Drawing.Point(119, 5)
        Me.RB_GB_normal_vertical.Name = "RB_GB_normal_vertical"
        Me.RB_GB_normal_vertical.Size = New System.Drawing.Size(90, 19)
        Me.RB_GB_normal_vertical.TabIndex = 163
        Me.RB_GB_normal_vertical.Text = "wrt Vertical"
        Me.RB_GB_normal_vertical.UseVisualStyleBackColor = True
        '
        'RB_GB_normal_horizontal
        '
        Me.RB_GB_normal_horizontal.AutoSize = True
        Me.RB_GB_normal_horizontal.Checked = True
        Me.RB_GB_normal_horizontal.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_GB_normal_horizontal.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_GB_normal_horizontal.Location = New System.Drawing.Point(8, 5)
        Me.RB_GB_normal_horizontal.Name = "RB_GB_normal_horizontal"
        Me.RB_GB_normal_horizontal.Size = New System.Drawing.Size(105, 19)
        Me.RB_GB_normal_horizontal.TabIndex = 162
        Me.RB_GB_normal_horizontal.TabStop = True
        Me.RB_GB_normal_horizontal.Text = "wrt Horizontal"
        Me.RB_GB_normal_horizontal.UseVisualStyleBackColor = True
        '
        'CB_Bound_weighted
        '
        Me.CB_Bound_weighted.AutoSize = True
        Me.CB_Bound_weighted.BackColor = System.Drawing.Color.Transparent
        Me.CB_Bound_weighted.Checked = True
        Me.CB_Bound_weighted.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Bound_weighted.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Bound_weighted.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Bound_weighted.Location = New System.Drawing.Point(7, 542)
        Me.CB_Bound_weighted.Name = "CB_Bound_weighted"
        Me.CB_Bound_weighted.Size = New System.Drawing.Size(139, 19)
        Me.CB_Bound_weighted.TabIndex = 463
        Me.CB_Bound_weighted.Text = "Weighted by Length"
        Me.CB_Bound_weighted.UseVisualStyleBackColor = False
        '
        'ChartBound_normal_pasdeso
        '
        Me.ChartBound_normal_pasdeso.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChartBound_normal_pasdeso.BackColor = System.Drawing.Color.Transparent
        ChartArea1.AlignmentOrientation = System.Windows.Forms.DataVisualization.Charting.AreaAlignmentOrientations.Horizontal
        ChartArea1.Area3DStyle.IsRightAngleAxes = False
        ChartArea1.Area3DStyle.LightStyle = System.Windows.Forms.DataVisualization.Charting.LightStyle.Realistic
        ChartArea1.Area3DStyle.WallWidth = 1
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
        ChartArea1.AxisX.Title = "Angle wrt horizontal"
        ChartArea1.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        ChartArea1.AxisY.Title = "%"
        ChartArea1.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.ChartBound_normal_pasdeso.ChartAreas.Add(ChartArea1)
        Me.ChartBound_normal_pasdeso.Location = New System.Drawing.Point(4, 111)
        Me.ChartBound_normal_pasdeso.Name = "ChartBound_normal_pasdeso"
        Series1.ChartArea = "ChartArea1"
        Series1.Name = "Series1"
        Series2.ChartArea = "ChartArea1"
        Series2.Name = "Series2"
        Series3.ChartArea = "ChartArea1"
        Series3.Name = "Series3"
        Me.ChartBound_normal_pasdeso.Series.Add(Series1)
        Me.ChartBound_normal_pasdeso.Series.Add(Series2)
        Me.ChartBound_normal_pasdeso.Series.Add(Series3)
        Me.ChartBound_normal_pasdeso.Size = New System.Drawing.Size(250, 185)
        Me.ChartBound_normal_pasdeso.TabIndex = 455
        Me.ChartBound_normal_pasdeso.Text = "Chart1"
        Title1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title1.ForeColor = System.Drawing.Color.GhostWhite
        Title1.Name = "Title1"
        Title1.Text = "All Boundaries Disor."
        Me.ChartBound_normal_pasdeso.Titles.Add(Title1)
        '
        'ChartBound_normal
        '
        Me.ChartBound_normal.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChartBound_normal.BackColor = System.Drawing.Color.Transparent
        ChartArea2.AlignmentOrientation = System.Windows.Forms.DataVisualization.Charting.AreaAlignmentOrientations.Horizontal
        ChartArea2.Area3DStyle.Enable3D = True
        ChartArea2.Area3DStyle.IsRightAngleAxes = False
        ChartArea2.Area3DStyle.LightStyle = System.Windows.Forms.DataVisualization.Charting.LightStyle.Realistic
        ChartArea2.Area3DStyle.WallWidth = 1
        ChartArea2.AxisX.IsLabelAutoFit = False
        ChartArea2.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea2.AxisX.LabelAutoFitMinFontSize = 8
        ChartArea2.AxisX.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisX.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisX.MajorGrid.Enabled = False
        ChartArea2.AxisX.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisX.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisX.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisX.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisX.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisX2.IsLabelAutoFit = False
        ChartArea2.AxisX2.LabelAutoFitMaxFontSize = 8
        ChartArea2.AxisX2.LabelAutoFitMinFontSize = 8
        ChartArea2.AxisX2.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisX2.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisX2.MajorGrid.Enabled = False
        ChartArea2.AxisX2.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisX2.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisX2.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisX2.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisX2.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisY.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[False]
        ChartArea2.AxisY.IsLabelAutoFit = False
        ChartArea2.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea2.AxisY.LabelAutoFitMinFontSize = 8
        ChartArea2.AxisY.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisY.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisY.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea2.AxisY.MajorGrid.LineWidth = 0
        ChartArea2.AxisY.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisY.MajorTickMark.Size = 0!
        ChartArea2.AxisY.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisY.MinorGrid.LineWidth = 0
        ChartArea2.AxisY.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisY.MinorTickMark.Size = 0!
        ChartArea2.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisY.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisY2.IsLabelAutoFit = False
        ChartArea2.AxisY2.LabelAutoFitMaxFontSize = 8
        ChartArea2.AxisY2.LabelAutoFitMinFontSize = 8
        ChartArea2.AxisY2.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisY2.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisY2.MajorGrid.Enabled = False
        ChartArea2.AxisY2.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisY2.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisY2.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisY2.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisY2.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea2.BackColor = System.Drawing.Color.Transparent
        ChartArea2.BackSecondaryColor = System.Drawing.Color.Black
        ChartArea2.BorderColor = System.Drawing.Color.Transparent
        ChartArea2.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea2.BorderWidth = 0
        ChartArea2.InnerPlotPosition.Auto = False
        ChartArea2.InnerPlotPosition.Height = 87.17999!
        ChartArea2.InnerPlotPosition.Width = 97.20745!
        ChartArea2.InnerPlotPosition.X = 2.32391!
        ChartArea2.InnerPlotPosition.Y = 0.57504!
        ChartArea2.Name = "ChartArea1"
        ChartArea2.Position.Auto = False
        ChartArea2.Position.Height = 75.0!
        ChartArea2.Position.Width = 100.0!
        Me.ChartBound_normal.ChartAreas.Add(ChartArea2)
        Me.ChartBound_normal.Location = New System.Drawing.Point(3, 302)
        Me.ChartBound_normal.Name = "ChartBound_normal"
        Series4.ChartArea = "ChartArea1"
        Series4.Name = "Series1"
        Series5.ChartArea = "ChartArea1"
        Series5.Name = "Series2"
        Series6.ChartArea = "ChartArea1"
        Series6.Name = "Series3"
        Me.ChartBound_normal.Series.Add(Series4)
        Me.ChartBound_normal.Series.Add(Series5)
        Me.ChartBound_normal.Series.Add(Series6)
        Me.ChartBound_normal.Size = New System.Drawing.Size(250, 192)
        Me.ChartBound_normal.TabIndex = 454
        Me.ChartBound_normal.Text = "ChartBound_normal"
        Title2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title2.ForeColor = System.Drawing.Color.GhostWhite
        Title2.Name = "Title1"
        Title2.Text = "As function of GB Disor."
        Me.ChartBound_normal.Titles.Add(Title2)
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.RB_normal_thick_custom)
        Me.Panel10.Controls.Add(Me.RB_normal_thick_defaut)
        Me.Panel10.Location = New System.Drawing.Point(51, 79)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(144, 29)
        Me.Panel10.TabIndex = 167
        '
        'RB_normal_thick_custom
        '
        Me.RB_normal_thick_custom.AutoSize = True
        Me.RB_normal_thick_custom.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_normal_thick_custom.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_normal_thick_custom.Location = New System.Drawing.Point(74, 5)
        Me.RB_normal_thick_custom.Name = "RB_normal_thick_custom"
        Me.RB_normal_thick_custom.Size = New System.Drawing.Size(70, 19)
        Me.RB_normal_thick_custom.TabIndex = 163
        Me.RB_normal_thick_custom.Text = "Custom:"
        Me.RB_normal_thick_custom.UseVisualStyleBackColor = True
        '
        'RB_normal_thick_defaut
        '
        Me.RB_normal_thick_defaut.AutoSize = True
        Me.RB_normal_thick_defaut.Checked = True
    End Sub

End Class
