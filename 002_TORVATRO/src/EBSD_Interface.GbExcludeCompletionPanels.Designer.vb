Partial Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
Private Sub InitializeComponentPart9()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EBSD_Interface))
        Me.RB_normal_thick_defaut.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_normal_thick_defaut.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_normal_thick_defaut.Location = New System.Drawing.Point(8, 5)
        Me.RB_normal_thick_defaut.Name = "RB_normal_thick_defaut"
        Me.RB_normal_thick_defaut.Size = New System.Drawing.Size(65, 19)
        Me.RB_normal_thick_defaut.TabIndex = 162
        Me.RB_normal_thick_defaut.TabStop = True
        Me.RB_normal_thick_defaut.Text = "Default"
        Me.RB_normal_thick_defaut.UseVisualStyleBackColor = True
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.RB_normals_lenght_custom)
        Me.Panel9.Controls.Add(Me.RB_normals_lenght_defaut)
        Me.Panel9.Location = New System.Drawing.Point(51, 55)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(144, 25)
        Me.Panel9.TabIndex = 166
        '
        'RB_normals_lenght_custom
        '
        Me.RB_normals_lenght_custom.AutoSize = True
        Me.RB_normals_lenght_custom.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_normals_lenght_custom.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_normals_lenght_custom.Location = New System.Drawing.Point(74, 2)
        Me.RB_normals_lenght_custom.Name = "RB_normals_lenght_custom"
        Me.RB_normals_lenght_custom.Size = New System.Drawing.Size(70, 19)
        Me.RB_normals_lenght_custom.TabIndex = 165
        Me.RB_normals_lenght_custom.Text = "Custom:"
        Me.RB_normals_lenght_custom.UseVisualStyleBackColor = True
        '
        'RB_normals_lenght_defaut
        '
        Me.RB_normals_lenght_defaut.AutoSize = True
        Me.RB_normals_lenght_defaut.Checked = True
        Me.RB_normals_lenght_defaut.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_normals_lenght_defaut.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_normals_lenght_defaut.Location = New System.Drawing.Point(8, 2)
        Me.RB_normals_lenght_defaut.Name = "RB_normals_lenght_defaut"
        Me.RB_normals_lenght_defaut.Size = New System.Drawing.Size(65, 19)
        Me.RB_normals_lenght_defaut.TabIndex = 164
        Me.RB_normals_lenght_defaut.TabStop = True
        Me.RB_normals_lenght_defaut.Text = "Default"
        Me.RB_normals_lenght_defaut.UseVisualStyleBackColor = True
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.BackColor = System.Drawing.Color.Transparent
        Me.Label112.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label112.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label112.Location = New System.Drawing.Point(11, 86)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(42, 15)
        Me.Label112.TabIndex = 161
        Me.Label112.Text = "Thick.:"
        '
        'Label177
        '
        Me.Label177.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label177.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label177.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label177.Location = New System.Drawing.Point(154, 535)
        Me.Label177.Name = "Label177"
        Me.Label177.Size = New System.Drawing.Size(45, 31)
        Me.Label177.TabIndex = 137
        Me.Label177.Text = "Export Values"
        '
        'btn_save_normal
        '
        Me.btn_save_normal.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_save_normal.BackgroundImage = My.Resources.Resources.file_text2_bleu
        Me.btn_save_normal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_save_normal.FlatAppearance.BorderSize = 0
        Me.btn_save_normal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_save_normal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_save_normal.ForeColor = System.Drawing.SystemColors.Window
        Me.btn_save_normal.Location = New System.Drawing.Point(201, 526)
        Me.btn_save_normal.Name = "btn_save_normal"
        Me.btn_save_normal.Size = New System.Drawing.Size(49, 48)
        Me.btn_save_normal.TabIndex = 136
        Me.btn_save_normal.UseVisualStyleBackColor = False
        '
        'NUD_arrows_thickness
        '
        Me.NUD_arrows_thickness.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_arrows_thickness.Enabled = False
        Me.NUD_arrows_thickness.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_arrows_thickness.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_arrows_thickness.Location = New System.Drawing.Point(195, 85)
        Me.NUD_arrows_thickness.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_arrows_thickness.Name = "NUD_arrows_thickness"
        Me.NUD_arrows_thickness.Size = New System.Drawing.Size(55, 20)
        Me.NUD_arrows_thickness.TabIndex = 128
        Me.NUD_arrows_thickness.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_arrows_thickness.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'NUD_arrows_size
        '
        Me.NUD_arrows_size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_arrows_size.Enabled = False
        Me.NUD_arrows_size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_arrows_size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_arrows_size.Location = New System.Drawing.Point(195, 56)
        Me.NUD_arrows_size.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_arrows_size.Name = "NUD_arrows_size"
        Me.NUD_arrows_size.Size = New System.Drawing.Size(55, 20)
        Me.NUD_arrows_size.TabIndex = 128
        Me.NUD_arrows_size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_arrows_size.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label146
        '
        Me.Label146.AutoSize = True
        Me.Label146.BackColor = System.Drawing.Color.Transparent
        Me.Label146.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label146.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label146.Location = New System.Drawing.Point(4, 58)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(49, 15)
        Me.Label146.TabIndex = 129
        Me.Label146.Text = "Lenght:"
        '
        'btn_normals
        '
        Me.btn_normals.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_normals.BackgroundImage = CType(resources.GetObject("btn_normals.BackgroundImage"), System.Drawing.Image)
        Me.btn_normals.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_normals.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_normals.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_normals.FlatAppearance.BorderSize = 0
        Me.btn_normals.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_normals.Location = New System.Drawing.Point(255, 19)
        Me.btn_normals.Name = "btn_normals"
        Me.btn_normals.Size = New System.Drawing.Size(24, 561)
        Me.btn_normals.TabIndex = 122
        Me.btn_normals.UseVisualStyleBackColor = False
        '
        'NUD_kernel_nomals
        '
        Me.NUD_kernel_nomals.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_kernel_nomals.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_kernel_nomals.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_kernel_nomals.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_kernel_nomals.Location = New System.Drawing.Point(95, 29)
        Me.NUD_kernel_nomals.Maximum = New Decimal(New Integer() {51, 0, 0, 0})
        Me.NUD_kernel_nomals.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_kernel_nomals.Name = "NUD_kernel_nomals"
        Me.NUD_kernel_nomals.Size = New System.Drawing.Size(61, 20)
        Me.NUD_kernel_nomals.TabIndex = 128
        Me.NUD_kernel_nomals.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_kernel_nomals.Value = New Decimal(New Integer() {21, 0, 0, 0})
        '
        'lbl_GB_Bound_normal
        '
        Me.lbl_GB_Bound_normal.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lbl_GB_Bound_normal.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_GB_Bound_normal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_GB_Bound_normal.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_GB_Bound_normal.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_GB_Bound_normal.Location = New System.Drawing.Point(0, 0)
        Me.lbl_GB_Bound_normal.Name = "lbl_GB_Bound_normal"
        Me.lbl_GB_Bound_normal.Size = New System.Drawing.Size(279, 19)
        Me.lbl_GB_Bound_normal.TabIndex = 42
        Me.lbl_GB_Bound_normal.Text = "Boundary Normals"
        '
        'Label147
        '
        Me.Label147.AutoSize = True
        Me.Label147.BackColor = System.Drawing.Color.Transparent
        Me.Label147.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label147.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label147.Location = New System.Drawing.Point(18, 30)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(71, 15)
        Me.Label147.TabIndex = 129
        Me.Label147.Text = "Kernel size:"
        '
        'Panel_GB_Distance
        '
        Me.Panel_GB_Distance.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_GB_Distance.Controls.Add(Me.btn_colorbar_distance_to_GB)
        Me.Panel_GB_Distance.Controls.Add(Me.Label201)
        Me.Panel_GB_Distance.Controls.Add(Me.btn_distance_to_GB)
        Me.Panel_GB_Distance.Controls.Add(Me.lbl_GB_Distance)
        Me.Panel_GB_Distance.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_GB_Distance.Location = New System.Drawing.Point(3, 589)
        Me.Panel_GB_Distance.Name = "Panel_GB_Distance"
        Me.Panel_GB_Distance.Size = New System.Drawing.Size(279, 63)
        Me.Panel_GB_Distance.TabIndex = 411
        '
        'btn_colorbar_distance_to_GB
        '
        Me.btn_colorbar_distance_to_GB.Location = New System.Drawing.Point(66, 31)
        Me.btn_colorbar_distance_to_GB.Name = "btn_colorbar_distance_to_GB"
        Me.btn_colorbar_distance_to_GB.Size = New System.Drawing.Size(177, 19)
        Me.btn_colorbar_distance_to_GB.TabIndex = 468
        Me.btn_colorbar_distance_to_GB.UseVisualStyleBackColor = True
        '
        'Label201
        '
        Me.Label201.AutoSize = True
        Me.Label201.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label201.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label201.Location = New System.Drawing.Point(7, 32)
        Me.Label201.Name = "Label201"
        Me.Label201.Size = New System.Drawing.Size(57, 15)
        Me.Label201.TabIndex = 467
        Me.Label201.Text = "Colorbar:"
        '
        'btn_distance_to_GB
        '
        Me.btn_distance_to_GB.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_distance_to_GB.BackgroundImage = CType(resources.GetObject("btn_distance_to_GB.BackgroundImage"), System.Drawing.Image)
        Me.btn_distance_to_GB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_distance_to_GB.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_distance_to_GB.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_distance_to_GB.FlatAppearance.BorderSize = 0
        Me.btn_distance_to_GB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_distance_to_GB.Location = New System.Drawing.Point(255, 19)
        Me.btn_distance_to_GB.Name = "btn_distance_to_GB"
        Me.btn_distance_to_GB.Size = New System.Drawing.Size(24, 44)
        Me.btn_distance_to_GB.TabIndex = 122
        Me.btn_distance_to_GB.UseVisualStyleBackColor = False
        '
        'lbl_GB_Distance
        '
        Me.lbl_GB_Distance.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lbl_GB_Distance.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_GB_Distance.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_GB_Distance.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_GB_Distance.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_GB_Distance.Location = New System.Drawing.Point(0, 0)
        Me.lbl_GB_Distance.Name = "lbl_GB_Distance"
        Me.lbl_GB_Distance.Size = New System.Drawing.Size(279, 19)
        Me.lbl_GB_Distance.TabIndex = 42
        Me.lbl_GB_Distance.Text = "Shortest Distance to Grain Boundaries"
        '
        'Panel_GB_Triple_point
        '
        Me.Panel_GB_Triple_point.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_GB_Triple_point.Controls.Add(Me.Label37)
        Me.Panel_GB_Triple_point.Controls.Add(Me.RB_triple_size_custom)
        Me.Panel_GB_Triple_point.Controls.Add(Me.RB_triple_size_defaut)
        Me.Panel_GB_Triple_point.Controls.Add(Me.NUD_triple_size)
        Me.Panel_GB_Triple_point.Controls.Add(Me.Label109)
        Me.Panel_GB_Triple_point.Controls.Add(Me.btn_triple_points)
        Me.Panel_GB_Triple_point.Controls.Add(Me.lbl_GB_Triple_point)
        Me.Panel_GB_Triple_point.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_GB_Triple_point.Location = New System.Drawing.Point(3, 658)
        Me.Panel_GB_Triple_point.Name = "Panel_GB_Triple_point"
        Me.Panel_GB_Triple_point.Size = New System.Drawing.Size(279, 92)
        Me.Panel_GB_Triple_point.TabIndex = 412
        '
        'Label37
        '
        Me.Label37.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label37.Location = New System.Drawing.Point(1, 54)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(246, 35)
        Me.Label37.TabIndex = 464
        Me.Label37.Text = "--> TORVATRO_OUT_triple.out file" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     will be created in your work" &
    "ing directory"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RB_triple_size_custom
        '
        Me.RB_triple_size_custom.AutoSize = True
        Me.RB_triple_size_custom.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_triple_size_custom.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_triple_size_custom.Location = New System.Drawing.Point(109, 31)
        Me.RB_triple_size_custom.Name = "RB_triple_size_custom"
        Me.RB_triple_size_custom.Size = New System.Drawing.Size(70, 19)
        Me.RB_triple_size_custom.TabIndex = 162
        Me.RB_triple_size_custom.Text = "Custom:"
        Me.RB_triple_size_custom.UseVisualStyleBackColor = True
        '
        'RB_triple_size_defaut
        '
        Me.RB_triple_size_defaut.AutoSize = True
        Me.RB_triple_size_defaut.Checked = True
        Me.RB_triple_size_defaut.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_triple_size_defaut.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_triple_size_defaut.Location = New System.Drawing.Point(43, 31)
        Me.RB_triple_size_defaut.Name = "RB_triple_size_defaut"
        Me.RB_triple_size_defaut.Size = New System.Drawing.Size(65, 19)
        Me.RB_triple_size_defaut.TabIndex = 161
        Me.RB_triple_size_defaut.TabStop = True
        Me.RB_triple_size_defaut.Text = "Default"
        Me.RB_triple_size_defaut.UseVisualStyleBackColor = True
        '
        'NUD_triple_size
        '
        Me.NUD_triple_size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_triple_size.Enabled = False
        Me.NUD_triple_size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_triple_size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_triple_size.Location = New System.Drawing.Point(185, 31)
        Me.NUD_triple_size.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_triple_size.Name = "NUD_triple_size"
        Me.NUD_triple_size.Size = New System.Drawing.Size(61, 20)
        Me.NUD_triple_size.TabIndex = 130
        Me.NUD_triple_size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_triple_size.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.BackColor = System.Drawing.Color.Transparent
        Me.Label109.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label109.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label109.Location = New System.Drawing.Point(7, 33)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(33, 15)
        Me.Label109.TabIndex = 131
        Me.Label109.Text = "Size:"
        '
        'btn_triple_points
        '
        Me.btn_triple_points.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_triple_points.BackgroundImage = CType(resources.GetObject("btn_triple_points.BackgroundImage"), System.Drawing.Image)
        Me.btn_triple_points.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_triple_points.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_triple_points.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_triple_points.FlatAppearance.BorderSize = 0
        Me.btn_triple_points.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_triple_points.Location = New System.Drawing.Point(255, 19)
        Me.btn_triple_points.Name = "btn_triple_points"
        Me.btn_triple_points.Size = New System.Drawing.Size(24, 73)
        Me.btn_triple_points.TabIndex = 122
        Me.btn_triple_points.UseVisualStyleBackColor = False
        '
        'lbl_GB_Triple_point
        '
        Me.lbl_GB_Triple_point.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lbl_GB_Triple_point.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_GB_Triple_point.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_GB_Triple_point.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_GB_Triple_point.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_GB_Triple_point.Location = New System.Drawing.Point(0, 0)
        Me.lbl_GB_Triple_point.Name = "lbl_GB_Triple_point"
        Me.lbl_GB_Triple_point.Size = New System.Drawing.Size(279, 19)
        Me.lbl_GB_Triple_point.TabIndex = 42
        Me.lbl_GB_Triple_point.Text = "Triple Points"
        '
        'Panel_GB_Completion
        '
        Me.Panel_GB_Completion.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_GB_Completion.Controls.Add(Me.btn_redraw_grai_id)
        Me.Panel_GB_Completion.Controls.Add(Me.CB_GR_nb)
        Me.Panel_GB_Completion.Controls.Add(Me.Panel53)
        Me.Panel_GB_Completion.Controls.Add(Me.Panel52)
        Me.Panel_GB_Completion.Controls.Add(Me.Label45)
        Me.Panel_GB_Completion.Controls.Add(Me.Btn_Grain_Completion)
        Me.Panel_GB_Completion.Controls.Add(Me.lbl_GB_Completion)
        Me.Panel_GB_Completion.Controls.Add(Me.Button5)
        Me.Panel_GB_Completion.Controls.Add(Me.NUD_grain_Completion_tol1)
        Me.Panel_GB_Completion.Controls.Add(Me.NUD_grain_Completion_tol2)
        Me.Panel_GB_Completion.Controls.Add(Me.Label160)
        Me.Panel_GB_Completion.Location = New System.Drawing.Point(3, 756)
        Me.Panel_GB_Completion.Name = "Panel_GB_Completion"
        Me.Panel_GB_Completion.Size = New System.Drawing.Size(279, 169)
        Me.Panel_GB_Completion.TabIndex = 383
        '
        'btn_redraw_grai_id
        '
        Me.btn_redraw_grai_id.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw_grai_id.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_redraw_grai_id.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw_grai_id.FlatAppearance.BorderSize = 0
        Me.btn_redraw_grai_id.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_redraw_grai_id.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_redraw_grai_id.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_redraw_grai_id.Location = New System.Drawing.Point(122, 139)
        Me.btn_redraw_grai_id.Name = "btn_redraw_grai_id"
        Me.btn_redraw_grai_id.Size = New System.Drawing.Size(77, 23)
        Me.btn_redraw_grai_id.TabIndex = 463
        Me.btn_redraw_grai_id.Text = "redraw IDs"
        Me.btn_redraw_grai_id.UseVisualStyleBackColor = False
        '
        'CB_GR_nb
        '
        Me.CB_GR_nb.AutoSize = True
        Me.CB_GR_nb.BackColor = System.Drawing.Color.Transparent
        Me.CB_GR_nb.Checked = True
        Me.CB_GR_nb.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_GR_nb.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_GR_nb.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_GR_nb.Location = New System.Drawing.Point(12, 141)
        Me.CB_GR_nb.Name = "CB_GR_nb"
        Me.CB_GR_nb.Size = New System.Drawing.Size(109, 19)
        Me.CB_GR_nb.TabIndex = 462
        Me.CB_GR_nb.Text = "Show Grain IDs"
        Me.CB_GR_nb.UseVisualStyleBackColor = False
        '
        'Panel53
        '
        Me.Panel53.Controls.Add(Me.RB_Comp_Mode_Manuel)
        Me.Panel53.Controls.Add(Me.Label64)
        Me.Panel53.Controls.Add(Me.RB_Comp_Mode_Auto)
        Me.Panel53.Location = New System.Drawing.Point(7, 79)
        Me.Panel53.Name = "Panel53"
        Me.Panel53.Size = New System.Drawing.Size(172, 26)
        Me.Panel53.TabIndex = 461
        '
        'RB_Comp_Mode_Manuel
        '
        Me.RB_Comp_Mode_Manuel.AutoSize = True
        Me.RB_Comp_Mode_Manuel.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Comp_Mode_Manuel.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Comp_Mode_Manuel.Location = New System.Drawing.Point(104, 3)
        Me.RB_Comp_Mode_Manuel.Name = "RB_Comp_Mode_Manuel"
        Me.RB_Comp_Mode_Manuel.Size = New System.Drawing.Size(65, 19)
        Me.RB_Comp_Mode_Manuel.TabIndex = 458
        Me.RB_Comp_Mode_Manuel.Text = "Manual"
        Me.RB_Comp_Mode_Manuel.UseVisualStyleBackColor = True
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.BackColor = System.Drawing.Color.Transparent
        Me.Label64.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label64.Location = New System.Drawing.Point(4, 5)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(42, 15)
        Me.Label64.TabIndex = 460
        Me.Label64.Text = "Mode:"
        '
        'RB_Comp_Mode_Auto
        '
        Me.RB_Comp_Mode_Auto.AutoSize = True
        Me.RB_Comp_Mode_Auto.Checked = True
        Me.RB_Comp_Mode_Auto.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Comp_Mode_Auto.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Comp_Mode_Auto.Location = New System.Drawing.Point(49, 3)
        Me.RB_Comp_Mode_Auto.Name = "RB_Comp_Mode_Auto"
        Me.RB_Comp_Mode_Auto.Size = New System.Drawing.Size(52, 19)
        Me.RB_Comp_Mode_Auto.TabIndex = 458
        Me.RB_Comp_Mode_Auto.TabStop = True
        Me.RB_Comp_Mode_Auto.Text = "Auto"
        Me.RB_Comp_Mode_Auto.UseVisualStyleBackColor = True
        '
        'Panel52
        '
        Me.Panel52.Controls.Add(Me.RB_completion_grain_nb)
        Me.Panel52.Controls.Add(Me.RB_completion_all_grains)
        Me.Panel52.Controls.Add(Me.NUD_Grain_Completion)
        Me.Panel52.Location = New System.Drawing.Point(7, 108)
        Me.Panel52.Name = "Panel52"
        Me.Panel52.Size = New System.Drawing.Size(237, 28)
        Me.Panel52.TabIndex = 459
        '
        'RB_completion_grain_nb
        '
        Me.RB_completion_grain_nb.AutoSize = True
        Me.RB_completion_grain_nb.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_completion_grain_nb.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_completion_grain_nb.Location = New System.Drawing.Point(83, 4)
        Me.RB_completion_grain_nb.Name = "RB_completion_grain_nb"
        Me.RB_completion_grain_nb.Size = New System.Drawing.Size(67, 19)
        Me.RB_completion_grain_nb.TabIndex = 458
        Me.RB_completion_grain_nb.Text = "Grain #:"
        Me.RB_completion_grain_nb.UseVisualStyleBackColor = True
        '
        'RB_completion_all_grains
        '
        Me.RB_completion_all_grains.AutoSize = True
        Me.RB_completion_all_grains.Checked = True
        Me.RB_completion_all_grains.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_completion_all_grains.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_completion_all_grains.Location = New System.Drawing.Point(4, 4)
        Me.RB_completion_all_grains.Name = "RB_completion_all_grains"
        Me.RB_completion_all_grains.Size = New System.Drawing.Size(76, 19)
        Me.RB_completion_all_grains.TabIndex = 458
        Me.RB_completion_all_grains.TabStop = True
        Me.RB_completion_all_grains.Text = "All Grains"
        Me.RB_completion_all_grains.UseVisualStyleBackColor = True
        '
        'NUD_Grain_Completion
        '
        Me.NUD_Grain_Completion.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Grain_Completion.Enabled = False
        Me.NUD_Grain_Completion.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Grain_Completion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Grain_Completion.Location = New System.Drawing.Point(152, 4)
        Me.NUD_Grain_Completion.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.NUD_Grain_Completion.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Grain_Completion.Name = "NUD_Grain_Completion"
        Me.NUD_Grain_Completion.Size = New System.Drawing.Size(83, 20)
        Me.NUD_Grain_Completion.TabIndex = 456
        Me.NUD_Grain_Completion.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Grain_Completion.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label45.Location = New System.Drawing.Point(8, 30)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(163, 15)
        Me.Label45.TabIndex = 457
        Me.Label45.Text = "Initial Tolerance Angle (°) >="
        '
        'Btn_Grain_Completion
        '
        Me.Btn_Grain_Completion.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Grain_Completion.BackgroundImage = CType(resources.GetObject("Btn_Grain_Completion.BackgroundImage"), System.Drawing.Image)
        Me.Btn_Grain_Completion.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Grain_Completion.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btn_Grain_Completion.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Grain_Completion.FlatAppearance.BorderSize = 0
        Me.Btn_Grain_Completion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Grain_Completion.Location = New System.Drawing.Point(255, 19)
        Me.Btn_Grain_Completion.Name = "Btn_Grain_Completion"
        Me.Btn_Grain_Completion.Size = New System.Drawing.Size(24, 150)
        Me.Btn_Grain_Completion.TabIndex = 122
        Me.Btn_Grain_Completion.UseVisualStyleBackColor = False
        '
        'lbl_GB_Completion
        '
        Me.lbl_GB_Completion.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lbl_GB_Completion.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_GB_Completion.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_GB_Completion.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_GB_Completion.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_GB_Completion.Location = New System.Drawing.Point(0, 0)
        Me.lbl_GB_Completion.Name = "lbl_GB_Completion"
        Me.lbl_GB_Completion.Size = New System.Drawing.Size(279, 19)
        Me.lbl_GB_Completion.TabIndex = 42
        Me.lbl_GB_Completion.Text = "Grain Boundaries Completion"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(204, 138)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(52, 23)
        Me.Button5.TabIndex = 454
        Me.Button5.Text = "Button5"
        Me.Button5.UseVisualStyleBackColor = True
        Me.Button5.Visible = False
        '
        'NUD_grain_Completion_tol1
        '
        Me.NUD_grain_Completion_tol1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_grain_Completion_tol1.DecimalPlaces = 1
        Me.NUD_grain_Completion_tol1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_grain_Completion_tol1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_grain_Completion_tol1.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_grain_Completion_tol1.Location = New System.Drawing.Point(177, 54)
        Me.NUD_grain_Completion_tol1.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_grain_Completion_tol1.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_grain_Completion_tol1.Name = "NUD_grain_Completion_tol1"
        Me.NUD_grain_Completion_tol1.Size = New System.Drawing.Size(65, 20)
        Me.NUD_grain_Completion_tol1.TabIndex = 452
        Me.NUD_grain_Completion_tol1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_grain_Completion_tol1.Value = New Decimal(New Integer() {7, 0, 0, 65536})
        '
        'NUD_grain_Completion_tol2
        '
        Me.NUD_grain_Completion_tol2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_grain_Completion_tol2.DecimalPlaces = 1
        Me.NUD_grain_Completion_tol2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_grain_Completion_tol2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_grain_Completion_tol2.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_grain_Completion_tol2.Location = New System.Drawing.Point(177, 29)
        Me.NUD_grain_Completion_tol2.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_grain_Completion_tol2.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_grain_Completion_tol2.Name = "NUD_grain_Completion_tol2"
        Me.NUD_grain_Completion_tol2.Size = New System.Drawing.Size(65, 20)
        Me.NUD_grain_Completion_tol2.TabIndex = 453
        Me.NUD_grain_Completion_tol2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_grain_Completion_tol2.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label160
        '
        Me.Label160.AutoSize = True
        Me.Label160.BackColor = System.Drawing.Color.Transparent
        Me.Label160.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label160.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label160.Location = New System.Drawing.Point(18, 54)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(153, 15)
        Me.Label160.TabIndex = 450
        Me.Label160.Text = "Min Tolerance Angle (°) >="
        '
        'Panel_GB_Exclude
        '
        Me.Panel_GB_Exclude.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_GB_Exclude.Controls.Add(Me.NUD_Min_Ex_2)
        Me.Panel_GB_Exclude.Controls.Add(Me.btn_excludeboundapply)
        Me.Panel_GB_Exclude.Controls.Add(Me.Label67)
        Me.Panel_GB_Exclude.Controls.Add(Me.NUD_axZ_Ex_3)
        Me.Panel_GB_Exclude.Controls.Add(Me.NUD_TolAx_Ex_3)
        Me.Panel_GB_Exclude.Controls.Add(Me.NUD_axX_Ex_3)
        Me.Panel_GB_Exclude.Controls.Add(Me.CB_Ex_3)
        Me.Panel_GB_Exclude.Controls.Add(Me.NUD_axY_Ex_3)
        Me.Panel_GB_Exclude.Controls.Add(Me.lbl_GB_Exclude)
        Me.Panel_GB_Exclude.Controls.Add(Me.NUD_Max_Ex_3)
        Me.Panel_GB_Exclude.Controls.Add(Me.Label139)
        Me.Panel_GB_Exclude.Controls.Add(Me.NUD_Min_Ex_3)
        Me.Panel_GB_Exclude.Controls.Add(Me.NUD_Min_Ex_1)
        Me.Panel_GB_Exclude.Controls.Add(Me.NUD_Max_Ex_1)
        Me.Panel_GB_Exclude.Controls.Add(Me.CB_Ex_1)
        Me.Panel_GB_Exclude.Controls.Add(Me.NUD_axZ_Ex_1)
        Me.Panel_GB_Exclude.Controls.Add(Me.Label145)
        Me.Panel_GB_Exclude.Controls.Add(Me.NUD_axY_Ex_1)
        Me.Panel_GB_Exclude.Controls.Add(Me.NUD_axX_Ex_1)
        Me.Panel_GB_Exclude.Controls.Add(Me.NUD_TolAx_Ex_1)
        Me.Panel_GB_Exclude.Controls.Add(Me.Label142)
        Me.Panel_GB_Exclude.Controls.Add(Me.NUD_axZ_Ex_2)
        Me.Panel_GB_Exclude.Controls.Add(Me.NUD_TolAx_Ex_2)
        Me.Panel_GB_Exclude.Controls.Add(Me.NUD_axX_Ex_2)
        Me.Panel_GB_Exclude.Controls.Add(Me.CB_Ex_2)
        Me.Panel_GB_Exclude.Controls.Add(Me.NUD_axY_Ex_2)
        Me.Panel_GB_Exclude.Controls.Add(Me.Label144)
        Me.Panel_GB_Exclude.Controls.Add(Me.NUD_Max_Ex_2)
        Me.Panel_GB_Exclude.Controls.Add(Me.Label143)
        Me.Panel_GB_Exclude.Location = New System.Drawing.Point(3, 931)
        Me.Panel_GB_Exclude.Name = "Panel_GB_Exclude"
        Me.Panel_GB_Exclude.Size = New System.Drawing.Size(279, 203)
        Me.Panel_GB_Exclude.TabIndex = 320
        '
        'NUD_Min_Ex_2
        '
        Me.NUD_Min_Ex_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Min_Ex_2.DecimalPlaces = 1
        Me.NUD_Min_Ex_2.Enabled = False
        Me.NUD_Min_Ex_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Min_Ex_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Min_Ex_2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Min_Ex_2.Location = New System.Drawing.Point(129, 116)
        Me.NUD_Min_Ex_2.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Min_Ex_2.Name = "NUD_Min_Ex_2"
        Me.NUD_Min_Ex_2.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Min_Ex_2.TabIndex = 142
        Me.NUD_Min_Ex_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Min_Ex_2.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'btn_excludeboundapply
        '
        Me.btn_excludeboundapply.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_excludeboundapply.BackgroundImage = CType(resources.GetObject("btn_excludeboundapply.BackgroundImage"), System.Drawing.Image)
        Me.btn_excludeboundapply.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_excludeboundapply.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_excludeboundapply.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_excludeboundapply.FlatAppearance.BorderSize = 0
        Me.btn_excludeboundapply.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_excludeboundapply.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_excludeboundapply.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_excludeboundapply.Location = New System.Drawing.Point(255, 19)
        Me.btn_excludeboundapply.Name = "btn_excludeboundapply"
        Me.btn_excludeboundapply.Size = New System.Drawing.Size(24, 184)
        Me.btn_excludeboundapply.TabIndex = 154
        Me.btn_excludeboundapply.UseVisualStyleBackColor = False
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.BackColor = System.Drawing.Color.Transparent
        Me.Label67.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label67.Location = New System.Drawing.Point(51, 297)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(83, 15)
        Me.Label67.TabIndex = 146
        Me.Label67.Text = "Axis Tol. Ang.:"
        '
        'NUD_axZ_Ex_3
        '
        Me.NUD_axZ_Ex_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_axZ_Ex_3.Enabled = False
        Me.NUD_axZ_Ex_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_axZ_Ex_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_axZ_Ex_3.Location = New System.Drawing.Point(195, 264)
        Me.NUD_axZ_Ex_3.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_axZ_Ex_3.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_axZ_Ex_3.Name = "NUD_axZ_Ex_3"
        Me.NUD_axZ_Ex_3.Size = New System.Drawing.Size(47, 20)
        Me.NUD_axZ_Ex_3.TabIndex = 150
        Me.NUD_axZ_Ex_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_axZ_Ex_3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_TolAx_Ex_3
        '
        Me.NUD_TolAx_Ex_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TolAx_Ex_3.DecimalPlaces = 1
        Me.NUD_TolAx_Ex_3.Enabled = False
        Me.NUD_TolAx_Ex_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TolAx_Ex_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TolAx_Ex_3.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_TolAx_Ex_3.Location = New System.Drawing.Point(140, 294)
        Me.NUD_TolAx_Ex_3.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_TolAx_Ex_3.Name = "NUD_TolAx_Ex_3"
        Me.NUD_TolAx_Ex_3.Size = New System.Drawing.Size(60, 20)
        Me.NUD_TolAx_Ex_3.TabIndex = 145
        Me.NUD_TolAx_Ex_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TolAx_Ex_3.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NUD_axX_Ex_3
        '
        Me.NUD_axX_Ex_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_axX_Ex_3.Enabled = False
        Me.NUD_axX_Ex_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_axX_Ex_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_axX_Ex_3.Location = New System.Drawing.Point(86, 264)
        Me.NUD_axX_Ex_3.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_axX_Ex_3.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_axX_Ex_3.Name = "NUD_axX_Ex_3"
        Me.NUD_axX_Ex_3.Size = New System.Drawing.Size(47, 20)
        Me.NUD_axX_Ex_3.TabIndex = 149
        Me.NUD_axX_Ex_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_axX_Ex_3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CB_Ex_3
        '
        Me.CB_Ex_3.AutoSize = True
        Me.CB_Ex_3.BackColor = System.Drawing.Color.Transparent
        Me.CB_Ex_3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Ex_3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Ex_3.Location = New System.Drawing.Point(7, 234)
        Me.CB_Ex_3.Name = "CB_Ex_3"
        Me.CB_Ex_3.Size = New System.Drawing.Size(133, 19)
        Me.CB_Ex_3.TabIndex = 153
        Me.CB_Ex_3.Text = "Min / Max Dis. Ang.:"
        Me.CB_Ex_3.UseVisualStyleBackColor = False
        '
        'NUD_axY_Ex_3
        '
        Me.NUD_axY_Ex_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_axY_Ex_3.Enabled = False
        Me.NUD_axY_Ex_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_axY_Ex_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_axY_Ex_3.Location = New System.Drawing.Point(140, 264)
        Me.NUD_axY_Ex_3.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_axY_Ex_3.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_axY_Ex_3.Name = "NUD_axY_Ex_3"
        Me.NUD_axY_Ex_3.Size = New System.Drawing.Size(47, 20)
        Me.NUD_axY_Ex_3.TabIndex = 148
        Me.NUD_axY_Ex_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_axY_Ex_3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lbl_GB_Exclude
        '
        Me.lbl_GB_Exclude.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lbl_GB_Exclude.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_GB_Exclude.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_GB_Exclude.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_GB_Exclude.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_GB_Exclude.Location = New System.Drawing.Point(0, 0)
        Me.lbl_GB_Exclude.Name = "lbl_GB_Exclude"
        Me.lbl_GB_Exclude.Size = New System.Drawing.Size(279, 19)
        Me.lbl_GB_Exclude.TabIndex = 42
        Me.lbl_GB_Exclude.Text = "Exclude Boundaries"
        '
        'NUD_Max_Ex_3
        '
        Me.NUD_Max_Ex_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Max_Ex_3.DecimalPlaces = 1
        Me.NUD_Max_Ex_3.Enabled = False
        Me.NUD_Max_Ex_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Max_Ex_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Max_Ex_3.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Max_Ex_3.Location = New System.Drawing.Point(203, 233)
        Me.NUD_Max_Ex_3.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Max_Ex_3.Name = "NUD_Max_Ex_3"
        Me.NUD_Max_Ex_3.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Max_Ex_3.TabIndex = 152
        Me.NUD_Max_Ex_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Max_Ex_3.Value = New Decimal(New Integer() {62, 0, 0, 0})
        '
        'Label139
        '
        Me.Label139.AutoSize = True
        Me.Label139.BackColor = System.Drawing.Color.Transparent
        Me.Label139.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label139.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label139.Location = New System.Drawing.Point(26, 267)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(53, 15)
        Me.Label139.TabIndex = 147
        Me.Label139.Text = "Dis. axis:"
        '
        'NUD_Min_Ex_3
        '
        Me.NUD_Min_Ex_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Min_Ex_3.DecimalPlaces = 1
        Me.NUD_Min_Ex_3.Enabled = False
        Me.NUD_Min_Ex_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Min_Ex_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Min_Ex_3.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Min_Ex_3.Location = New System.Drawing.Point(140, 233)
        Me.NUD_Min_Ex_3.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Min_Ex_3.Name = "NUD_Min_Ex_3"
        Me.NUD_Min_Ex_3.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Min_Ex_3.TabIndex = 151
        Me.NUD_Min_Ex_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Min_Ex_3.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NUD_Min_Ex_1
        '
        Me.NUD_Min_Ex_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Min_Ex_1.DecimalPlaces = 1
        Me.NUD_Min_Ex_1.Enabled = False
        Me.NUD_Min_Ex_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Min_Ex_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Min_Ex_1.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Min_Ex_1.Location = New System.Drawing.Point(129, 30)
        Me.NUD_Min_Ex_1.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Min_Ex_1.Name = "NUD_Min_Ex_1"
        Me.NUD_Min_Ex_1.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Min_Ex_1.TabIndex = 133
        Me.NUD_Min_Ex_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Min_Ex_1.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NUD_Max_Ex_1
        '
        Me.NUD_Max_Ex_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Max_Ex_1.DecimalPlaces = 1
        Me.NUD_Max_Ex_1.Enabled = False
        Me.NUD_Max_Ex_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Max_Ex_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Max_Ex_1.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Max_Ex_1.Location = New System.Drawing.Point(191, 30)
        Me.NUD_Max_Ex_1.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Max_Ex_1.Name = "NUD_Max_Ex_1"
        Me.NUD_Max_Ex_1.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Max_Ex_1.TabIndex = 134
        Me.NUD_Max_Ex_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Max_Ex_1.Value = New Decimal(New Integer() {62, 0, 0, 0})
        '
        'CB_Ex_1
        '
        Me.CB_Ex_1.AutoSize = True
        Me.CB_Ex_1.BackColor = System.Drawing.Color.Transparent
        Me.CB_Ex_1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Ex_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Ex_1.Location = New System.Drawing.Point(4, 31)
        Me.CB_Ex_1.Name = "CB_Ex_1"
        Me.CB_Ex_1.Size = New System.Drawing.Size(127, 19)
        Me.CB_Ex_1.TabIndex = 135
        Me.CB_Ex_1.Text = "Min/Max Dis. Ang.:"
        Me.CB_Ex_1.UseVisualStyleBackColor = False
        '
        'NUD_axZ_Ex_1
        '
        Me.NUD_axZ_Ex_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_axZ_Ex_1.Enabled = False
        Me.NUD_axZ_Ex_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_axZ_Ex_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_axZ_Ex_1.Location = New System.Drawing.Point(184, 57)
        Me.NUD_axZ_Ex_1.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_axZ_Ex_1.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_axZ_Ex_1.Name = "NUD_axZ_Ex_1"
        Me.NUD_axZ_Ex_1.Size = New System.Drawing.Size(47, 20)
        Me.NUD_axZ_Ex_1.TabIndex = 132
        Me.NUD_axZ_Ex_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_axZ_Ex_1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.BackColor = System.Drawing.Color.Transparent
        Me.Label145.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label145.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label145.Location = New System.Drawing.Point(15, 60)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(53, 15)
        Me.Label145.TabIndex = 129
        Me.Label145.Text = "Dis. axis:"
        '
        'NUD_axY_Ex_1
        '
        Me.NUD_axY_Ex_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_axY_Ex_1.Enabled = False
        Me.NUD_axY_Ex_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_axY_Ex_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_axY_Ex_1.Location = New System.Drawing.Point(129, 57)
        Me.NUD_axY_Ex_1.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_axY_Ex_1.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_axY_Ex_1.Name = "NUD_axY_Ex_1"
        Me.NUD_axY_Ex_1.Size = New System.Drawing.Size(47, 20)
        Me.NUD_axY_Ex_1.TabIndex = 130
        Me.NUD_axY_Ex_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_axY_Ex_1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_axX_Ex_1
        '
        Me.NUD_axX_Ex_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_axX_Ex_1.Enabled = False
        Me.NUD_axX_Ex_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_axX_Ex_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_axX_Ex_1.Location = New System.Drawing.Point(75, 57)
        Me.NUD_axX_Ex_1.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_axX_Ex_1.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_axX_Ex_1.Name = "NUD_axX_Ex_1"
        Me.NUD_axX_Ex_1.Size = New System.Drawing.Size(47, 20)
        Me.NUD_axX_Ex_1.TabIndex = 131
        Me.NUD_axX_Ex_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_axX_Ex_1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_TolAx_Ex_1
        '
        Me.NUD_TolAx_Ex_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TolAx_Ex_1.DecimalPlaces = 1
        Me.NUD_TolAx_Ex_1.Enabled = False
        Me.NUD_TolAx_Ex_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TolAx_Ex_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TolAx_Ex_1.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_TolAx_Ex_1.Location = New System.Drawing.Point(129, 84)
        Me.NUD_TolAx_Ex_1.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_TolAx_Ex_1.Name = "NUD_TolAx_Ex_1"
        Me.NUD_TolAx_Ex_1.Size = New System.Drawing.Size(60, 20)
        Me.NUD_TolAx_Ex_1.TabIndex = 128
        Me.NUD_TolAx_Ex_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TolAx_Ex_1.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label142
        '
        Me.Label142.AutoSize = True
        Me.Label142.BackColor = System.Drawing.Color.Transparent
        Me.Label142.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label142.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label142.Location = New System.Drawing.Point(40, 173)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(83, 15)
        Me.Label142.TabIndex = 137
        Me.Label142.Text = "Axis Tol. Ang.:"
        '
        'NUD_axZ_Ex_2
        '
        Me.NUD_axZ_Ex_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_axZ_Ex_2.Enabled = False
        Me.NUD_axZ_Ex_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_axZ_Ex_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_axZ_Ex_2.Location = New System.Drawing.Point(184, 143)
        Me.NUD_axZ_Ex_2.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_axZ_Ex_2.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_axZ_Ex_2.Name = "NUD_axZ_Ex_2"
        Me.NUD_axZ_Ex_2.Size = New System.Drawing.Size(47, 20)
        Me.NUD_axZ_Ex_2.TabIndex = 141
        Me.NUD_axZ_Ex_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_axZ_Ex_2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_TolAx_Ex_2
        '
        Me.NUD_TolAx_Ex_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TolAx_Ex_2.DecimalPlaces = 1
        Me.NUD_TolAx_Ex_2.Enabled = False
        Me.NUD_TolAx_Ex_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TolAx_Ex_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TolAx_Ex_2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_TolAx_Ex_2.Location = New System.Drawing.Point(129, 170)
        Me.NUD_TolAx_Ex_2.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_TolAx_Ex_2.Name = "NUD_TolAx_Ex_2"
        Me.NUD_TolAx_Ex_2.Size = New System.Drawing.Size(60, 20)
        Me.NUD_TolAx_Ex_2.TabIndex = 136
        Me.NUD_TolAx_Ex_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TolAx_Ex_2.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NUD_axX_Ex_2
        '
        Me.NUD_axX_Ex_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_axX_Ex_2.Enabled = False
        Me.NUD_axX_Ex_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_axX_Ex_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_axX_Ex_2.Location = New System.Drawing.Point(75, 143)
        Me.NUD_axX_Ex_2.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_axX_Ex_2.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_axX_Ex_2.Name = "NUD_axX_Ex_2"
        Me.NUD_axX_Ex_2.Size = New System.Drawing.Size(47, 20)
        Me.NUD_axX_Ex_2.TabIndex = 140
        Me.NUD_axX_Ex_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_axX_Ex_2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CB_Ex_2
        '
        Me.CB_Ex_2.AutoSize = True
        Me.CB_Ex_2.BackColor = System.Drawing.Color.Transparent
        Me.CB_Ex_2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Ex_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Ex_2.Location = New System.Drawing.Point(4, 118)
        Me.CB_Ex_2.Name = "CB_Ex_2"
        Me.CB_Ex_2.Size = New System.Drawing.Size(127, 19)
        Me.CB_Ex_2.TabIndex = 144
        Me.CB_Ex_2.Text = "Min/Max Dis. Ang.:"
        Me.CB_Ex_2.UseVisualStyleBackColor = False
        '
        'NUD_axY_Ex_2
        '
        Me.NUD_axY_Ex_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_axY_Ex_2.Enabled = False
        Me.NUD_axY_Ex_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_axY_Ex_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_axY_Ex_2.Location = New System.Drawing.Point(129, 143)
        Me.NUD_axY_Ex_2.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_axY_Ex_2.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_axY_Ex_2.Name = "NUD_axY_Ex_2"
        Me.NUD_axY_Ex_2.Size = New System.Drawing.Size(47, 20)
        Me.NUD_axY_Ex_2.TabIndex = 139
        Me.NUD_axY_Ex_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_axY_Ex_2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.BackColor = System.Drawing.Color.Transparent
        Me.Label144.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label144.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label144.Location = New System.Drawing.Point(40, 87)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(83, 15)
        Me.Label144.TabIndex = 129
        Me.Label144.Text = "Axis Tol. Ang.:"
        '
        'NUD_Max_Ex_2
        '
        Me.NUD_Max_Ex_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Max_Ex_2.DecimalPlaces = 1
        Me.NUD_Max_Ex_2.Enabled = False
        Me.NUD_Max_Ex_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Max_Ex_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Max_Ex_2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Max_Ex_2.Location = New System.Drawing.Point(191, 116)
        Me.NUD_Max_Ex_2.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Max_Ex_2.Name = "NUD_Max_Ex_2"
        Me.NUD_Max_Ex_2.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Max_Ex_2.TabIndex = 143
        Me.NUD_Max_Ex_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Max_Ex_2.Value = New Decimal(New Integer() {62, 0, 0, 0})
        '
    End Sub


End Class
