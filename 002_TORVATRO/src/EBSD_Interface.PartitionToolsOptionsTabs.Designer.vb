Partial Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart20()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EBSD_Interface))
        Me.Panel_EBSD_parti_adding.Controls.Add(Me.lbl_add_selected)
        Me.Panel_EBSD_parti_adding.Controls.Add(Me.Label233)
        Me.Panel_EBSD_parti_adding.Controls.Add(Me.btn_parti_removegrains)
        Me.Panel_EBSD_parti_adding.Controls.Add(Me.btn_pick_gr_parti)
        Me.Panel_EBSD_parti_adding.Controls.Add(Me.Label231)
        Me.Panel_EBSD_parti_adding.Controls.Add(Me.btn_parti_pickgrains)
        Me.Panel_EBSD_parti_adding.Controls.Add(Me.label_EBSD_parti_adding)
        Me.Panel_EBSD_parti_adding.Location = New System.Drawing.Point(3, 498)
        Me.Panel_EBSD_parti_adding.Name = "Panel_EBSD_parti_adding"
        Me.Panel_EBSD_parti_adding.Size = New System.Drawing.Size(279, 45)
        Me.Panel_EBSD_parti_adding.TabIndex = 416
        '
        'CB_parti_adding_show_grain_ID
        '
        Me.CB_parti_adding_show_grain_ID.AutoSize = True
        Me.CB_parti_adding_show_grain_ID.BackColor = System.Drawing.Color.Transparent
        Me.CB_parti_adding_show_grain_ID.Checked = True
        Me.CB_parti_adding_show_grain_ID.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_parti_adding_show_grain_ID.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_parti_adding_show_grain_ID.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_parti_adding_show_grain_ID.Location = New System.Drawing.Point(166, 89)
        Me.CB_parti_adding_show_grain_ID.Name = "CB_parti_adding_show_grain_ID"
        Me.CB_parti_adding_show_grain_ID.Size = New System.Drawing.Size(72, 19)
        Me.CB_parti_adding_show_grain_ID.TabIndex = 418
        Me.CB_parti_adding_show_grain_ID.Text = "Show ID"
        Me.CB_parti_adding_show_grain_ID.UseVisualStyleBackColor = False
        '
        'lbl_add_selected
        '
        Me.lbl_add_selected.BackColor = System.Drawing.Color.Transparent
        Me.lbl_add_selected.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_add_selected.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_add_selected.Location = New System.Drawing.Point(162, 35)
        Me.lbl_add_selected.Name = "lbl_add_selected"
        Me.lbl_add_selected.Size = New System.Drawing.Size(79, 46)
        Me.lbl_add_selected.TabIndex = 404
        Me.lbl_add_selected.Text = "Nb. of Grains selected: 1000"
        Me.lbl_add_selected.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label233
        '
        Me.Label233.AutoSize = True
        Me.Label233.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label233.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label233.Location = New System.Drawing.Point(75, 91)
        Me.Label233.Name = "Label233"
        Me.Label233.Size = New System.Drawing.Size(85, 15)
        Me.Label233.TabIndex = 129
        Me.Label233.Text = "Remove Grain"
        Me.Label233.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_parti_removegrains
        '
        Me.btn_parti_removegrains.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_parti_removegrains.BackgroundImage = CType(resources.GetObject("btn_parti_removegrains.BackgroundImage"), System.Drawing.Image)
        Me.btn_parti_removegrains.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_parti_removegrains.FlatAppearance.BorderSize = 0
        Me.btn_parti_removegrains.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_parti_removegrains.Location = New System.Drawing.Point(87, 28)
        Me.btn_parti_removegrains.Name = "btn_parti_removegrains"
        Me.btn_parti_removegrains.Size = New System.Drawing.Size(60, 60)
        Me.btn_parti_removegrains.TabIndex = 128
        Me.btn_parti_removegrains.UseVisualStyleBackColor = False
        '
        'btn_pick_gr_parti
        '
        Me.btn_pick_gr_parti.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_pick_gr_parti.BackgroundImage = CType(resources.GetObject("btn_pick_gr_parti.BackgroundImage"), System.Drawing.Image)
        Me.btn_pick_gr_parti.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_pick_gr_parti.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_pick_gr_parti.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_pick_gr_parti.FlatAppearance.BorderSize = 0
        Me.btn_pick_gr_parti.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_pick_gr_parti.Location = New System.Drawing.Point(255, 19)
        Me.btn_pick_gr_parti.Name = "btn_pick_gr_parti"
        Me.btn_pick_gr_parti.Size = New System.Drawing.Size(24, 26)
        Me.btn_pick_gr_parti.TabIndex = 127
        Me.btn_pick_gr_parti.UseVisualStyleBackColor = False
        '
        'Label231
        '
        Me.Label231.AutoSize = True
        Me.Label231.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label231.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label231.Location = New System.Drawing.Point(8, 91)
        Me.Label231.Name = "Label231"
        Me.Label231.Size = New System.Drawing.Size(61, 15)
        Me.Label231.TabIndex = 126
        Me.Label231.Text = "Add Grain"
        Me.Label231.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_parti_pickgrains
        '
        Me.btn_parti_pickgrains.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_parti_pickgrains.BackgroundImage = CType(resources.GetObject("btn_parti_pickgrains.BackgroundImage"), System.Drawing.Image)
        Me.btn_parti_pickgrains.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_parti_pickgrains.FlatAppearance.BorderSize = 0
        Me.btn_parti_pickgrains.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_parti_pickgrains.Location = New System.Drawing.Point(8, 28)
        Me.btn_parti_pickgrains.Name = "btn_parti_pickgrains"
        Me.btn_parti_pickgrains.Size = New System.Drawing.Size(60, 60)
        Me.btn_parti_pickgrains.TabIndex = 125
        Me.btn_parti_pickgrains.UseVisualStyleBackColor = False
        '
        'label_EBSD_parti_adding
        '
        Me.label_EBSD_parti_adding.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.label_EBSD_parti_adding.Dock = System.Windows.Forms.DockStyle.Top
        Me.label_EBSD_parti_adding.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.label_EBSD_parti_adding.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label_EBSD_parti_adding.ForeColor = System.Drawing.Color.GreenYellow
        Me.label_EBSD_parti_adding.Location = New System.Drawing.Point(0, 0)
        Me.label_EBSD_parti_adding.Name = "label_EBSD_parti_adding"
        Me.label_EBSD_parti_adding.Size = New System.Drawing.Size(279, 19)
        Me.label_EBSD_parti_adding.TabIndex = 42
        Me.label_EBSD_parti_adding.Text = "Grains Adding mode"
        '
        'Panel_EBSD_parti_removing
        '
        Me.Panel_EBSD_parti_removing.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_EBSD_parti_removing.Controls.Add(Me.btn_vire_les_grains_des_bords)
        Me.Panel_EBSD_parti_removing.Controls.Add(Me.lbl_remove_selected)
        Me.Panel_EBSD_parti_removing.Controls.Add(Me.Label126)
        Me.Panel_EBSD_parti_removing.Controls.Add(Me.btn_parti_removegrains_rem)
        Me.Panel_EBSD_parti_removing.Controls.Add(Me.btn_pick_gr_parti_rem)
        Me.Panel_EBSD_parti_removing.Controls.Add(Me.Label229)
        Me.Panel_EBSD_parti_removing.Controls.Add(Me.btn_parti_pickgrains_rem)
        Me.Panel_EBSD_parti_removing.Controls.Add(Me.label_EBSD_parti_removing)
        Me.Panel_EBSD_parti_removing.Location = New System.Drawing.Point(3, 549)
        Me.Panel_EBSD_parti_removing.Name = "Panel_EBSD_parti_removing"
        Me.Panel_EBSD_parti_removing.Size = New System.Drawing.Size(279, 73)
        Me.Panel_EBSD_parti_removing.TabIndex = 417
        '
        'btn_vire_les_grains_des_bords
        '
        Me.btn_vire_les_grains_des_bords.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_vire_les_grains_des_bords.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_vire_les_grains_des_bords.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_vire_les_grains_des_bords.FlatAppearance.BorderSize = 0
        Me.btn_vire_les_grains_des_bords.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_vire_les_grains_des_bords.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_vire_les_grains_des_bords.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_vire_les_grains_des_bords.Location = New System.Drawing.Point(7, 122)
        Me.btn_vire_les_grains_des_bords.Name = "btn_vire_les_grains_des_bords"
        Me.btn_vire_les_grains_des_bords.Size = New System.Drawing.Size(238, 24)
        Me.btn_vire_les_grains_des_bords.TabIndex = 422
        Me.btn_vire_les_grains_des_bords.Text = "Remove all grains on the map bounds"
        Me.btn_vire_les_grains_des_bords.UseVisualStyleBackColor = False
        '
        'lbl_remove_selected
        '
        Me.lbl_remove_selected.BackColor = System.Drawing.Color.Transparent
        Me.lbl_remove_selected.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_remove_selected.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_remove_selected.Location = New System.Drawing.Point(160, 34)
        Me.lbl_remove_selected.Name = "lbl_remove_selected"
        Me.lbl_remove_selected.Size = New System.Drawing.Size(83, 46)
        Me.lbl_remove_selected.TabIndex = 405
        Me.lbl_remove_selected.Text = "Nb. of Grains selected: 1000"
        Me.lbl_remove_selected.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label126.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label126.Location = New System.Drawing.Point(6, 90)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(85, 15)
        Me.Label126.TabIndex = 129
        Me.Label126.Text = "Remove Grain"
        Me.Label126.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_parti_removegrains_rem
        '
        Me.btn_parti_removegrains_rem.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_parti_removegrains_rem.BackgroundImage = CType(resources.GetObject("btn_parti_removegrains_rem.BackgroundImage"), System.Drawing.Image)
        Me.btn_parti_removegrains_rem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_parti_removegrains_rem.FlatAppearance.BorderSize = 0
        Me.btn_parti_removegrains_rem.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_parti_removegrains_rem.Location = New System.Drawing.Point(94, 27)
        Me.btn_parti_removegrains_rem.Name = "btn_parti_removegrains_rem"
        Me.btn_parti_removegrains_rem.Size = New System.Drawing.Size(60, 60)
        Me.btn_parti_removegrains_rem.TabIndex = 128
        Me.btn_parti_removegrains_rem.UseVisualStyleBackColor = False
        '
        'btn_pick_gr_parti_rem
        '
        Me.btn_pick_gr_parti_rem.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_pick_gr_parti_rem.BackgroundImage = CType(resources.GetObject("btn_pick_gr_parti_rem.BackgroundImage"), System.Drawing.Image)
        Me.btn_pick_gr_parti_rem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_pick_gr_parti_rem.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_pick_gr_parti_rem.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_pick_gr_parti_rem.FlatAppearance.BorderSize = 0
        Me.btn_pick_gr_parti_rem.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_pick_gr_parti_rem.Location = New System.Drawing.Point(255, 19)
        Me.btn_pick_gr_parti_rem.Name = "btn_pick_gr_parti_rem"
        Me.btn_pick_gr_parti_rem.Size = New System.Drawing.Size(24, 54)
        Me.btn_pick_gr_parti_rem.TabIndex = 127
        Me.btn_pick_gr_parti_rem.UseVisualStyleBackColor = False
        '
        'Label229
        '
        Me.Label229.AutoSize = True
        Me.Label229.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label229.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label229.Location = New System.Drawing.Point(94, 90)
        Me.Label229.Name = "Label229"
        Me.Label229.Size = New System.Drawing.Size(61, 15)
        Me.Label229.TabIndex = 126
        Me.Label229.Text = "Add Grain"
        Me.Label229.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_parti_pickgrains_rem
        '
        Me.btn_parti_pickgrains_rem.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_parti_pickgrains_rem.BackgroundImage = CType(resources.GetObject("btn_parti_pickgrains_rem.BackgroundImage"), System.Drawing.Image)
        Me.btn_parti_pickgrains_rem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_parti_pickgrains_rem.FlatAppearance.BorderSize = 0
        Me.btn_parti_pickgrains_rem.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_parti_pickgrains_rem.Location = New System.Drawing.Point(18, 27)
        Me.btn_parti_pickgrains_rem.Name = "btn_parti_pickgrains_rem"
        Me.btn_parti_pickgrains_rem.Size = New System.Drawing.Size(60, 60)
        Me.btn_parti_pickgrains_rem.TabIndex = 125
        Me.btn_parti_pickgrains_rem.UseVisualStyleBackColor = False
        '
        'label_EBSD_parti_removing
        '
        Me.label_EBSD_parti_removing.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.label_EBSD_parti_removing.Dock = System.Windows.Forms.DockStyle.Top
        Me.label_EBSD_parti_removing.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.label_EBSD_parti_removing.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label_EBSD_parti_removing.ForeColor = System.Drawing.Color.GreenYellow
        Me.label_EBSD_parti_removing.Location = New System.Drawing.Point(0, 0)
        Me.label_EBSD_parti_removing.Name = "label_EBSD_parti_removing"
        Me.label_EBSD_parti_removing.Size = New System.Drawing.Size(279, 19)
        Me.label_EBSD_parti_removing.TabIndex = 42
        Me.label_EBSD_parti_removing.Text = "Grains removing mode"
        '
        'Panel_EBSD_parti_binning
        '
        Me.Panel_EBSD_parti_binning.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_EBSD_parti_binning.Controls.Add(Me.CB_map_binning_XY_different)
        Me.Panel_EBSD_parti_binning.Controls.Add(Me.NUD_Ybinning)
        Me.Panel_EBSD_parti_binning.Controls.Add(Me.Label377)
        Me.Panel_EBSD_parti_binning.Controls.Add(Me.NUD_Xbinning)
        Me.Panel_EBSD_parti_binning.Controls.Add(Me.btn_binning_map)
        Me.Panel_EBSD_parti_binning.Controls.Add(Me.Label_EBSD_parti_binning)
        Me.Panel_EBSD_parti_binning.Location = New System.Drawing.Point(3, 628)
        Me.Panel_EBSD_parti_binning.Name = "Panel_EBSD_parti_binning"
        Me.Panel_EBSD_parti_binning.Size = New System.Drawing.Size(279, 55)
        Me.Panel_EBSD_parti_binning.TabIndex = 418
        '
        'CB_map_binning_XY_different
        '
        Me.CB_map_binning_XY_different.AutoSize = True
        Me.CB_map_binning_XY_different.BackColor = System.Drawing.Color.Transparent
        Me.CB_map_binning_XY_different.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_map_binning_XY_different.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_map_binning_XY_different.Location = New System.Drawing.Point(124, 29)
        Me.CB_map_binning_XY_different.Name = "CB_map_binning_XY_different"
        Me.CB_map_binning_XY_different.Size = New System.Drawing.Size(81, 19)
        Me.CB_map_binning_XY_different.TabIndex = 418
        Me.CB_map_binning_XY_different.Text = "Y-Binning:"
        Me.CB_map_binning_XY_different.UseVisualStyleBackColor = False
        '
        'NUD_Ybinning
        '
        Me.NUD_Ybinning.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Ybinning.Enabled = False
        Me.NUD_Ybinning.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Ybinning.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Ybinning.Location = New System.Drawing.Point(206, 29)
        Me.NUD_Ybinning.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_Ybinning.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_Ybinning.Name = "NUD_Ybinning"
        Me.NUD_Ybinning.Size = New System.Drawing.Size(45, 20)
        Me.NUD_Ybinning.TabIndex = 411
        Me.NUD_Ybinning.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Ybinning.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label377
        '
        Me.Label377.AutoSize = True
        Me.Label377.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label377.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label377.Location = New System.Drawing.Point(3, 30)
        Me.Label377.Name = "Label377"
        Me.Label377.Size = New System.Drawing.Size(62, 15)
        Me.Label377.TabIndex = 410
        Me.Label377.Text = "X-Binning:"
        '
        'NUD_Xbinning
        '
        Me.NUD_Xbinning.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Xbinning.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Xbinning.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Xbinning.Location = New System.Drawing.Point(68, 29)
        Me.NUD_Xbinning.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_Xbinning.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_Xbinning.Name = "NUD_Xbinning"
        Me.NUD_Xbinning.Size = New System.Drawing.Size(45, 20)
        Me.NUD_Xbinning.TabIndex = 409
        Me.NUD_Xbinning.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Xbinning.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'btn_binning_map
        '
        Me.btn_binning_map.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_binning_map.BackgroundImage = CType(resources.GetObject("btn_binning_map.BackgroundImage"), System.Drawing.Image)
        Me.btn_binning_map.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_binning_map.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_binning_map.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_binning_map.FlatAppearance.BorderSize = 0
        Me.btn_binning_map.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_binning_map.Location = New System.Drawing.Point(255, 19)
        Me.btn_binning_map.Name = "btn_binning_map"
        Me.btn_binning_map.Size = New System.Drawing.Size(24, 36)
        Me.btn_binning_map.TabIndex = 127
        Me.btn_binning_map.UseVisualStyleBackColor = False
        '
        'Label_EBSD_parti_binning
        '
        Me.Label_EBSD_parti_binning.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_EBSD_parti_binning.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_EBSD_parti_binning.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_EBSD_parti_binning.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_EBSD_parti_binning.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_EBSD_parti_binning.Location = New System.Drawing.Point(0, 0)
        Me.Label_EBSD_parti_binning.Name = "Label_EBSD_parti_binning"
        Me.Label_EBSD_parti_binning.Size = New System.Drawing.Size(279, 19)
        Me.Label_EBSD_parti_binning.TabIndex = 42
        Me.Label_EBSD_parti_binning.Text = "Map Binning"
        '
        'CB_partionning_stat
        '
        Me.CB_partionning_stat.AutoSize = True
        Me.CB_partionning_stat.BackColor = System.Drawing.Color.Transparent
        Me.CB_partionning_stat.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_partionning_stat.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_partionning_stat.Location = New System.Drawing.Point(3, 689)
        Me.CB_partionning_stat.Name = "CB_partionning_stat"
        Me.CB_partionning_stat.Size = New System.Drawing.Size(208, 19)
        Me.CB_partionning_stat.TabIndex = 419
        Me.CB_partionning_stat.Text = "Show me only Stats of my subset"
        Me.CB_partionning_stat.UseVisualStyleBackColor = False
        '
        'Tools
        '
        Me.Tools.AutoScroll = True
        Me.Tools.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Tools.Controls.Add(Me.Panel21)
        Me.Tools.Controls.Add(Me.Panel28)
        Me.Tools.Location = New System.Drawing.Point(4, 22)
        Me.Tools.Margin = New System.Windows.Forms.Padding(0)
        Me.Tools.Name = "Tools"
        Me.Tools.Size = New System.Drawing.Size(304, 866)
        Me.Tools.TabIndex = 21
        Me.Tools.Text = "Tools"
        '
        'Panel21
        '
        Me.Panel21.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel21.Controls.Add(Me.btn_EBSD_binning_map)
        Me.Panel21.Controls.Add(Me.Label335)
        Me.Panel21.Controls.Add(Me.NUD_EBSD_Binning_map)
        Me.Panel21.Controls.Add(Me.Label358)
        Me.Panel21.Location = New System.Drawing.Point(5, 575)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(279, 80)
        Me.Panel21.TabIndex = 409
        Me.Panel21.Visible = False
        '
        'btn_EBSD_binning_map
        '
        Me.btn_EBSD_binning_map.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_EBSD_binning_map.BackgroundImage = CType(resources.GetObject("btn_EBSD_binning_map.BackgroundImage"), System.Drawing.Image)
        Me.btn_EBSD_binning_map.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_EBSD_binning_map.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_EBSD_binning_map.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_EBSD_binning_map.FlatAppearance.BorderSize = 0
        Me.btn_EBSD_binning_map.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_EBSD_binning_map.Location = New System.Drawing.Point(255, 19)
        Me.btn_EBSD_binning_map.Name = "btn_EBSD_binning_map"
        Me.btn_EBSD_binning_map.Size = New System.Drawing.Size(24, 61)
        Me.btn_EBSD_binning_map.TabIndex = 122
        Me.btn_EBSD_binning_map.UseVisualStyleBackColor = False
        '
        'Label335
        '
        Me.Label335.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label335.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label335.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label335.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label335.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label335.Location = New System.Drawing.Point(0, 0)
        Me.Label335.Name = "Label335"
        Me.Label335.Size = New System.Drawing.Size(279, 19)
        Me.Label335.TabIndex = 42
        Me.Label335.Text = "Map Binning"
        '
        'NUD_EBSD_Binning_map
        '
        Me.NUD_EBSD_Binning_map.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_EBSD_Binning_map.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_EBSD_Binning_map.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_EBSD_Binning_map.Location = New System.Drawing.Point(106, 37)
        Me.NUD_EBSD_Binning_map.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_EBSD_Binning_map.Name = "NUD_EBSD_Binning_map"
        Me.NUD_EBSD_Binning_map.Size = New System.Drawing.Size(47, 20)
        Me.NUD_EBSD_Binning_map.TabIndex = 130
        Me.NUD_EBSD_Binning_map.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_EBSD_Binning_map.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label358
        '
        Me.Label358.AutoSize = True
        Me.Label358.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label358.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label358.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label358.Location = New System.Drawing.Point(58, 38)
        Me.Label358.Name = "Label358"
        Me.Label358.Size = New System.Drawing.Size(41, 15)
        Me.Label358.TabIndex = 131
        Me.Label358.Text = "Bin by"
        '
        'Panel28
        '
        Me.Panel28.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel28.Controls.Add(Me.PictureBox16)
        Me.Panel28.Controls.Add(Me.Label115)
        Me.Panel28.Controls.Add(Me.NUD_33)
        Me.Panel28.Controls.Add(Me.CB_filtre)
        Me.Panel28.Controls.Add(Me.Btn_EBSD_Filtre)
        Me.Panel28.Controls.Add(Me.NUD_23)
        Me.Panel28.Controls.Add(Me.NUD_13)
        Me.Panel28.Controls.Add(Me.Label124)
        Me.Panel28.Controls.Add(Me.NUD_32)
        Me.Panel28.Controls.Add(Me.NUD_11)
        Me.Panel28.Controls.Add(Me.NUD_31)
        Me.Panel28.Controls.Add(Me.NUD_12)
        Me.Panel28.Controls.Add(Me.NUD_22)
        Me.Panel28.Controls.Add(Me.NUD_21)
        Me.Panel28.Location = New System.Drawing.Point(6, 18)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(279, 166)
        Me.Panel28.TabIndex = 383
        '
        'PictureBox16
        '
        Me.PictureBox16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox16.Location = New System.Drawing.Point(211, 28)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(29, 33)
        Me.PictureBox16.TabIndex = 502
        Me.PictureBox16.TabStop = False
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.BackColor = System.Drawing.Color.Transparent
        Me.Label115.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label115.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label115.Location = New System.Drawing.Point(18, 29)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(106, 15)
        Me.Label115.TabIndex = 123
        Me.Label115.Text = "Select Filtre Type:"
        '
        'NUD_33
        '
        Me.NUD_33.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_33.DecimalPlaces = 2
        Me.NUD_33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_33.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_33.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_33.Location = New System.Drawing.Point(144, 132)
        Me.NUD_33.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NUD_33.Name = "NUD_33"
        Me.NUD_33.Size = New System.Drawing.Size(60, 20)
        Me.NUD_33.TabIndex = 98
        Me.NUD_33.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_33.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CB_filtre
        '
        Me.CB_filtre.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_filtre.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_filtre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_filtre.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_filtre.FormattingEnabled = True
        Me.CB_filtre.Items.AddRange(New Object() {"Laplacian", "Kirsch R", "Kirsch L", "Kirsch D", "Kirsch U", "High Pass", "Smoothing", "Sharpening", "Unsharp"})
        Me.CB_filtre.Location = New System.Drawing.Point(15, 50)
        Me.CB_filtre.Name = "CB_filtre"
        Me.CB_filtre.Size = New System.Drawing.Size(189, 21)
        Me.CB_filtre.TabIndex = 124
        '
        'Btn_EBSD_Filtre
        '
        Me.Btn_EBSD_Filtre.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_EBSD_Filtre.BackgroundImage = CType(resources.GetObject("Btn_EBSD_Filtre.BackgroundImage"), System.Drawing.Image)
        Me.Btn_EBSD_Filtre.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_EBSD_Filtre.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btn_EBSD_Filtre.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.Btn_EBSD_Filtre.FlatAppearance.BorderSize = 0
        Me.Btn_EBSD_Filtre.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_EBSD_Filtre.Location = New System.Drawing.Point(255, 19)
        Me.Btn_EBSD_Filtre.Name = "Btn_EBSD_Filtre"
        Me.Btn_EBSD_Filtre.Size = New System.Drawing.Size(24, 147)
        Me.Btn_EBSD_Filtre.TabIndex = 122
        Me.Btn_EBSD_Filtre.UseVisualStyleBackColor = False
        '
        'NUD_23
        '
        Me.NUD_23.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_23.DecimalPlaces = 2
        Me.NUD_23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_23.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_23.Location = New System.Drawing.Point(144, 108)
        Me.NUD_23.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NUD_23.Name = "NUD_23"
        Me.NUD_23.Size = New System.Drawing.Size(60, 20)
        Me.NUD_23.TabIndex = 98
        Me.NUD_23.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_23.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_13
        '
        Me.NUD_13.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_13.DecimalPlaces = 2
        Me.NUD_13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_13.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_13.Location = New System.Drawing.Point(144, 84)
        Me.NUD_13.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NUD_13.Name = "NUD_13"
        Me.NUD_13.Size = New System.Drawing.Size(60, 20)
        Me.NUD_13.TabIndex = 98
        Me.NUD_13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_13.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label124
        '
        Me.Label124.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label124.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label124.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label124.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label124.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label124.Location = New System.Drawing.Point(0, 0)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(279, 19)
        Me.Label124.TabIndex = 42
        Me.Label124.Text = "Map Filtres"
        '
        'NUD_32
        '
        Me.NUD_32.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_32.DecimalPlaces = 2
        Me.NUD_32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_32.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_32.Location = New System.Drawing.Point(80, 132)
        Me.NUD_32.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NUD_32.Name = "NUD_32"
        Me.NUD_32.Size = New System.Drawing.Size(60, 20)
        Me.NUD_32.TabIndex = 98
        Me.NUD_32.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_32.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_11
        '
        Me.NUD_11.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_11.DecimalPlaces = 2
        Me.NUD_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_11.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_11.Location = New System.Drawing.Point(15, 84)
        Me.NUD_11.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NUD_11.Name = "NUD_11"
        Me.NUD_11.Size = New System.Drawing.Size(60, 20)
        Me.NUD_11.TabIndex = 98
        Me.NUD_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_11.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_31
        '
        Me.NUD_31.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_31.DecimalPlaces = 2
        Me.NUD_31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_31.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_31.Location = New System.Drawing.Point(15, 132)
        Me.NUD_31.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NUD_31.Name = "NUD_31"
        Me.NUD_31.Size = New System.Drawing.Size(60, 20)
        Me.NUD_31.TabIndex = 98
        Me.NUD_31.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_31.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_12
        '
        Me.NUD_12.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_12.DecimalPlaces = 2
        Me.NUD_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_12.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_12.Location = New System.Drawing.Point(80, 84)
        Me.NUD_12.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NUD_12.Name = "NUD_12"
        Me.NUD_12.Size = New System.Drawing.Size(60, 20)
        Me.NUD_12.TabIndex = 98
        Me.NUD_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_12.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_22
        '
        Me.NUD_22.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_22.DecimalPlaces = 2
        Me.NUD_22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_22.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_22.Location = New System.Drawing.Point(80, 108)
        Me.NUD_22.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NUD_22.Name = "NUD_22"
        Me.NUD_22.Size = New System.Drawing.Size(60, 20)
        Me.NUD_22.TabIndex = 98
        Me.NUD_22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_22.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_21
        '
        Me.NUD_21.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_21.DecimalPlaces = 2
        Me.NUD_21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_21.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_21.Location = New System.Drawing.Point(15, 108)
        Me.NUD_21.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NUD_21.Name = "NUD_21"
        Me.NUD_21.Size = New System.Drawing.Size(60, 20)
        Me.NUD_21.TabIndex = 98
        Me.NUD_21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_21.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Options
        '
        Me.Options.AutoScroll = True
        Me.Options.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Options.Controls.Add(Me.Panel70)
        Me.Options.Controls.Add(Me.Panel66)
        Me.Options.Location = New System.Drawing.Point(4, 22)
        Me.Options.Margin = New System.Windows.Forms.Padding(0)
        Me.Options.Name = "Options"
        Me.Options.Size = New System.Drawing.Size(304, 866)
        Me.Options.TabIndex = 22
        Me.Options.Text = "Options"
        '
        'Panel70
        '
        Me.Panel70.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel70.Controls.Add(Me.btn_save_ebsd_options)
        Me.Panel70.Controls.Add(Me.Button4)
        Me.Panel70.Controls.Add(Me.Label49)
        Me.Panel70.Controls.Add(Me.PB_map_preview)
        Me.Panel70.Controls.Add(Me.Label35)
        Me.Panel70.Controls.Add(Me.Panel23)
        Me.Panel70.Controls.Add(Me.Label32)
        Me.Panel70.Controls.Add(Me.Panel20)
        Me.Panel70.Controls.Add(Me.Label30)
        Me.Panel70.Controls.Add(Me.Panel80)
        Me.Panel70.Controls.Add(Me.Label336)
        Me.Panel70.Location = New System.Drawing.Point(3, 90)
        Me.Panel70.Name = "Panel70"
        Me.Panel70.Size = New System.Drawing.Size(279, 717)
        Me.Panel70.TabIndex = 322
        '
        'btn_save_ebsd_options
        '
        Me.btn_save_ebsd_options.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_save_ebsd_options.FlatAppearance.BorderSize = 0
        Me.btn_save_ebsd_options.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_save_ebsd_options.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_save_ebsd_options.Location = New System.Drawing.Point(143, 694)
        Me.btn_save_ebsd_options.Name = "btn_save_ebsd_options"
        Me.btn_save_ebsd_options.Size = New System.Drawing.Size(131, 24)
        Me.btn_save_ebsd_options.TabIndex = 472
        Me.btn_save_ebsd_options.Text = "Save my settings"
        Me.btn_save_ebsd_options.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(6, 694)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(131, 24)
        Me.Button4.TabIndex = 471
        Me.Button4.Text = "Refresh Plot"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label49.Location = New System.Drawing.Point(20, 446)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(93, 15)
        Me.Label49.TabIndex = 471
        Me.Label49.Text = "Export Preview"
        '
        'PB_map_preview
        '
        Me.PB_map_preview.BackColor = System.Drawing.Color.Transparent
        Me.PB_map_preview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PB_map_preview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_map_preview.ContextMenuStrip = Me.ContextMenuStrip_EBSD
        Me.PB_map_preview.Location = New System.Drawing.Point(6, 455)
        Me.PB_map_preview.Name = "PB_map_preview"
        Me.PB_map_preview.Size = New System.Drawing.Size(268, 233)
        Me.PB_map_preview.TabIndex = 470
        Me.PB_map_preview.TabStop = False
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label35.Location = New System.Drawing.Point(20, 319)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(31, 15)
        Me.Label35.TabIndex = 469
        Me.Label35.Text = "Map"
        '
        'Panel23
        '
        Me.Panel23.BackColor = System.Drawing.Color.Transparent
        Me.Panel23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel23.Controls.Add(Me.CB_logo)
        Me.Panel23.Controls.Add(Me.CB_dark_background)
        Me.Panel23.Controls.Add(Me.CB_name_date)
        Me.Panel23.Controls.Add(Me.CB_Map_Only)
        Me.Panel23.Controls.Add(Me.CB_map_shadow)
        Me.Panel23.Controls.Add(Me.NUD_min_reso_map)
        Me.Panel23.Controls.Add(Me.Label1)
        Me.Panel23.Controls.Add(Me.Label2)
        Me.Panel23.Location = New System.Drawing.Point(6, 328)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(268, 116)
        Me.Panel23.TabIndex = 468
        '
        'CB_logo
        '
        Me.CB_logo.AutoSize = True
        Me.CB_logo.BackColor = System.Drawing.Color.Transparent
        Me.CB_logo.Checked = True
        Me.CB_logo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_logo.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_logo.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_logo.Location = New System.Drawing.Point(174, 72)
        Me.CB_logo.Name = "CB_logo"
        Me.CB_logo.Size = New System.Drawing.Size(53, 19)
        Me.CB_logo.TabIndex = 476
        Me.CB_logo.Text = "Logo"
        Me.CB_logo.UseVisualStyleBackColor = False
        Me.CB_logo.Visible = False
        '
        'CB_dark_background
        '
        Me.CB_dark_background.AutoSize = True
        Me.CB_dark_background.BackColor = System.Drawing.Color.Transparent
        Me.CB_dark_background.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_dark_background.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_dark_background.Location = New System.Drawing.Point(15, 93)
        Me.CB_dark_background.Name = "CB_dark_background"
        Me.CB_dark_background.Size = New System.Drawing.Size(233, 19)
        Me.CB_dark_background.TabIndex = 475
        Me.CB_dark_background.Text = "Export for Dark Background (for png)"
        Me.CB_dark_background.UseVisualStyleBackColor = False
        '
        'CB_name_date
        '
        Me.CB_name_date.AutoSize = True
        Me.CB_name_date.BackColor = System.Drawing.Color.Transparent
        Me.CB_name_date.Checked = True
        Me.CB_name_date.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_name_date.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_name_date.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_name_date.Location = New System.Drawing.Point(15, 72)
        Me.CB_name_date.Name = "CB_name_date"
        Me.CB_name_date.Size = New System.Drawing.Size(153, 19)
        Me.CB_name_date.TabIndex = 474
        Me.CB_name_date.Text = "Add my name and date"
        Me.CB_name_date.UseVisualStyleBackColor = False
        '
        'CB_Map_Only
        '
        Me.CB_Map_Only.AutoSize = True
        Me.CB_Map_Only.BackColor = System.Drawing.Color.Transparent
        Me.CB_Map_Only.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Map_Only.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Map_Only.Location = New System.Drawing.Point(15, 7)
        Me.CB_Map_Only.Name = "CB_Map_Only"
        Me.CB_Map_Only.Size = New System.Drawing.Size(78, 19)
        Me.CB_Map_Only.TabIndex = 474
        Me.CB_Map_Only.Text = "Map Only"
        Me.CB_Map_Only.UseVisualStyleBackColor = False
        '
        'CB_map_shadow
        '
        Me.CB_map_shadow.AutoSize = True
        Me.CB_map_shadow.BackColor = System.Drawing.Color.Transparent
        Me.CB_map_shadow.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_map_shadow.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_map_shadow.Location = New System.Drawing.Point(115, 7)
        Me.CB_map_shadow.Name = "CB_map_shadow"
        Me.CB_map_shadow.Size = New System.Drawing.Size(97, 19)
        Me.CB_map_shadow.TabIndex = 473
        Me.CB_map_shadow.Text = "Map Shadow"
        Me.CB_map_shadow.UseVisualStyleBackColor = False
        Me.CB_map_shadow.Visible = False
        '
        'NUD_min_reso_map
        '
        Me.NUD_min_reso_map.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_min_reso_map.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_min_reso_map.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_min_reso_map.Increment = New Decimal(New Integer() {250, 0, 0, 0})
        Me.NUD_min_reso_map.Location = New System.Drawing.Point(161, 29)
        Me.NUD_min_reso_map.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_min_reso_map.Minimum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NUD_min_reso_map.Name = "NUD_min_reso_map"
        Me.NUD_min_reso_map.Size = New System.Drawing.Size(84, 20)
        Me.NUD_min_reso_map.TabIndex = 463
        Me.NUD_min_reso_map.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_min_reso_map.Value = New Decimal(New Integer() {800, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(6, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(149, 15)
        Me.Label1.TabIndex = 464
        Me.Label1.Text = "Map Minimum Resolution"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Honeydew
        Me.Label2.Location = New System.Drawing.Point(10, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(224, 15)
        Me.Label2.TabIndex = 464
        Me.Label2.Text = "Will be applied on new plotted map only"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label32.Location = New System.Drawing.Point(19, 243)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(78, 15)
        Me.Label32.TabIndex = 467
        Me.Label32.Text = "Length Scale"
        '
        'Panel20
        '
        Me.Panel20.BackColor = System.Drawing.Color.Transparent
        Me.Panel20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel20.Controls.Add(Me.NUD_legende_scale_font)
        Me.Panel20.Controls.Add(Me.Label360)
        Me.Panel20.Controls.Add(Me.TB_Grid_Step)
        Me.Panel20.Controls.Add(Me.Label386)
        Me.Panel20.Controls.Add(Me.Panel71)
        Me.Panel20.Location = New System.Drawing.Point(6, 252)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(268, 65)
        Me.Panel20.TabIndex = 466
        '
        'NUD_legende_scale_font
        '
        Me.NUD_legende_scale_font.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_legende_scale_font.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_legende_scale_font.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_legende_scale_font.Location = New System.Drawing.Point(62, 37)
        Me.NUD_legende_scale_font.Maximum = New Decimal(New Integer() {96, 0, 0, 0})
        Me.NUD_legende_scale_font.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.NUD_legende_scale_font.Name = "NUD_legende_scale_font"
        Me.NUD_legende_scale_font.Size = New System.Drawing.Size(47, 20)
        Me.NUD_legende_scale_font.TabIndex = 131
        Me.NUD_legende_scale_font.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_legende_scale_font.Value = New Decimal(New Integer() {36, 0, 0, 0})
        '
        'Label360
        '
        Me.Label360.AutoSize = True
        Me.Label360.BackColor = System.Drawing.Color.Transparent
        Me.Label360.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label360.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label360.Location = New System.Drawing.Point(3, 40)
        Me.Label360.Name = "Label360"
        Me.Label360.Size = New System.Drawing.Size(58, 15)
        Me.Label360.TabIndex = 260
        Me.Label360.Text = "Font Size"
        '
        'TB_Grid_Step
        '
        Me.TB_Grid_Step.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Grid_Step.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Grid_Step.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Grid_Step.Location = New System.Drawing.Point(185, 38)
        Me.TB_Grid_Step.Name = "TB_Grid_Step"
        Me.TB_Grid_Step.Size = New System.Drawing.Size(63, 20)
        Me.TB_Grid_Step.TabIndex = 462
        Me.TB_Grid_Step.Text = "1"
        Me.TB_Grid_Step.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label386
        '
        Me.Label386.AutoSize = True
        Me.Label386.BackColor = System.Drawing.Color.Transparent
        Me.Label386.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label386.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label386.Location = New System.Drawing.Point(115, 40)
        Me.Label386.Name = "Label386"
        Me.Label386.Size = New System.Drawing.Size(70, 15)
        Me.Label386.TabIndex = 263
        Me.Label386.Text = "Scale [µm]:"
        '
        'Panel71
        '
        Me.Panel71.Controls.Add(Me.RB_no_legende)
        Me.Panel71.Controls.Add(Me.Label33)
        Me.Panel71.Controls.Add(Me.RB_grid_legende)
        Me.Panel71.Controls.Add(Me.RB_classic_legende)
        Me.Panel71.Location = New System.Drawing.Point(7, 6)
        Me.Panel71.Name = "Panel71"
        Me.Panel71.Size = New System.Drawing.Size(235, 29)
        Me.Panel71.TabIndex = 148
        '
        'RB_no_legende
        '
        Me.RB_no_legende.AutoSize = True
        Me.RB_no_legende.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_no_legende.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_no_legende.Location = New System.Drawing.Point(171, 5)
        Me.RB_no_legende.Name = "RB_no_legende"
        Me.RB_no_legende.Size = New System.Drawing.Size(55, 19)
        Me.RB_no_legende.TabIndex = 463
        Me.RB_no_legende.Text = "None"
        Me.RB_no_legende.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label33.Location = New System.Drawing.Point(8, 7)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(39, 15)
        Me.Label33.TabIndex = 261
        Me.Label33.Text = "Type: "
        '
        'RB_grid_legende
        '
        Me.RB_grid_legende.AutoSize = True
        Me.RB_grid_legende.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_grid_legende.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_grid_legende.Location = New System.Drawing.Point(116, 5)
        Me.RB_grid_legende.Name = "RB_grid_legende"
        Me.RB_grid_legende.Size = New System.Drawing.Size(48, 19)
        Me.RB_grid_legende.TabIndex = 147
        Me.RB_grid_legende.Text = "Grid"
        Me.RB_grid_legende.UseVisualStyleBackColor = True
        '
        'RB_classic_legende
        '
        Me.RB_classic_legende.AutoSize = True
        Me.RB_classic_legende.Checked = True
        Me.RB_classic_legende.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_classic_legende.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_classic_legende.Location = New System.Drawing.Point(53, 5)
        Me.RB_classic_legende.Name = "RB_classic_legende"
        Me.RB_classic_legende.Size = New System.Drawing.Size(60, 19)
        Me.RB_classic_legende.TabIndex = 146
        Me.RB_classic_legende.TabStop = True
        Me.RB_classic_legende.Text = "Classic"
        Me.RB_classic_legende.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label30.Location = New System.Drawing.Point(19, 23)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(48, 15)
        Me.Label30.TabIndex = 465
        Me.Label30.Text = "Legend"
        '
        'Panel80
        '
        Me.Panel80.BackColor = System.Drawing.Color.Transparent
        Me.Panel80.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel80.Controls.Add(Me.Panel51)
        Me.Panel80.Controls.Add(Me.Label173)
        Me.Panel80.Controls.Add(Me.CB_legende_shadow)
        Me.Panel80.Controls.Add(Me.btn_legende_color)
        Me.Panel80.Controls.Add(Me.Label34)
        Me.Panel80.Controls.Add(Me.Label22)
        Me.Panel80.Controls.Add(Me.NUD_legende_titre_font)
        Me.Panel80.Controls.Add(Me.RB_Orient_Scale_HORI)
        Me.Panel80.Controls.Add(Me.Label21)
        Me.Panel80.Controls.Add(Me.RB_Orient_Scale_VERT)
        Me.Panel80.Controls.Add(Me.NUD_legende_info_font)
        Me.Panel80.Controls.Add(Me.Label384)
        Me.Panel80.Controls.Add(Me.Panel72)
        Me.Panel80.Controls.Add(Me.CB_legende_colorbar)
        Me.Panel80.Controls.Add(Me.RB_Orient_Scale_AUTO)
        Me.Panel80.Controls.Add(Me.CB_legende_Info)
        Me.Panel80.Controls.Add(Me.NUD_legende_colorbar_font)
        Me.Panel80.Controls.Add(Me.CB_show_legende)
        Me.Panel80.Controls.Add(Me.CB_legende_titre)
        Me.Panel80.Controls.Add(Me.Label385)
        Me.Panel80.Location = New System.Drawing.Point(6, 31)
        Me.Panel80.Name = "Panel80"
        Me.Panel80.Size = New System.Drawing.Size(268, 210)
        Me.Panel80.TabIndex = 262
        '
        'Panel51
        '
        Me.Panel51.Controls.Add(Me.RB_sci_X10)
        Me.Panel51.Controls.Add(Me.RB_sci_E)
        Me.Panel51.Location = New System.Drawing.Point(126, 178)
        Me.Panel51.Name = "Panel51"
        Me.Panel51.Size = New System.Drawing.Size(117, 26)
        Me.Panel51.TabIndex = 474
        '
        'RB_sci_X10
        '
        Me.RB_sci_X10.AutoSize = True
        Me.RB_sci_X10.Checked = True
        Me.RB_sci_X10.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_sci_X10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_sci_X10.Location = New System.Drawing.Point(57, 4)
        Me.RB_sci_X10.Name = "RB_sci_X10"
        Me.RB_sci_X10.Size = New System.Drawing.Size(57, 19)
        Me.RB_sci_X10.TabIndex = 148
        Me.RB_sci_X10.TabStop = True
        Me.RB_sci_X10.Text = "x10^k"
        Me.RB_sci_X10.UseVisualStyleBackColor = True
        '
        'RB_sci_E
        '
        Me.RB_sci_E.AutoSize = True
        Me.RB_sci_E.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_sci_E.ForeColor = System.Drawing.Color.DodgerBlue
    End Sub

End Class
