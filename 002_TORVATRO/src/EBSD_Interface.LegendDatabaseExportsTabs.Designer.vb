Partial Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart21()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EBSD_Interface))
        '
        'RB_sci_E
        '
        Me.RB_sci_E.Location = New System.Drawing.Point(5, 4)
        Me.RB_sci_E.Name = "RB_sci_E"
        Me.RB_sci_E.Size = New System.Drawing.Size(46, 19)
        Me.RB_sci_E.TabIndex = 148
        Me.RB_sci_E.Text = "EXP"
        Me.RB_sci_E.UseVisualStyleBackColor = True
        '
        'Label173
        '
        Me.Label173.AutoSize = True
        Me.Label173.BackColor = System.Drawing.Color.Transparent
        Me.Label173.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label173.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label173.Location = New System.Drawing.Point(13, 184)
        Me.Label173.Name = "Label173"
        Me.Label173.Size = New System.Drawing.Size(113, 15)
        Me.Label173.TabIndex = 473
        Me.Label173.Text = "Scientific Notation:"
        '
        'CB_legende_shadow
        '
        Me.CB_legende_shadow.AutoSize = True
        Me.CB_legende_shadow.BackColor = System.Drawing.Color.Transparent
        Me.CB_legende_shadow.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_legende_shadow.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_legende_shadow.Location = New System.Drawing.Point(135, 135)
        Me.CB_legende_shadow.Name = "CB_legende_shadow"
        Me.CB_legende_shadow.Size = New System.Drawing.Size(114, 19)
        Me.CB_legende_shadow.TabIndex = 472
        Me.CB_legende_shadow.Text = "Legend Shadow"
        Me.CB_legende_shadow.UseVisualStyleBackColor = False
        Me.CB_legende_shadow.Visible = False
        '
        'btn_legende_color
        '
        Me.btn_legende_color.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_legende_color.Location = New System.Drawing.Point(193, 8)
        Me.btn_legende_color.Name = "btn_legende_color"
        Me.btn_legende_color.Size = New System.Drawing.Size(49, 22)
        Me.btn_legende_color.TabIndex = 261
        Me.btn_legende_color.UseVisualStyleBackColor = False
        Me.btn_legende_color.Visible = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label34.Location = New System.Drawing.Point(124, 12)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(64, 15)
        Me.Label34.TabIndex = 471
        Me.Label34.Text = "Text Color"
        Me.Label34.Visible = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label22.Location = New System.Drawing.Point(130, 37)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(58, 15)
        Me.Label22.TabIndex = 470
        Me.Label22.Text = "Font Size"
        '
        'NUD_legende_titre_font
        '
        Me.NUD_legende_titre_font.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_legende_titre_font.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_legende_titre_font.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_legende_titre_font.Location = New System.Drawing.Point(194, 34)
        Me.NUD_legende_titre_font.Maximum = New Decimal(New Integer() {48, 0, 0, 0})
        Me.NUD_legende_titre_font.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.NUD_legende_titre_font.Name = "NUD_legende_titre_font"
        Me.NUD_legende_titre_font.Size = New System.Drawing.Size(47, 20)
        Me.NUD_legende_titre_font.TabIndex = 469
        Me.NUD_legende_titre_font.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_legende_titre_font.Value = New Decimal(New Integer() {48, 0, 0, 0})
        '
        'RB_Orient_Scale_HORI
        '
        Me.RB_Orient_Scale_HORI.AutoSize = True
        Me.RB_Orient_Scale_HORI.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Orient_Scale_HORI.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Orient_Scale_HORI.Location = New System.Drawing.Point(79, 155)
        Me.RB_Orient_Scale_HORI.Name = "RB_Orient_Scale_HORI"
        Me.RB_Orient_Scale_HORI.Size = New System.Drawing.Size(82, 19)
        Me.RB_Orient_Scale_HORI.TabIndex = 147
        Me.RB_Orient_Scale_HORI.Text = "Horizontal"
        Me.RB_Orient_Scale_HORI.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label21.Location = New System.Drawing.Point(130, 61)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(58, 15)
        Me.Label21.TabIndex = 468
        Me.Label21.Text = "Font Size"
        '
        'RB_Orient_Scale_VERT
        '
        Me.RB_Orient_Scale_VERT.AutoSize = True
        Me.RB_Orient_Scale_VERT.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Orient_Scale_VERT.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Orient_Scale_VERT.Location = New System.Drawing.Point(173, 155)
        Me.RB_Orient_Scale_VERT.Name = "RB_Orient_Scale_VERT"
        Me.RB_Orient_Scale_VERT.Size = New System.Drawing.Size(67, 19)
        Me.RB_Orient_Scale_VERT.TabIndex = 147
        Me.RB_Orient_Scale_VERT.Text = "Vertical"
        Me.RB_Orient_Scale_VERT.UseVisualStyleBackColor = True
        '
        'NUD_legende_info_font
        '
        Me.NUD_legende_info_font.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_legende_info_font.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_legende_info_font.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_legende_info_font.Location = New System.Drawing.Point(194, 58)
        Me.NUD_legende_info_font.Maximum = New Decimal(New Integer() {48, 0, 0, 0})
        Me.NUD_legende_info_font.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.NUD_legende_info_font.Name = "NUD_legende_info_font"
        Me.NUD_legende_info_font.Size = New System.Drawing.Size(47, 20)
        Me.NUD_legende_info_font.TabIndex = 467
        Me.NUD_legende_info_font.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_legende_info_font.Value = New Decimal(New Integer() {26, 0, 0, 0})
        '
        'Label384
        '
        Me.Label384.AutoSize = True
        Me.Label384.BackColor = System.Drawing.Color.Transparent
        Me.Label384.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label384.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label384.Location = New System.Drawing.Point(12, 136)
        Me.Label384.Name = "Label384"
        Me.Label384.Size = New System.Drawing.Size(118, 15)
        Me.Label384.TabIndex = 260
        Me.Label384.Text = "Legend Orientation:"
        '
        'Panel72
        '
        Me.Panel72.Controls.Add(Me.RB_distrib_histo)
        Me.Panel72.Controls.Add(Me.RB_distrib_curves)
        Me.Panel72.Controls.Add(Me.CB_add_distribution)
        Me.Panel72.Location = New System.Drawing.Point(2, 104)
        Me.Panel72.Name = "Panel72"
        Me.Panel72.Size = New System.Drawing.Size(248, 26)
        Me.Panel72.TabIndex = 261
        '
        'RB_distrib_histo
        '
        Me.RB_distrib_histo.AutoSize = True
        Me.RB_distrib_histo.Checked = True
        Me.RB_distrib_histo.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_distrib_histo.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_distrib_histo.Location = New System.Drawing.Point(189, 3)
        Me.RB_distrib_histo.Name = "RB_distrib_histo"
        Me.RB_distrib_histo.Size = New System.Drawing.Size(56, 19)
        Me.RB_distrib_histo.TabIndex = 147
        Me.RB_distrib_histo.TabStop = True
        Me.RB_distrib_histo.Text = "Histo."
        Me.RB_distrib_histo.UseVisualStyleBackColor = True
        Me.RB_distrib_histo.Visible = False
        '
        'RB_distrib_curves
        '
        Me.RB_distrib_curves.AutoSize = True
        Me.RB_distrib_curves.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_distrib_curves.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_distrib_curves.Location = New System.Drawing.Point(127, 3)
        Me.RB_distrib_curves.Name = "RB_distrib_curves"
        Me.RB_distrib_curves.Size = New System.Drawing.Size(62, 19)
        Me.RB_distrib_curves.TabIndex = 147
        Me.RB_distrib_curves.Text = "Curves"
        Me.RB_distrib_curves.UseVisualStyleBackColor = True
        Me.RB_distrib_curves.Visible = False
        '
        'CB_add_distribution
        '
        Me.CB_add_distribution.AutoSize = True
        Me.CB_add_distribution.BackColor = System.Drawing.Color.Transparent
        Me.CB_add_distribution.Checked = True
        Me.CB_add_distribution.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_add_distribution.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_add_distribution.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_add_distribution.Location = New System.Drawing.Point(13, 3)
        Me.CB_add_distribution.Name = "CB_add_distribution"
        Me.CB_add_distribution.Size = New System.Drawing.Size(116, 19)
        Me.CB_add_distribution.TabIndex = 466
        Me.CB_add_distribution.Text = "Add Distribution"
        Me.CB_add_distribution.UseVisualStyleBackColor = False
        '
        'CB_legende_colorbar
        '
        Me.CB_legende_colorbar.AutoSize = True
        Me.CB_legende_colorbar.BackColor = System.Drawing.Color.Transparent
        Me.CB_legende_colorbar.Checked = True
        Me.CB_legende_colorbar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_legende_colorbar.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_legende_colorbar.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_legende_colorbar.Location = New System.Drawing.Point(15, 83)
        Me.CB_legende_colorbar.Name = "CB_legende_colorbar"
        Me.CB_legende_colorbar.Size = New System.Drawing.Size(73, 19)
        Me.CB_legende_colorbar.TabIndex = 466
        Me.CB_legende_colorbar.Text = "Colorbar"
        Me.CB_legende_colorbar.UseVisualStyleBackColor = False
        '
        'RB_Orient_Scale_AUTO
        '
        Me.RB_Orient_Scale_AUTO.AutoSize = True
        Me.RB_Orient_Scale_AUTO.Checked = True
        Me.RB_Orient_Scale_AUTO.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Orient_Scale_AUTO.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Orient_Scale_AUTO.Location = New System.Drawing.Point(15, 155)
        Me.RB_Orient_Scale_AUTO.Name = "RB_Orient_Scale_AUTO"
        Me.RB_Orient_Scale_AUTO.Size = New System.Drawing.Size(52, 19)
        Me.RB_Orient_Scale_AUTO.TabIndex = 146
        Me.RB_Orient_Scale_AUTO.TabStop = True
        Me.RB_Orient_Scale_AUTO.Text = "Auto"
        Me.RB_Orient_Scale_AUTO.UseVisualStyleBackColor = True
        '
        'CB_legende_Info
        '
        Me.CB_legende_Info.AutoSize = True
        Me.CB_legende_Info.BackColor = System.Drawing.Color.Transparent
        Me.CB_legende_Info.Checked = True
        Me.CB_legende_Info.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_legende_Info.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_legende_Info.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_legende_Info.Location = New System.Drawing.Point(15, 59)
        Me.CB_legende_Info.Name = "CB_legende_Info"
        Me.CB_legende_Info.Size = New System.Drawing.Size(92, 19)
        Me.CB_legende_Info.TabIndex = 466
        Me.CB_legende_Info.Text = "Legend Info"
        Me.CB_legende_Info.UseVisualStyleBackColor = False
        '
        'NUD_legende_colorbar_font
        '
        Me.NUD_legende_colorbar_font.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_legende_colorbar_font.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_legende_colorbar_font.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_legende_colorbar_font.Location = New System.Drawing.Point(194, 82)
        Me.NUD_legende_colorbar_font.Maximum = New Decimal(New Integer() {48, 0, 0, 0})
        Me.NUD_legende_colorbar_font.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.NUD_legende_colorbar_font.Name = "NUD_legende_colorbar_font"
        Me.NUD_legende_colorbar_font.Size = New System.Drawing.Size(47, 20)
        Me.NUD_legende_colorbar_font.TabIndex = 131
        Me.NUD_legende_colorbar_font.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_legende_colorbar_font.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'CB_show_legende
        '
        Me.CB_show_legende.AutoSize = True
        Me.CB_show_legende.BackColor = System.Drawing.Color.Transparent
        Me.CB_show_legende.Checked = True
        Me.CB_show_legende.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_show_legende.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_show_legende.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_show_legende.Location = New System.Drawing.Point(15, 11)
        Me.CB_show_legende.Name = "CB_show_legende"
        Me.CB_show_legende.Size = New System.Drawing.Size(101, 19)
        Me.CB_show_legende.TabIndex = 465
        Me.CB_show_legende.Text = "Show Legend"
        Me.CB_show_legende.UseVisualStyleBackColor = False
        '
        'CB_legende_titre
        '
        Me.CB_legende_titre.AutoSize = True
        Me.CB_legende_titre.BackColor = System.Drawing.Color.Transparent
        Me.CB_legende_titre.Checked = True
        Me.CB_legende_titre.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_legende_titre.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_legende_titre.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_legende_titre.Location = New System.Drawing.Point(15, 35)
        Me.CB_legende_titre.Name = "CB_legende_titre"
        Me.CB_legende_titre.Size = New System.Drawing.Size(51, 19)
        Me.CB_legende_titre.TabIndex = 465
        Me.CB_legende_titre.Text = "Title"
        Me.CB_legende_titre.UseVisualStyleBackColor = False
        '
        'Label385
        '
        Me.Label385.AutoSize = True
        Me.Label385.BackColor = System.Drawing.Color.Transparent
        Me.Label385.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label385.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label385.Location = New System.Drawing.Point(130, 85)
        Me.Label385.Name = "Label385"
        Me.Label385.Size = New System.Drawing.Size(58, 15)
        Me.Label385.TabIndex = 260
        Me.Label385.Text = "Font Size"
        '
        'Label336
        '
        Me.Label336.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label336.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label336.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label336.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label336.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label336.Location = New System.Drawing.Point(0, 0)
        Me.Label336.Name = "Label336"
        Me.Label336.Size = New System.Drawing.Size(279, 19)
        Me.Label336.TabIndex = 42
        Me.Label336.Text = "Exported Map Options"
        '
        'Panel66
        '
        Me.Panel66.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel66.Controls.Add(Me.RB_non_index_BC)
        Me.Panel66.Controls.Add(Me.RB_non_index_transparent)
        Me.Panel66.Controls.Add(Me.RB_non_index_color)
        Me.Panel66.Controls.Add(Me.Label44)
        Me.Panel66.Controls.Add(Me.NUD_Size_Bound_Global)
        Me.Panel66.Controls.Add(Me.btn_show_unindexed)
        Me.Panel66.Controls.Add(Me.Label24)
        Me.Panel66.Location = New System.Drawing.Point(3, 3)
        Me.Panel66.Name = "Panel66"
        Me.Panel66.Size = New System.Drawing.Size(279, 80)
        Me.Panel66.TabIndex = 321
        '
        'RB_non_index_BC
        '
        Me.RB_non_index_BC.AutoSize = True
        Me.RB_non_index_BC.Checked = True
        Me.RB_non_index_BC.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_non_index_BC.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_non_index_BC.Location = New System.Drawing.Point(235, 28)
        Me.RB_non_index_BC.Name = "RB_non_index_BC"
        Me.RB_non_index_BC.Size = New System.Drawing.Size(40, 19)
        Me.RB_non_index_BC.TabIndex = 264
        Me.RB_non_index_BC.TabStop = True
        Me.RB_non_index_BC.Text = "BC"
        Me.RB_non_index_BC.UseVisualStyleBackColor = True
        '
        'RB_non_index_transparent
        '
        Me.RB_non_index_transparent.AutoSize = True
        Me.RB_non_index_transparent.Checked = True
        Me.RB_non_index_transparent.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_non_index_transparent.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_non_index_transparent.Location = New System.Drawing.Point(143, 28)
        Me.RB_non_index_transparent.Name = "RB_non_index_transparent"
        Me.RB_non_index_transparent.Size = New System.Drawing.Size(91, 19)
        Me.RB_non_index_transparent.TabIndex = 264
        Me.RB_non_index_transparent.TabStop = True
        Me.RB_non_index_transparent.Text = "Transparent"
        Me.RB_non_index_transparent.UseVisualStyleBackColor = True
        '
        'RB_non_index_color
        '
        Me.RB_non_index_color.AutoSize = True
        Me.RB_non_index_color.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_non_index_color.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_non_index_color.Location = New System.Drawing.Point(4, 28)
        Me.RB_non_index_color.Name = "RB_non_index_color"
        Me.RB_non_index_color.Size = New System.Drawing.Size(109, 19)
        Me.RB_non_index_color.TabIndex = 263
        Me.RB_non_index_color.Text = "Non-indexed in"
        Me.RB_non_index_color.UseVisualStyleBackColor = True
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label44.Location = New System.Drawing.Point(18, 55)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(128, 15)
        Me.Label44.TabIndex = 261
        Me.Label44.Text = "Boundaries Thickness:"
        Me.Label44.Visible = False
        '
        'NUD_Size_Bound_Global
        '
        Me.NUD_Size_Bound_Global.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Size_Bound_Global.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Size_Bound_Global.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Size_Bound_Global.Location = New System.Drawing.Point(151, 53)
        Me.NUD_Size_Bound_Global.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Size_Bound_Global.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Size_Bound_Global.Name = "NUD_Size_Bound_Global"
        Me.NUD_Size_Bound_Global.Size = New System.Drawing.Size(47, 20)
        Me.NUD_Size_Bound_Global.TabIndex = 262
        Me.NUD_Size_Bound_Global.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Size_Bound_Global.Value = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_Size_Bound_Global.Visible = False
        '
        'btn_show_unindexed
        '
        Me.btn_show_unindexed.BackColor = System.Drawing.Color.Black
        Me.btn_show_unindexed.Location = New System.Drawing.Point(112, 28)
        Me.btn_show_unindexed.Name = "btn_show_unindexed"
        Me.btn_show_unindexed.Size = New System.Drawing.Size(28, 20)
        Me.btn_show_unindexed.TabIndex = 259
        Me.btn_show_unindexed.UseVisualStyleBackColor = False
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label24.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label24.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label24.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label24.Location = New System.Drawing.Point(0, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(279, 19)
        Me.Label24.TabIndex = 42
        Me.Label24.Text = "Plotting Options"
        '
        'Data_Base
        '
        Me.Data_Base.AutoScroll = True
        Me.Data_Base.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Data_Base.Controls.Add(Me.Panel33)
        Me.Data_Base.Controls.Add(Me.Label186)
        Me.Data_Base.Controls.Add(Me.Label187)
        Me.Data_Base.Controls.Add(Me.btn_data_base_EBSD)
        Me.Data_Base.Location = New System.Drawing.Point(4, 22)
        Me.Data_Base.Margin = New System.Windows.Forms.Padding(0)
        Me.Data_Base.Name = "Data_Base"
        Me.Data_Base.Size = New System.Drawing.Size(304, 866)
        Me.Data_Base.TabIndex = 23
        Me.Data_Base.Text = "Data Base"
        '
        'Panel33
        '
        Me.Panel33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel33.Controls.Add(Me.TextBox1)
        Me.Panel33.Controls.Add(Me.Button9)
        Me.Panel33.Controls.Add(Me.Label266)
        Me.Panel33.Controls.Add(Me.Label267)
        Me.Panel33.Controls.Add(Me.Label268)
        Me.Panel33.Controls.Add(Me.Label270)
        Me.Panel33.Controls.Add(Me.CheckBox2)
        Me.Panel33.Controls.Add(Me.NUD_mini_size)
        Me.Panel33.Controls.Add(Me.NUD_filter)
        Me.Panel33.Location = New System.Drawing.Point(2, 568)
        Me.Panel33.Name = "Panel33"
        Me.Panel33.Size = New System.Drawing.Size(279, 131)
        Me.Panel33.TabIndex = 557
        Me.Panel33.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TextBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox1.Location = New System.Drawing.Point(219, 34)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(31, 20)
        Me.TextBox1.TabIndex = 19
        Me.TextBox1.Text = "2"
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox1.Visible = False
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(37, 102)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(75, 23)
        Me.Button9.TabIndex = 556
        Me.Button9.Text = "Button9"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Label266
        '
        Me.Label266.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label266.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label266.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label266.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label266.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label266.Location = New System.Drawing.Point(0, 0)
        Me.Label266.Name = "Label266"
        Me.Label266.Size = New System.Drawing.Size(277, 19)
        Me.Label266.TabIndex = 42
        Me.Label266.Text = "Acquisition"
        Me.Label266.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label267
        '
        Me.Label267.AutoSize = True
        Me.Label267.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.Label267.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label267.Location = New System.Drawing.Point(17, 64)
        Me.Label267.Name = "Label267"
        Me.Label267.Size = New System.Drawing.Size(81, 14)
        Me.Label267.TabIndex = 17
        Me.Label267.Text = "Minimum size:"
        '
        'Label268
        '
        Me.Label268.AutoSize = True
        Me.Label268.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.Label268.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label268.Location = New System.Drawing.Point(34, 37)
        Me.Label268.Name = "Label268"
        Me.Label268.Size = New System.Drawing.Size(64, 14)
        Me.Label268.TabIndex = 17
        Me.Label268.Text = "Theresold :"
        '
        'Label270
        '
        Me.Label270.AutoSize = True
        Me.Label270.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.Label270.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label270.Location = New System.Drawing.Point(178, 36)
        Me.Label270.Name = "Label270"
        Me.Label270.Size = New System.Drawing.Size(36, 14)
        Me.Label270.TabIndex = 18
        Me.Label270.Text = "Step :"
        Me.Label270.Visible = False
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.CheckBox2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CheckBox2.Location = New System.Drawing.Point(207, 60)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(32, 18)
        Me.CheckBox2.TabIndex = 16
        Me.CheckBox2.Text = "<"
        Me.CheckBox2.UseVisualStyleBackColor = True
        Me.CheckBox2.Visible = False
        '
        'NUD_mini_size
        '
        Me.NUD_mini_size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_mini_size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_mini_size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_mini_size.Location = New System.Drawing.Point(107, 62)
        Me.NUD_mini_size.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_mini_size.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_mini_size.Name = "NUD_mini_size"
        Me.NUD_mini_size.Size = New System.Drawing.Size(56, 20)
        Me.NUD_mini_size.TabIndex = 15
        Me.NUD_mini_size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_mini_size.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'NUD_filter
        '
        Me.NUD_filter.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_filter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_filter.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_filter.Location = New System.Drawing.Point(107, 35)
        Me.NUD_filter.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NUD_filter.Name = "NUD_filter"
        Me.NUD_filter.Size = New System.Drawing.Size(56, 20)
        Me.NUD_filter.TabIndex = 15
        Me.NUD_filter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_filter.Value = New Decimal(New Integer() {128, 0, 0, 0})
        '
        'Label186
        '
        Me.Label186.BackColor = System.Drawing.Color.Transparent
        Me.Label186.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label186.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label186.Location = New System.Drawing.Point(3, 7)
        Me.Label186.Name = "Label186"
        Me.Label186.Size = New System.Drawing.Size(276, 314)
        Me.Label186.TabIndex = 554
        Me.Label186.Text = resources.GetString("Label186.Text")
        Me.Label186.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label187
        '
        Me.Label187.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label187.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label187.Location = New System.Drawing.Point(29, 340)
        Me.Label187.Name = "Label187"
        Me.Label187.Size = New System.Drawing.Size(220, 23)
        Me.Label187.TabIndex = 555
        Me.Label187.Text = "Click here to share your data"
        Me.Label187.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btn_data_base_EBSD
        '
        Me.btn_data_base_EBSD.BackgroundImage = My.Resources.Resources.upload2_bleu
        Me.btn_data_base_EBSD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_data_base_EBSD.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_data_base_EBSD.FlatAppearance.MouseDownBackColor = System.Drawing.Color.GhostWhite
        Me.btn_data_base_EBSD.FlatAppearance.MouseOverBackColor = System.Drawing.Color.GreenYellow
        Me.btn_data_base_EBSD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_data_base_EBSD.Location = New System.Drawing.Point(35, 368)
        Me.btn_data_base_EBSD.Name = "btn_data_base_EBSD"
        Me.btn_data_base_EBSD.Size = New System.Drawing.Size(207, 103)
        Me.btn_data_base_EBSD.TabIndex = 414
        Me.btn_data_base_EBSD.UseVisualStyleBackColor = True
        '
        'Save_Exports
        '
        Me.Save_Exports.AutoScroll = True
        Me.Save_Exports.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Save_Exports.Controls.Add(Me.Panel22)
        Me.Save_Exports.Controls.Add(Me.Panel6)
        Me.Save_Exports.Controls.Add(Me.btn_save)
        Me.Save_Exports.Location = New System.Drawing.Point(4, 22)
        Me.Save_Exports.Margin = New System.Windows.Forms.Padding(0)
        Me.Save_Exports.Name = "Save_Exports"
        Me.Save_Exports.Size = New System.Drawing.Size(304, 866)
        Me.Save_Exports.TabIndex = 24
        Me.Save_Exports.Text = "Save / Exports"
        '
        'Panel22
        '
        Me.Panel22.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel22.Controls.Add(Me.RB_export_to_h5atex)
        Me.Panel22.Controls.Add(Me.RB_export_to_orli)
        Me.Panel22.Controls.Add(Me.RB_export_to_ctf)
        Me.Panel22.Controls.Add(Me.RB_export_to_txt)
        Me.Panel22.Controls.Add(Me.RB_export_to_smt)
        Me.Panel22.Controls.Add(Me.CB_export_orli_grain)
        Me.Panel22.Controls.Add(Me.NUD_export_nbgrain)
        Me.Panel22.Controls.Add(Me.Label395)
        Me.Panel22.Controls.Add(Me.NUD_export_nbor)
        Me.Panel22.Controls.Add(Me.Label393)
        Me.Panel22.Controls.Add(Me.btn_export_to)
        Me.Panel22.Controls.Add(Me.Label251)
        Me.Panel22.Controls.Add(Me.NUD_export_orli_phase)
        Me.Panel22.Controls.Add(Me.Label394)
        Me.Panel22.Location = New System.Drawing.Point(2, 185)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(279, 186)
        Me.Panel22.TabIndex = 386
        '
        'RB_export_to_h5atex
        '
        Me.RB_export_to_h5atex.AutoSize = True
        Me.RB_export_to_h5atex.Checked = True
        Me.RB_export_to_h5atex.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_export_to_h5atex.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_export_to_h5atex.Location = New System.Drawing.Point(23, 30)
        Me.RB_export_to_h5atex.Name = "RB_export_to_h5atex"
        Me.RB_export_to_h5atex.Size = New System.Drawing.Size(63, 19)
        Me.RB_export_to_h5atex.TabIndex = 425
        Me.RB_export_to_h5atex.TabStop = True
        Me.RB_export_to_h5atex.Text = "h5atex"
        Me.RB_export_to_h5atex.UseVisualStyleBackColor = True
        '
        'RB_export_to_orli
        '
        Me.RB_export_to_orli.AutoSize = True
        Me.RB_export_to_orli.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_export_to_orli.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_export_to_orli.Location = New System.Drawing.Point(43, 44)
        Me.RB_export_to_orli.Name = "RB_export_to_orli"
        Me.RB_export_to_orli.Size = New System.Drawing.Size(71, 19)
        Me.RB_export_to_orli.TabIndex = 420
        Me.RB_export_to_orli.Text = "orli.torvatro"
        Me.RB_export_to_orli.UseVisualStyleBackColor = True
        Me.RB_export_to_orli.Visible = False
        '
        'RB_export_to_ctf
        '
        Me.RB_export_to_ctf.AutoSize = True
        Me.RB_export_to_ctf.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_export_to_ctf.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_export_to_ctf.Location = New System.Drawing.Point(92, 30)
        Me.RB_export_to_ctf.Name = "RB_export_to_ctf"
        Me.RB_export_to_ctf.Size = New System.Drawing.Size(40, 19)
        Me.RB_export_to_ctf.TabIndex = 419
        Me.RB_export_to_ctf.Text = "ctf"
        Me.RB_export_to_ctf.UseVisualStyleBackColor = True
        '
        'RB_export_to_txt
        '
        Me.RB_export_to_txt.AutoSize = True
        Me.RB_export_to_txt.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_export_to_txt.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_export_to_txt.Location = New System.Drawing.Point(138, 30)
        Me.RB_export_to_txt.Name = "RB_export_to_txt"
        Me.RB_export_to_txt.Size = New System.Drawing.Size(42, 19)
        Me.RB_export_to_txt.TabIndex = 424
        Me.RB_export_to_txt.Text = "txt"
        Me.RB_export_to_txt.UseVisualStyleBackColor = True
        '
        'RB_export_to_smt
        '
        Me.RB_export_to_smt.AutoSize = True
        Me.RB_export_to_smt.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_export_to_smt.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_export_to_smt.Location = New System.Drawing.Point(186, 30)
        Me.RB_export_to_smt.Name = "RB_export_to_smt"
        Me.RB_export_to_smt.Size = New System.Drawing.Size(46, 19)
        Me.RB_export_to_smt.TabIndex = 420
        Me.RB_export_to_smt.Text = "smt"
        Me.RB_export_to_smt.UseVisualStyleBackColor = True
        '
        'CB_export_orli_grain
        '
        Me.CB_export_orli_grain.AutoSize = True
        Me.CB_export_orli_grain.BackColor = System.Drawing.Color.Transparent
        Me.CB_export_orli_grain.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_export_orli_grain.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_export_orli_grain.Location = New System.Drawing.Point(18, 125)
        Me.CB_export_orli_grain.Name = "CB_export_orli_grain"
        Me.CB_export_orli_grain.Size = New System.Drawing.Size(201, 19)
        Me.CB_export_orli_grain.TabIndex = 423
        Me.CB_export_orli_grain.Text = "From grain average orientation:"
        Me.CB_export_orli_grain.UseVisualStyleBackColor = False
        '
        'NUD_export_nbgrain
        '
        Me.NUD_export_nbgrain.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_export_nbgrain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_export_nbgrain.Enabled = False
        Me.NUD_export_nbgrain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_export_nbgrain.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_export_nbgrain.Location = New System.Drawing.Point(150, 149)
        Me.NUD_export_nbgrain.Maximum = New Decimal(New Integer() {20000000, 0, 0, 0})
        Me.NUD_export_nbgrain.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_export_nbgrain.Name = "NUD_export_nbgrain"
        Me.NUD_export_nbgrain.Size = New System.Drawing.Size(90, 20)
        Me.NUD_export_nbgrain.TabIndex = 422
        Me.NUD_export_nbgrain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_export_nbgrain.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'Label395
        '
        Me.Label395.AutoSize = True
        Me.Label395.BackColor = System.Drawing.Color.Transparent
        Me.Label395.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label395.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label395.Location = New System.Drawing.Point(40, 150)
        Me.Label395.Name = "Label395"
        Me.Label395.Size = New System.Drawing.Size(106, 15)
        Me.Label395.TabIndex = 421
        Me.Label395.Text = "Number of grains:"
        '
        'NUD_export_nbor
        '
        Me.NUD_export_nbor.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_export_nbor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_export_nbor.Enabled = False
        Me.NUD_export_nbor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_export_nbor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_export_nbor.Location = New System.Drawing.Point(154, 64)
        Me.NUD_export_nbor.Maximum = New Decimal(New Integer() {20000000, 0, 0, 0})
        Me.NUD_export_nbor.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_export_nbor.Name = "NUD_export_nbor"
        Me.NUD_export_nbor.Size = New System.Drawing.Size(90, 20)
        Me.NUD_export_nbor.TabIndex = 422
        Me.NUD_export_nbor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_export_nbor.Value = New Decimal(New Integer() {2000, 0, 0, 0})
        '
        'Label393
        '
        Me.Label393.AutoSize = True
        Me.Label393.BackColor = System.Drawing.Color.Transparent
        Me.Label393.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label393.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label393.Location = New System.Drawing.Point(10, 66)
        Me.Label393.Name = "Label393"
        Me.Label393.Size = New System.Drawing.Size(140, 15)
        Me.Label393.TabIndex = 421
        Me.Label393.Text = "Number of orientations:"
        '
        'btn_export_to
        '
        Me.btn_export_to.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_export_to.BackgroundImage = My.Resources.Resources.play3_ghost
        Me.btn_export_to.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_export_to.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_export_to.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_export_to.FlatAppearance.BorderSize = 0
        Me.btn_export_to.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_export_to.Location = New System.Drawing.Point(255, 19)
        Me.btn_export_to.Name = "btn_export_to"
        Me.btn_export_to.Size = New System.Drawing.Size(24, 167)
        Me.btn_export_to.TabIndex = 122
        Me.btn_export_to.UseVisualStyleBackColor = False
        '
        'Label251
        '
        Me.Label251.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label251.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label251.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label251.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label251.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label251.Location = New System.Drawing.Point(0, 0)
        Me.Label251.Name = "Label251"
        Me.Label251.Size = New System.Drawing.Size(279, 19)
        Me.Label251.TabIndex = 42
        Me.Label251.Text = "Export to List of Orientations"
        '
        'NUD_export_orli_phase
        '
        Me.NUD_export_orli_phase.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_export_orli_phase.Enabled = False
        Me.NUD_export_orli_phase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_export_orli_phase.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_export_orli_phase.Location = New System.Drawing.Point(154, 90)
        Me.NUD_export_orli_phase.Name = "NUD_export_orli_phase"
        Me.NUD_export_orli_phase.Size = New System.Drawing.Size(47, 20)
        Me.NUD_export_orli_phase.TabIndex = 129
        Me.NUD_export_orli_phase.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_export_orli_phase.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label394
        '
        Me.Label394.AutoSize = True
        Me.Label394.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label394.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label394.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label394.Location = New System.Drawing.Point(108, 91)
        Me.Label394.Name = "Label394"
        Me.Label394.Size = New System.Drawing.Size(42, 15)
        Me.Label394.TabIndex = 131
        Me.Label394.Text = "Phase:"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel6.Controls.Add(Me.PictureBox11)
        Me.Panel6.Controls.Add(Me.Label203)
        Me.Panel6.Controls.Add(Me.Label178)
        Me.Panel6.Controls.Add(Me.btn_report)
        Me.Panel6.Controls.Add(Me.btn_EXport_Several_Maps_Values)
        Me.Panel6.Controls.Add(Me.Label379)
        Me.Panel6.Location = New System.Drawing.Point(3, 3)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(279, 123)
        Me.Panel6.TabIndex = 386
        '
        'PictureBox11
        '
        Me.PictureBox11.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox11.BackgroundImage = CType(resources.GetObject("PictureBox11.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox11.Location = New System.Drawing.Point(49, 58)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(31, 36)
        Me.PictureBox11.TabIndex = 524
        Me.PictureBox11.TabStop = False
        '
        'Label203
        '
        Me.Label203.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label203.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label203.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label203.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label203.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label203.Location = New System.Drawing.Point(0, 0)
        Me.Label203.Name = "Label203"
        Me.Label203.Size = New System.Drawing.Size(279, 19)
        Me.Label203.TabIndex = 8
        Me.Label203.Text = "Exports"
        '
        'Label178
        '
        Me.Label178.AutoSize = True
        Me.Label178.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label178.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label178.Location = New System.Drawing.Point(86, 94)
        Me.Label178.Name = "Label178"
        Me.Label178.Size = New System.Drawing.Size(96, 15)
        Me.Label178.TabIndex = 385
        Me.Label178.Text = "Export TXT Files"
        Me.Label178.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_report
        '
        Me.btn_report.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_report.BackgroundImage = My.Resources.Resources.book_bleu
        Me.btn_report.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_report.Enabled = False
        Me.btn_report.FlatAppearance.BorderSize = 0
        Me.btn_report.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_report.Location = New System.Drawing.Point(20, 31)
        Me.btn_report.Name = "btn_report"
        Me.btn_report.Size = New System.Drawing.Size(60, 60)
        Me.btn_report.TabIndex = 384
        Me.btn_report.UseVisualStyleBackColor = False
        '
        'btn_EXport_Several_Maps_Values
        '
        Me.btn_EXport_Several_Maps_Values.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_EXport_Several_Maps_Values.BackgroundImage = My.Resources.Resources.file_text2_bleu
        Me.btn_EXport_Several_Maps_Values.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_EXport_Several_Maps_Values.FlatAppearance.BorderSize = 0
        Me.btn_EXport_Several_Maps_Values.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_EXport_Several_Maps_Values.Location = New System.Drawing.Point(109, 31)
        Me.btn_EXport_Several_Maps_Values.Name = "btn_EXport_Several_Maps_Values"
        Me.btn_EXport_Several_Maps_Values.Size = New System.Drawing.Size(60, 60)
        Me.btn_EXport_Several_Maps_Values.TabIndex = 384
        Me.btn_EXport_Several_Maps_Values.UseVisualStyleBackColor = False
        '
        'Label379
        '
        Me.Label379.AutoSize = True
        Me.Label379.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label379.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label379.Location = New System.Drawing.Point(28, 94)
        Me.Label379.Name = "Label379"
        Me.Label379.Size = New System.Drawing.Size(46, 15)
        Me.Label379.TabIndex = 385
        Me.Label379.Text = "Report"
        Me.Label379.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_save
        '
        Me.btn_save.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_save.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_save.FlatAppearance.BorderSize = 0
        Me.btn_save.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_save.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_save.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_save.Location = New System.Drawing.Point(2, 132)
        Me.btn_save.Name = "btn_save"
        Me.btn_save.Size = New System.Drawing.Size(279, 47)
        Me.btn_save.TabIndex = 414
        Me.btn_save.Text = "Save as h5atex file"
        Me.btn_save.UseVisualStyleBackColor = False
        '
        'Reconstruction
        '
        Me.Reconstruction.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Reconstruction.Controls.Add(Me.FlowLayoutPanel10)
        Me.Reconstruction.Location = New System.Drawing.Point(4, 22)
        Me.Reconstruction.Name = "Reconstruction"
        Me.Reconstruction.Size = New System.Drawing.Size(304, 866)
        Me.Reconstruction.TabIndex = 25
        Me.Reconstruction.Text = "Reconstruction"
        '
        'FlowLayoutPanel10
        '
        Me.FlowLayoutPanel10.Controls.Add(Me.Panel91)
        Me.FlowLayoutPanel10.Controls.Add(Me.Panel86)
        Me.FlowLayoutPanel10.Controls.Add(Me.Panel90)
        Me.FlowLayoutPanel10.Controls.Add(Me.Panel95)
        Me.FlowLayoutPanel10.Controls.Add(Me.Panel92)
        Me.FlowLayoutPanel10.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel10.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.FlowLayoutPanel10.Name = "FlowLayoutPanel10"
        Me.FlowLayoutPanel10.Size = New System.Drawing.Size(283, 810)
        Me.FlowLayoutPanel10.TabIndex = 414
        '
        'Panel91
        '
        Me.Panel91.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel91.Controls.Add(Me.Label219)
        Me.Panel91.Controls.Add(Me.CB_GREC_ORList)
        Me.Panel91.Controls.Add(Me.Label313)
        Me.Panel91.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel91.Location = New System.Drawing.Point(3, 3)
        Me.Panel91.Name = "Panel91"
        Me.Panel91.Size = New System.Drawing.Size(279, 62)
        Me.Panel91.TabIndex = 412
        '
        'Label219
        '
        Me.Label219.AutoSize = True
        Me.Label219.BackColor = System.Drawing.Color.Transparent
        Me.Label219.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label219.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label219.Location = New System.Drawing.Point(13, 31)
        Me.Label219.Name = "Label219"
        Me.Label219.Size = New System.Drawing.Size(29, 15)
        Me.Label219.TabIndex = 140
        Me.Label219.Text = "List:"
        '
        'CB_GREC_ORList
        '
        Me.CB_GREC_ORList.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_GREC_ORList.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_GREC_ORList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_GREC_ORList.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_GREC_ORList.FormattingEnabled = True
        Me.CB_GREC_ORList.Location = New System.Drawing.Point(48, 28)
        Me.CB_GREC_ORList.Name = "CB_GREC_ORList"
        Me.CB_GREC_ORList.Size = New System.Drawing.Size(204, 21)
        Me.CB_GREC_ORList.TabIndex = 141
        '
        'Label313
        '
        Me.Label313.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label313.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label313.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label313.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label313.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label313.Location = New System.Drawing.Point(0, 0)
        Me.Label313.Name = "Label313"
        Me.Label313.Size = New System.Drawing.Size(279, 19)
        Me.Label313.TabIndex = 42
        Me.Label313.Text = "1 - Choose the orientation relationship"
        '
        'Panel86
        '
        Me.Panel86.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel86.Controls.Add(Me.NUD_GRec_phase_Child)
        Me.Panel86.Controls.Add(Me.Label303)
        Me.Panel86.Controls.Add(Me.TreeView1)
        Me.Panel86.Controls.Add(Me.Label312)
        Me.Panel86.Controls.Add(Me.NUD_GRec_GrTol)
        Me.Panel86.Controls.Add(Me.NUD_GRec_exclude)
        Me.Panel86.Controls.Add(Me.Label315)
        Me.Panel86.Controls.Add(Me.Label322)
        Me.Panel86.Controls.Add(Me.btn_GRec_grdetect)
        Me.Panel86.Controls.Add(Me.Label307)
        Me.Panel86.Location = New System.Drawing.Point(3, 71)
        Me.Panel86.Name = "Panel86"
        Me.Panel86.Size = New System.Drawing.Size(279, 180)
        Me.Panel86.TabIndex = 380
        '
        'NUD_GRec_phase_Child
        '
        Me.NUD_GRec_phase_Child.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_GRec_phase_Child.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_GRec_phase_Child.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_GRec_phase_Child.Location = New System.Drawing.Point(95, 33)
        Me.NUD_GRec_phase_Child.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_GRec_phase_Child.Name = "NUD_GRec_phase_Child"
        Me.NUD_GRec_phase_Child.Size = New System.Drawing.Size(40, 20)
        Me.NUD_GRec_phase_Child.TabIndex = 448
        Me.NUD_GRec_phase_Child.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_GRec_phase_Child.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label303
        '
        Me.Label303.AutoSize = True
        Me.Label303.BackColor = System.Drawing.Color.Transparent
        Me.Label303.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label303.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label303.Location = New System.Drawing.Point(21, 36)
        Me.Label303.Name = "Label303"
        Me.Label303.Size = New System.Drawing.Size(69, 15)
        Me.Label303.TabIndex = 449
        Me.Label303.Text = "Child Phase"
        '
        'TreeView1
        '
        Me.TreeView1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.TreeView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView1.ForeColor = System.Drawing.Color.GreenYellow
        Me.TreeView1.Location = New System.Drawing.Point(9, 110)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Size = New System.Drawing.Size(236, 58)
        Me.TreeView1.TabIndex = 470
        '
        'Label312
        '
        Me.Label312.AutoSize = True
        Me.Label312.BackColor = System.Drawing.Color.Transparent
        Me.Label312.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label312.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label312.Location = New System.Drawing.Point(168, 87)
        Me.Label312.Name = "Label312"
        Me.Label312.Size = New System.Drawing.Size(49, 15)
        Me.Label312.TabIndex = 456
        Me.Label312.Text = "pixel(s)"
        '
        'NUD_GRec_GrTol
        '
        Me.NUD_GRec_GrTol.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_GRec_GrTol.DecimalPlaces = 1
        Me.NUD_GRec_GrTol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_GRec_GrTol.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_GRec_GrTol.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_GRec_GrTol.Location = New System.Drawing.Point(173, 58)
        Me.NUD_GRec_GrTol.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_GRec_GrTol.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_GRec_GrTol.Name = "NUD_GRec_GrTol"
        Me.NUD_GRec_GrTol.Size = New System.Drawing.Size(65, 20)
        Me.NUD_GRec_GrTol.TabIndex = 457
        Me.NUD_GRec_GrTol.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_GRec_GrTol.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NUD_GRec_exclude
        '
        Me.NUD_GRec_exclude.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_GRec_exclude.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_GRec_exclude.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_GRec_exclude.Location = New System.Drawing.Point(112, 84)
        Me.NUD_GRec_exclude.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_GRec_exclude.Name = "NUD_GRec_exclude"
        Me.NUD_GRec_exclude.Size = New System.Drawing.Size(47, 20)
        Me.NUD_GRec_exclude.TabIndex = 458
        Me.NUD_GRec_exclude.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_GRec_exclude.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label315
        '
        Me.Label315.AutoSize = True
        Me.Label315.BackColor = System.Drawing.Color.Transparent
        Me.Label315.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label315.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label315.Location = New System.Drawing.Point(9, 87)
        Me.Label315.Name = "Label315"
        Me.Label315.Size = New System.Drawing.Size(97, 15)
        Me.Label315.TabIndex = 455
        Me.Label315.Text = "Exclude Grain of"
        '
        'Label322
        '
        Me.Label322.AutoSize = True
        Me.Label322.BackColor = System.Drawing.Color.Transparent
        Me.Label322.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label322.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label322.Location = New System.Drawing.Point(9, 60)
        Me.Label322.Name = "Label322"
        Me.Label322.Size = New System.Drawing.Size(161, 15)
        Me.Label322.TabIndex = 450
        Me.Label322.Text = "Grain Tolerance Angle (°) >="
        '
        'btn_GRec_grdetect
        '
        Me.btn_GRec_grdetect.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_GRec_grdetect.BackgroundImage = CType(resources.GetObject("btn_GRec_grdetect.BackgroundImage"), System.Drawing.Image)
        Me.btn_GRec_grdetect.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_GRec_grdetect.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_GRec_grdetect.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_GRec_grdetect.FlatAppearance.BorderSize = 0
        Me.btn_GRec_grdetect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    End Sub

End Class
