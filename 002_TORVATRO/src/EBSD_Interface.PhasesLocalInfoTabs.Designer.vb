Partial Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EBSD_Interface))
        Me.btn_rot_data.FlatAppearance.BorderSize = 0
        Me.btn_rot_data.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_rot_data.Location = New System.Drawing.Point(255, 19)
        Me.btn_rot_data.Name = "btn_rot_data"
        Me.btn_rot_data.Size = New System.Drawing.Size(24, 298)
        Me.btn_rot_data.TabIndex = 122
        Me.btn_rot_data.UseVisualStyleBackColor = False
        '
        'CB_create_atmROT
        '
        Me.CB_create_atmROT.AutoSize = True
        Me.CB_create_atmROT.BackColor = System.Drawing.Color.Transparent
        Me.CB_create_atmROT.Checked = True
        Me.CB_create_atmROT.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_create_atmROT.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_create_atmROT.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_create_atmROT.Location = New System.Drawing.Point(28, 270)
        Me.CB_create_atmROT.Name = "CB_create_atmROT"
        Me.CB_create_atmROT.Size = New System.Drawing.Size(151, 19)
        Me.CB_create_atmROT.TabIndex = 123
        Me.CB_create_atmROT.Text = "Create a new TORVATRO file"
        Me.CB_create_atmROT.UseVisualStyleBackColor = False
        '
        'Label_Texture_Rotate_Data
        '
        Me.Label_Texture_Rotate_Data.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_Texture_Rotate_Data.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_Texture_Rotate_Data.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_Texture_Rotate_Data.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Texture_Rotate_Data.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_Texture_Rotate_Data.Location = New System.Drawing.Point(0, 0)
        Me.Label_Texture_Rotate_Data.Name = "Label_Texture_Rotate_Data"
        Me.Label_Texture_Rotate_Data.Size = New System.Drawing.Size(279, 19)
        Me.Label_Texture_Rotate_Data.TabIndex = 42
        Me.Label_Texture_Rotate_Data.Text = "Rotate Data"
        '
        'Panel_Texture_Hexa_Conv
        '
        Me.Panel_Texture_Hexa_Conv.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Texture_Hexa_Conv.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel_Texture_Hexa_Conv.Controls.Add(Me.btn_Y_A)
        Me.Panel_Texture_Hexa_Conv.Controls.Add(Me.btn_X_A)
        Me.Panel_Texture_Hexa_Conv.Controls.Add(Me.RB_y_in_a)
        Me.Panel_Texture_Hexa_Conv.Controls.Add(Me.RB_x_in_a)
        Me.Panel_Texture_Hexa_Conv.Controls.Add(Me.Label_Texture_Hexa_Conv)
        Me.Panel_Texture_Hexa_Conv.Location = New System.Drawing.Point(3, 372)
        Me.Panel_Texture_Hexa_Conv.Name = "Panel_Texture_Hexa_Conv"
        Me.Panel_Texture_Hexa_Conv.Size = New System.Drawing.Size(279, 80)
        Me.Panel_Texture_Hexa_Conv.TabIndex = 384
        '
        'btn_Y_A
        '
        Me.btn_Y_A.BackColor = System.Drawing.Color.Transparent
        Me.btn_Y_A.BackgroundImage = My.Resources.Resources.X_A
        Me.btn_Y_A.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_Y_A.FlatAppearance.BorderSize = 0
        Me.btn_Y_A.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_Y_A.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_Y_A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Y_A.Location = New System.Drawing.Point(162, 24)
        Me.btn_Y_A.Name = "btn_Y_A"
        Me.btn_Y_A.Size = New System.Drawing.Size(50, 50)
        Me.btn_Y_A.TabIndex = 128
        Me.btn_Y_A.UseVisualStyleBackColor = False
        '
        'btn_X_A
        '
        Me.btn_X_A.BackColor = System.Drawing.Color.Transparent
        Me.btn_X_A.BackgroundImage = My.Resources.Resources.Y_A
        Me.btn_X_A.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_X_A.FlatAppearance.BorderSize = 0
        Me.btn_X_A.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_X_A.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_X_A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_X_A.Location = New System.Drawing.Point(67, 24)
        Me.btn_X_A.Name = "btn_X_A"
        Me.btn_X_A.Size = New System.Drawing.Size(50, 50)
        Me.btn_X_A.TabIndex = 128
        Me.btn_X_A.UseVisualStyleBackColor = False
        '
        'RB_y_in_a
        '
        Me.RB_y_in_a.AutoSize = True
        Me.RB_y_in_a.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_y_in_a.Location = New System.Drawing.Point(143, 46)
        Me.RB_y_in_a.Name = "RB_y_in_a"
        Me.RB_y_in_a.Size = New System.Drawing.Size(14, 13)
        Me.RB_y_in_a.TabIndex = 127
        Me.RB_y_in_a.UseVisualStyleBackColor = True
        '
        'RB_x_in_a
        '
        Me.RB_x_in_a.AutoSize = True
        Me.RB_x_in_a.Checked = True
        Me.RB_x_in_a.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_x_in_a.Location = New System.Drawing.Point(48, 46)
        Me.RB_x_in_a.Name = "RB_x_in_a"
        Me.RB_x_in_a.Size = New System.Drawing.Size(14, 13)
        Me.RB_x_in_a.TabIndex = 126
        Me.RB_x_in_a.TabStop = True
        Me.RB_x_in_a.UseVisualStyleBackColor = True
        '
        'Label_Texture_Hexa_Conv
        '
        Me.Label_Texture_Hexa_Conv.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_Texture_Hexa_Conv.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_Texture_Hexa_Conv.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_Texture_Hexa_Conv.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Texture_Hexa_Conv.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_Texture_Hexa_Conv.Location = New System.Drawing.Point(0, 0)
        Me.Label_Texture_Hexa_Conv.Name = "Label_Texture_Hexa_Conv"
        Me.Label_Texture_Hexa_Conv.Size = New System.Drawing.Size(279, 19)
        Me.Label_Texture_Hexa_Conv.TabIndex = 42
        Me.Label_Texture_Hexa_Conv.Text = "Hexagonal Convention"
        '
        'Phases
        '
        Me.Phases.AutoScroll = True
        Me.Phases.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Phases.Controls.Add(Me.Panel75)
        Me.Phases.Controls.Add(Me.Panel_phase_map)
        Me.Phases.Controls.Add(Me.btn_export_phases_maps)
        Me.Phases.Controls.Add(Me.Label16)
        Me.Phases.Controls.Add(Me.FPanel_listphase)
        Me.Phases.Controls.Add(Me.TreeView_phase_list)
        Me.Phases.Location = New System.Drawing.Point(4, 22)
        Me.Phases.Margin = New System.Windows.Forms.Padding(0)
        Me.Phases.Name = "Phases"
        Me.Phases.Size = New System.Drawing.Size(304, 866)
        Me.Phases.TabIndex = 1
        Me.Phases.Text = "Phases"
        '
        'Panel75
        '
        Me.Panel75.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel75.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel75.Controls.Add(Me.nud_layer_phase_phase)
        Me.Panel75.Controls.Add(Me.Label299)
        Me.Panel75.Controls.Add(Me.Label254)
        Me.Panel75.Controls.Add(Me.nud_layer_phase_transpa)
        Me.Panel75.Controls.Add(Me.btn_layer_phase_color)
        Me.Panel75.Controls.Add(Me.btn_draw_layer_phase)
        Me.Panel75.Controls.Add(Me.Label294)
        Me.Panel75.Controls.Add(Me.Label295)
        Me.Panel75.Controls.Add(Me.Label298)
        Me.Panel75.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel75.Location = New System.Drawing.Point(3, 145)
        Me.Panel75.Name = "Panel75"
        Me.Panel75.Size = New System.Drawing.Size(279, 64)
        Me.Panel75.TabIndex = 505
        '
        'nud_layer_phase_phase
        '
        Me.nud_layer_phase_phase.BackColor = System.Drawing.Color.DodgerBlue
        Me.nud_layer_phase_phase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.nud_layer_phase_phase.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.nud_layer_phase_phase.Location = New System.Drawing.Point(64, 80)
        Me.nud_layer_phase_phase.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_layer_phase_phase.Name = "nud_layer_phase_phase"
        Me.nud_layer_phase_phase.Size = New System.Drawing.Size(47, 20)
        Me.nud_layer_phase_phase.TabIndex = 515
        Me.nud_layer_phase_phase.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nud_layer_phase_phase.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_layer_phase_phase.Visible = False
        '
        'Label299
        '
        Me.Label299.AutoSize = True
        Me.Label299.BackColor = System.Drawing.Color.Transparent
        Me.Label299.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label299.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label299.Location = New System.Drawing.Point(17, 82)
        Me.Label299.Name = "Label299"
        Me.Label299.Size = New System.Drawing.Size(42, 15)
        Me.Label299.TabIndex = 516
        Me.Label299.Text = "Phase:"
        Me.Label299.Visible = False
        '
        'Label254
        '
        Me.Label254.AutoSize = True
        Me.Label254.BackColor = System.Drawing.Color.Transparent
        Me.Label254.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label254.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label254.Location = New System.Drawing.Point(46, 33)
        Me.Label254.Name = "Label254"
        Me.Label254.Size = New System.Drawing.Size(103, 15)
        Me.Label254.TabIndex = 514
        Me.Label254.Text = "Transparency (%):"
        '
        'nud_layer_phase_transpa
        '
        Me.nud_layer_phase_transpa.BackColor = System.Drawing.Color.DodgerBlue
        Me.nud_layer_phase_transpa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nud_layer_phase_transpa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.nud_layer_phase_transpa.Location = New System.Drawing.Point(153, 31)
        Me.nud_layer_phase_transpa.Name = "nud_layer_phase_transpa"
        Me.nud_layer_phase_transpa.Size = New System.Drawing.Size(51, 20)
        Me.nud_layer_phase_transpa.TabIndex = 513
        Me.nud_layer_phase_transpa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nud_layer_phase_transpa.Value = New Decimal(New Integer() {75, 0, 0, 0})
        '
        'btn_layer_phase_color
        '
        Me.btn_layer_phase_color.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_layer_phase_color.Location = New System.Drawing.Point(162, 85)
        Me.btn_layer_phase_color.Name = "btn_layer_phase_color"
        Me.btn_layer_phase_color.Size = New System.Drawing.Size(51, 20)
        Me.btn_layer_phase_color.TabIndex = 263
        Me.btn_layer_phase_color.UseVisualStyleBackColor = False
        Me.btn_layer_phase_color.Visible = False
        '
        'btn_draw_layer_phase
        '
        Me.btn_draw_layer_phase.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_draw_layer_phase.BackgroundImage = CType(resources.GetObject("btn_draw_layer_phase.BackgroundImage"), System.Drawing.Image)
        Me.btn_draw_layer_phase.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_draw_layer_phase.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_draw_layer_phase.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_draw_layer_phase.FlatAppearance.BorderSize = 0
        Me.btn_draw_layer_phase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_draw_layer_phase.Location = New System.Drawing.Point(255, 19)
        Me.btn_draw_layer_phase.Name = "btn_draw_layer_phase"
        Me.btn_draw_layer_phase.Size = New System.Drawing.Size(24, 45)
        Me.btn_draw_layer_phase.TabIndex = 122
        Me.btn_draw_layer_phase.UseVisualStyleBackColor = False
        '
        'Label294
        '
        Me.Label294.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label294.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label294.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label294.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label294.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label294.Location = New System.Drawing.Point(0, 0)
        Me.Label294.Name = "Label294"
        Me.Label294.Size = New System.Drawing.Size(279, 19)
        Me.Label294.TabIndex = 42
        Me.Label294.Text = "Draw Phasis Layers"
        '
        'Label295
        '
        Me.Label295.AutoSize = True
        Me.Label295.BackColor = System.Drawing.Color.Transparent
        Me.Label295.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label295.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label295.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label295.Location = New System.Drawing.Point(131, 81)
        Me.Label295.Name = "Label295"
        Me.Label295.Size = New System.Drawing.Size(103, 15)
        Me.Label295.TabIndex = 131
        Me.Label295.Text = "Choose the color "
        Me.Label295.Visible = False
        '
        'Label298
        '
        Me.Label298.AutoSize = True
        Me.Label298.BackColor = System.Drawing.Color.Transparent
        Me.Label298.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label298.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label298.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label298.Location = New System.Drawing.Point(117, 90)
        Me.Label298.Name = "Label298"
        Me.Label298.Size = New System.Drawing.Size(39, 15)
        Me.Label298.TabIndex = 131
        Me.Label298.Text = "Color:"
        Me.Label298.Visible = False
        '
        'Panel_phase_map
        '
        Me.Panel_phase_map.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_phase_map.Controls.Add(Me.btn_phase_map)
        Me.Panel_phase_map.Controls.Add(Me.Label133)
        Me.Panel_phase_map.Controls.Add(Me.CB_BC_phase_unidexed)
        Me.Panel_phase_map.Controls.Add(Me.cb_bcsuper_phase)
        Me.Panel_phase_map.Controls.Add(Me.CB_GB_Phase)
        Me.Panel_phase_map.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_phase_map.Location = New System.Drawing.Point(3, 3)
        Me.Panel_phase_map.Name = "Panel_phase_map"
        Me.Panel_phase_map.Size = New System.Drawing.Size(279, 96)
        Me.Panel_phase_map.TabIndex = 410
        '
        'btn_phase_map
        '
        Me.btn_phase_map.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_phase_map.BackgroundImage = My.Resources.Resources.play3_ghost
        Me.btn_phase_map.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_phase_map.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_phase_map.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_phase_map.FlatAppearance.BorderSize = 0
        Me.btn_phase_map.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_phase_map.Location = New System.Drawing.Point(255, 19)
        Me.btn_phase_map.Name = "btn_phase_map"
        Me.btn_phase_map.Size = New System.Drawing.Size(24, 77)
        Me.btn_phase_map.TabIndex = 122
        Me.btn_phase_map.UseVisualStyleBackColor = False
        '
        'Label133
        '
        Me.Label133.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label133.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label133.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label133.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label133.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label133.Location = New System.Drawing.Point(0, 0)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(279, 19)
        Me.Label133.TabIndex = 42
        Me.Label133.Text = "Phases Information and map"
        '
        'CB_BC_phase_unidexed
        '
        Me.CB_BC_phase_unidexed.AutoSize = True
        Me.CB_BC_phase_unidexed.BackColor = System.Drawing.Color.Transparent
        Me.CB_BC_phase_unidexed.Checked = True
        Me.CB_BC_phase_unidexed.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_BC_phase_unidexed.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_BC_phase_unidexed.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_BC_phase_unidexed.Location = New System.Drawing.Point(12, 69)
        Me.CB_BC_phase_unidexed.Name = "CB_BC_phase_unidexed"
        Me.CB_BC_phase_unidexed.Size = New System.Drawing.Size(156, 19)
        Me.CB_BC_phase_unidexed.TabIndex = 123
        Me.CB_BC_phase_unidexed.Text = "Use BC for non-indexed"
        Me.CB_BC_phase_unidexed.UseVisualStyleBackColor = False
        '
        'cb_bcsuper_phase
        '
        Me.cb_bcsuper_phase.AutoSize = True
        Me.cb_bcsuper_phase.BackColor = System.Drawing.Color.Transparent
        Me.cb_bcsuper_phase.Checked = True
        Me.cb_bcsuper_phase.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_bcsuper_phase.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_bcsuper_phase.ForeColor = System.Drawing.Color.DodgerBlue
        Me.cb_bcsuper_phase.Location = New System.Drawing.Point(12, 48)
        Me.cb_bcsuper_phase.Name = "cb_bcsuper_phase"
        Me.cb_bcsuper_phase.Size = New System.Drawing.Size(124, 19)
        Me.cb_bcsuper_phase.TabIndex = 123
        Me.cb_bcsuper_phase.Text = "BC as Background"
        Me.cb_bcsuper_phase.UseVisualStyleBackColor = False
        '
        'CB_GB_Phase
        '
        Me.CB_GB_Phase.AutoSize = True
        Me.CB_GB_Phase.BackColor = System.Drawing.Color.Transparent
        Me.CB_GB_Phase.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_GB_Phase.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_GB_Phase.Location = New System.Drawing.Point(12, 27)
        Me.CB_GB_Phase.Name = "CB_GB_Phase"
        Me.CB_GB_Phase.Size = New System.Drawing.Size(145, 19)
        Me.CB_GB_Phase.TabIndex = 123
        Me.CB_GB_Phase.Text = "Add Grain Boundaries"
        Me.CB_GB_Phase.UseVisualStyleBackColor = False
        '
        'btn_export_phases_maps
        '
        Me.btn_export_phases_maps.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_export_phases_maps.FlatAppearance.BorderSize = 0
        Me.btn_export_phases_maps.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_export_phases_maps.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_export_phases_maps.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_export_phases_maps.Location = New System.Drawing.Point(3, 105)
        Me.btn_export_phases_maps.Name = "btn_export_phases_maps"
        Me.btn_export_phases_maps.Size = New System.Drawing.Size(279, 34)
        Me.btn_export_phases_maps.TabIndex = 504
        Me.btn_export_phases_maps.Text = "Export TORVATRO files for each Phases"
        Me.btn_export_phases_maps.UseVisualStyleBackColor = False
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label16.Location = New System.Drawing.Point(4, 216)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(269, 34)
        Me.Label16.TabIndex = 409
        Me.Label16.Text = "Click on the phase name to change its color."
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FPanel_listphase
        '
        Me.FPanel_listphase.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.FPanel_listphase.AutoScroll = True
        Me.FPanel_listphase.Location = New System.Drawing.Point(0, 255)
        Me.FPanel_listphase.Name = "FPanel_listphase"
        Me.FPanel_listphase.Size = New System.Drawing.Size(282, 601)
        Me.FPanel_listphase.TabIndex = 415
        '
        'TreeView_phase_list
        '
        Me.TreeView_phase_list.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TreeView_phase_list.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TreeView_phase_list.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView_phase_list.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView_phase_list.ForeColor = System.Drawing.Color.DodgerBlue
        Me.TreeView_phase_list.LineColor = System.Drawing.Color.DimGray
        Me.TreeView_phase_list.Location = New System.Drawing.Point(6, 750)
        Me.TreeView_phase_list.Margin = New System.Windows.Forms.Padding(0)
        Me.TreeView_phase_list.Name = "TreeView_phase_list"
        Me.TreeView_phase_list.Size = New System.Drawing.Size(93, 178)
        Me.TreeView_phase_list.TabIndex = 392
        Me.TreeView_phase_list.Visible = False
        '
        'Local_Info
        '
        Me.Local_Info.AutoScroll = True
        Me.Local_Info.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Local_Info.Controls.Add(Me.Panel_local_info_grain_info)
        Me.Local_Info.Controls.Add(Me.Panel49)
        Me.Local_Info.Controls.Add(Me.Panel48)
        Me.Local_Info.Controls.Add(Me.Label48)
        Me.Local_Info.Location = New System.Drawing.Point(4, 22)
        Me.Local_Info.Margin = New System.Windows.Forms.Padding(0)
        Me.Local_Info.Name = "Local_Info"
        Me.Local_Info.Size = New System.Drawing.Size(304, 866)
        Me.Local_Info.TabIndex = 2
        Me.Local_Info.Text = "Local Info"
        '
        'Panel_local_info_grain_info
        '
        Me.Panel_local_info_grain_info.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_local_info_grain_info.Controls.Add(Me.lbl_grain_info_required)
        Me.Panel_local_info_grain_info.Controls.Add(Me.lbl_Local_Info_GrainNbNeighbors)
        Me.Panel_local_info_grain_info.Controls.Add(Me.Label51)
        Me.Panel_local_info_grain_info.Controls.Add(Me.lbl_Local_Info_GrainSurface)
        Me.Panel_local_info_grain_info.Controls.Add(Me.lbl_Local_Info_GrainRef)
        Me.Panel_local_info_grain_info.Controls.Add(Me.lbl_Local_Info_IDGrain)
        Me.Panel_local_info_grain_info.Controls.Add(Me.lbl_Local_Info_GrainSize)
        Me.Panel_local_info_grain_info.Controls.Add(Me.lbl_Local_Info_GrainAvOrientation)
        Me.Panel_local_info_grain_info.Location = New System.Drawing.Point(3, 706)
        Me.Panel_local_info_grain_info.Name = "Panel_local_info_grain_info"
        Me.Panel_local_info_grain_info.Size = New System.Drawing.Size(279, 176)
        Me.Panel_local_info_grain_info.TabIndex = 411
        Me.Panel_local_info_grain_info.Visible = False
        '
        'lbl_grain_info_required
        '
        Me.lbl_grain_info_required.AutoSize = True
        Me.lbl_grain_info_required.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_grain_info_required.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_grain_info_required.Location = New System.Drawing.Point(4, 149)
        Me.lbl_grain_info_required.Name = "lbl_grain_info_required"
        Me.lbl_grain_info_required.Size = New System.Drawing.Size(269, 15)
        Me.lbl_grain_info_required.TabIndex = 412
        Me.lbl_grain_info_required.Text = "Grain Detection Required for these information"
        '
        'lbl_Local_Info_GrainNbNeighbors
        '
        Me.lbl_Local_Info_GrainNbNeighbors.AutoSize = True
        Me.lbl_Local_Info_GrainNbNeighbors.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Local_Info_GrainNbNeighbors.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_Local_Info_GrainNbNeighbors.Location = New System.Drawing.Point(5, 102)
        Me.lbl_Local_Info_GrainNbNeighbors.Name = "lbl_Local_Info_GrainNbNeighbors"
        Me.lbl_Local_Info_GrainNbNeighbors.Size = New System.Drawing.Size(83, 15)
        Me.lbl_Local_Info_GrainNbNeighbors.TabIndex = 411
        Me.lbl_Local_Info_GrainNbNeighbors.Text = "# Neighbors: -"
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label51.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label51.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label51.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label51.Location = New System.Drawing.Point(0, 0)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(279, 19)
        Me.Label51.TabIndex = 8
        Me.Label51.Text = "Grain Information"
        '
        'lbl_Local_Info_GrainSurface
        '
        Me.lbl_Local_Info_GrainSurface.AutoSize = True
        Me.lbl_Local_Info_GrainSurface.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Local_Info_GrainSurface.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_Local_Info_GrainSurface.Location = New System.Drawing.Point(5, 53)
        Me.lbl_Local_Info_GrainSurface.Name = "lbl_Local_Info_GrainSurface"
        Me.lbl_Local_Info_GrainSurface.Size = New System.Drawing.Size(95, 15)
        Me.lbl_Local_Info_GrainSurface.TabIndex = 404
        Me.lbl_Local_Info_GrainSurface.Text = "Surface [µm2]: -"
        '
        'lbl_Local_Info_GrainRef
        '
        Me.lbl_Local_Info_GrainRef.AutoSize = True
        Me.lbl_Local_Info_GrainRef.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Local_Info_GrainRef.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_Local_Info_GrainRef.Location = New System.Drawing.Point(5, 127)
        Me.lbl_Local_Info_GrainRef.Name = "lbl_Local_Info_GrainRef"
        Me.lbl_Local_Info_GrainRef.Size = New System.Drawing.Size(102, 15)
        Me.lbl_Local_Info_GrainRef.TabIndex = 408
        Me.lbl_Local_Info_GrainRef.Text = "Ref. Point Coor.: -"
        '
        'lbl_Local_Info_IDGrain
        '
        Me.lbl_Local_Info_IDGrain.AutoSize = True
        Me.lbl_Local_Info_IDGrain.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Local_Info_IDGrain.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_Local_Info_IDGrain.Location = New System.Drawing.Point(200, 28)
        Me.lbl_Local_Info_IDGrain.Name = "lbl_Local_Info_IDGrain"
        Me.lbl_Local_Info_IDGrain.Size = New System.Drawing.Size(28, 15)
        Me.lbl_Local_Info_IDGrain.TabIndex = 405
        Me.lbl_Local_Info_IDGrain.Text = "ID: -"
        '
        'lbl_Local_Info_GrainSize
        '
        Me.lbl_Local_Info_GrainSize.AutoSize = True
        Me.lbl_Local_Info_GrainSize.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Local_Info_GrainSize.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_Local_Info_GrainSize.Location = New System.Drawing.Point(5, 28)
        Me.lbl_Local_Info_GrainSize.Name = "lbl_Local_Info_GrainSize"
        Me.lbl_Local_Info_GrainSize.Size = New System.Drawing.Size(70, 15)
        Me.lbl_Local_Info_GrainSize.TabIndex = 407
        Me.lbl_Local_Info_GrainSize.Text = "Size [µm]: -"
        '
        'lbl_Local_Info_GrainAvOrientation
        '
        Me.lbl_Local_Info_GrainAvOrientation.AutoSize = True
        Me.lbl_Local_Info_GrainAvOrientation.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Local_Info_GrainAvOrientation.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_Local_Info_GrainAvOrientation.Location = New System.Drawing.Point(5, 78)
        Me.lbl_Local_Info_GrainAvOrientation.Name = "lbl_Local_Info_GrainAvOrientation"
        Me.lbl_Local_Info_GrainAvOrientation.Size = New System.Drawing.Size(100, 15)
        Me.lbl_Local_Info_GrainAvOrientation.TabIndex = 403
        Me.lbl_Local_Info_GrainAvOrientation.Text = "Av. Orientation: -"
        '
        'Panel49
        '
        Me.Panel49.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Panel49.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel49.Controls.Add(Me.lbl_local_info_currentmap)
        Me.Panel49.Controls.Add(Me.Label80)
        Me.Panel49.Controls.Add(Me.lblMAD)
        Me.Panel49.Controls.Add(Me.lblBS)
        Me.Panel49.Controls.Add(Me.lblPhase)
        Me.Panel49.Controls.Add(Me.lblPosition)
        Me.Panel49.Controls.Add(Me.lblBC)
        Me.Panel49.Controls.Add(Me.lblEuler)
        Me.Panel49.Location = New System.Drawing.Point(5, 703)
        Me.Panel49.Name = "Panel49"
        Me.Panel49.Size = New System.Drawing.Size(279, 32)
        Me.Panel49.TabIndex = 410
        Me.Panel49.Visible = False
        '
        'lbl_local_info_currentmap
        '
        Me.lbl_local_info_currentmap.AutoSize = True
        Me.lbl_local_info_currentmap.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_local_info_currentmap.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_local_info_currentmap.Location = New System.Drawing.Point(5, 103)
        Me.lbl_local_info_currentmap.Name = "lbl_local_info_currentmap"
        Me.lbl_local_info_currentmap.Size = New System.Drawing.Size(134, 18)
        Me.lbl_local_info_currentmap.TabIndex = 409
        Me.lbl_local_info_currentmap.Text = "Current Map Value: -"
        '
        'Label80
        '
        Me.Label80.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label80.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label80.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label80.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label80.Location = New System.Drawing.Point(0, 0)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(277, 19)
        Me.Label80.TabIndex = 8
        Me.Label80.Text = "Point Information"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMAD
        '
        Me.lblMAD.AutoSize = True
        Me.lblMAD.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMAD.ForeColor = System.Drawing.Color.GhostWhite
        Me.lblMAD.Location = New System.Drawing.Point(5, 52)
        Me.lblMAD.Name = "lblMAD"
        Me.lblMAD.Size = New System.Drawing.Size(51, 18)
        Me.lblMAD.TabIndex = 404
        Me.lblMAD.Text = "MAD: -"
        '
        'lblBS
        '
        Me.lblBS.AutoSize = True
        Me.lblBS.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBS.ForeColor = System.Drawing.Color.GhostWhite
        Me.lblBS.Location = New System.Drawing.Point(200, 52)
        Me.lblBS.Name = "lblBS"
        Me.lblBS.Size = New System.Drawing.Size(36, 18)
        Me.lblBS.TabIndex = 408
        Me.lblBS.Text = "BS: -"
        '
        'lblPhase
        '
        Me.lblPhase.AutoSize = True
        Me.lblPhase.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhase.ForeColor = System.Drawing.Color.GhostWhite
        Me.lblPhase.Location = New System.Drawing.Point(5, 25)
        Me.lblPhase.Name = "lblPhase"
        Me.lblPhase.Size = New System.Drawing.Size(56, 18)
        Me.lblPhase.TabIndex = 405
        Me.lblPhase.Text = "Phase: -"
        '
        'lblPosition
        '
        Me.lblPosition.AutoSize = True
        Me.lblPosition.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPosition.ForeColor = System.Drawing.Color.GhostWhite
        Me.lblPosition.Location = New System.Drawing.Point(90, 25)
        Me.lblPosition.Name = "lblPosition"
        Me.lblPosition.Size = New System.Drawing.Size(70, 18)
        Me.lblPosition.TabIndex = 407
        Me.lblPosition.Text = "X = - , Y = -"
        '
        'lblBC
        '
        Me.lblBC.AutoSize = True
        Me.lblBC.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBC.ForeColor = System.Drawing.Color.GhostWhite
        Me.lblBC.Location = New System.Drawing.Point(125, 52)
        Me.lblBC.Name = "lblBC"
        Me.lblBC.Size = New System.Drawing.Size(36, 18)
        Me.lblBC.TabIndex = 406
        Me.lblBC.Text = "BC: -"
        '
        'lblEuler
        '
        Me.lblEuler.AutoSize = True
        Me.lblEuler.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEuler.ForeColor = System.Drawing.Color.GhostWhite
        Me.lblEuler.Location = New System.Drawing.Point(5, 78)
        Me.lblEuler.Name = "lblEuler"
        Me.lblEuler.Size = New System.Drawing.Size(51, 18)
        Me.lblEuler.TabIndex = 403
        Me.lblEuler.Text = "Euler: -"
        '
        'Panel48
        '
        Me.Panel48.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel48.Controls.Add(Me.cb_local_show_traces)
        Me.Panel48.Controls.Add(Me.CB_IPF_color_local_info)
        Me.Panel48.Controls.Add(Me.CB_draw_faces_local_info)
        Me.Panel48.Controls.Add(Me.CB_local_info_show_lattice)
        Me.Panel48.Controls.Add(Me.btn_ref_PF)
        Me.Panel48.Controls.Add(Me.PB_FDP)
        Me.Panel48.Controls.Add(Me.CB_show_ROT_symetrie)
        Me.Panel48.Controls.Add(Me.CB_equivalent)
        Me.Panel48.Controls.Add(Me.NUD_rot_w)
        Me.Panel48.Controls.Add(Me.NUD_rot_v)
        Me.Panel48.Controls.Add(Me.NUD_rot_u)
        Me.Panel48.Controls.Add(Me.NUD_rot_om)
        Me.Panel48.Controls.Add(Me.cb_disor_axes)
        Me.Panel48.Controls.Add(Me.NUD_local_IPF_Z)
        Me.Panel48.Controls.Add(Me.NUD_local_IPF_X)
        Me.Panel48.Controls.Add(Me.NUD_local_IPF_Y)
        Me.Panel48.Controls.Add(Me.RB_local_IPF_Z)
        Me.Panel48.Controls.Add(Me.RB_local_IPF_Y)
        Me.Panel48.Controls.Add(Me.RB_local_IPF_X)
        Me.Panel48.Controls.Add(Me.Label224)
        Me.Panel48.Controls.Add(Me.Panel_local_info_IPF)
        Me.Panel48.Controls.Add(Me.NUD_L)
        Me.Panel48.Controls.Add(Me.NUD_H)
        Me.Panel48.Controls.Add(Me.NUD_K)
        Me.Panel48.Controls.Add(Me.CB_Show_AllP)
        Me.Panel48.Controls.Add(Me.CB_Show_Aver)
        Me.Panel48.Controls.Add(Me.CB_Show_Grav)
        Me.Panel48.Controls.Add(Me.NUD_oneover)
        Me.Panel48.Controls.Add(Me.Label46)
        Me.Panel48.Controls.Add(Me.Label47)
        Me.Panel48.Controls.Add(Me.RBtn_Stereo)
        Me.Panel48.Controls.Add(Me.RBtn_Equal_Area)
        Me.Panel48.Location = New System.Drawing.Point(3, 28)
        Me.Panel48.Name = "Panel48"
        Me.Panel48.Size = New System.Drawing.Size(279, 672)
        Me.Panel48.TabIndex = 409
        '
        'cb_local_show_traces
        '
        Me.cb_local_show_traces.AutoSize = True
        Me.cb_local_show_traces.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_local_show_traces.ForeColor = System.Drawing.Color.DodgerBlue
        Me.cb_local_show_traces.Location = New System.Drawing.Point(206, 56)
        Me.cb_local_show_traces.Name = "cb_local_show_traces"
        Me.cb_local_show_traces.Size = New System.Drawing.Size(61, 19)
        Me.cb_local_show_traces.TabIndex = 521
        Me.cb_local_show_traces.Text = "Traces"
        Me.cb_local_show_traces.UseVisualStyleBackColor = True
        '
        'CB_IPF_color_local_info
        '
        Me.CB_IPF_color_local_info.AutoSize = True
        Me.CB_IPF_color_local_info.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_IPF_color_local_info.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_IPF_color_local_info.Location = New System.Drawing.Point(131, 56)
        Me.CB_IPF_color_local_info.Name = "CB_IPF_color_local_info"
        Me.CB_IPF_color_local_info.Size = New System.Drawing.Size(74, 19)
        Me.CB_IPF_color_local_info.TabIndex = 508
        Me.CB_IPF_color_local_info.Text = "IPF color"
        Me.CB_IPF_color_local_info.UseVisualStyleBackColor = True
        '
        'CB_draw_faces_local_info
        '
        Me.CB_draw_faces_local_info.AutoSize = True
        Me.CB_draw_faces_local_info.Checked = True
        Me.CB_draw_faces_local_info.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_draw_faces_local_info.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_draw_faces_local_info.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_draw_faces_local_info.Location = New System.Drawing.Point(74, 56)
        Me.CB_draw_faces_local_info.Name = "CB_draw_faces_local_info"
        Me.CB_draw_faces_local_info.Size = New System.Drawing.Size(56, 19)
        Me.CB_draw_faces_local_info.TabIndex = 507
        Me.CB_draw_faces_local_info.Text = "Faces"
        Me.CB_draw_faces_local_info.UseVisualStyleBackColor = True
        '
        'CB_local_info_show_lattice
        '
        Me.CB_local_info_show_lattice.AutoSize = True
        Me.CB_local_info_show_lattice.BackColor = System.Drawing.Color.Transparent
        Me.CB_local_info_show_lattice.Checked = True
        Me.CB_local_info_show_lattice.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_local_info_show_lattice.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_local_info_show_lattice.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_local_info_show_lattice.Location = New System.Drawing.Point(10, 56)
        Me.CB_local_info_show_lattice.Name = "CB_local_info_show_lattice"
        Me.CB_local_info_show_lattice.Size = New System.Drawing.Size(64, 19)
        Me.CB_local_info_show_lattice.TabIndex = 150
        Me.CB_local_info_show_lattice.Text = "Lattice"
        Me.CB_local_info_show_lattice.UseVisualStyleBackColor = False
        '
        'btn_ref_PF
        '
        Me.btn_ref_PF.BackgroundImage = My.Resources.Resources._6_XG_YB_ZS_BLEU
        Me.btn_ref_PF.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_ref_PF.FlatAppearance.BorderSize = 0
        Me.btn_ref_PF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ref_PF.Location = New System.Drawing.Point(8, 289)
        Me.btn_ref_PF.Name = "btn_ref_PF"
        Me.btn_ref_PF.Size = New System.Drawing.Size(39, 38)
        Me.btn_ref_PF.TabIndex = 1
        Me.btn_ref_PF.UseVisualStyleBackColor = True
        '
        'PB_FDP
        '
        Me.PB_FDP.Location = New System.Drawing.Point(11, 69)
        Me.PB_FDP.Name = "PB_FDP"
        Me.PB_FDP.Size = New System.Drawing.Size(249, 249)
        Me.PB_FDP.TabIndex = 520
        Me.PB_FDP.TabStop = False
        '
        'CB_show_ROT_symetrie
        '
        Me.CB_show_ROT_symetrie.AutoSize = True
        Me.CB_show_ROT_symetrie.BackColor = System.Drawing.Color.Transparent
        Me.CB_show_ROT_symetrie.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_show_ROT_symetrie.ForeColor = System.Drawing.Color.GhostWhite
        Me.CB_show_ROT_symetrie.Location = New System.Drawing.Point(9, 599)
        Me.CB_show_ROT_symetrie.Name = "CB_show_ROT_symetrie"
        Me.CB_show_ROT_symetrie.Size = New System.Drawing.Size(196, 19)
        Me.CB_show_ROT_symetrie.TabIndex = 519
        Me.CB_show_ROT_symetrie.Text = "Show Variants <uvw>, angle (°)"
        Me.CB_show_ROT_symetrie.UseVisualStyleBackColor = False
        '
        'CB_equivalent
        '
        Me.CB_equivalent.AutoSize = True
        Me.CB_equivalent.BackColor = System.Drawing.Color.Transparent
        Me.CB_equivalent.Checked = True
        Me.CB_equivalent.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_equivalent.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_equivalent.ForeColor = System.Drawing.Color.GhostWhite
        Me.CB_equivalent.Location = New System.Drawing.Point(23, 645)
        Me.CB_equivalent.Name = "CB_equivalent"
        Me.CB_equivalent.Size = New System.Drawing.Size(119, 19)
        Me.CB_equivalent.TabIndex = 518
        Me.CB_equivalent.Text = "With equivalents"
        Me.CB_equivalent.UseVisualStyleBackColor = False
        '
        'NUD_rot_w
        '
        Me.NUD_rot_w.BackColor = System.Drawing.Color.GhostWhite
        Me.NUD_rot_w.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_rot_w.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_rot_w.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_rot_w.Location = New System.Drawing.Point(126, 619)
        Me.NUD_rot_w.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_rot_w.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_rot_w.Name = "NUD_rot_w"
        Me.NUD_rot_w.Size = New System.Drawing.Size(45, 20)
        Me.NUD_rot_w.TabIndex = 515
        Me.NUD_rot_w.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_rot_w.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_rot_v
        '
        Me.NUD_rot_v.BackColor = System.Drawing.Color.GhostWhite
        Me.NUD_rot_v.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_rot_v.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_rot_v.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_rot_v.Location = New System.Drawing.Point(75, 619)
        Me.NUD_rot_v.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_rot_v.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_rot_v.Name = "NUD_rot_v"
        Me.NUD_rot_v.Size = New System.Drawing.Size(45, 20)
        Me.NUD_rot_v.TabIndex = 514
        Me.NUD_rot_v.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_rot_v.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_rot_u
        '
        Me.NUD_rot_u.BackColor = System.Drawing.Color.GhostWhite
        Me.NUD_rot_u.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_rot_u.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_rot_u.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_rot_u.Location = New System.Drawing.Point(23, 619)
        Me.NUD_rot_u.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_rot_u.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_rot_u.Name = "NUD_rot_u"
        Me.NUD_rot_u.Size = New System.Drawing.Size(45, 20)
        Me.NUD_rot_u.TabIndex = 513
        Me.NUD_rot_u.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_rot_u.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_rot_om
        '
        Me.NUD_rot_om.BackColor = System.Drawing.Color.GhostWhite
        Me.NUD_rot_om.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_rot_om.DecimalPlaces = 1
        Me.NUD_rot_om.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_rot_om.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_rot_om.Location = New System.Drawing.Point(177, 619)
        Me.NUD_rot_om.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        Me.NUD_rot_om.Minimum = New Decimal(New Integer() {3600, 0, 0, -2147483648})
        Me.NUD_rot_om.Name = "NUD_rot_om"
        Me.NUD_rot_om.Size = New System.Drawing.Size(71, 20)
        Me.NUD_rot_om.TabIndex = 512
        Me.NUD_rot_om.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_rot_om.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'cb_disor_axes
        '
        Me.cb_disor_axes.AutoSize = True
        Me.cb_disor_axes.BackColor = System.Drawing.Color.Transparent
        Me.cb_disor_axes.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_disor_axes.ForeColor = System.Drawing.Color.DodgerBlue
        Me.cb_disor_axes.Location = New System.Drawing.Point(183, 553)
        Me.cb_disor_axes.Name = "cb_disor_axes"
        Me.cb_disor_axes.Size = New System.Drawing.Size(87, 19)
        Me.cb_disor_axes.TabIndex = 509
        Me.cb_disor_axes.Text = "Disor. Axes"
        Me.cb_disor_axes.UseVisualStyleBackColor = False
        '
        'NUD_local_IPF_Z
        '
        Me.NUD_local_IPF_Z.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_local_IPF_Z.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_local_IPF_Z.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_local_IPF_Z.Location = New System.Drawing.Point(157, 355)
        Me.NUD_local_IPF_Z.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_local_IPF_Z.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_local_IPF_Z.Name = "NUD_local_IPF_Z"
        Me.NUD_local_IPF_Z.Size = New System.Drawing.Size(47, 20)
        Me.NUD_local_IPF_Z.TabIndex = 410
        Me.NUD_local_IPF_Z.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_local_IPF_Z.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_local_IPF_X
        '
        Me.NUD_local_IPF_X.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_local_IPF_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_local_IPF_X.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_local_IPF_X.Location = New System.Drawing.Point(43, 355)
        Me.NUD_local_IPF_X.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_local_IPF_X.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_local_IPF_X.Name = "NUD_local_IPF_X"
        Me.NUD_local_IPF_X.Size = New System.Drawing.Size(47, 20)
        Me.NUD_local_IPF_X.TabIndex = 409
        Me.NUD_local_IPF_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_local_IPF_Y
        '
        Me.NUD_local_IPF_Y.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_local_IPF_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_local_IPF_Y.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_local_IPF_Y.Location = New System.Drawing.Point(100, 355)
        Me.NUD_local_IPF_Y.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_local_IPF_Y.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_local_IPF_Y.Name = "NUD_local_IPF_Y"
        Me.NUD_local_IPF_Y.Size = New System.Drawing.Size(47, 20)
        Me.NUD_local_IPF_Y.TabIndex = 408
        Me.NUD_local_IPF_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RB_local_IPF_Z
        '
        Me.RB_local_IPF_Z.AutoSize = True
        Me.RB_local_IPF_Z.Checked = True
        Me.RB_local_IPF_Z.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_local_IPF_Z.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_local_IPF_Z.Location = New System.Drawing.Point(176, 331)
        Me.RB_local_IPF_Z.Name = "RB_local_IPF_Z"
        Me.RB_local_IPF_Z.Size = New System.Drawing.Size(32, 19)
        Me.RB_local_IPF_Z.TabIndex = 407
        Me.RB_local_IPF_Z.TabStop = True
        Me.RB_local_IPF_Z.Text = "Z"
        Me.RB_local_IPF_Z.UseVisualStyleBackColor = True
        '
        'RB_local_IPF_Y
        '
        Me.RB_local_IPF_Y.AutoSize = True
        Me.RB_local_IPF_Y.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_local_IPF_Y.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_local_IPF_Y.Location = New System.Drawing.Point(142, 331)
        Me.RB_local_IPF_Y.Name = "RB_local_IPF_Y"
        Me.RB_local_IPF_Y.Size = New System.Drawing.Size(32, 19)
        Me.RB_local_IPF_Y.TabIndex = 406
        Me.RB_local_IPF_Y.Text = "Y"
        Me.RB_local_IPF_Y.UseVisualStyleBackColor = True
        '
        'RB_local_IPF_X
        '
        Me.RB_local_IPF_X.AutoSize = True
        Me.RB_local_IPF_X.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_local_IPF_X.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_local_IPF_X.Location = New System.Drawing.Point(108, 331)
        Me.RB_local_IPF_X.Name = "RB_local_IPF_X"
        Me.RB_local_IPF_X.Size = New System.Drawing.Size(32, 19)
        Me.RB_local_IPF_X.TabIndex = 405
        Me.RB_local_IPF_X.Text = "X"
        Me.RB_local_IPF_X.UseVisualStyleBackColor = True
        '
        'Label224
        '
        Me.Label224.AutoSize = True
        Me.Label224.BackColor = System.Drawing.Color.Transparent
        Me.Label224.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label224.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label224.Location = New System.Drawing.Point(13, 332)
        Me.Label224.Name = "Label224"
        Me.Label224.Size = New System.Drawing.Size(93, 15)
        Me.Label224.TabIndex = 404
        Me.Label224.Text = "Projection Axis:"
        '
        'Panel_local_info_IPF
        '
        Me.Panel_local_info_IPF.BackColor = System.Drawing.Color.Transparent
        Me.Panel_local_info_IPF.Controls.Add(Me.lbl_local_ipf_miller_axis_B)
        Me.Panel_local_info_IPF.Controls.Add(Me.lbl_local_ipf_miller_axis_G)
        Me.Panel_local_info_IPF.Controls.Add(Me.lbl_local_ipf_miller)
        Me.Panel_local_info_IPF.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Panel_local_info_IPF.Location = New System.Drawing.Point(7, 384)
        Me.Panel_local_info_IPF.Name = "Panel_local_info_IPF"
        Me.Panel_local_info_IPF.Size = New System.Drawing.Size(265, 166)
        Me.Panel_local_info_IPF.TabIndex = 403
        '
        'lbl_local_ipf_miller_axis_B
        '
        Me.lbl_local_ipf_miller_axis_B.AutoSize = True
        Me.lbl_local_ipf_miller_axis_B.BackColor = System.Drawing.Color.Transparent
        Me.lbl_local_ipf_miller_axis_B.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_local_ipf_miller_axis_B.ForeColor = System.Drawing.Color.OrangeRed
        Me.lbl_local_ipf_miller_axis_B.Location = New System.Drawing.Point(3, 41)
        Me.lbl_local_ipf_miller_axis_B.Name = "lbl_local_ipf_miller_axis_B"
        Me.lbl_local_ipf_miller_axis_B.Size = New System.Drawing.Size(95, 15)
        Me.lbl_local_ipf_miller_axis_B.TabIndex = 413
        Me.lbl_local_ipf_miller_axis_B.Text = "( 100 ; 100 ; 100 )"
        Me.lbl_local_ipf_miller_axis_B.Visible = False
        '
        'lbl_local_ipf_miller_axis_G
        '
        Me.lbl_local_ipf_miller_axis_G.AutoSize = True
        Me.lbl_local_ipf_miller_axis_G.BackColor = System.Drawing.Color.Transparent
        Me.lbl_local_ipf_miller_axis_G.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_local_ipf_miller_axis_G.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_local_ipf_miller_axis_G.Location = New System.Drawing.Point(3, 22)
        Me.lbl_local_ipf_miller_axis_G.Name = "lbl_local_ipf_miller_axis_G"
        Me.lbl_local_ipf_miller_axis_G.Size = New System.Drawing.Size(95, 15)
        Me.lbl_local_ipf_miller_axis_G.TabIndex = 412
        Me.lbl_local_ipf_miller_axis_G.Text = "( 100 ; 100 ; 100 )"
        Me.lbl_local_ipf_miller_axis_G.Visible = False
        '
        'lbl_local_ipf_miller
        '
        Me.lbl_local_ipf_miller.AutoSize = True
        Me.lbl_local_ipf_miller.BackColor = System.Drawing.Color.Transparent
        Me.lbl_local_ipf_miller.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_local_ipf_miller.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_local_ipf_miller.Location = New System.Drawing.Point(3, 3)
        Me.lbl_local_ipf_miller.Name = "lbl_local_ipf_miller"
        Me.lbl_local_ipf_miller.Size = New System.Drawing.Size(95, 15)
        Me.lbl_local_ipf_miller.TabIndex = 411
        Me.lbl_local_ipf_miller.Text = "( 100 ; 100 ; 100 )"
        '
        'NUD_L
        '
        Me.NUD_L.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_L.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_L.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_L.Location = New System.Drawing.Point(136, 30)
        Me.NUD_L.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NUD_L.Minimum = New Decimal(New Integer() {500, 0, 0, -2147483648})
        Me.NUD_L.Name = "NUD_L"
        Me.NUD_L.Size = New System.Drawing.Size(46, 20)
        Me.NUD_L.TabIndex = 146
        Me.NUD_L.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_L.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_H
        '
        Me.NUD_H.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_H.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_H.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_H.Location = New System.Drawing.Point(36, 30)
        Me.NUD_H.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NUD_H.Minimum = New Decimal(New Integer() {500, 0, 0, -2147483648})
        Me.NUD_H.Name = "NUD_H"
        Me.NUD_H.Size = New System.Drawing.Size(46, 20)
        Me.NUD_H.TabIndex = 144
        Me.NUD_H.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_H.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_K
        '
        Me.NUD_K.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_K.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_K.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_K.Location = New System.Drawing.Point(86, 30)
        Me.NUD_K.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NUD_K.Minimum = New Decimal(New Integer() {500, 0, 0, -2147483648})
        Me.NUD_K.Name = "NUD_K"
        Me.NUD_K.Size = New System.Drawing.Size(46, 20)
        Me.NUD_K.TabIndex = 145
        Me.NUD_K.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_K.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CB_Show_AllP
        '
        Me.CB_Show_AllP.AutoSize = True
        Me.CB_Show_AllP.BackColor = System.Drawing.Color.Transparent
        Me.CB_Show_AllP.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Show_AllP.ForeColor = System.Drawing.Color.Gray
        Me.CB_Show_AllP.Location = New System.Drawing.Point(9, 575)
        Me.CB_Show_AllP.Name = "CB_Show_AllP"
        Me.CB_Show_AllP.Size = New System.Drawing.Size(176, 19)
        Me.CB_Show_AllP.TabIndex = 152
        Me.CB_Show_AllP.Text = "Show All Pixels in the Grain"
        Me.CB_Show_AllP.UseVisualStyleBackColor = False
        '
        'CB_Show_Aver
        '
        Me.CB_Show_Aver.AutoSize = True
        Me.CB_Show_Aver.BackColor = System.Drawing.Color.Transparent
        Me.CB_Show_Aver.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Show_Aver.ForeColor = System.Drawing.Color.OrangeRed
        Me.CB_Show_Aver.Location = New System.Drawing.Point(9, 553)
        Me.CB_Show_Aver.Name = "CB_Show_Aver"
        Me.CB_Show_Aver.Size = New System.Drawing.Size(104, 19)
        Me.CB_Show_Aver.TabIndex = 151
        Me.CB_Show_Aver.Text = "Grain Average"
        Me.CB_Show_Aver.UseVisualStyleBackColor = False
        '
        'CB_Show_Grav
        '
        Me.CB_Show_Grav.AutoSize = True
        Me.CB_Show_Grav.BackColor = System.Drawing.Color.Transparent
        Me.CB_Show_Grav.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Show_Grav.ForeColor = System.Drawing.Color.DodgerBlue
    End Sub

End Class
