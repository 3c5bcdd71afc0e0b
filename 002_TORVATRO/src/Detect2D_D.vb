Partial Public Class Detect2D
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Me.NUD_k_7.Name = "NUD_k_7"
        Me.NUD_k_7.Size = New System.Drawing.Size(39, 20)
        Me.NUD_k_7.TabIndex = 311
        Me.NUD_k_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_h_7
        '
        Me.NUD_h_7.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_h_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_h_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_h_7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_h_7.Location = New System.Drawing.Point(168, 2)
        Me.NUD_h_7.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_h_7.Name = "NUD_h_7"
        Me.NUD_h_7.Size = New System.Drawing.Size(39, 20)
        Me.NUD_h_7.TabIndex = 311
        Me.NUD_h_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_pic_sta_7
        '
        Me.NUD_pic_sta_7.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_7.DecimalPlaces = 2
        Me.NUD_pic_sta_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_7.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_pic_sta_7.Location = New System.Drawing.Point(39, 2)
        Me.NUD_pic_sta_7.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_pic_sta_7.Name = "NUD_pic_sta_7"
        Me.NUD_pic_sta_7.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_7.TabIndex = 311
        Me.NUD_pic_sta_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_pic_sta_7, "2Theta lower bound of the integration (°)")
        Me.NUD_pic_sta_7.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'NUD_gamSup_7
        '
        Me.NUD_gamSup_7.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_gamSup_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_gamSup_7.DecimalPlaces = 1
        Me.NUD_gamSup_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_gamSup_7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_gamSup_7.Location = New System.Drawing.Point(368, 2)
        Me.NUD_gamSup_7.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_gamSup_7.Name = "NUD_gamSup_7"
        Me.NUD_gamSup_7.Size = New System.Drawing.Size(55, 20)
        Me.NUD_gamSup_7.TabIndex = 311
        Me.NUD_gamSup_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_gamSup_7, "Gamma upper bound of the integration (°)")
        Me.NUD_gamSup_7.Value = New Decimal(New Integer() {nbe_case_max, 0, 0, 0})
        '
        'NUD_gamInf_7
        '
        Me.NUD_gamInf_7.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_gamInf_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_gamInf_7.DecimalPlaces = 1
        Me.NUD_gamInf_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_gamInf_7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_gamInf_7.Location = New System.Drawing.Point(308, 2)
        Me.NUD_gamInf_7.Maximum = New Decimal(New Integer() {359, 0, 0, 0})
        Me.NUD_gamInf_7.Name = "NUD_gamInf_7"
        Me.NUD_gamInf_7.Size = New System.Drawing.Size(55, 20)
        Me.NUD_gamInf_7.TabIndex = 311
        Me.NUD_gamInf_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_gamInf_7, "Gamma lower bound of the integration (°)")
        Me.NUD_gamInf_7.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Pan_6
        '
        Me.Pan_6.Controls.Add(Me.Button7)
        Me.Pan_6.Controls.Add(Me.lbl_6)
        Me.Pan_6.Controls.Add(Me.NUD_pic_end_6)
        Me.Pan_6.Controls.Add(Me.NUD_Ph_6)
        Me.Pan_6.Controls.Add(Me.NUD_l_6)
        Me.Pan_6.Controls.Add(Me.NUD_k_6)
        Me.Pan_6.Controls.Add(Me.NUD_h_6)
        Me.Pan_6.Controls.Add(Me.NUD_pic_sta_6)
        Me.Pan_6.Controls.Add(Me.NUD_gamSup_6)
        Me.Pan_6.Controls.Add(Me.NUD_gamInf_6)
        Me.Pan_6.Location = New System.Drawing.Point(5, 270)
        Me.Pan_6.Name = "Pan_6"
        Me.Pan_6.Size = New System.Drawing.Size(471, 25)
        Me.Pan_6.TabIndex = 357
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.Silver
        Me.Button7.FlatAppearance.BorderSize = 0
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button7.Location = New System.Drawing.Point(20, 7)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(10, 10)
        Me.Button7.TabIndex = 341
        Me.ToolTip1.SetToolTip(Me.Button7, "Change the color of the 2Theta integration limits")
        Me.Button7.UseVisualStyleBackColor = False
        '
        'lbl_6
        '
        Me.lbl_6.AutoSize = True
        Me.lbl_6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_6.Location = New System.Drawing.Point(3, 6)
        Me.lbl_6.Name = "lbl_6"
        Me.lbl_6.Size = New System.Drawing.Size(16, 13)
        Me.lbl_6.TabIndex = 336
        Me.lbl_6.Text = "7:"
        '
        'NUD_pic_end_6
        '
        Me.NUD_pic_end_6.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_6.DecimalPlaces = 2
        Me.NUD_pic_end_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_6.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_pic_end_6.Location = New System.Drawing.Point(102, 2)
        Me.NUD_pic_end_6.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_pic_end_6.Name = "NUD_pic_end_6"
        Me.NUD_pic_end_6.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_6.TabIndex = 311
        Me.NUD_pic_end_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_pic_end_6, "2Theta upper bound of the integration (°)")
        Me.NUD_pic_end_6.Value = New Decimal(New Integer() {75, 0, 0, 0})
        '
        'NUD_Ph_6
        '
        Me.NUD_Ph_6.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Ph_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Ph_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Ph_6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Ph_6.Location = New System.Drawing.Point(431, 2)
        Me.NUD_Ph_6.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Ph_6.Name = "NUD_Ph_6"
        Me.NUD_Ph_6.Size = New System.Drawing.Size(34, 20)
        Me.NUD_Ph_6.TabIndex = 138
        Me.NUD_Ph_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_Ph_6, "Phase ID")
        '
        'NUD_l_6
        '
        Me.NUD_l_6.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_l_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_l_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_l_6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_l_6.Location = New System.Drawing.Point(258, 2)
        Me.NUD_l_6.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_l_6.Name = "NUD_l_6"
        Me.NUD_l_6.Size = New System.Drawing.Size(39, 20)
        Me.NUD_l_6.TabIndex = 311
        Me.NUD_l_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_k_6
        '
        Me.NUD_k_6.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_k_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_k_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_k_6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_k_6.Location = New System.Drawing.Point(213, 2)
        Me.NUD_k_6.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_k_6.Name = "NUD_k_6"
        Me.NUD_k_6.Size = New System.Drawing.Size(39, 20)
        Me.NUD_k_6.TabIndex = 311
        Me.NUD_k_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_h_6
        '
        Me.NUD_h_6.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_h_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_h_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_h_6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_h_6.Location = New System.Drawing.Point(168, 2)
        Me.NUD_h_6.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_h_6.Name = "NUD_h_6"
        Me.NUD_h_6.Size = New System.Drawing.Size(39, 20)
        Me.NUD_h_6.TabIndex = 311
        Me.NUD_h_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_pic_sta_6
        '
        Me.NUD_pic_sta_6.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_6.DecimalPlaces = 2
        Me.NUD_pic_sta_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_6.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_pic_sta_6.Location = New System.Drawing.Point(39, 2)
        Me.NUD_pic_sta_6.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_pic_sta_6.Name = "NUD_pic_sta_6"
        Me.NUD_pic_sta_6.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_6.TabIndex = 311
        Me.NUD_pic_sta_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_pic_sta_6, "2Theta lower bound of the integration (°)")
        Me.NUD_pic_sta_6.Value = New Decimal(New Integer() {70, 0, 0, 0})
        '
        'NUD_gamSup_6
        '
        Me.NUD_gamSup_6.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_gamSup_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_gamSup_6.DecimalPlaces = 1
        Me.NUD_gamSup_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_gamSup_6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_gamSup_6.Location = New System.Drawing.Point(368, 2)
        Me.NUD_gamSup_6.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_gamSup_6.Name = "NUD_gamSup_6"
        Me.NUD_gamSup_6.Size = New System.Drawing.Size(55, 20)
        Me.NUD_gamSup_6.TabIndex = 311
        Me.NUD_gamSup_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_gamSup_6, "Gamma upper bound of the integration (°)")
        Me.NUD_gamSup_6.Value = New Decimal(New Integer() {nbe_case_max, 0, 0, 0})
        '
        'NUD_gamInf_6
        '
        Me.NUD_gamInf_6.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_gamInf_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_gamInf_6.DecimalPlaces = 1
        Me.NUD_gamInf_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_gamInf_6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_gamInf_6.Location = New System.Drawing.Point(308, 2)
        Me.NUD_gamInf_6.Maximum = New Decimal(New Integer() {359, 0, 0, 0})
        Me.NUD_gamInf_6.Name = "NUD_gamInf_6"
        Me.NUD_gamInf_6.Size = New System.Drawing.Size(55, 20)
        Me.NUD_gamInf_6.TabIndex = 311
        Me.NUD_gamInf_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_gamInf_6, "Gamma lower bound of the integration (°)")
        Me.NUD_gamInf_6.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Pan_5
        '
        Me.Pan_5.Controls.Add(Me.Button6)
        Me.Pan_5.Controls.Add(Me.lbl_5)
        Me.Pan_5.Controls.Add(Me.NUD_pic_end_5)
        Me.Pan_5.Controls.Add(Me.NUD_Ph_5)
        Me.Pan_5.Controls.Add(Me.NUD_l_5)
        Me.Pan_5.Controls.Add(Me.NUD_k_5)
        Me.Pan_5.Controls.Add(Me.NUD_h_5)
        Me.Pan_5.Controls.Add(Me.NUD_pic_sta_5)
        Me.Pan_5.Controls.Add(Me.NUD_gamInf_5)
        Me.Pan_5.Controls.Add(Me.NUD_gamSup_5)
        Me.Pan_5.Location = New System.Drawing.Point(5, 242)
        Me.Pan_5.Name = "Pan_5"
        Me.Pan_5.Size = New System.Drawing.Size(471, 25)
        Me.Pan_5.TabIndex = 356
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Silver
        Me.Button6.FlatAppearance.BorderSize = 0
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button6.Location = New System.Drawing.Point(20, 7)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(10, 10)
        Me.Button6.TabIndex = 342
        Me.ToolTip1.SetToolTip(Me.Button6, "Change the color of the 2Theta integration limits")
        Me.Button6.UseVisualStyleBackColor = False
        '
        'lbl_5
        '
        Me.lbl_5.AutoSize = True
        Me.lbl_5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_5.Location = New System.Drawing.Point(3, 6)
        Me.lbl_5.Name = "lbl_5"
        Me.lbl_5.Size = New System.Drawing.Size(16, 13)
        Me.lbl_5.TabIndex = 338
        Me.lbl_5.Text = "6:"
        '
        'NUD_pic_end_5
        '
        Me.NUD_pic_end_5.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_5.DecimalPlaces = 2
        Me.NUD_pic_end_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_5.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_pic_end_5.Location = New System.Drawing.Point(102, 2)
        Me.NUD_pic_end_5.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_pic_end_5.Name = "NUD_pic_end_5"
        Me.NUD_pic_end_5.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_5.TabIndex = 311
        Me.NUD_pic_end_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_pic_end_5, "2Theta upper bound of the integration (°)")
        Me.NUD_pic_end_5.Value = New Decimal(New Integer() {65, 0, 0, 0})
        '
        'NUD_Ph_5
        '
        Me.NUD_Ph_5.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Ph_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Ph_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Ph_5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Ph_5.Location = New System.Drawing.Point(431, 2)
        Me.NUD_Ph_5.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Ph_5.Name = "NUD_Ph_5"
        Me.NUD_Ph_5.Size = New System.Drawing.Size(34, 20)
        Me.NUD_Ph_5.TabIndex = 138
        Me.NUD_Ph_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_Ph_5, "Phase ID")
        '
        'NUD_l_5
        '
        Me.NUD_l_5.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_l_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_l_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_l_5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_l_5.Location = New System.Drawing.Point(258, 2)
        Me.NUD_l_5.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_l_5.Name = "NUD_l_5"
        Me.NUD_l_5.Size = New System.Drawing.Size(39, 20)
        Me.NUD_l_5.TabIndex = 311
        Me.NUD_l_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_k_5
        '
        Me.NUD_k_5.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_k_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_k_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_k_5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_k_5.Location = New System.Drawing.Point(213, 2)
        Me.NUD_k_5.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_k_5.Name = "NUD_k_5"
        Me.NUD_k_5.Size = New System.Drawing.Size(39, 20)
        Me.NUD_k_5.TabIndex = 311
        Me.NUD_k_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_h_5
        '
        Me.NUD_h_5.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_h_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_h_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_h_5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_h_5.Location = New System.Drawing.Point(168, 2)
        Me.NUD_h_5.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_h_5.Name = "NUD_h_5"
        Me.NUD_h_5.Size = New System.Drawing.Size(39, 20)
        Me.NUD_h_5.TabIndex = 311
        Me.NUD_h_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_pic_sta_5
        '
        Me.NUD_pic_sta_5.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_5.DecimalPlaces = 2
        Me.NUD_pic_sta_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_5.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_pic_sta_5.Location = New System.Drawing.Point(39, 2)
        Me.NUD_pic_sta_5.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_pic_sta_5.Name = "NUD_pic_sta_5"
        Me.NUD_pic_sta_5.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_5.TabIndex = 311
        Me.NUD_pic_sta_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_pic_sta_5, "2Theta lower bound of the integration (°)")
        Me.NUD_pic_sta_5.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'NUD_gamInf_5
        '
        Me.NUD_gamInf_5.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_gamInf_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_gamInf_5.DecimalPlaces = 1
        Me.NUD_gamInf_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_gamInf_5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_gamInf_5.Location = New System.Drawing.Point(308, 2)
        Me.NUD_gamInf_5.Maximum = New Decimal(New Integer() {359, 0, 0, 0})
        Me.NUD_gamInf_5.Name = "NUD_gamInf_5"
        Me.NUD_gamInf_5.Size = New System.Drawing.Size(55, 20)
        Me.NUD_gamInf_5.TabIndex = 311
        Me.NUD_gamInf_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_gamInf_5, "Gamma lower bound of the integration (°)")
        Me.NUD_gamInf_5.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'NUD_gamSup_5
        '
        Me.NUD_gamSup_5.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_gamSup_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_gamSup_5.DecimalPlaces = 1
        Me.NUD_gamSup_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_gamSup_5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_gamSup_5.Location = New System.Drawing.Point(368, 2)
        Me.NUD_gamSup_5.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_gamSup_5.Name = "NUD_gamSup_5"
        Me.NUD_gamSup_5.Size = New System.Drawing.Size(55, 20)
        Me.NUD_gamSup_5.TabIndex = 311
        Me.NUD_gamSup_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_gamSup_5, "Gamma upper bound of the integration (°)")
        Me.NUD_gamSup_5.Value = New Decimal(New Integer() {nbe_case_max, 0, 0, 0})
        '
        'Pan_4
        '
        Me.Pan_4.Controls.Add(Me.lbl_4)
        Me.Pan_4.Controls.Add(Me.Button5)
        Me.Pan_4.Controls.Add(Me.NUD_pic_end_4)
        Me.Pan_4.Controls.Add(Me.NUD_Ph_4)
        Me.Pan_4.Controls.Add(Me.NUD_l_4)
        Me.Pan_4.Controls.Add(Me.NUD_k_4)
        Me.Pan_4.Controls.Add(Me.NUD_h_4)
        Me.Pan_4.Controls.Add(Me.NUD_gamInf_4)
        Me.Pan_4.Controls.Add(Me.NumericUpDown1)
        Me.Pan_4.Controls.Add(Me.NUD_pic_sta_4)
        Me.Pan_4.Controls.Add(Me.NUD_gamSup_4)
        Me.Pan_4.Location = New System.Drawing.Point(5, 214)
        Me.Pan_4.Name = "Pan_4"
        Me.Pan_4.Size = New System.Drawing.Size(471, 25)
        Me.Pan_4.TabIndex = 355
        '
        'lbl_4
        '
        Me.lbl_4.AutoSize = True
        Me.lbl_4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_4.Location = New System.Drawing.Point(3, 6)
        Me.lbl_4.Name = "lbl_4"
        Me.lbl_4.Size = New System.Drawing.Size(16, 13)
        Me.lbl_4.TabIndex = 337
        Me.lbl_4.Text = "5:"
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Silver
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button5.Location = New System.Drawing.Point(20, 7)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(10, 10)
        Me.Button5.TabIndex = 349
        Me.ToolTip1.SetToolTip(Me.Button5, "Change the color of the 2Theta integration limits")
        Me.Button5.UseVisualStyleBackColor = False
        '
        'NUD_pic_end_4
        '
        Me.NUD_pic_end_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_4.DecimalPlaces = 2
        Me.NUD_pic_end_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_4.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_pic_end_4.Location = New System.Drawing.Point(102, 2)
        Me.NUD_pic_end_4.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_pic_end_4.Name = "NUD_pic_end_4"
        Me.NUD_pic_end_4.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_4.TabIndex = 311
        Me.NUD_pic_end_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_pic_end_4, "2Theta upper bound of the integration (°)")
        Me.NUD_pic_end_4.Value = New Decimal(New Integer() {55, 0, 0, 0})
        '
        'NUD_Ph_4
        '
        Me.NUD_Ph_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Ph_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Ph_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Ph_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Ph_4.Location = New System.Drawing.Point(431, 2)
        Me.NUD_Ph_4.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Ph_4.Name = "NUD_Ph_4"
        Me.NUD_Ph_4.Size = New System.Drawing.Size(34, 20)
        Me.NUD_Ph_4.TabIndex = 138
        Me.NUD_Ph_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_Ph_4, "Phase ID")
        '
        'NUD_l_4
        '
        Me.NUD_l_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_l_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_l_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_l_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_l_4.Location = New System.Drawing.Point(258, 2)
        Me.NUD_l_4.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_l_4.Name = "NUD_l_4"
        Me.NUD_l_4.Size = New System.Drawing.Size(39, 20)
        Me.NUD_l_4.TabIndex = 311
        Me.NUD_l_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_k_4
        '
        Me.NUD_k_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_k_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_k_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_k_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_k_4.Location = New System.Drawing.Point(213, 2)
        Me.NUD_k_4.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_k_4.Name = "NUD_k_4"
        Me.NUD_k_4.Size = New System.Drawing.Size(39, 20)
        Me.NUD_k_4.TabIndex = 311
        Me.NUD_k_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_h_4
        '
        Me.NUD_h_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_h_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_h_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_h_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_h_4.Location = New System.Drawing.Point(168, 2)
        Me.NUD_h_4.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_h_4.Name = "NUD_h_4"
        Me.NUD_h_4.Size = New System.Drawing.Size(39, 20)
        Me.NUD_h_4.TabIndex = 311
        Me.NUD_h_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_gamInf_4
        '
        Me.NUD_gamInf_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_gamInf_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_gamInf_4.DecimalPlaces = 1
        Me.NUD_gamInf_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_gamInf_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_gamInf_4.Location = New System.Drawing.Point(308, 2)
        Me.NUD_gamInf_4.Maximum = New Decimal(New Integer() {359, 0, 0, 0})
        Me.NUD_gamInf_4.Name = "NUD_gamInf_4"
        Me.NUD_gamInf_4.Size = New System.Drawing.Size(55, 20)
        Me.NUD_gamInf_4.TabIndex = 311
        Me.NUD_gamInf_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_gamInf_4, "Gamma lower bound of the integration (°)")
        Me.NUD_gamInf_4.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.NumericUpDown1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericUpDown1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.NumericUpDown1.Location = New System.Drawing.Point(370, -77)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {180, 0, 0, -2147483648})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(55, 20)
        Me.NumericUpDown1.TabIndex = 311
        Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_pic_sta_4
        '
        Me.NUD_pic_sta_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_4.DecimalPlaces = 2
        Me.NUD_pic_sta_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_4.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_pic_sta_4.Location = New System.Drawing.Point(39, 2)
        Me.NUD_pic_sta_4.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_pic_sta_4.Name = "NUD_pic_sta_4"
        Me.NUD_pic_sta_4.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_4.TabIndex = 311
        Me.NUD_pic_sta_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_pic_sta_4, "2Theta lower bound of the integration (°)")
        Me.NUD_pic_sta_4.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'NUD_gamSup_4
        '
        Me.NUD_gamSup_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_gamSup_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_gamSup_4.DecimalPlaces = 1
        Me.NUD_gamSup_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_gamSup_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_gamSup_4.Location = New System.Drawing.Point(368, 2)
        Me.NUD_gamSup_4.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_gamSup_4.Name = "NUD_gamSup_4"
        Me.NUD_gamSup_4.Size = New System.Drawing.Size(55, 20)
        Me.NUD_gamSup_4.TabIndex = 311
        Me.NUD_gamSup_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_gamSup_4, "Gamma upper bound of the integration (°)")
        Me.NUD_gamSup_4.Value = New Decimal(New Integer() {nbe_case_max, 0, 0, 0})
        '
        'Pan_3
        '
        Me.Pan_3.Controls.Add(Me.Button4)
        Me.Pan_3.Controls.Add(Me.lbl_3)
        Me.Pan_3.Controls.Add(Me.NUD_pic_end_3)
        Me.Pan_3.Controls.Add(Me.NUD_Ph_3)
        Me.Pan_3.Controls.Add(Me.NUD_l_3)
        Me.Pan_3.Controls.Add(Me.NUD_k_3)
        Me.Pan_3.Controls.Add(Me.NUD_h_3)
        Me.Pan_3.Controls.Add(Me.NUD_gamInf_3)
        Me.Pan_3.Controls.Add(Me.NUD_pic_sta_3)
        Me.Pan_3.Controls.Add(Me.NUD_gamSup_3)
        Me.Pan_3.Location = New System.Drawing.Point(5, 186)
        Me.Pan_3.Name = "Pan_3"
        Me.Pan_3.Size = New System.Drawing.Size(471, 25)
        Me.Pan_3.TabIndex = 354
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Silver
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button4.Location = New System.Drawing.Point(20, 7)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(10, 10)
        Me.Button4.TabIndex = 345
        Me.ToolTip1.SetToolTip(Me.Button4, "Change the color of the 2Theta integration limits")
        Me.Button4.UseVisualStyleBackColor = False
        '
        'lbl_3
        '
        Me.lbl_3.AutoSize = True
        Me.lbl_3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_3.Location = New System.Drawing.Point(3, 6)
        Me.lbl_3.Name = "lbl_3"
        Me.lbl_3.Size = New System.Drawing.Size(16, 13)
        Me.lbl_3.TabIndex = 331
        Me.lbl_3.Text = "4:"
        '
        'NUD_pic_end_3
        '
        Me.NUD_pic_end_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_3.DecimalPlaces = 2
        Me.NUD_pic_end_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_3.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_pic_end_3.Location = New System.Drawing.Point(102, 2)
        Me.NUD_pic_end_3.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_pic_end_3.Name = "NUD_pic_end_3"
        Me.NUD_pic_end_3.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_3.TabIndex = 311
        Me.NUD_pic_end_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_pic_end_3, "2Theta upper bound of the integration (°)")
        Me.NUD_pic_end_3.Value = New Decimal(New Integer() {66, 0, 0, 0})
        '
        'NUD_Ph_3
        '
        Me.NUD_Ph_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Ph_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Ph_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Ph_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Ph_3.Location = New System.Drawing.Point(431, 2)
        Me.NUD_Ph_3.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Ph_3.Name = "NUD_Ph_3"
        Me.NUD_Ph_3.Size = New System.Drawing.Size(34, 20)
        Me.NUD_Ph_3.TabIndex = 138
        Me.NUD_Ph_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_Ph_3, "Phase ID")
        '
        'NUD_l_3
        '
        Me.NUD_l_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_l_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_l_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_l_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_l_3.Location = New System.Drawing.Point(258, 2)
        Me.NUD_l_3.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_l_3.Name = "NUD_l_3"
        Me.NUD_l_3.Size = New System.Drawing.Size(39, 20)
        Me.NUD_l_3.TabIndex = 311
        Me.NUD_l_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_k_3
        '
        Me.NUD_k_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_k_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_k_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_k_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_k_3.Location = New System.Drawing.Point(213, 2)
        Me.NUD_k_3.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_k_3.Name = "NUD_k_3"
        Me.NUD_k_3.Size = New System.Drawing.Size(39, 20)
        Me.NUD_k_3.TabIndex = 311
        Me.NUD_k_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_h_3
        '
        Me.NUD_h_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_h_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_h_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_h_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_h_3.Location = New System.Drawing.Point(168, 2)
        Me.NUD_h_3.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_h_3.Name = "NUD_h_3"
        Me.NUD_h_3.Size = New System.Drawing.Size(39, 20)
        Me.NUD_h_3.TabIndex = 311
        Me.NUD_h_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_gamInf_3
        '
        Me.NUD_gamInf_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_gamInf_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_gamInf_3.DecimalPlaces = 1
        Me.NUD_gamInf_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_gamInf_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_gamInf_3.Location = New System.Drawing.Point(308, 2)
        Me.NUD_gamInf_3.Maximum = New Decimal(New Integer() {359, 0, 0, 0})
        Me.NUD_gamInf_3.Name = "NUD_gamInf_3"
        Me.NUD_gamInf_3.Size = New System.Drawing.Size(55, 20)
        Me.NUD_gamInf_3.TabIndex = 311
        Me.NUD_gamInf_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_gamInf_3, "Gamma lower bound of the integration (°)")
        Me.NUD_gamInf_3.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'NUD_pic_sta_3
        '
        Me.NUD_pic_sta_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_3.DecimalPlaces = 2
        Me.NUD_pic_sta_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_3.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_pic_sta_3.Location = New System.Drawing.Point(39, 2)
        Me.NUD_pic_sta_3.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_pic_sta_3.Name = "NUD_pic_sta_3"
        Me.NUD_pic_sta_3.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_3.TabIndex = 311
        Me.NUD_pic_sta_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_pic_sta_3, "2Theta lower bound of the integration (°)")
        Me.NUD_pic_sta_3.Value = New Decimal(New Integer() {65, 0, 0, 0})
        '
        'NUD_gamSup_3
        '
        Me.NUD_gamSup_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_gamSup_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_gamSup_3.DecimalPlaces = 1
        Me.NUD_gamSup_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_gamSup_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_gamSup_3.Location = New System.Drawing.Point(368, 2)
        Me.NUD_gamSup_3.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_gamSup_3.Name = "NUD_gamSup_3"
        Me.NUD_gamSup_3.Size = New System.Drawing.Size(55, 20)
        Me.NUD_gamSup_3.TabIndex = 311
        Me.NUD_gamSup_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_gamSup_3, "Gamma upper bound of the integration (°)")
        Me.NUD_gamSup_3.Value = New Decimal(New Integer() {nbe_case_max, 0, 0, 0})
        '
        'NUD_SelPhase
        '
        Me.NUD_SelPhase.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_SelPhase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_SelPhase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_SelPhase.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_SelPhase.Location = New System.Drawing.Point(114, 46)
        Me.NUD_SelPhase.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_SelPhase.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_SelPhase.Name = "NUD_SelPhase"
        Me.NUD_SelPhase.Size = New System.Drawing.Size(40, 20)
        Me.NUD_SelPhase.TabIndex = 138
        Me.NUD_SelPhase.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_SelPhase.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_SelPhase.Visible = False
        '
        'Pan_2
        '
        Me.Pan_2.Controls.Add(Me.lbl_2)
        Me.Pan_2.Controls.Add(Me.Button3)
        Me.Pan_2.Controls.Add(Me.NUD_pic_end_2)
        Me.Pan_2.Controls.Add(Me.NUD_Ph_2)
        Me.Pan_2.Controls.Add(Me.NUD_l_2)
        Me.Pan_2.Controls.Add(Me.NUD_k_2)
        Me.Pan_2.Controls.Add(Me.NUD_h_2)
        Me.Pan_2.Controls.Add(Me.NUD_gamInf_2)
        Me.Pan_2.Controls.Add(Me.NUD_pic_sta_2)
        Me.Pan_2.Controls.Add(Me.NUD_gamSup_2)
        Me.Pan_2.Location = New System.Drawing.Point(5, 158)
        Me.Pan_2.Name = "Pan_2"
        Me.Pan_2.Size = New System.Drawing.Size(471, 25)
        Me.Pan_2.TabIndex = 353
        '
        'lbl_2
        '
        Me.lbl_2.AutoSize = True
        Me.lbl_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_2.Location = New System.Drawing.Point(3, 6)
        Me.lbl_2.Name = "lbl_2"
        Me.lbl_2.Size = New System.Drawing.Size(16, 13)
        Me.lbl_2.TabIndex = 319
        Me.lbl_2.Text = "3:"
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Silver
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button3.Location = New System.Drawing.Point(20, 7)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(10, 10)
        Me.Button3.TabIndex = 344
        Me.ToolTip1.SetToolTip(Me.Button3, "Change the color of the 2Theta integration limits")
        Me.Button3.UseVisualStyleBackColor = False
        '
        'NUD_pic_end_2
        '
        Me.NUD_pic_end_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_2.DecimalPlaces = 2
        Me.NUD_pic_end_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_2.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_pic_end_2.Location = New System.Drawing.Point(102, 2)
        Me.NUD_pic_end_2.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_pic_end_2.Name = "NUD_pic_end_2"
        Me.NUD_pic_end_2.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_2.TabIndex = 311
        Me.NUD_pic_end_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_pic_end_2, "2Theta upper bound of the integration (°)")
        Me.NUD_pic_end_2.Value = New Decimal(New Integer() {55, 0, 0, 0})
        '
        'NUD_Ph_2
        '
        Me.NUD_Ph_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Ph_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Ph_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Ph_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Ph_2.Location = New System.Drawing.Point(431, 2)
        Me.NUD_Ph_2.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Ph_2.Name = "NUD_Ph_2"
        Me.NUD_Ph_2.Size = New System.Drawing.Size(34, 20)
        Me.NUD_Ph_2.TabIndex = 138
        Me.NUD_Ph_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_Ph_2, "Phase ID")
        '
        'NUD_l_2
        '
        Me.NUD_l_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_l_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_l_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_l_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_l_2.Location = New System.Drawing.Point(258, 2)
        Me.NUD_l_2.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_l_2.Name = "NUD_l_2"
        Me.NUD_l_2.Size = New System.Drawing.Size(39, 20)
        Me.NUD_l_2.TabIndex = 311
        Me.NUD_l_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_k_2
        '
        Me.NUD_k_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_k_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_k_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_k_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_k_2.Location = New System.Drawing.Point(213, 2)
        Me.NUD_k_2.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_k_2.Name = "NUD_k_2"
        Me.NUD_k_2.Size = New System.Drawing.Size(39, 20)
        Me.NUD_k_2.TabIndex = 311
        Me.NUD_k_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_h_2
        '
        Me.NUD_h_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_h_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_h_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_h_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_h_2.Location = New System.Drawing.Point(168, 2)
        Me.NUD_h_2.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_h_2.Name = "NUD_h_2"
        Me.NUD_h_2.Size = New System.Drawing.Size(39, 20)
        Me.NUD_h_2.TabIndex = 311
        Me.NUD_h_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_gamInf_2
        '
        Me.NUD_gamInf_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_gamInf_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_gamInf_2.DecimalPlaces = 1
        Me.NUD_gamInf_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_gamInf_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_gamInf_2.Location = New System.Drawing.Point(308, 2)
        Me.NUD_gamInf_2.Maximum = New Decimal(New Integer() {359, 0, 0, 0})
        Me.NUD_gamInf_2.Name = "NUD_gamInf_2"
        Me.NUD_gamInf_2.Size = New System.Drawing.Size(55, 20)
        Me.NUD_gamInf_2.TabIndex = 311
        Me.NUD_gamInf_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_gamInf_2, "Gamma lower bound of the integration (°)")
        Me.NUD_gamInf_2.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'NUD_pic_sta_2
        '
        Me.NUD_pic_sta_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_2.DecimalPlaces = 2
        Me.NUD_pic_sta_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_2.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_pic_sta_2.Location = New System.Drawing.Point(39, 2)
        Me.NUD_pic_sta_2.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_pic_sta_2.Name = "NUD_pic_sta_2"
        Me.NUD_pic_sta_2.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_2.TabIndex = 311
        Me.NUD_pic_sta_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_pic_sta_2, "2Theta lower bound of the integration (°)")
        Me.NUD_pic_sta_2.Value = New Decimal(New Integer() {52, 0, 0, 0})
        '
        'NUD_gamSup_2
        '
        Me.NUD_gamSup_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_gamSup_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_gamSup_2.DecimalPlaces = 1
        Me.NUD_gamSup_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_gamSup_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_gamSup_2.Location = New System.Drawing.Point(368, 2)
        Me.NUD_gamSup_2.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_gamSup_2.Name = "NUD_gamSup_2"
        Me.NUD_gamSup_2.Size = New System.Drawing.Size(55, 20)
        Me.NUD_gamSup_2.TabIndex = 311
        Me.NUD_gamSup_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_gamSup_2, "Gamma upper bound of the integration (°)")
        Me.NUD_gamSup_2.Value = New Decimal(New Integer() {nbe_case_max, 0, 0, 0})
        '
        'Pan_1
        '
        Me.Pan_1.Controls.Add(Me.lbl_1)
        Me.Pan_1.Controls.Add(Me.Button2)
        Me.Pan_1.Controls.Add(Me.NUD_pic_end_1)
        Me.Pan_1.Controls.Add(Me.NUD_Ph_1)
        Me.Pan_1.Controls.Add(Me.NUD_l_1)
        Me.Pan_1.Controls.Add(Me.NUD_k_1)
        Me.Pan_1.Controls.Add(Me.NUD_h_1)
        Me.Pan_1.Controls.Add(Me.NUD_gamInf_1)
        Me.Pan_1.Controls.Add(Me.NUD_pic_sta_1)
        Me.Pan_1.Controls.Add(Me.NUD_gamSup_1)
        Me.Pan_1.Location = New System.Drawing.Point(5, 130)
        Me.Pan_1.Name = "Pan_1"
        Me.Pan_1.Size = New System.Drawing.Size(471, 25)
        Me.Pan_1.TabIndex = 352
        '
        'lbl_1
        '
        Me.lbl_1.AutoSize = True
        Me.lbl_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_1.Location = New System.Drawing.Point(3, 6)
        Me.lbl_1.Name = "lbl_1"
        Me.lbl_1.Size = New System.Drawing.Size(16, 13)
        Me.lbl_1.TabIndex = 313
        Me.lbl_1.Text = "2:"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Silver
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button2.Location = New System.Drawing.Point(20, 7)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(10, 10)
        Me.Button2.TabIndex = 320
        Me.ToolTip1.SetToolTip(Me.Button2, "Change the color of the 2Theta integration limits")
        Me.Button2.UseVisualStyleBackColor = False
        '
        'NUD_pic_end_1
        '
        Me.NUD_pic_end_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_1.DecimalPlaces = 2
        Me.NUD_pic_end_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_1.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_pic_end_1.Location = New System.Drawing.Point(102, 2)
        Me.NUD_pic_end_1.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_pic_end_1.Name = "NUD_pic_end_1"
        Me.NUD_pic_end_1.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_1.TabIndex = 311
        Me.NUD_pic_end_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_pic_end_1, "2Theta upper bound of the integration (°)")
        Me.NUD_pic_end_1.Value = New Decimal(New Integer() {64, 0, 0, 0})
        '
        'NUD_Ph_1
        '
        Me.NUD_Ph_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Ph_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Ph_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Ph_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Ph_1.Location = New System.Drawing.Point(431, 2)
        Me.NUD_Ph_1.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Ph_1.Name = "NUD_Ph_1"
        Me.NUD_Ph_1.Size = New System.Drawing.Size(34, 20)
        Me.NUD_Ph_1.TabIndex = 138
        Me.NUD_Ph_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_Ph_1, "Phase ID")
        '
        'NUD_l_1
        '
        Me.NUD_l_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_l_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_l_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_l_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_l_1.Location = New System.Drawing.Point(258, 2)
        Me.NUD_l_1.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_l_1.Name = "NUD_l_1"
        Me.NUD_l_1.Size = New System.Drawing.Size(39, 20)
        Me.NUD_l_1.TabIndex = 311
        Me.NUD_l_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_k_1
        '
        Me.NUD_k_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_k_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_k_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_k_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_k_1.Location = New System.Drawing.Point(213, 2)
        Me.NUD_k_1.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_k_1.Name = "NUD_k_1"
        Me.NUD_k_1.Size = New System.Drawing.Size(39, 20)
        Me.NUD_k_1.TabIndex = 311
        Me.NUD_k_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_h_1
        '
        Me.NUD_h_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_h_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_h_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_h_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_h_1.Location = New System.Drawing.Point(168, 2)
        Me.NUD_h_1.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_h_1.Name = "NUD_h_1"
        Me.NUD_h_1.Size = New System.Drawing.Size(39, 20)
        Me.NUD_h_1.TabIndex = 311
        Me.NUD_h_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_gamInf_1
        '
        Me.NUD_gamInf_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_gamInf_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_gamInf_1.DecimalPlaces = 1
        Me.NUD_gamInf_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_gamInf_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_gamInf_1.Location = New System.Drawing.Point(308, 2)
        Me.NUD_gamInf_1.Maximum = New Decimal(New Integer() {359, 0, 0, 0})
    End Sub

End Class
