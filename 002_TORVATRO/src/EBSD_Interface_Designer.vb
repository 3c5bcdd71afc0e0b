Partial Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart14()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EBSD_Interface))
        Me.NUD_WBV_ny.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_WBV_ny.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_WBV_ny.Location = New System.Drawing.Point(146, 47)
        Me.NUD_WBV_ny.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_WBV_ny.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_WBV_ny.Name = "NUD_WBV_ny"
        Me.NUD_WBV_ny.Size = New System.Drawing.Size(47, 20)
        Me.NUD_WBV_ny.TabIndex = 415
        Me.NUD_WBV_ny.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RB_WBV_Z
        '
        Me.RB_WBV_Z.AutoSize = True
        Me.RB_WBV_Z.Checked = True
        Me.RB_WBV_Z.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_WBV_Z.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_WBV_Z.Location = New System.Drawing.Point(185, 23)
        Me.RB_WBV_Z.Name = "RB_WBV_Z"
        Me.RB_WBV_Z.Size = New System.Drawing.Size(32, 19)
        Me.RB_WBV_Z.TabIndex = 414
        Me.RB_WBV_Z.TabStop = True
        Me.RB_WBV_Z.Text = "Z"
        Me.RB_WBV_Z.UseVisualStyleBackColor = True
        '
        'RB_WBV_Y
        '
        Me.RB_WBV_Y.AutoSize = True
        Me.RB_WBV_Y.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_WBV_Y.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_WBV_Y.Location = New System.Drawing.Point(151, 23)
        Me.RB_WBV_Y.Name = "RB_WBV_Y"
        Me.RB_WBV_Y.Size = New System.Drawing.Size(32, 19)
        Me.RB_WBV_Y.TabIndex = 413
        Me.RB_WBV_Y.Text = "Y"
        Me.RB_WBV_Y.UseVisualStyleBackColor = True
        '
        'RB_WBV_X
        '
        Me.RB_WBV_X.AutoSize = True
        Me.RB_WBV_X.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_WBV_X.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_WBV_X.Location = New System.Drawing.Point(117, 23)
        Me.RB_WBV_X.Name = "RB_WBV_X"
        Me.RB_WBV_X.Size = New System.Drawing.Size(32, 19)
        Me.RB_WBV_X.TabIndex = 412
        Me.RB_WBV_X.Text = "X"
        Me.RB_WBV_X.UseVisualStyleBackColor = True
        '
        'Label113
        '
        Me.Label113.BackColor = System.Drawing.Color.Transparent
        Me.Label113.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label113.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label113.Location = New System.Drawing.Point(10, 30)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(93, 39)
        Me.Label113.TabIndex = 411
        Me.Label113.Text = "Normal Plane Components:"
        '
        'CB_WBV_plot_WBV_mag
        '
        Me.CB_WBV_plot_WBV_mag.AutoSize = True
        Me.CB_WBV_plot_WBV_mag.BackColor = System.Drawing.Color.Transparent
        Me.CB_WBV_plot_WBV_mag.Checked = True
        Me.CB_WBV_plot_WBV_mag.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_WBV_plot_WBV_mag.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_WBV_plot_WBV_mag.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_WBV_plot_WBV_mag.Location = New System.Drawing.Point(9, 333)
        Me.CB_WBV_plot_WBV_mag.Name = "CB_WBV_plot_WBV_mag"
        Me.CB_WBV_plot_WBV_mag.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_WBV_plot_WBV_mag.Size = New System.Drawing.Size(113, 19)
        Me.CB_WBV_plot_WBV_mag.TabIndex = 149
        Me.CB_WBV_plot_WBV_mag.Text = "Magnitude Map"
        Me.CB_WBV_plot_WBV_mag.UseVisualStyleBackColor = False
        Me.CB_WBV_plot_WBV_mag.Visible = False
        '
        'Label257
        '
        Me.Label257.AutoSize = True
        Me.Label257.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label257.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label257.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label257.Location = New System.Drawing.Point(12, 98)
        Me.Label257.Name = "Label257"
        Me.Label257.Size = New System.Drawing.Size(94, 15)
        Me.Label257.TabIndex = 161
        Me.Label257.Text = "Magnitude Map"
        '
        'CB_WBV_plot_WBV_dir
        '
        Me.CB_WBV_plot_WBV_dir.AutoSize = True
        Me.CB_WBV_plot_WBV_dir.BackColor = System.Drawing.Color.Transparent
        Me.CB_WBV_plot_WBV_dir.Checked = True
        Me.CB_WBV_plot_WBV_dir.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_WBV_plot_WBV_dir.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_WBV_plot_WBV_dir.ForeColor = System.Drawing.Color.GreenYellow
        Me.CB_WBV_plot_WBV_dir.Location = New System.Drawing.Point(11, 145)
        Me.CB_WBV_plot_WBV_dir.Name = "CB_WBV_plot_WBV_dir"
        Me.CB_WBV_plot_WBV_dir.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_WBV_plot_WBV_dir.Size = New System.Drawing.Size(104, 19)
        Me.CB_WBV_plot_WBV_dir.TabIndex = 149
        Me.CB_WBV_plot_WBV_dir.Text = "Direction Map"
        Me.CB_WBV_plot_WBV_dir.UseVisualStyleBackColor = False
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.Transparent
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.TB_WBV_min)
        Me.Panel11.Controls.Add(Me.Label242)
        Me.Panel11.Controls.Add(Me.TB_WBV_max)
        Me.Panel11.Location = New System.Drawing.Point(4, 106)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(246, 36)
        Me.Panel11.TabIndex = 169
        '
        'TB_WBV_min
        '
        Me.TB_WBV_min.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_WBV_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_WBV_min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_WBV_min.Location = New System.Drawing.Point(85, 10)
        Me.TB_WBV_min.Name = "TB_WBV_min"
        Me.TB_WBV_min.Size = New System.Drawing.Size(75, 20)
        Me.TB_WBV_min.TabIndex = 163
        Me.TB_WBV_min.Text = "2.55e16"
        Me.TB_WBV_min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label242
        '
        Me.Label242.AutoSize = True
        Me.Label242.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label242.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label242.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label242.Location = New System.Drawing.Point(3, 12)
        Me.Label242.Name = "Label242"
        Me.Label242.Size = New System.Drawing.Size(77, 15)
        Me.Label242.TabIndex = 161
        Me.Label242.Text = "||b|| min/max"
        '
        'TB_WBV_max
        '
        Me.TB_WBV_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_WBV_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_WBV_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_WBV_max.Location = New System.Drawing.Point(166, 10)
        Me.TB_WBV_max.Name = "TB_WBV_max"
        Me.TB_WBV_max.Size = New System.Drawing.Size(75, 20)
        Me.TB_WBV_max.TabIndex = 164
        Me.TB_WBV_max.Text = "0"
        Me.TB_WBV_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CB_WBV_plot_WBV_IPF
        '
        Me.CB_WBV_plot_WBV_IPF.AutoSize = True
        Me.CB_WBV_plot_WBV_IPF.BackColor = System.Drawing.Color.Transparent
        Me.CB_WBV_plot_WBV_IPF.Checked = True
        Me.CB_WBV_plot_WBV_IPF.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_WBV_plot_WBV_IPF.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_WBV_plot_WBV_IPF.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_WBV_plot_WBV_IPF.Location = New System.Drawing.Point(122, 145)
        Me.CB_WBV_plot_WBV_IPF.Name = "CB_WBV_plot_WBV_IPF"
        Me.CB_WBV_plot_WBV_IPF.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_WBV_plot_WBV_IPF.Size = New System.Drawing.Size(103, 19)
        Me.CB_WBV_plot_WBV_IPF.TabIndex = 149
        Me.CB_WBV_plot_WBV_IPF.Text = "IPF projection"
        Me.CB_WBV_plot_WBV_IPF.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.TB_min_WBV_to_be_plotted)
        Me.Panel2.Controls.Add(Me.Label39)
        Me.Panel2.Location = New System.Drawing.Point(3, 154)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(246, 40)
        Me.Panel2.TabIndex = 168
        '
        'TB_min_WBV_to_be_plotted
        '
        Me.TB_min_WBV_to_be_plotted.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_min_WBV_to_be_plotted.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_min_WBV_to_be_plotted.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_min_WBV_to_be_plotted.Location = New System.Drawing.Point(124, 12)
        Me.TB_min_WBV_to_be_plotted.Name = "TB_min_WBV_to_be_plotted"
        Me.TB_min_WBV_to_be_plotted.Size = New System.Drawing.Size(97, 20)
        Me.TB_min_WBV_to_be_plotted.TabIndex = 163
        Me.TB_min_WBV_to_be_plotted.Text = "2.55e16"
        Me.TB_min_WBV_to_be_plotted.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label39.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label39.Location = New System.Drawing.Point(12, 14)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(107, 15)
        Me.Label39.TabIndex = 161
        Me.Label39.Text = "min ||b|| to be plot"
        '
        'CB_WBV_plot_WBV_arrows
        '
        Me.CB_WBV_plot_WBV_arrows.AutoSize = True
        Me.CB_WBV_plot_WBV_arrows.BackColor = System.Drawing.Color.Transparent
        Me.CB_WBV_plot_WBV_arrows.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_WBV_plot_WBV_arrows.ForeColor = System.Drawing.Color.GreenYellow
        Me.CB_WBV_plot_WBV_arrows.Location = New System.Drawing.Point(10, 197)
        Me.CB_WBV_plot_WBV_arrows.Name = "CB_WBV_plot_WBV_arrows"
        Me.CB_WBV_plot_WBV_arrows.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_WBV_plot_WBV_arrows.Size = New System.Drawing.Size(172, 19)
        Me.CB_WBV_plot_WBV_arrows.TabIndex = 149
        Me.CB_WBV_plot_WBV_arrows.Text = "Projection on current Map"
        Me.CB_WBV_plot_WBV_arrows.UseVisualStyleBackColor = False
        '
        'Panel_WBV_arrow_size
        '
        Me.Panel_WBV_arrow_size.BackColor = System.Drawing.Color.Transparent
        Me.Panel_WBV_arrow_size.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_WBV_arrow_size.Controls.Add(Me.Panel36)
        Me.Panel_WBV_arrow_size.Controls.Add(Me.Panel37)
        Me.Panel_WBV_arrow_size.Controls.Add(Me.RB_WBV_proj_equalarea)
        Me.Panel_WBV_arrow_size.Controls.Add(Me.ComboBoxColoring_WBV)
        Me.Panel_WBV_arrow_size.Controls.Add(Me.NUD_WBV_arrows_size)
        Me.Panel_WBV_arrow_size.Controls.Add(Me.RB_WBV_proj_stereo)
        Me.Panel_WBV_arrow_size.Controls.Add(Me.Label258)
        Me.Panel_WBV_arrow_size.Controls.Add(Me.Label259)
        Me.Panel_WBV_arrow_size.Controls.Add(Me.Label136)
        Me.Panel_WBV_arrow_size.Controls.Add(Me.Label42)
        Me.Panel_WBV_arrow_size.Controls.Add(Me.NUD_WBV_thickness)
        Me.Panel_WBV_arrow_size.Controls.Add(Me.NUD_WBV_arrows_length)
        Me.Panel_WBV_arrow_size.Enabled = False
        Me.Panel_WBV_arrow_size.Location = New System.Drawing.Point(3, 206)
        Me.Panel_WBV_arrow_size.Name = "Panel_WBV_arrow_size"
        Me.Panel_WBV_arrow_size.Size = New System.Drawing.Size(246, 123)
        Me.Panel_WBV_arrow_size.TabIndex = 166
        '
        'Panel36
        '
        Me.Panel36.Controls.Add(Me.RB_WBV_thick_custom)
        Me.Panel36.Controls.Add(Me.RB_WBV_thick_defaut)
        Me.Panel36.Location = New System.Drawing.Point(45, 35)
        Me.Panel36.Name = "Panel36"
        Me.Panel36.Size = New System.Drawing.Size(144, 29)
        Me.Panel36.TabIndex = 264
        '
        'RB_WBV_thick_custom
        '
        Me.RB_WBV_thick_custom.AutoSize = True
        Me.RB_WBV_thick_custom.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_WBV_thick_custom.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_WBV_thick_custom.Location = New System.Drawing.Point(74, 5)
        Me.RB_WBV_thick_custom.Name = "RB_WBV_thick_custom"
        Me.RB_WBV_thick_custom.Size = New System.Drawing.Size(70, 19)
        Me.RB_WBV_thick_custom.TabIndex = 163
        Me.RB_WBV_thick_custom.Text = "Custom:"
        Me.RB_WBV_thick_custom.UseVisualStyleBackColor = True
        '
        'RB_WBV_thick_defaut
        '
        Me.RB_WBV_thick_defaut.AutoSize = True
        Me.RB_WBV_thick_defaut.Checked = True
        Me.RB_WBV_thick_defaut.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_WBV_thick_defaut.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_WBV_thick_defaut.Location = New System.Drawing.Point(8, 5)
        Me.RB_WBV_thick_defaut.Name = "RB_WBV_thick_defaut"
        Me.RB_WBV_thick_defaut.Size = New System.Drawing.Size(65, 19)
        Me.RB_WBV_thick_defaut.TabIndex = 162
        Me.RB_WBV_thick_defaut.TabStop = True
        Me.RB_WBV_thick_defaut.Text = "Default"
        Me.RB_WBV_thick_defaut.UseVisualStyleBackColor = True
        '
        'Panel37
        '
        Me.Panel37.Controls.Add(Me.RB_WBV_lenght_custom)
        Me.Panel37.Controls.Add(Me.RB_WBV_lenght_defaut)
        Me.Panel37.Location = New System.Drawing.Point(45, 11)
        Me.Panel37.Name = "Panel37"
        Me.Panel37.Size = New System.Drawing.Size(144, 25)
        Me.Panel37.TabIndex = 263
        '
        'RB_WBV_lenght_custom
        '
        Me.RB_WBV_lenght_custom.AutoSize = True
        Me.RB_WBV_lenght_custom.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_WBV_lenght_custom.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_WBV_lenght_custom.Location = New System.Drawing.Point(74, 2)
        Me.RB_WBV_lenght_custom.Name = "RB_WBV_lenght_custom"
        Me.RB_WBV_lenght_custom.Size = New System.Drawing.Size(70, 19)
        Me.RB_WBV_lenght_custom.TabIndex = 165
        Me.RB_WBV_lenght_custom.Text = "Custom:"
        Me.RB_WBV_lenght_custom.UseVisualStyleBackColor = True
        '
        'RB_WBV_lenght_defaut
        '
        Me.RB_WBV_lenght_defaut.AutoSize = True
        Me.RB_WBV_lenght_defaut.Checked = True
        Me.RB_WBV_lenght_defaut.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_WBV_lenght_defaut.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_WBV_lenght_defaut.Location = New System.Drawing.Point(8, 2)
        Me.RB_WBV_lenght_defaut.Name = "RB_WBV_lenght_defaut"
        Me.RB_WBV_lenght_defaut.Size = New System.Drawing.Size(65, 19)
        Me.RB_WBV_lenght_defaut.TabIndex = 164
        Me.RB_WBV_lenght_defaut.TabStop = True
        Me.RB_WBV_lenght_defaut.Text = "Default"
        Me.RB_WBV_lenght_defaut.UseVisualStyleBackColor = True
        '
        'RB_WBV_proj_equalarea
        '
        Me.RB_WBV_proj_equalarea.AutoSize = True
        Me.RB_WBV_proj_equalarea.Checked = True
        Me.RB_WBV_proj_equalarea.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_WBV_proj_equalarea.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_WBV_proj_equalarea.Location = New System.Drawing.Point(14, 96)
        Me.RB_WBV_proj_equalarea.Name = "RB_WBV_proj_equalarea"
        Me.RB_WBV_proj_equalarea.Size = New System.Drawing.Size(94, 19)
        Me.RB_WBV_proj_equalarea.TabIndex = 262
        Me.RB_WBV_proj_equalarea.TabStop = True
        Me.RB_WBV_proj_equalarea.Text = "Only X and Y"
        Me.RB_WBV_proj_equalarea.UseVisualStyleBackColor = True
        '
        'ComboBoxColoring_WBV
        '
        Me.ComboBoxColoring_WBV.BackColor = System.Drawing.Color.DodgerBlue
        Me.ComboBoxColoring_WBV.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxColoring_WBV.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxColoring_WBV.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ComboBoxColoring_WBV.FormattingEnabled = True
        Me.ComboBoxColoring_WBV.Items.AddRange(New Object() {"I. P. F.", "Custom Color..."})
        Me.ComboBoxColoring_WBV.Location = New System.Drawing.Point(87, 69)
        Me.ComboBoxColoring_WBV.Name = "ComboBoxColoring_WBV"
        Me.ComboBoxColoring_WBV.Size = New System.Drawing.Size(154, 21)
        Me.ComboBoxColoring_WBV.TabIndex = 260
        '
        'NUD_WBV_arrows_size
        '
        Me.NUD_WBV_arrows_size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_WBV_arrows_size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_WBV_arrows_size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_WBV_arrows_size.Location = New System.Drawing.Point(5, 89)
        Me.NUD_WBV_arrows_size.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_WBV_arrows_size.Name = "NUD_WBV_arrows_size"
        Me.NUD_WBV_arrows_size.Size = New System.Drawing.Size(51, 20)
        Me.NUD_WBV_arrows_size.TabIndex = 158
        Me.NUD_WBV_arrows_size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_WBV_arrows_size.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_WBV_arrows_size.Visible = False
        '
        'RB_WBV_proj_stereo
        '
        Me.RB_WBV_proj_stereo.AutoSize = True
        Me.RB_WBV_proj_stereo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_WBV_proj_stereo.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_WBV_proj_stereo.Location = New System.Drawing.Point(119, 96)
        Me.RB_WBV_proj_stereo.Name = "RB_WBV_proj_stereo"
        Me.RB_WBV_proj_stereo.Size = New System.Drawing.Size(102, 19)
        Me.RB_WBV_proj_stereo.TabIndex = 261
        Me.RB_WBV_proj_stereo.Text = "Stereographic"
        Me.RB_WBV_proj_stereo.UseVisualStyleBackColor = True
        '
        'Label258
        '
        Me.Label258.AutoSize = True
        Me.Label258.BackColor = System.Drawing.Color.Transparent
        Me.Label258.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label258.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label258.Location = New System.Drawing.Point(44, 71)
        Me.Label258.Name = "Label258"
        Me.Label258.Size = New System.Drawing.Size(39, 15)
        Me.Label258.TabIndex = 259
        Me.Label258.Text = "Color:"
        '
        'Label259
        '
        Me.Label259.AutoSize = True
        Me.Label259.BackColor = System.Drawing.Color.Transparent
        Me.Label259.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label259.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label259.Location = New System.Drawing.Point(6, 40)
        Me.Label259.Name = "Label259"
        Me.Label259.Size = New System.Drawing.Size(42, 15)
        Me.Label259.TabIndex = 159
        Me.Label259.Text = "Thick.:"
        '
        'Label136
        '
        Me.Label136.AutoSize = True
        Me.Label136.BackColor = System.Drawing.Color.Transparent
        Me.Label136.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label136.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label136.Location = New System.Drawing.Point(6, 71)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(99, 15)
        Me.Label136.TabIndex = 159
        Me.Label136.Text = "Arrows Cap Size:"
        Me.Label136.Visible = False
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label42.Location = New System.Drawing.Point(-1, 15)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(49, 15)
        Me.Label42.TabIndex = 159
        Me.Label42.Text = "Length:"
        '
        'NUD_WBV_thickness
        '
        Me.NUD_WBV_thickness.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_WBV_thickness.Enabled = False
        Me.NUD_WBV_thickness.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_WBV_thickness.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_WBV_thickness.Location = New System.Drawing.Point(190, 40)
        Me.NUD_WBV_thickness.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_WBV_thickness.Name = "NUD_WBV_thickness"
        Me.NUD_WBV_thickness.Size = New System.Drawing.Size(51, 20)
        Me.NUD_WBV_thickness.TabIndex = 158
        Me.NUD_WBV_thickness.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_WBV_thickness.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NUD_WBV_arrows_length
        '
        Me.NUD_WBV_arrows_length.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_WBV_arrows_length.Enabled = False
        Me.NUD_WBV_arrows_length.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_WBV_arrows_length.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_WBV_arrows_length.Location = New System.Drawing.Point(190, 14)
        Me.NUD_WBV_arrows_length.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_WBV_arrows_length.Name = "NUD_WBV_arrows_length"
        Me.NUD_WBV_arrows_length.Size = New System.Drawing.Size(51, 20)
        Me.NUD_WBV_arrows_length.TabIndex = 158
        Me.NUD_WBV_arrows_length.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_WBV_arrows_length.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Button8
        '
        Me.Button8.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Location = New System.Drawing.Point(146, 325)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(89, 19)
        Me.Button8.TabIndex = 148
        Me.Button8.Text = "Plot disorientation axes as arrows"
        Me.Button8.UseVisualStyleBackColor = True
        Me.Button8.Visible = False
        '
        'Label_EBSD_GND_WBV
        '
        Me.Label_EBSD_GND_WBV.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_EBSD_GND_WBV.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_EBSD_GND_WBV.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_EBSD_GND_WBV.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_EBSD_GND_WBV.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_EBSD_GND_WBV.Location = New System.Drawing.Point(0, 0)
        Me.Label_EBSD_GND_WBV.Name = "Label_EBSD_GND_WBV"
        Me.Label_EBSD_GND_WBV.Size = New System.Drawing.Size(279, 19)
        Me.Label_EBSD_GND_WBV.TabIndex = 42
        Me.Label_EBSD_GND_WBV.Text = "Burgers Vector"
        '
        'Panel_EBSD_GND_3D
        '
        Me.Panel_EBSD_GND_3D.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_EBSD_GND_3D.Controls.Add(Me.label_EBSD_GND_3D)
        Me.Panel_EBSD_GND_3D.Controls.Add(Me.TB_stepZ)
        Me.Panel_EBSD_GND_3D.Controls.Add(Me.btn_above_gnd)
        Me.Panel_EBSD_GND_3D.Controls.Add(Me.Label102)
        Me.Panel_EBSD_GND_3D.Controls.Add(Me.btn_above_dcl)
        Me.Panel_EBSD_GND_3D.Controls.Add(Me.Label104)
        Me.Panel_EBSD_GND_3D.Controls.Add(Me.CB_GND_3D)
        Me.Panel_EBSD_GND_3D.Controls.Add(Me.Label103)
        Me.Panel_EBSD_GND_3D.Location = New System.Drawing.Point(3, 817)
        Me.Panel_EBSD_GND_3D.Name = "Panel_EBSD_GND_3D"
        Me.Panel_EBSD_GND_3D.Size = New System.Drawing.Size(279, 36)
        Me.Panel_EBSD_GND_3D.TabIndex = 410
        Me.Panel_EBSD_GND_3D.Visible = False
        '
        'label_EBSD_GND_3D
        '
        Me.label_EBSD_GND_3D.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.label_EBSD_GND_3D.Dock = System.Windows.Forms.DockStyle.Top
        Me.label_EBSD_GND_3D.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.label_EBSD_GND_3D.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label_EBSD_GND_3D.ForeColor = System.Drawing.Color.GreenYellow
        Me.label_EBSD_GND_3D.Location = New System.Drawing.Point(0, 0)
        Me.label_EBSD_GND_3D.Name = "label_EBSD_GND_3D"
        Me.label_EBSD_GND_3D.Size = New System.Drawing.Size(279, 19)
        Me.label_EBSD_GND_3D.TabIndex = 42
        Me.label_EBSD_GND_3D.Text = "3D GND"
        Me.label_EBSD_GND_3D.Visible = False
        '
        'TB_stepZ
        '
        Me.TB_stepZ.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_stepZ.Enabled = False
        Me.TB_stepZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_stepZ.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_stepZ.Location = New System.Drawing.Point(138, 31)
        Me.TB_stepZ.Name = "TB_stepZ"
        Me.TB_stepZ.Size = New System.Drawing.Size(54, 20)
        Me.TB_stepZ.TabIndex = 130
        Me.TB_stepZ.Text = "0.2"
        Me.TB_stepZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btn_above_gnd
        '
        Me.btn_above_gnd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_above_gnd.Enabled = False
        Me.btn_above_gnd.ForeColor = System.Drawing.Color.Black
        Me.btn_above_gnd.Location = New System.Drawing.Point(156, 60)
        Me.btn_above_gnd.Margin = New System.Windows.Forms.Padding(0)
        Me.btn_above_gnd.Name = "btn_above_gnd"
        Me.btn_above_gnd.Size = New System.Drawing.Size(28, 22)
        Me.btn_above_gnd.TabIndex = 127
        Me.btn_above_gnd.Text = "..."
        Me.btn_above_gnd.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btn_above_gnd.UseVisualStyleBackColor = True
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.BackColor = System.Drawing.Color.Transparent
        Me.Label102.Enabled = False
        Me.Label102.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label102.Location = New System.Drawing.Point(89, 33)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(46, 15)
        Me.Label102.TabIndex = 131
        Me.Label102.Text = "Step Z:"
        '
        'btn_above_dcl
        '
        Me.btn_above_dcl.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_above_dcl.Enabled = False
        Me.btn_above_dcl.ForeColor = System.Drawing.Color.Black
        Me.btn_above_dcl.Location = New System.Drawing.Point(156, 85)
        Me.btn_above_dcl.Margin = New System.Windows.Forms.Padding(0)
        Me.btn_above_dcl.Name = "btn_above_dcl"
        Me.btn_above_dcl.Size = New System.Drawing.Size(28, 22)
        Me.btn_above_dcl.TabIndex = 127
        Me.btn_above_dcl.Text = "..."
        Me.btn_above_dcl.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btn_above_dcl.UseVisualStyleBackColor = True
        '
        'Label104
        '
        Me.Label104.Enabled = False
        Me.Label104.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label104.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label104.Location = New System.Drawing.Point(73, 64)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(83, 19)
        Me.Label104.TabIndex = 128
        Me.Label104.Text = "Load layer +1"
        '
        'CB_GND_3D
        '
        Me.CB_GND_3D.AutoSize = True
        Me.CB_GND_3D.BackColor = System.Drawing.Color.Transparent
        Me.CB_GND_3D.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_GND_3D.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_GND_3D.Location = New System.Drawing.Point(43, 31)
        Me.CB_GND_3D.Name = "CB_GND_3D"
        Me.CB_GND_3D.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_GND_3D.Size = New System.Drawing.Size(40, 19)
        Me.CB_GND_3D.TabIndex = 129
        Me.CB_GND_3D.Text = "3D"
        Me.CB_GND_3D.UseVisualStyleBackColor = False
        '
        'Label103
        '
        Me.Label103.Enabled = False
        Me.Label103.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label103.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label103.Location = New System.Drawing.Point(72, 88)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(83, 19)
        Me.Label103.TabIndex = 128
        Me.Label103.Text = "Load layer +2"
        '
        'Cells_Traces
        '
        Me.Cells_Traces.AutoScroll = True
        Me.Cells_Traces.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Cells_Traces.Controls.Add(Me.FlowLayoutPanel5)
        Me.Cells_Traces.Location = New System.Drawing.Point(4, 22)
        Me.Cells_Traces.Margin = New System.Windows.Forms.Padding(0)
        Me.Cells_Traces.Name = "Cells_Traces"
        Me.Cells_Traces.Size = New System.Drawing.Size(304, 866)
        Me.Cells_Traces.TabIndex = 12
        Me.Cells_Traces.Text = "Cells - Traces"
        '
        'FlowLayoutPanel5
        '
        Me.FlowLayoutPanel5.Controls.Add(Me.Panel_EBSD_unitcell)
        Me.FlowLayoutPanel5.Controls.Add(Me.Panel_EBSD_trace)
        Me.FlowLayoutPanel5.Controls.Add(Me.Panel_EBSD_cellule_size)
        Me.FlowLayoutPanel5.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel5.Name = "FlowLayoutPanel5"
        Me.FlowLayoutPanel5.Size = New System.Drawing.Size(285, 806)
        Me.FlowLayoutPanel5.TabIndex = 0
        '
        'Panel_EBSD_unitcell
        '
        Me.Panel_EBSD_unitcell.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_EBSD_unitcell.Controls.Add(Me.CB_draw_unit_cell_faces)
        Me.Panel_EBSD_unitcell.Controls.Add(Me.btn_unitcellproj)
        Me.Panel_EBSD_unitcell.Controls.Add(Me.Panel_drawface)
        Me.Panel_EBSD_unitcell.Controls.Add(Me.Panel27)
        Me.Panel_EBSD_unitcell.Controls.Add(Me.Label154)
        Me.Panel_EBSD_unitcell.Controls.Add(Me.NUD_unitcell_tranparent)
        Me.Panel_EBSD_unitcell.Controls.Add(Me.Label7)
        Me.Panel_EBSD_unitcell.Controls.Add(Me.NUD_unitcell_line_thickness)
        Me.Panel_EBSD_unitcell.Controls.Add(Me.btn_reset_selection_unitcell)
        Me.Panel_EBSD_unitcell.Controls.Add(Me.CB_include_UnitCell_Selection_in_export_map)
        Me.Panel_EBSD_unitcell.Controls.Add(Me.CB_include_UnitCell_in_export_map)
        Me.Panel_EBSD_unitcell.Controls.Add(Me.Label246)
        Me.Panel_EBSD_unitcell.Controls.Add(Me.Label249)
        Me.Panel_EBSD_unitcell.Controls.Add(Me.lbl_EBSD_unitcell)
        Me.Panel_EBSD_unitcell.Controls.Add(Me.btn_color_unitcell)
        Me.Panel_EBSD_unitcell.Controls.Add(Me.Label248)
        Me.Panel_EBSD_unitcell.Controls.Add(Me.NUD_size_unit_cell)
        Me.Panel_EBSD_unitcell.Location = New System.Drawing.Point(3, 3)
        Me.Panel_EBSD_unitcell.Name = "Panel_EBSD_unitcell"
        Me.Panel_EBSD_unitcell.Size = New System.Drawing.Size(279, 305)
        Me.Panel_EBSD_unitcell.TabIndex = 382
        '
        'CB_draw_unit_cell_faces
        '
        Me.CB_draw_unit_cell_faces.AutoSize = True
        Me.CB_draw_unit_cell_faces.Checked = True
        Me.CB_draw_unit_cell_faces.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_draw_unit_cell_faces.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_draw_unit_cell_faces.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_draw_unit_cell_faces.Location = New System.Drawing.Point(11, 103)
        Me.CB_draw_unit_cell_faces.Name = "CB_draw_unit_cell_faces"
        Me.CB_draw_unit_cell_faces.Size = New System.Drawing.Size(88, 19)
        Me.CB_draw_unit_cell_faces.TabIndex = 506
        Me.CB_draw_unit_cell_faces.Text = "Draw Faces"
        Me.CB_draw_unit_cell_faces.UseVisualStyleBackColor = True
        '
        'btn_unitcellproj
        '
        Me.btn_unitcellproj.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_unitcellproj.BackgroundImage = CType(resources.GetObject("btn_unitcellproj.BackgroundImage"), System.Drawing.Image)
        Me.btn_unitcellproj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_unitcellproj.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_unitcellproj.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_unitcellproj.FlatAppearance.BorderSize = 0
        Me.btn_unitcellproj.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_unitcellproj.Location = New System.Drawing.Point(255, 19)
        Me.btn_unitcellproj.Name = "btn_unitcellproj"
        Me.btn_unitcellproj.Size = New System.Drawing.Size(24, 286)
        Me.btn_unitcellproj.TabIndex = 122
        Me.btn_unitcellproj.UseVisualStyleBackColor = False
        '
        'Panel_drawface
        '
        Me.Panel_drawface.BackColor = System.Drawing.Color.Transparent
        Me.Panel_drawface.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_drawface.Controls.Add(Me.CB_skeleton)
        Me.Panel_drawface.Controls.Add(Me.CB_Hide_Mode)
        Me.Panel_drawface.Controls.Add(Me.Panel67)
        Me.Panel_drawface.Location = New System.Drawing.Point(4, 112)
        Me.Panel_drawface.Name = "Panel_drawface"
        Me.Panel_drawface.Size = New System.Drawing.Size(245, 101)
        Me.Panel_drawface.TabIndex = 520
        '
        'CB_skeleton
        '
        Me.CB_skeleton.AutoSize = True
        Me.CB_skeleton.Enabled = False
        Me.CB_skeleton.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_skeleton.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_skeleton.Location = New System.Drawing.Point(104, 77)
        Me.CB_skeleton.Name = "CB_skeleton"
        Me.CB_skeleton.Size = New System.Drawing.Size(105, 19)
        Me.CB_skeleton.TabIndex = 519
        Me.CB_skeleton.Text = "With Skeleton"
        Me.CB_skeleton.UseVisualStyleBackColor = True
        '
        'CB_Hide_Mode
        '
        Me.CB_Hide_Mode.AutoSize = True
        Me.CB_Hide_Mode.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Hide_Mode.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Hide_Mode.Location = New System.Drawing.Point(17, 77)
        Me.CB_Hide_Mode.Name = "CB_Hide_Mode"
        Me.CB_Hide_Mode.Size = New System.Drawing.Size(86, 19)
        Me.CB_Hide_Mode.TabIndex = 518
        Me.CB_Hide_Mode.Text = "Hide Mode"
        Me.CB_Hide_Mode.UseVisualStyleBackColor = True
        '
        'Panel67
        '
        Me.Panel67.Controls.Add(Me.RB_unitcell_faces_color_single)
        Me.Panel67.Controls.Add(Me.RB_unitcell_faces_color_IPF)
        Me.Panel67.Controls.Add(Me.RB_unitcell_faces_color_phase)
        Me.Panel67.Controls.Add(Me.btn_color_unitcell_faces)
        Me.Panel67.Location = New System.Drawing.Point(15, 10)
        Me.Panel67.Name = "Panel67"
        Me.Panel67.Size = New System.Drawing.Size(142, 62)
        Me.Panel67.TabIndex = 517
        '
        'RB_unitcell_faces_color_single
        '
        Me.RB_unitcell_faces_color_single.AutoSize = True
        Me.RB_unitcell_faces_color_single.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_unitcell_faces_color_single.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_unitcell_faces_color_single.Location = New System.Drawing.Point(2, 41)
        Me.RB_unitcell_faces_color_single.Name = "RB_unitcell_faces_color_single"
        Me.RB_unitcell_faces_color_single.Size = New System.Drawing.Size(87, 19)
        Me.RB_unitcell_faces_color_single.TabIndex = 163
        Me.RB_unitcell_faces_color_single.Text = "Same color"
        Me.RB_unitcell_faces_color_single.UseVisualStyleBackColor = True
        '
        'RB_unitcell_faces_color_IPF
        '
        Me.RB_unitcell_faces_color_IPF.AutoSize = True
        Me.RB_unitcell_faces_color_IPF.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_unitcell_faces_color_IPF.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_unitcell_faces_color_IPF.Location = New System.Drawing.Point(2, 22)
        Me.RB_unitcell_faces_color_IPF.Name = "RB_unitcell_faces_color_IPF"
        Me.RB_unitcell_faces_color_IPF.Size = New System.Drawing.Size(73, 19)
        Me.RB_unitcell_faces_color_IPF.TabIndex = 163
        Me.RB_unitcell_faces_color_IPF.Text = "IPF color"
        Me.RB_unitcell_faces_color_IPF.UseVisualStyleBackColor = True
        '
        'RB_unitcell_faces_color_phase
        '
        Me.RB_unitcell_faces_color_phase.AutoSize = True
        Me.RB_unitcell_faces_color_phase.Checked = True
        Me.RB_unitcell_faces_color_phase.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_unitcell_faces_color_phase.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_unitcell_faces_color_phase.Location = New System.Drawing.Point(2, 3)
        Me.RB_unitcell_faces_color_phase.Name = "RB_unitcell_faces_color_phase"
        Me.RB_unitcell_faces_color_phase.Size = New System.Drawing.Size(89, 19)
        Me.RB_unitcell_faces_color_phase.TabIndex = 162
        Me.RB_unitcell_faces_color_phase.TabStop = True
        Me.RB_unitcell_faces_color_phase.Text = "Phase Color"
        Me.RB_unitcell_faces_color_phase.UseVisualStyleBackColor = True
        '
        'btn_color_unitcell_faces
        '
        Me.btn_color_unitcell_faces.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_color_unitcell_faces.Location = New System.Drawing.Point(89, 40)
        Me.btn_color_unitcell_faces.Name = "btn_color_unitcell_faces"
        Me.btn_color_unitcell_faces.Size = New System.Drawing.Size(48, 20)
        Me.btn_color_unitcell_faces.TabIndex = 141
        Me.btn_color_unitcell_faces.UseVisualStyleBackColor = False
        '
        'Panel27
        '
        Me.Panel27.Controls.Add(Me.RB_unitcell_thick_custom)
        Me.Panel27.Controls.Add(Me.RB_unitcell_thick_defaut)
        Me.Panel27.Location = New System.Drawing.Point(60, 54)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(140, 29)
        Me.Panel27.TabIndex = 516
        '
        'RB_unitcell_thick_custom
        '
        Me.RB_unitcell_thick_custom.AutoSize = True
        Me.RB_unitcell_thick_custom.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_unitcell_thick_custom.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_unitcell_thick_custom.Location = New System.Drawing.Point(67, 5)
        Me.RB_unitcell_thick_custom.Name = "RB_unitcell_thick_custom"
        Me.RB_unitcell_thick_custom.Size = New System.Drawing.Size(70, 19)
        Me.RB_unitcell_thick_custom.TabIndex = 163
        Me.RB_unitcell_thick_custom.Text = "Custom:"
        Me.RB_unitcell_thick_custom.UseVisualStyleBackColor = True
        '
        'RB_unitcell_thick_defaut
        '
        Me.RB_unitcell_thick_defaut.AutoSize = True
        Me.RB_unitcell_thick_defaut.Checked = True
        Me.RB_unitcell_thick_defaut.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_unitcell_thick_defaut.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_unitcell_thick_defaut.Location = New System.Drawing.Point(2, 5)
        Me.RB_unitcell_thick_defaut.Name = "RB_unitcell_thick_defaut"
        Me.RB_unitcell_thick_defaut.Size = New System.Drawing.Size(65, 19)
        Me.RB_unitcell_thick_defaut.TabIndex = 162
        Me.RB_unitcell_thick_defaut.TabStop = True
        Me.RB_unitcell_thick_defaut.Text = "Default"
        Me.RB_unitcell_thick_defaut.UseVisualStyleBackColor = True
        '
        'Label154
        '
        Me.Label154.AutoSize = True
        Me.Label154.BackColor = System.Drawing.Color.Transparent
        Me.Label154.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label154.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label154.Location = New System.Drawing.Point(77, 88)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(103, 15)
        Me.Label154.TabIndex = 512
        Me.Label154.Text = "Transparency (%):"
        '
        'NUD_unitcell_tranparent
        '
        Me.NUD_unitcell_tranparent.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_unitcell_tranparent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_unitcell_tranparent.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_unitcell_tranparent.Location = New System.Drawing.Point(181, 85)
        Me.NUD_unitcell_tranparent.Name = "NUD_unitcell_tranparent"
        Me.NUD_unitcell_tranparent.Size = New System.Drawing.Size(51, 20)
        Me.NUD_unitcell_tranparent.TabIndex = 511
        Me.NUD_unitcell_tranparent.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_unitcell_tranparent.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Location = New System.Drawing.Point(0, 61)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(63, 15)
        Me.Label7.TabIndex = 505
        Me.Label7.Text = "Thickness:"
        '
        'NUD_unitcell_line_thickness
        '
        Me.NUD_unitcell_line_thickness.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_unitcell_line_thickness.Enabled = False
        Me.NUD_unitcell_line_thickness.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_unitcell_line_thickness.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_unitcell_line_thickness.Location = New System.Drawing.Point(201, 58)
        Me.NUD_unitcell_line_thickness.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_unitcell_line_thickness.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_unitcell_line_thickness.Name = "NUD_unitcell_line_thickness"
        Me.NUD_unitcell_line_thickness.Size = New System.Drawing.Size(48, 20)
        Me.NUD_unitcell_line_thickness.TabIndex = 504
        Me.NUD_unitcell_line_thickness.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_unitcell_line_thickness.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'btn_reset_selection_unitcell
        '
        Me.btn_reset_selection_unitcell.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_reset_selection_unitcell.FlatAppearance.BorderSize = 0
        Me.btn_reset_selection_unitcell.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_reset_selection_unitcell.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_reset_selection_unitcell.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_reset_selection_unitcell.Location = New System.Drawing.Point(9, 248)
        Me.btn_reset_selection_unitcell.Name = "btn_reset_selection_unitcell"
        Me.btn_reset_selection_unitcell.Size = New System.Drawing.Size(75, 48)
        Me.btn_reset_selection_unitcell.TabIndex = 503
        Me.btn_reset_selection_unitcell.Text = "Reset Selection"
        Me.btn_reset_selection_unitcell.UseVisualStyleBackColor = False
        '
        'CB_include_UnitCell_Selection_in_export_map
        '
        Me.CB_include_UnitCell_Selection_in_export_map.AutoSize = True
        Me.CB_include_UnitCell_Selection_in_export_map.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_include_UnitCell_Selection_in_export_map.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_include_UnitCell_Selection_in_export_map.Location = New System.Drawing.Point(10, 223)
        Me.CB_include_UnitCell_Selection_in_export_map.Name = "CB_include_UnitCell_Selection_in_export_map"
        Me.CB_include_UnitCell_Selection_in_export_map.Size = New System.Drawing.Size(236, 19)
        Me.CB_include_UnitCell_Selection_in_export_map.TabIndex = 146
        Me.CB_include_UnitCell_Selection_in_export_map.Text = "Include Cells Selection in Export Maps"
        Me.CB_include_UnitCell_Selection_in_export_map.UseVisualStyleBackColor = True
        '
        'CB_include_UnitCell_in_export_map
        '
        Me.CB_include_UnitCell_in_export_map.AutoSize = True
        Me.CB_include_UnitCell_in_export_map.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_include_UnitCell_in_export_map.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_include_UnitCell_in_export_map.Location = New System.Drawing.Point(8, 303)
        Me.CB_include_UnitCell_in_export_map.Name = "CB_include_UnitCell_in_export_map"
        Me.CB_include_UnitCell_in_export_map.Size = New System.Drawing.Size(245, 19)
        Me.CB_include_UnitCell_in_export_map.TabIndex = 145
        Me.CB_include_UnitCell_in_export_map.Text = "Include Cells in all grains in Export Maps"
        Me.CB_include_UnitCell_in_export_map.UseVisualStyleBackColor = True
        Me.CB_include_UnitCell_in_export_map.Visible = False
        '
        'Label246
        '
        Me.Label246.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label246.BackColor = System.Drawing.Color.Transparent
        Me.Label246.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label246.ForeColor = System.Drawing.Color.Honeydew
        Me.Label246.Location = New System.Drawing.Point(95, 248)
        Me.Label246.Name = "Label246"
        Me.Label246.Size = New System.Drawing.Size(151, 52)
        Me.Label246.TabIndex = 144
        Me.Label246.Text = "To draw the unit cell on a selected grain or pixel, right click on the map"
        '
        'Label249
        '
        Me.Label249.AutoSize = True
        Me.Label249.BackColor = System.Drawing.Color.Transparent
        Me.Label249.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label249.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label249.Location = New System.Drawing.Point(157, 34)
        Me.Label249.Name = "Label249"
        Me.Label249.Size = New System.Drawing.Size(39, 15)
        Me.Label249.TabIndex = 143
        Me.Label249.Text = "Color:"
        '
        'lbl_EBSD_unitcell
        '
        Me.lbl_EBSD_unitcell.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lbl_EBSD_unitcell.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_EBSD_unitcell.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_EBSD_unitcell.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_EBSD_unitcell.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_EBSD_unitcell.Location = New System.Drawing.Point(0, 0)
        Me.lbl_EBSD_unitcell.Name = "lbl_EBSD_unitcell"
        Me.lbl_EBSD_unitcell.Size = New System.Drawing.Size(279, 19)
        Me.lbl_EBSD_unitcell.TabIndex = 42
        Me.lbl_EBSD_unitcell.Text = "Unit Cell Projection"
        '
        'btn_color_unitcell
        '
        Me.btn_color_unitcell.BackColor = System.Drawing.Color.GhostWhite
        Me.btn_color_unitcell.Location = New System.Drawing.Point(201, 31)
        Me.btn_color_unitcell.Name = "btn_color_unitcell"
        Me.btn_color_unitcell.Size = New System.Drawing.Size(48, 20)
        Me.btn_color_unitcell.TabIndex = 141
        Me.btn_color_unitcell.UseVisualStyleBackColor = False
        '
        'Label248
        '
        Me.Label248.AutoSize = True
        Me.Label248.BackColor = System.Drawing.Color.Transparent
        Me.Label248.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label248.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label248.Location = New System.Drawing.Point(8, 33)
        Me.Label248.Name = "Label248"
        Me.Label248.Size = New System.Drawing.Size(69, 15)
        Me.Label248.TabIndex = 129
        Me.Label248.Text = "Size factor:"
        '
        'NUD_size_unit_cell
        '
        Me.NUD_size_unit_cell.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_size_unit_cell.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_size_unit_cell.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_size_unit_cell.Location = New System.Drawing.Point(81, 32)
        Me.NUD_size_unit_cell.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_size_unit_cell.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_size_unit_cell.Name = "NUD_size_unit_cell"
        Me.NUD_size_unit_cell.Size = New System.Drawing.Size(60, 20)
        Me.NUD_size_unit_cell.TabIndex = 128
        Me.NUD_size_unit_cell.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_size_unit_cell.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Panel_EBSD_trace
        '
        Me.Panel_EBSD_trace.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_EBSD_trace.Controls.Add(Me.lbl_phasename_trace)
        Me.Panel_EBSD_trace.Controls.Add(Me.Panel15)
        Me.Panel_EBSD_trace.Controls.Add(Me.CB_traces_all_phases)
        Me.Panel_EBSD_trace.Controls.Add(Me.NUD_traces_phases)
        Me.Panel_EBSD_trace.Controls.Add(Me.lbl_traces_phases)
        Me.Panel_EBSD_trace.Controls.Add(Me.Label149)
        Me.Panel_EBSD_trace.Controls.Add(Me.Label72)
        Me.Panel_EBSD_trace.Controls.Add(Me.NUD_traces_transparent)
        Me.Panel_EBSD_trace.Controls.Add(Me.NUD_traces_thickness)
        Me.Panel_EBSD_trace.Controls.Add(Me.CB_Traces_Text)
        Me.Panel_EBSD_trace.Controls.Add(Me.btn_reset_selection_traces)
        Me.Panel_EBSD_trace.Controls.Add(Me.CB_include_traces_Selection_in_export_map)
        Me.Panel_EBSD_trace.Controls.Add(Me.CB_include_traces_in_export_map)
        Me.Panel_EBSD_trace.Controls.Add(Me.Label58)
        Me.Panel_EBSD_trace.Controls.Add(Me.btn_all_traces_in_grains)
        Me.Panel_EBSD_trace.Controls.Add(Me.Label283)
        Me.Panel_EBSD_trace.Controls.Add(Me.Label282)
        Me.Panel_EBSD_trace.Controls.Add(Me.btn_trace_text_color)
        Me.Panel_EBSD_trace.Controls.Add(Me.btn_trace_color)
        Me.Panel_EBSD_trace.Controls.Add(Me.Label388)
        Me.Panel_EBSD_trace.Controls.Add(Me.btn_write_out_trace_plane)
        Me.Panel_EBSD_trace.Controls.Add(Me.Panel_custom_trace)
        Me.Panel_EBSD_trace.Controls.Add(Me.CB_FullFam)
        Me.Panel_EBSD_trace.Controls.Add(Me.cb_trace_custom_phase)
        Me.Panel_EBSD_trace.Controls.Add(Me.CB_ShowTrace)
        Me.Panel_EBSD_trace.Controls.Add(Me.lbl_EBSD_trace)
        Me.Panel_EBSD_trace.Controls.Add(Me.Label91)
        Me.Panel_EBSD_trace.Controls.Add(Me.NUD_Tr_k)
        Me.Panel_EBSD_trace.Controls.Add(Me.NUD_Tr_size)
        Me.Panel_EBSD_trace.Controls.Add(Me.NUD_Tr_h)
        Me.Panel_EBSD_trace.Controls.Add(Me.Label92)
        Me.Panel_EBSD_trace.Controls.Add(Me.NUD_Tr_l)
        Me.Panel_EBSD_trace.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_EBSD_trace.Location = New System.Drawing.Point(3, 314)
        Me.Panel_EBSD_trace.Name = "Panel_EBSD_trace"
        Me.Panel_EBSD_trace.Size = New System.Drawing.Size(279, 406)
        Me.Panel_EBSD_trace.TabIndex = 380
        '
        'lbl_phasename_trace
        '
        Me.lbl_phasename_trace.AutoSize = True
        Me.lbl_phasename_trace.BackColor = System.Drawing.Color.Transparent
        Me.lbl_phasename_trace.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_phasename_trace.ForeColor = System.Drawing.Color.OrangeRed
        Me.lbl_phasename_trace.Location = New System.Drawing.Point(170, 272)
        Me.lbl_phasename_trace.Name = "lbl_phasename_trace"
        Me.lbl_phasename_trace.Size = New System.Drawing.Size(82, 15)
        Me.lbl_phasename_trace.TabIndex = 516
        Me.lbl_phasename_trace.Text = "Phase Name 1"
        Me.lbl_phasename_trace.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel15
        '
        Me.Panel15.Controls.Add(Me.RB_traces_thick_custom)
        Me.Panel15.Controls.Add(Me.RB_traces_thick_defaut)
        Me.Panel15.Location = New System.Drawing.Point(77, 127)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(144, 29)
        Me.Panel15.TabIndex = 515
        '
        'RB_traces_thick_custom
        '
        Me.RB_traces_thick_custom.AutoSize = True
        Me.RB_traces_thick_custom.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_traces_thick_custom.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_traces_thick_custom.Location = New System.Drawing.Point(74, 5)
        Me.RB_traces_thick_custom.Name = "RB_traces_thick_custom"
        Me.RB_traces_thick_custom.Size = New System.Drawing.Size(70, 19)
        Me.RB_traces_thick_custom.TabIndex = 163
        Me.RB_traces_thick_custom.Text = "Custom:"
        Me.RB_traces_thick_custom.UseVisualStyleBackColor = True
        '
        'RB_traces_thick_defaut
        '
        Me.RB_traces_thick_defaut.AutoSize = True
        Me.RB_traces_thick_defaut.Checked = True
        Me.RB_traces_thick_defaut.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_traces_thick_defaut.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_traces_thick_defaut.Location = New System.Drawing.Point(2, 5)
        Me.RB_traces_thick_defaut.Name = "RB_traces_thick_defaut"
        Me.RB_traces_thick_defaut.Size = New System.Drawing.Size(65, 19)
        Me.RB_traces_thick_defaut.TabIndex = 162
        Me.RB_traces_thick_defaut.TabStop = True
        Me.RB_traces_thick_defaut.Text = "Default"
        Me.RB_traces_thick_defaut.UseVisualStyleBackColor = True
        '
        'CB_traces_all_phases
        '
        Me.CB_traces_all_phases.AutoSize = True
        Me.CB_traces_all_phases.BackColor = System.Drawing.Color.Transparent
        Me.CB_traces_all_phases.Checked = True
        Me.CB_traces_all_phases.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_traces_all_phases.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_traces_all_phases.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_traces_all_phases.Location = New System.Drawing.Point(10, 271)
        Me.CB_traces_all_phases.Name = "CB_traces_all_phases"
        Me.CB_traces_all_phases.Size = New System.Drawing.Size(80, 19)
        Me.CB_traces_all_phases.TabIndex = 513
        Me.CB_traces_all_phases.Text = "All Phases"
        Me.CB_traces_all_phases.UseVisualStyleBackColor = False
        '
        'NUD_traces_phases
        '
        Me.NUD_traces_phases.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_traces_phases.Enabled = False
    End Sub

End Class
