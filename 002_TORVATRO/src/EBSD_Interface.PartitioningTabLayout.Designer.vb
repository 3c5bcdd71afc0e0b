Partial Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l’aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l’aide de l’éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart19()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EBSD_Interface))
        Me.Partitioning.Controls.Add(Me.FlowLayoutPanel8)
        Me.Partitioning.Location = New System.Drawing.Point(4, 22)
        Me.Partitioning.Margin = New System.Windows.Forms.Padding(0)
        Me.Partitioning.Name = "Partitioning"
        Me.Partitioning.Size = New System.Drawing.Size(304, 866)
        Me.Partitioning.TabIndex = 20
        Me.Partitioning.Text = "Partitioning"
        '
        'FlowLayoutPanel8
        '
        Me.FlowLayoutPanel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.FlowLayoutPanel8.Controls.Add(Me.Panel_EBSD_parti_byrange)
        Me.FlowLayoutPanel8.Controls.Add(Me.Panel_EBSD_parti_trim)
        Me.FlowLayoutPanel8.Controls.Add(Me.Panel_EBSD_parti_adding)
        Me.FlowLayoutPanel8.Controls.Add(Me.Panel_EBSD_parti_removing)
        Me.FlowLayoutPanel8.Controls.Add(Me.Panel_EBSD_parti_binning)
        Me.FlowLayoutPanel8.Controls.Add(Me.CB_partionning_stat)
        Me.FlowLayoutPanel8.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel8.Name = "FlowLayoutPanel8"
        Me.FlowLayoutPanel8.Size = New System.Drawing.Size(285, 863)
        Me.FlowLayoutPanel8.TabIndex = 417
        '
        'Panel_EBSD_parti_byrange
        '
        Me.Panel_EBSD_parti_byrange.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_EBSD_parti_byrange.Controls.Add(Me.CB_complementary_subset)
        Me.Panel_EBSD_parti_byrange.Controls.Add(Me.Label199)
        Me.Panel_EBSD_parti_byrange.Controls.Add(Me.btn_refresh_list)
        Me.Panel_EBSD_parti_byrange.Controls.Add(Me.CB_parti_NOT_1)
        Me.Panel_EBSD_parti_byrange.Controls.Add(Me.Panel_parti_andor_2)
        Me.Panel_EBSD_parti_byrange.Controls.Add(Me.Panel_parti_andor_1)
        Me.Panel_EBSD_parti_byrange.Controls.Add(Me.Panel_partition_3)
        Me.Panel_EBSD_parti_byrange.Controls.Add(Me.Panel_partition_2)
        Me.Panel_EBSD_parti_byrange.Controls.Add(Me.Label226)
        Me.Panel_EBSD_parti_byrange.Controls.Add(Me.NUD_Parti_Quantities)
        Me.Panel_EBSD_parti_byrange.Controls.Add(Me.btn_Parti_range)
        Me.Panel_EBSD_parti_byrange.Controls.Add(Me.Panel_partition_1)
        Me.Panel_EBSD_parti_byrange.Controls.Add(Me.Label_EBSD_parti_byrange)
        Me.Panel_EBSD_parti_byrange.Location = New System.Drawing.Point(3, 3)
        Me.Panel_EBSD_parti_byrange.Name = "Panel_EBSD_parti_byrange"
        Me.Panel_EBSD_parti_byrange.Size = New System.Drawing.Size(279, 454)
        Me.Panel_EBSD_parti_byrange.TabIndex = 415
        '
        'CB_complementary_subset
        '
        Me.CB_complementary_subset.AutoSize = True
        Me.CB_complementary_subset.BackColor = System.Drawing.Color.Transparent
        Me.CB_complementary_subset.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_complementary_subset.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_complementary_subset.Location = New System.Drawing.Point(8, 90)
        Me.CB_complementary_subset.Name = "CB_complementary_subset"
        Me.CB_complementary_subset.Size = New System.Drawing.Size(228, 19)
        Me.CB_complementary_subset.TabIndex = 421
        Me.CB_complementary_subset.Text = "Export also the complementary map"
        Me.CB_complementary_subset.UseVisualStyleBackColor = False
        '
        'Label199
        '
        Me.Label199.BackColor = System.Drawing.Color.Transparent
        Me.Label199.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label199.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label199.Location = New System.Drawing.Point(6, 22)
        Me.Label199.Name = "Label199"
        Me.Label199.Size = New System.Drawing.Size(237, 34)
        Me.Label199.TabIndex = 420
        Me.Label199.Text = "The different ""quantities"" correspond to the current plotted maps"
        Me.Label199.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_refresh_list
        '
        Me.btn_refresh_list.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_refresh_list.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_refresh_list.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_refresh_list.FlatAppearance.BorderSize = 0
        Me.btn_refresh_list.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_refresh_list.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_refresh_list.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_refresh_list.Location = New System.Drawing.Point(5, 60)
        Me.btn_refresh_list.Name = "btn_refresh_list"
        Me.btn_refresh_list.Size = New System.Drawing.Size(244, 24)
        Me.btn_refresh_list.TabIndex = 419
        Me.btn_refresh_list.Text = "Refresh Quantity List"
        Me.btn_refresh_list.UseVisualStyleBackColor = False
        '
        'CB_parti_NOT_1
        '
        Me.CB_parti_NOT_1.AutoSize = True
        Me.CB_parti_NOT_1.BackColor = System.Drawing.Color.Transparent
        Me.CB_parti_NOT_1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_parti_NOT_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_parti_NOT_1.Location = New System.Drawing.Point(8, 123)
        Me.CB_parti_NOT_1.Name = "CB_parti_NOT_1"
        Me.CB_parti_NOT_1.Size = New System.Drawing.Size(54, 19)
        Me.CB_parti_NOT_1.TabIndex = 417
        Me.CB_parti_NOT_1.Text = "NOT "
        Me.CB_parti_NOT_1.UseVisualStyleBackColor = False
        '
        'Panel_parti_andor_2
        '
        Me.Panel_parti_andor_2.Controls.Add(Me.CB_parti_NOT_3)
        Me.Panel_parti_andor_2.Controls.Add(Me.RB_parti_OR_23)
        Me.Panel_parti_andor_2.Controls.Add(Me.RB_parti_AND_23)
        Me.Panel_parti_andor_2.Enabled = False
        Me.Panel_parti_andor_2.Location = New System.Drawing.Point(5, 461)
        Me.Panel_parti_andor_2.Name = "Panel_parti_andor_2"
        Me.Panel_parti_andor_2.Size = New System.Drawing.Size(236, 28)
        Me.Panel_parti_andor_2.TabIndex = 418
        '
        'CB_parti_NOT_3
        '
        Me.CB_parti_NOT_3.AutoSize = True
        Me.CB_parti_NOT_3.BackColor = System.Drawing.Color.Transparent
        Me.CB_parti_NOT_3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_parti_NOT_3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_parti_NOT_3.Location = New System.Drawing.Point(7, 5)
        Me.CB_parti_NOT_3.Name = "CB_parti_NOT_3"
        Me.CB_parti_NOT_3.Size = New System.Drawing.Size(54, 19)
        Me.CB_parti_NOT_3.TabIndex = 419
        Me.CB_parti_NOT_3.Text = "NOT "
        Me.CB_parti_NOT_3.UseVisualStyleBackColor = False
        '
        'RB_parti_OR_23
        '
        Me.RB_parti_OR_23.AutoSize = True
        Me.RB_parti_OR_23.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_parti_OR_23.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_parti_OR_23.Location = New System.Drawing.Point(188, 2)
        Me.RB_parti_OR_23.Name = "RB_parti_OR_23"
        Me.RB_parti_OR_23.Size = New System.Drawing.Size(42, 19)
        Me.RB_parti_OR_23.TabIndex = 416
        Me.RB_parti_OR_23.Text = "OR"
        Me.RB_parti_OR_23.UseVisualStyleBackColor = True
        '
        'RB_parti_AND_23
        '
        Me.RB_parti_AND_23.AutoSize = True
        Me.RB_parti_AND_23.Checked = True
        Me.RB_parti_AND_23.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_parti_AND_23.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_parti_AND_23.Location = New System.Drawing.Point(132, 2)
        Me.RB_parti_AND_23.Name = "RB_parti_AND_23"
        Me.RB_parti_AND_23.Size = New System.Drawing.Size(50, 19)
        Me.RB_parti_AND_23.TabIndex = 416
        Me.RB_parti_AND_23.TabStop = True
        Me.RB_parti_AND_23.Text = "AND"
        Me.RB_parti_AND_23.UseVisualStyleBackColor = True
        '
        'Panel_parti_andor_1
        '
        Me.Panel_parti_andor_1.Controls.Add(Me.CB_parti_NOT_2)
        Me.Panel_parti_andor_1.Controls.Add(Me.RB_parti_OR_12)
        Me.Panel_parti_andor_1.Controls.Add(Me.RB_parti_AND_12)
        Me.Panel_parti_andor_1.Enabled = False
        Me.Panel_parti_andor_1.Location = New System.Drawing.Point(5, 286)
        Me.Panel_parti_andor_1.Name = "Panel_parti_andor_1"
        Me.Panel_parti_andor_1.Size = New System.Drawing.Size(236, 28)
        Me.Panel_parti_andor_1.TabIndex = 417
        '
        'CB_parti_NOT_2
        '
        Me.CB_parti_NOT_2.AutoSize = True
        Me.CB_parti_NOT_2.BackColor = System.Drawing.Color.Transparent
        Me.CB_parti_NOT_2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_parti_NOT_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_parti_NOT_2.Location = New System.Drawing.Point(7, 5)
        Me.CB_parti_NOT_2.Name = "CB_parti_NOT_2"
        Me.CB_parti_NOT_2.Size = New System.Drawing.Size(54, 19)
        Me.CB_parti_NOT_2.TabIndex = 417
        Me.CB_parti_NOT_2.Text = "NOT "
        Me.CB_parti_NOT_2.UseVisualStyleBackColor = False
        '
        'RB_parti_OR_12
        '
        Me.RB_parti_OR_12.AutoSize = True
        Me.RB_parti_OR_12.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_parti_OR_12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_parti_OR_12.Location = New System.Drawing.Point(188, 4)
        Me.RB_parti_OR_12.Name = "RB_parti_OR_12"
        Me.RB_parti_OR_12.Size = New System.Drawing.Size(42, 19)
        Me.RB_parti_OR_12.TabIndex = 416
        Me.RB_parti_OR_12.Text = "OR"
        Me.RB_parti_OR_12.UseVisualStyleBackColor = True
        '
        'RB_parti_AND_12
        '
        Me.RB_parti_AND_12.AutoSize = True
        Me.RB_parti_AND_12.Checked = True
        Me.RB_parti_AND_12.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_parti_AND_12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_parti_AND_12.Location = New System.Drawing.Point(132, 4)
        Me.RB_parti_AND_12.Name = "RB_parti_AND_12"
        Me.RB_parti_AND_12.Size = New System.Drawing.Size(50, 19)
        Me.RB_parti_AND_12.TabIndex = 416
        Me.RB_parti_AND_12.TabStop = True
        Me.RB_parti_AND_12.Text = "AND"
        Me.RB_parti_AND_12.UseVisualStyleBackColor = True
        '
        'Panel_partition_3
        '
        Me.Panel_partition_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_partition_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_partition_3.Controls.Add(Me.btn_parti_see_3)
        Me.Panel_partition_3.Controls.Add(Me.lbl_Parti_rangmax_3)
        Me.Panel_partition_3.Controls.Add(Me.lbl_Parti_rangmin_3)
        Me.Panel_partition_3.Controls.Add(Me.Panel_parti_3)
        Me.Panel_partition_3.Controls.Add(Me.Label237)
        Me.Panel_partition_3.Controls.Add(Me.CB_Parti_3)
        Me.Panel_partition_3.Controls.Add(Me.Label239)
        Me.Panel_partition_3.Controls.Add(Me.Label240)
        Me.Panel_partition_3.Controls.Add(Me.Label243)
        Me.Panel_partition_3.Controls.Add(Me.lbl_Parti_minmax_3)
        Me.Panel_partition_3.Controls.Add(Me.NUD_Parti_min_3)
        Me.Panel_partition_3.Controls.Add(Me.NUD_Parti_max_3)
        Me.Panel_partition_3.Location = New System.Drawing.Point(5, 492)
        Me.Panel_partition_3.Name = "Panel_partition_3"
        Me.Panel_partition_3.Size = New System.Drawing.Size(244, 139)
        Me.Panel_partition_3.TabIndex = 415
        '
        'btn_parti_see_3
        '
        Me.btn_parti_see_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_parti_see_3.BackgroundImage = CType(resources.GetObject("btn_parti_see_3.BackgroundImage"), System.Drawing.Image)
        Me.btn_parti_see_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_parti_see_3.FlatAppearance.BorderSize = 0
        Me.btn_parti_see_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_parti_see_3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_parti_see_3.Location = New System.Drawing.Point(198, 36)
        Me.btn_parti_see_3.Name = "btn_parti_see_3"
        Me.btn_parti_see_3.Size = New System.Drawing.Size(27, 27)
        Me.btn_parti_see_3.TabIndex = 417
        Me.btn_parti_see_3.UseVisualStyleBackColor = False
        '
        'lbl_Parti_rangmax_3
        '
        Me.lbl_Parti_rangmax_3.AutoSize = True
        Me.lbl_Parti_rangmax_3.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Parti_rangmax_3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Parti_rangmax_3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_Parti_rangmax_3.Location = New System.Drawing.Point(197, 70)
        Me.lbl_Parti_rangmax_3.Name = "lbl_Parti_rangmax_3"
        Me.lbl_Parti_rangmax_3.Size = New System.Drawing.Size(31, 15)
        Me.lbl_Parti_rangmax_3.TabIndex = 414
        Me.lbl_Parti_rangmax_3.Text = "Max"
        Me.lbl_Parti_rangmax_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Parti_rangmin_3
        '
        Me.lbl_Parti_rangmin_3.AutoSize = True
        Me.lbl_Parti_rangmin_3.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Parti_rangmin_3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Parti_rangmin_3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_Parti_rangmin_3.Location = New System.Drawing.Point(7, 70)
        Me.lbl_Parti_rangmin_3.Name = "lbl_Parti_rangmin_3"
        Me.lbl_Parti_rangmin_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Parti_rangmin_3.Size = New System.Drawing.Size(28, 15)
        Me.lbl_Parti_rangmin_3.TabIndex = 415
        Me.lbl_Parti_rangmin_3.Text = "Min"
        Me.lbl_Parti_rangmin_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel_parti_3
        '
        Me.Panel_parti_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Panel_parti_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_parti_3.Controls.Add(Me.Panel_Parti_range_3)
        Me.Panel_parti_3.Location = New System.Drawing.Point(31, 88)
        Me.Panel_parti_3.Name = "Panel_parti_3"
        Me.Panel_parti_3.Size = New System.Drawing.Size(171, 10)
        Me.Panel_parti_3.TabIndex = 413
        '
        'Panel_Parti_range_3
        '
        Me.Panel_Parti_range_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.Panel_Parti_range_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Parti_range_3.Location = New System.Drawing.Point(28, -1)
        Me.Panel_Parti_range_3.Name = "Panel_Parti_range_3"
        Me.Panel_Parti_range_3.Size = New System.Drawing.Size(129, 10)
        Me.Panel_Parti_range_3.TabIndex = 401
        '
        'Label237
        '
        Me.Label237.AutoSize = True
        Me.Label237.BackColor = System.Drawing.Color.Transparent
        Me.Label237.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label237.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label237.Location = New System.Drawing.Point(7, 15)
        Me.Label237.Name = "Label237"
        Me.Label237.Size = New System.Drawing.Size(58, 15)
        Me.Label237.TabIndex = 411
        Me.Label237.Text = "Quantity:"
        '
        'CB_Parti_3
        '
        Me.CB_Parti_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_Parti_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_Parti_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Parti_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_Parti_3.FormattingEnabled = True
        Me.CB_Parti_3.Items.AddRange(New Object() {"Rainbow", "Gray Scale", "Custom Color..."})
        Me.CB_Parti_3.Location = New System.Drawing.Point(72, 13)
        Me.CB_Parti_3.Name = "CB_Parti_3"
        Me.CB_Parti_3.Size = New System.Drawing.Size(153, 21)
        Me.CB_Parti_3.TabIndex = 412
        '
        'Label239
        '
        Me.Label239.AutoSize = True
        Me.Label239.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label239.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label239.Location = New System.Drawing.Point(217, 111)
        Me.Label239.Name = "Label239"
        Me.Label239.Size = New System.Drawing.Size(14, 15)
        Me.Label239.TabIndex = 409
        Me.Label239.Text = "%"
        '
        'Label240
        '
        Me.Label240.AutoSize = True
        Me.Label240.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label240.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label240.Location = New System.Drawing.Point(129, 111)
        Me.Label240.Name = "Label240"
        Me.Label240.Size = New System.Drawing.Size(27, 15)
        Me.Label240.TabIndex = 408
        Me.Label240.Text = "and"
        '
        'Label243
        '
        Me.Label243.BackColor = System.Drawing.Color.Transparent
        Me.Label243.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label243.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label243.Location = New System.Drawing.Point(6, 109)
        Me.Label243.Name = "Label243"
        Me.Label243.Size = New System.Drawing.Size(58, 18)
        Me.Label243.TabIndex = 403
        Me.Label243.Text = "between"
        Me.Label243.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Parti_minmax_3
        '
        Me.lbl_Parti_minmax_3.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Parti_minmax_3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Parti_minmax_3.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_Parti_minmax_3.Location = New System.Drawing.Point(2, 44)
        Me.lbl_Parti_minmax_3.Name = "lbl_Parti_minmax_3"
        Me.lbl_Parti_minmax_3.Size = New System.Drawing.Size(215, 15)
        Me.lbl_Parti_minmax_3.TabIndex = 403
        Me.lbl_Parti_minmax_3.Text = "Value min/max:"
        Me.lbl_Parti_minmax_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUD_Parti_min_3
        '
        Me.NUD_Parti_min_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Parti_min_3.DecimalPlaces = 1
        Me.NUD_Parti_min_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Parti_min_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Parti_min_3.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Parti_min_3.Location = New System.Drawing.Point(69, 109)
        Me.NUD_Parti_min_3.Name = "NUD_Parti_min_3"
        Me.NUD_Parti_min_3.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Parti_min_3.TabIndex = 401
        Me.NUD_Parti_min_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_Parti_max_3
        '
        Me.NUD_Parti_max_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Parti_max_3.DecimalPlaces = 1
        Me.NUD_Parti_max_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Parti_max_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Parti_max_3.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Parti_max_3.Location = New System.Drawing.Point(160, 109)
        Me.NUD_Parti_max_3.Name = "NUD_Parti_max_3"
        Me.NUD_Parti_max_3.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Parti_max_3.TabIndex = 402
        Me.NUD_Parti_max_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Parti_max_3.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Panel_partition_2
        '
        Me.Panel_partition_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_partition_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_partition_2.Controls.Add(Me.btn_parti_see_2)
        Me.Panel_partition_2.Controls.Add(Me.lbl_Parti_rangmax_2)
        Me.Panel_partition_2.Controls.Add(Me.lbl_Parti_rangmin_2)
        Me.Panel_partition_2.Controls.Add(Me.Panel_parti_2)
        Me.Panel_partition_2.Controls.Add(Me.Label116)
        Me.Panel_partition_2.Controls.Add(Me.CB_Parti_2)
        Me.Panel_partition_2.Controls.Add(Me.Label225)
        Me.Panel_partition_2.Controls.Add(Me.Label232)
        Me.Panel_partition_2.Controls.Add(Me.Label235)
        Me.Panel_partition_2.Controls.Add(Me.lbl_Parti_minmax_2)
        Me.Panel_partition_2.Controls.Add(Me.NUD_Parti_min_2)
        Me.Panel_partition_2.Controls.Add(Me.NUD_Parti_max_2)
        Me.Panel_partition_2.Location = New System.Drawing.Point(5, 317)
        Me.Panel_partition_2.Name = "Panel_partition_2"
        Me.Panel_partition_2.Size = New System.Drawing.Size(244, 139)
        Me.Panel_partition_2.TabIndex = 414
        '
        'btn_parti_see_2
        '
        Me.btn_parti_see_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_parti_see_2.BackgroundImage = CType(resources.GetObject("btn_parti_see_2.BackgroundImage"), System.Drawing.Image)
        Me.btn_parti_see_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_parti_see_2.FlatAppearance.BorderSize = 0
        Me.btn_parti_see_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_parti_see_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_parti_see_2.Location = New System.Drawing.Point(198, 36)
        Me.btn_parti_see_2.Name = "btn_parti_see_2"
        Me.btn_parti_see_2.Size = New System.Drawing.Size(28, 27)
        Me.btn_parti_see_2.TabIndex = 416
        Me.btn_parti_see_2.UseVisualStyleBackColor = False
        '
        'lbl_Parti_rangmax_2
        '
        Me.lbl_Parti_rangmax_2.AutoSize = True
        Me.lbl_Parti_rangmax_2.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Parti_rangmax_2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Parti_rangmax_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_Parti_rangmax_2.Location = New System.Drawing.Point(197, 70)
        Me.lbl_Parti_rangmax_2.Name = "lbl_Parti_rangmax_2"
        Me.lbl_Parti_rangmax_2.Size = New System.Drawing.Size(31, 15)
        Me.lbl_Parti_rangmax_2.TabIndex = 414
        Me.lbl_Parti_rangmax_2.Text = "Max"
        Me.lbl_Parti_rangmax_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Parti_rangmin_2
        '
        Me.lbl_Parti_rangmin_2.AutoSize = True
        Me.lbl_Parti_rangmin_2.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Parti_rangmin_2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Parti_rangmin_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_Parti_rangmin_2.Location = New System.Drawing.Point(7, 70)
        Me.lbl_Parti_rangmin_2.Name = "lbl_Parti_rangmin_2"
        Me.lbl_Parti_rangmin_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Parti_rangmin_2.Size = New System.Drawing.Size(28, 15)
        Me.lbl_Parti_rangmin_2.TabIndex = 415
        Me.lbl_Parti_rangmin_2.Text = "Min"
        Me.lbl_Parti_rangmin_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel_parti_2
        '
        Me.Panel_parti_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Panel_parti_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_parti_2.Controls.Add(Me.Panel_Parti_range_2)
        Me.Panel_parti_2.Location = New System.Drawing.Point(31, 88)
        Me.Panel_parti_2.Name = "Panel_parti_2"
        Me.Panel_parti_2.Size = New System.Drawing.Size(171, 10)
        Me.Panel_parti_2.TabIndex = 413
        '
        'Panel_Parti_range_2
        '
        Me.Panel_Parti_range_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.Panel_Parti_range_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Parti_range_2.Location = New System.Drawing.Point(28, -1)
        Me.Panel_Parti_range_2.Name = "Panel_Parti_range_2"
        Me.Panel_Parti_range_2.Size = New System.Drawing.Size(129, 10)
        Me.Panel_Parti_range_2.TabIndex = 401
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.BackColor = System.Drawing.Color.Transparent
        Me.Label116.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label116.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label116.Location = New System.Drawing.Point(7, 15)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(58, 15)
        Me.Label116.TabIndex = 411
        Me.Label116.Text = "Quantity:"
        '
        'CB_Parti_2
        '
        Me.CB_Parti_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_Parti_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_Parti_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Parti_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_Parti_2.FormattingEnabled = True
        Me.CB_Parti_2.Items.AddRange(New Object() {"Rainbow", "Gray Scale", "Custom Color..."})
        Me.CB_Parti_2.Location = New System.Drawing.Point(72, 13)
        Me.CB_Parti_2.Name = "CB_Parti_2"
        Me.CB_Parti_2.Size = New System.Drawing.Size(153, 21)
        Me.CB_Parti_2.TabIndex = 412
        '
        'Label225
        '
        Me.Label225.AutoSize = True
        Me.Label225.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label225.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label225.Location = New System.Drawing.Point(217, 111)
        Me.Label225.Name = "Label225"
        Me.Label225.Size = New System.Drawing.Size(14, 15)
        Me.Label225.TabIndex = 409
        Me.Label225.Text = "%"
        '
        'Label232
        '
        Me.Label232.AutoSize = True
        Me.Label232.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label232.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label232.Location = New System.Drawing.Point(129, 111)
        Me.Label232.Name = "Label232"
        Me.Label232.Size = New System.Drawing.Size(27, 15)
        Me.Label232.TabIndex = 408
        Me.Label232.Text = "and"
        '
        'Label235
        '
        Me.Label235.BackColor = System.Drawing.Color.Transparent
        Me.Label235.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label235.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label235.Location = New System.Drawing.Point(6, 109)
        Me.Label235.Name = "Label235"
        Me.Label235.Size = New System.Drawing.Size(58, 18)
        Me.Label235.TabIndex = 403
        Me.Label235.Text = "between"
        Me.Label235.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Parti_minmax_2
        '
        Me.lbl_Parti_minmax_2.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Parti_minmax_2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Parti_minmax_2.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_Parti_minmax_2.Location = New System.Drawing.Point(2, 44)
        Me.lbl_Parti_minmax_2.Name = "lbl_Parti_minmax_2"
        Me.lbl_Parti_minmax_2.Size = New System.Drawing.Size(215, 15)
        Me.lbl_Parti_minmax_2.TabIndex = 403
        Me.lbl_Parti_minmax_2.Text = "Value min/max:"
        Me.lbl_Parti_minmax_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUD_Parti_min_2
        '
        Me.NUD_Parti_min_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Parti_min_2.DecimalPlaces = 1
        Me.NUD_Parti_min_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Parti_min_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Parti_min_2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Parti_min_2.Location = New System.Drawing.Point(69, 109)
        Me.NUD_Parti_min_2.Name = "NUD_Parti_min_2"
        Me.NUD_Parti_min_2.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Parti_min_2.TabIndex = 401
        Me.NUD_Parti_min_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_Parti_max_2
        '
        Me.NUD_Parti_max_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Parti_max_2.DecimalPlaces = 1
        Me.NUD_Parti_max_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Parti_max_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Parti_max_2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Parti_max_2.Location = New System.Drawing.Point(160, 109)
        Me.NUD_Parti_max_2.Name = "NUD_Parti_max_2"
        Me.NUD_Parti_max_2.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Parti_max_2.TabIndex = 402
        Me.NUD_Parti_max_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Parti_max_2.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label226
        '
        Me.Label226.AutoSize = True
        Me.Label226.BackColor = System.Drawing.Color.Transparent
        Me.Label226.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label226.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label226.Location = New System.Drawing.Point(96, 117)
        Me.Label226.Name = "Label226"
        Me.Label226.Size = New System.Drawing.Size(89, 15)
        Me.Label226.TabIndex = 413
        Me.Label226.Text = "Nb. Quantities:"
        '
        'NUD_Parti_Quantities
        '
        Me.NUD_Parti_Quantities.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Parti_Quantities.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Parti_Quantities.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Parti_Quantities.Location = New System.Drawing.Point(190, 115)
        Me.NUD_Parti_Quantities.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_Parti_Quantities.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Parti_Quantities.Name = "NUD_Parti_Quantities"
        Me.NUD_Parti_Quantities.Size = New System.Drawing.Size(50, 20)
        Me.NUD_Parti_Quantities.TabIndex = 412
        Me.NUD_Parti_Quantities.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Parti_Quantities.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btn_Parti_range
        '
        Me.btn_Parti_range.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Parti_range.BackgroundImage = CType(resources.GetObject("btn_Parti_range.BackgroundImage"), System.Drawing.Image)
        Me.btn_Parti_range.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_Parti_range.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_Parti_range.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_Parti_range.FlatAppearance.BorderSize = 0
        Me.btn_Parti_range.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Parti_range.Location = New System.Drawing.Point(255, 19)
        Me.btn_Parti_range.Name = "btn_Parti_range"
        Me.btn_Parti_range.Size = New System.Drawing.Size(24, 435)
        Me.btn_Parti_range.TabIndex = 122
        Me.btn_Parti_range.UseVisualStyleBackColor = False
        '
        'Panel_partition_1
        '
        Me.Panel_partition_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_partition_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_partition_1.Controls.Add(Me.btn_parti_see_1)
        Me.Panel_partition_1.Controls.Add(Me.Label19)
        Me.Panel_partition_1.Controls.Add(Me.CB_Parti_1)
        Me.Panel_partition_1.Controls.Add(Me.Label227)
        Me.Panel_partition_1.Controls.Add(Me.Label228)
        Me.Panel_partition_1.Controls.Add(Me.lbl_Parti_rangmax_1)
        Me.Panel_partition_1.Controls.Add(Me.lbl_Parti_rangmin_1)
        Me.Panel_partition_1.Controls.Add(Me.Label20)
        Me.Panel_partition_1.Controls.Add(Me.lbl_Parti_minmax_1)
        Me.Panel_partition_1.Controls.Add(Me.NUD_Parti_min_1)
        Me.Panel_partition_1.Controls.Add(Me.NUD_Parti_max_1)
        Me.Panel_partition_1.Controls.Add(Me.Panel_parti_1)
        Me.Panel_partition_1.Location = New System.Drawing.Point(5, 144)
        Me.Panel_partition_1.Name = "Panel_partition_1"
        Me.Panel_partition_1.Size = New System.Drawing.Size(244, 139)
        Me.Panel_partition_1.TabIndex = 411
        '
        'btn_parti_see_1
        '
        Me.btn_parti_see_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_parti_see_1.BackgroundImage = CType(resources.GetObject("btn_parti_see_1.BackgroundImage"), System.Drawing.Image)
        Me.btn_parti_see_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_parti_see_1.FlatAppearance.BorderSize = 0
        Me.btn_parti_see_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_parti_see_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_parti_see_1.Location = New System.Drawing.Point(198, 38)
        Me.btn_parti_see_1.Name = "btn_parti_see_1"
        Me.btn_parti_see_1.Size = New System.Drawing.Size(26, 27)
        Me.btn_parti_see_1.TabIndex = 413
        Me.btn_parti_see_1.UseVisualStyleBackColor = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label19.Location = New System.Drawing.Point(7, 15)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(58, 15)
        Me.Label19.TabIndex = 411
        Me.Label19.Text = "Quantity:"
        '
        'CB_Parti_1
        '
        Me.CB_Parti_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_Parti_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_Parti_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Parti_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_Parti_1.FormattingEnabled = True
        Me.CB_Parti_1.Items.AddRange(New Object() {"Rainbow", "Gray Scale", "Custom Color..."})
        Me.CB_Parti_1.Location = New System.Drawing.Point(71, 13)
        Me.CB_Parti_1.Name = "CB_Parti_1"
        Me.CB_Parti_1.Size = New System.Drawing.Size(153, 21)
        Me.CB_Parti_1.TabIndex = 412
        '
        'Label227
        '
        Me.Label227.AutoSize = True
        Me.Label227.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label227.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label227.Location = New System.Drawing.Point(217, 111)
        Me.Label227.Name = "Label227"
        Me.Label227.Size = New System.Drawing.Size(14, 15)
        Me.Label227.TabIndex = 409
        Me.Label227.Text = "%"
        '
        'Label228
        '
        Me.Label228.AutoSize = True
        Me.Label228.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label228.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label228.Location = New System.Drawing.Point(129, 111)
        Me.Label228.Name = "Label228"
        Me.Label228.Size = New System.Drawing.Size(27, 15)
        Me.Label228.TabIndex = 408
        Me.Label228.Text = "and"
        '
        'lbl_Parti_rangmax_1
        '
        Me.lbl_Parti_rangmax_1.AutoSize = True
        Me.lbl_Parti_rangmax_1.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Parti_rangmax_1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Parti_rangmax_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_Parti_rangmax_1.Location = New System.Drawing.Point(187, 70)
        Me.lbl_Parti_rangmax_1.Name = "lbl_Parti_rangmax_1"
        Me.lbl_Parti_rangmax_1.Size = New System.Drawing.Size(31, 15)
        Me.lbl_Parti_rangmax_1.TabIndex = 404
        Me.lbl_Parti_rangmax_1.Text = "Max"
        Me.lbl_Parti_rangmax_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Parti_rangmin_1
        '
        Me.lbl_Parti_rangmin_1.AutoSize = True
        Me.lbl_Parti_rangmin_1.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Parti_rangmin_1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Parti_rangmin_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_Parti_rangmin_1.Location = New System.Drawing.Point(5, 70)
        Me.lbl_Parti_rangmin_1.Name = "lbl_Parti_rangmin_1"
        Me.lbl_Parti_rangmin_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Parti_rangmin_1.Size = New System.Drawing.Size(28, 15)
        Me.lbl_Parti_rangmin_1.TabIndex = 406
        Me.lbl_Parti_rangmin_1.Text = "Min"
        Me.lbl_Parti_rangmin_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label20.Location = New System.Drawing.Point(6, 109)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(58, 18)
        Me.Label20.TabIndex = 403
        Me.Label20.Text = "between"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_Parti_minmax_1
        '
        Me.lbl_Parti_minmax_1.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Parti_minmax_1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Parti_minmax_1.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_Parti_minmax_1.Location = New System.Drawing.Point(2, 44)
        Me.lbl_Parti_minmax_1.Name = "lbl_Parti_minmax_1"
        Me.lbl_Parti_minmax_1.Size = New System.Drawing.Size(215, 15)
        Me.lbl_Parti_minmax_1.TabIndex = 403
        Me.lbl_Parti_minmax_1.Text = "Value min/max:"
        Me.lbl_Parti_minmax_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUD_Parti_min_1
        '
        Me.NUD_Parti_min_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Parti_min_1.DecimalPlaces = 1
        Me.NUD_Parti_min_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Parti_min_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Parti_min_1.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Parti_min_1.Location = New System.Drawing.Point(69, 109)
        Me.NUD_Parti_min_1.Name = "NUD_Parti_min_1"
        Me.NUD_Parti_min_1.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Parti_min_1.TabIndex = 401
        Me.NUD_Parti_min_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_Parti_max_1
        '
        Me.NUD_Parti_max_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Parti_max_1.DecimalPlaces = 1
        Me.NUD_Parti_max_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Parti_max_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Parti_max_1.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Parti_max_1.Location = New System.Drawing.Point(160, 109)
        Me.NUD_Parti_max_1.Name = "NUD_Parti_max_1"
        Me.NUD_Parti_max_1.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Parti_max_1.TabIndex = 402
        Me.NUD_Parti_max_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Parti_max_1.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Panel_parti_1
        '
        Me.Panel_parti_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Panel_parti_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_parti_1.Controls.Add(Me.Panel_Parti_range_1)
        Me.Panel_parti_1.Location = New System.Drawing.Point(29, 88)
        Me.Panel_parti_1.Name = "Panel_parti_1"
        Me.Panel_parti_1.Size = New System.Drawing.Size(171, 10)
        Me.Panel_parti_1.TabIndex = 400
        '
        'Panel_Parti_range_1
        '
        Me.Panel_Parti_range_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.Panel_Parti_range_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Parti_range_1.Location = New System.Drawing.Point(28, -1)
        Me.Panel_Parti_range_1.Name = "Panel_Parti_range_1"
        Me.Panel_Parti_range_1.Size = New System.Drawing.Size(129, 10)
        Me.Panel_Parti_range_1.TabIndex = 401
        '
        'Label_EBSD_parti_byrange
        '
        Me.Label_EBSD_parti_byrange.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_EBSD_parti_byrange.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_EBSD_parti_byrange.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_EBSD_parti_byrange.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_EBSD_parti_byrange.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_EBSD_parti_byrange.Location = New System.Drawing.Point(0, 0)
        Me.Label_EBSD_parti_byrange.Name = "Label_EBSD_parti_byrange"
        Me.Label_EBSD_parti_byrange.Size = New System.Drawing.Size(279, 19)
        Me.Label_EBSD_parti_byrange.TabIndex = 42
        Me.Label_EBSD_parti_byrange.Text = "Partitioning by ranges"
        '
        'Panel_EBSD_parti_trim
        '
        Me.Panel_EBSD_parti_trim.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_EBSD_parti_trim.Controls.Add(Me.Label327)
        Me.Panel_EBSD_parti_trim.Controls.Add(Me.lbl_trimedarea)
        Me.Panel_EBSD_parti_trim.Controls.Add(Me.NUD_trim_Y2_CC)
        Me.Panel_EBSD_parti_trim.Controls.Add(Me.NUD_trim_Y1_CC)
        Me.Panel_EBSD_parti_trim.Controls.Add(Me.NUD_trim_X2_CC)
        Me.Panel_EBSD_parti_trim.Controls.Add(Me.NUD_trim_X1_CC)
        Me.Panel_EBSD_parti_trim.Controls.Add(Me.Label317)
        Me.Panel_EBSD_parti_trim.Controls.Add(Me.Label318)
        Me.Panel_EBSD_parti_trim.Controls.Add(Me.Label319)
        Me.Panel_EBSD_parti_trim.Controls.Add(Me.Label320)
        Me.Panel_EBSD_parti_trim.Controls.Add(Me.CB_parti_custom_shape)
        Me.Panel_EBSD_parti_trim.Controls.Add(Me.CB_Area)
        Me.Panel_EBSD_parti_trim.Controls.Add(Me.Label118)
        Me.Panel_EBSD_parti_trim.Controls.Add(Me.btn_trim)
        Me.Panel_EBSD_parti_trim.Controls.Add(Me.btn_remove_trim)
        Me.Panel_EBSD_parti_trim.Controls.Add(Me.btn_select_subset)
        Me.Panel_EBSD_parti_trim.Controls.Add(Me.Label_EBSD_parti_trim)
        Me.Panel_EBSD_parti_trim.Controls.Add(Me.Label119)
        Me.Panel_EBSD_parti_trim.Controls.Add(Me.Label230)
        Me.Panel_EBSD_parti_trim.Controls.Add(Me.btn_distrib2)
        Me.Panel_EBSD_parti_trim.Location = New System.Drawing.Point(3, 463)
        Me.Panel_EBSD_parti_trim.Name = "Panel_EBSD_parti_trim"
        Me.Panel_EBSD_parti_trim.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel_EBSD_parti_trim.Size = New System.Drawing.Size(279, 29)
        Me.Panel_EBSD_parti_trim.TabIndex = 384
        '
        'Label327
        '
        Me.Label327.BackColor = System.Drawing.Color.Transparent
        Me.Label327.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label327.ForeColor = System.Drawing.Color.Honeydew
        Me.Label327.Location = New System.Drawing.Point(12, 145)
        Me.Label327.Name = "Label327"
        Me.Label327.Size = New System.Drawing.Size(229, 37)
        Me.Label327.TabIndex = 406
        Me.Label327.Text = "Pick points on your map, uncheck ""free shape"" button to erase all points"
        Me.Label327.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_trimedarea
        '
        Me.lbl_trimedarea.AutoSize = True
        Me.lbl_trimedarea.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_trimedarea.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_trimedarea.Location = New System.Drawing.Point(100, 105)
        Me.lbl_trimedarea.Name = "lbl_trimedarea"
        Me.lbl_trimedarea.Size = New System.Drawing.Size(138, 15)
        Me.lbl_trimedarea.TabIndex = 293
        Me.lbl_trimedarea.Text = "Trimmed Area : 100.00%"
        '
        'NUD_trim_Y2_CC
        '
        Me.NUD_trim_Y2_CC.BackColor = System.Drawing.Color.Yellow
        Me.NUD_trim_Y2_CC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_trim_Y2_CC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_trim_Y2_CC.Location = New System.Drawing.Point(155, 79)
        Me.NUD_trim_Y2_CC.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_trim_Y2_CC.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_trim_Y2_CC.Name = "NUD_trim_Y2_CC"
        Me.NUD_trim_Y2_CC.Size = New System.Drawing.Size(82, 20)
        Me.NUD_trim_Y2_CC.TabIndex = 295
        Me.NUD_trim_Y2_CC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_trim_Y2_CC.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_trim_Y1_CC
        '
        Me.NUD_trim_Y1_CC.BackColor = System.Drawing.Color.YellowGreen
        Me.NUD_trim_Y1_CC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_trim_Y1_CC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_trim_Y1_CC.Location = New System.Drawing.Point(155, 51)
        Me.NUD_trim_Y1_CC.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_trim_Y1_CC.Name = "NUD_trim_Y1_CC"
        Me.NUD_trim_Y1_CC.Size = New System.Drawing.Size(82, 20)
        Me.NUD_trim_Y1_CC.TabIndex = 292
        Me.NUD_trim_Y1_CC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_trim_X2_CC
        '
        Me.NUD_trim_X2_CC.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_trim_X2_CC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_trim_X2_CC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_trim_X2_CC.Location = New System.Drawing.Point(38, 78)
        Me.NUD_trim_X2_CC.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_trim_X2_CC.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_trim_X2_CC.Name = "NUD_trim_X2_CC"
        Me.NUD_trim_X2_CC.Size = New System.Drawing.Size(82, 20)
        Me.NUD_trim_X2_CC.TabIndex = 294
        Me.NUD_trim_X2_CC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_trim_X2_CC.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_trim_X1_CC
        '
        Me.NUD_trim_X1_CC.BackColor = System.Drawing.Color.OrangeRed
        Me.NUD_trim_X1_CC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_trim_X1_CC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_trim_X1_CC.Location = New System.Drawing.Point(38, 51)
        Me.NUD_trim_X1_CC.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_trim_X1_CC.Name = "NUD_trim_X1_CC"
        Me.NUD_trim_X1_CC.Size = New System.Drawing.Size(82, 20)
        Me.NUD_trim_X1_CC.TabIndex = 287
        Me.NUD_trim_X1_CC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label317
        '
        Me.Label317.AutoSize = True
        Me.Label317.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label317.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label317.Location = New System.Drawing.Point(132, 81)
        Me.Label317.Name = "Label317"
        Me.Label317.Size = New System.Drawing.Size(20, 15)
        Me.Label317.TabIndex = 288
        Me.Label317.Text = "Y2"
        '
        'Label318
        '
        Me.Label318.AutoSize = True
        Me.Label318.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label318.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label318.Location = New System.Drawing.Point(133, 53)
        Me.Label318.Name = "Label318"
        Me.Label318.Size = New System.Drawing.Size(19, 15)
        Me.Label318.TabIndex = 289
        Me.Label318.Text = "Y1"
        '
        'Label319
        '
        Me.Label319.AutoSize = True
        Me.Label319.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label319.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label319.Location = New System.Drawing.Point(15, 80)
        Me.Label319.Name = "Label319"
        Me.Label319.Size = New System.Drawing.Size(20, 15)
        Me.Label319.TabIndex = 290
        Me.Label319.Text = "X2"
        '
        'Label320
        '
        Me.Label320.AutoSize = True
        Me.Label320.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label320.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label320.Location = New System.Drawing.Point(16, 53)
        Me.Label320.Name = "Label320"
        Me.Label320.Size = New System.Drawing.Size(19, 15)
        Me.Label320.TabIndex = 291
        Me.Label320.Text = "X1"
        '
        'CB_parti_custom_shape
        '
        Me.CB_parti_custom_shape.AutoSize = True
        Me.CB_parti_custom_shape.BackColor = System.Drawing.Color.Transparent
        Me.CB_parti_custom_shape.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_parti_custom_shape.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_parti_custom_shape.Location = New System.Drawing.Point(9, 127)
        Me.CB_parti_custom_shape.Name = "CB_parti_custom_shape"
        Me.CB_parti_custom_shape.Size = New System.Drawing.Size(88, 19)
        Me.CB_parti_custom_shape.TabIndex = 286
        Me.CB_parti_custom_shape.Text = "Free Shape"
        Me.CB_parti_custom_shape.UseVisualStyleBackColor = False
        '
        'CB_Area
        '
        Me.CB_Area.AutoSize = True
        Me.CB_Area.BackColor = System.Drawing.Color.Transparent
        Me.CB_Area.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Area.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Area.Location = New System.Drawing.Point(9, 28)
        Me.CB_Area.Name = "CB_Area"
        Me.CB_Area.Size = New System.Drawing.Size(76, 19)
        Me.CB_Area.TabIndex = 286
        Me.CB_Area.Text = "Use Area"
        Me.CB_Area.UseVisualStyleBackColor = False
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label118.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label118.Location = New System.Drawing.Point(91, 269)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(53, 15)
        Me.Label118.TabIndex = 233
        Me.Label118.Text = "Remove"
        Me.Label118.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_trim
        '
        Me.btn_trim.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_trim.BackgroundImage = CType(resources.GetObject("btn_trim.BackgroundImage"), System.Drawing.Image)
        Me.btn_trim.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_trim.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_trim.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_trim.FlatAppearance.BorderSize = 0
        Me.btn_trim.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_trim.Location = New System.Drawing.Point(255, 19)
        Me.btn_trim.Name = "btn_trim"
        Me.btn_trim.Size = New System.Drawing.Size(24, 10)
        Me.btn_trim.TabIndex = 122
        Me.btn_trim.UseVisualStyleBackColor = False
        '
        'btn_remove_trim
        '
        Me.btn_remove_trim.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_remove_trim.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_remove_trim.FlatAppearance.BorderSize = 0
        Me.btn_remove_trim.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_remove_trim.ForeColor = System.Drawing.Color.White
        Me.btn_remove_trim.Location = New System.Drawing.Point(86, 205)
        Me.btn_remove_trim.Name = "btn_remove_trim"
        Me.btn_remove_trim.Size = New System.Drawing.Size(60, 60)
        Me.btn_remove_trim.TabIndex = 234
        Me.btn_remove_trim.UseVisualStyleBackColor = False
        '
        'btn_select_subset
        '
        Me.btn_select_subset.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_select_subset.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_select_subset.FlatAppearance.BorderSize = 0
        Me.btn_select_subset.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_select_subset.Location = New System.Drawing.Point(14, 209)
        Me.btn_select_subset.Name = "btn_select_subset"
        Me.btn_select_subset.Size = New System.Drawing.Size(60, 60)
        Me.btn_select_subset.TabIndex = 124
        Me.btn_select_subset.UseVisualStyleBackColor = False
        '
        'Label_EBSD_parti_trim
        '
        Me.Label_EBSD_parti_trim.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_EBSD_parti_trim.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_EBSD_parti_trim.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_EBSD_parti_trim.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_EBSD_parti_trim.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_EBSD_parti_trim.Location = New System.Drawing.Point(0, 0)
        Me.Label_EBSD_parti_trim.Name = "Label_EBSD_parti_trim"
        Me.Label_EBSD_parti_trim.Size = New System.Drawing.Size(279, 19)
        Me.Label_EBSD_parti_trim.TabIndex = 42
        Me.Label_EBSD_parti_trim.Text = "Trim / From Distributions"
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.BackColor = System.Drawing.Color.Transparent
        Me.Label119.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label119.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label119.Location = New System.Drawing.Point(9, 268)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(71, 15)
        Me.Label119.TabIndex = 88
        Me.Label119.Text = "Select Area"
        Me.Label119.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label230
        '
        Me.Label230.AutoSize = True
        Me.Label230.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label230.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label230.Location = New System.Drawing.Point(156, 268)
        Me.Label230.Name = "Label230"
        Me.Label230.Size = New System.Drawing.Size(77, 15)
        Me.Label230.TabIndex = 126
        Me.Label230.Text = "Distributions"
        Me.Label230.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_distrib2
        '
        Me.btn_distrib2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_distrib2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_distrib2.FlatAppearance.BorderSize = 0
        Me.btn_distrib2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_distrib2.Location = New System.Drawing.Point(164, 205)
        Me.btn_distrib2.Name = "btn_distrib2"
        Me.btn_distrib2.Size = New System.Drawing.Size(60, 60)
        Me.btn_distrib2.TabIndex = 125
        Me.btn_distrib2.UseVisualStyleBackColor = False
        '
        'Panel_EBSD_parti_adding
        '
        Me.Panel_EBSD_parti_adding.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_EBSD_parti_adding.Controls.Add(Me.CB_parti_adding_show_grain_ID)
    End Sub

End Class
