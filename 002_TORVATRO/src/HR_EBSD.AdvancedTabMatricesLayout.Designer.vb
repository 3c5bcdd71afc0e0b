Partial Class HR_EBSD
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart15()
        Me.Btn_Shifts_Animate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Shifts_Animate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.Btn_Shifts_Animate.Location = New System.Drawing.Point(205, 31)
        Me.Btn_Shifts_Animate.Name = "Btn_Shifts_Animate"
        Me.Btn_Shifts_Animate.Size = New System.Drawing.Size(62, 22)
        Me.Btn_Shifts_Animate.TabIndex = 412
        Me.Btn_Shifts_Animate.Text = "Animate"
        Me.Btn_Shifts_Animate.UseVisualStyleBackColor = True
        '
        'NumericUpDown22
        '
        Me.NumericUpDown22.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown22.DecimalPlaces = 1
        Me.NumericUpDown22.Enabled = False
        Me.NumericUpDown22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NumericUpDown22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown22.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NumericUpDown22.Location = New System.Drawing.Point(186, 77)
        Me.NumericUpDown22.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDown22.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NumericUpDown22.Name = "NumericUpDown22"
        Me.NumericUpDown22.Size = New System.Drawing.Size(72, 20)
        Me.NumericUpDown22.TabIndex = 130
        Me.NumericUpDown22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown22.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox5.Checked = True
        Me.CheckBox5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox5.Enabled = False
        Me.CheckBox5.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CheckBox5.Location = New System.Drawing.Point(15, 77)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(85, 19)
        Me.CheckBox5.TabIndex = 410
        Me.CheckBox5.Text = "Auto Scale"
        Me.CheckBox5.UseVisualStyleBackColor = False
        '
        'CheckBox7
        '
        Me.CheckBox7.AutoSize = True
        Me.CheckBox7.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox7.Checked = True
        Me.CheckBox7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox7.Enabled = False
        Me.CheckBox7.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CheckBox7.Location = New System.Drawing.Point(15, 54)
        Me.CheckBox7.Name = "CheckBox7"
        Me.CheckBox7.Size = New System.Drawing.Size(181, 19)
        Me.CheckBox7.TabIndex = 409
        Me.CheckBox7.Text = "Write peak height / Weights"
        Me.CheckBox7.UseVisualStyleBackColor = False
        '
        'ComboBox2
        '
        Me.ComboBox2.BackColor = System.Drawing.Color.DodgerBlue
        Me.ComboBox2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"9", "25", "49", "81"})
        Me.ComboBox2.Location = New System.Drawing.Point(179, 173)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(79, 21)
        Me.ComboBox2.TabIndex = 126
        '
        'CheckBox8
        '
        Me.CheckBox8.AutoSize = True
        Me.CheckBox8.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox8.Enabled = False
        Me.CheckBox8.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CheckBox8.Location = New System.Drawing.Point(15, 146)
        Me.CheckBox8.Name = "CheckBox8"
        Me.CheckBox8.Size = New System.Drawing.Size(184, 19)
        Me.CheckBox8.TabIndex = 410
        Me.CheckBox8.Text = "Recomputed shifts iteration:"
        Me.CheckBox8.UseVisualStyleBackColor = False
        '
        'CheckBox9
        '
        Me.CheckBox9.AutoSize = True
        Me.CheckBox9.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox9.Checked = True
        Me.CheckBox9.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox9.Enabled = False
        Me.CheckBox9.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CheckBox9.Location = New System.Drawing.Point(15, 31)
        Me.CheckBox9.Name = "CheckBox9"
        Me.CheckBox9.Size = New System.Drawing.Size(86, 19)
        Me.CheckBox9.TabIndex = 409
        Me.CheckBox9.Text = "Show Shift"
        Me.CheckBox9.UseVisualStyleBackColor = False
        '
        'Label182
        '
        Me.Label182.AutoSize = True
        Me.Label182.BackColor = System.Drawing.Color.Transparent
        Me.Label182.Enabled = False
        Me.Label182.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label182.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label182.Location = New System.Drawing.Point(106, 78)
        Me.Label182.Name = "Label182"
        Me.Label182.Size = New System.Drawing.Size(74, 15)
        Me.Label182.TabIndex = 131
        Me.Label182.Text = "Arrows size:"
        '
        'CheckBox10
        '
        Me.CheckBox10.AutoSize = True
        Me.CheckBox10.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox10.Checked = True
        Me.CheckBox10.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox10.Enabled = False
        Me.CheckBox10.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CheckBox10.Location = New System.Drawing.Point(15, 100)
        Me.CheckBox10.Name = "CheckBox10"
        Me.CheckBox10.Size = New System.Drawing.Size(113, 19)
        Me.CheckBox10.TabIndex = 410
        Me.CheckBox10.Text = "Measured shifts"
        Me.CheckBox10.UseVisualStyleBackColor = False
        '
        'Label183
        '
        Me.Label183.AutoSize = True
        Me.Label183.BackColor = System.Drawing.Color.Transparent
        Me.Label183.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label183.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label183.Location = New System.Drawing.Point(24, 175)
        Me.Label183.Name = "Label183"
        Me.Label183.Size = New System.Drawing.Size(137, 15)
        Me.Label183.TabIndex = 125
        Me.Label183.Text = "# Shifts to be displayed:"
        '
        'CheckBox11
        '
        Me.CheckBox11.AutoSize = True
        Me.CheckBox11.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox11.Enabled = False
        Me.CheckBox11.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CheckBox11.Location = New System.Drawing.Point(15, 123)
        Me.CheckBox11.Name = "CheckBox11"
        Me.CheckBox11.Size = New System.Drawing.Size(240, 19)
        Me.CheckBox11.TabIndex = 410
        Me.CheckBox11.Text = "Computed shifts from the first solution"
        Me.CheckBox11.UseVisualStyleBackColor = False
        '
        'PB_Residuals_TGT
        '
        Me.PB_Residuals_TGT.BackColor = System.Drawing.Color.Silver
        Me.PB_Residuals_TGT.Location = New System.Drawing.Point(717, 4)
        Me.PB_Residuals_TGT.Name = "PB_Residuals_TGT"
        Me.PB_Residuals_TGT.Size = New System.Drawing.Size(389, 361)
        Me.PB_Residuals_TGT.TabIndex = 494
        Me.PB_Residuals_TGT.TabStop = False
        '
        'PB_Residuals_REF
        '
        Me.PB_Residuals_REF.BackColor = System.Drawing.Color.Silver
        Me.PB_Residuals_REF.Location = New System.Drawing.Point(322, 4)
        Me.PB_Residuals_REF.Name = "PB_Residuals_REF"
        Me.PB_Residuals_REF.Size = New System.Drawing.Size(389, 361)
        Me.PB_Residuals_REF.TabIndex = 493
        Me.PB_Residuals_REF.TabStop = False
        '
        'TAB_Adv
        '
        Me.TAB_Adv.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Adv.Controls.Add(Me.Label166)
        Me.TAB_Adv.Controls.Add(Me.Btn_TAB_Adv_DrawMaps)
        Me.TAB_Adv.Controls.Add(Me.Label244)
        Me.TAB_Adv.Controls.Add(Me.Lbl_TAB_Adv_MatRESU_02)
        Me.TAB_Adv.Controls.Add(Me.Lbl_TAB_Adv_MatRESU_12)
        Me.TAB_Adv.Controls.Add(Me.Lbl_TAB_Adv_MatRESU_22)
        Me.TAB_Adv.Controls.Add(Me.Label231)
        Me.TAB_Adv.Controls.Add(Me.Label232)
        Me.TAB_Adv.Controls.Add(Me.Label233)
        Me.TAB_Adv.Controls.Add(Me.Lbl_TAB_Adv_MatRESU_01)
        Me.TAB_Adv.Controls.Add(Me.Lbl_TAB_Adv_MatRESU_11)
        Me.TAB_Adv.Controls.Add(Me.Lbl_TAB_Adv_MatRESU_21)
        Me.TAB_Adv.Controls.Add(Me.Label237)
        Me.TAB_Adv.Controls.Add(Me.Label238)
        Me.TAB_Adv.Controls.Add(Me.Label239)
        Me.TAB_Adv.Controls.Add(Me.Label240)
        Me.TAB_Adv.Controls.Add(Me.Lbl_TAB_Adv_MatRESU_00)
        Me.TAB_Adv.Controls.Add(Me.Lbl_TAB_Adv_MatRESU_10)
        Me.TAB_Adv.Controls.Add(Me.Lbl_TAB_Adv_MatRESU_20)
        Me.TAB_Adv.Controls.Add(Me.FlowLayoutPanel7)
        Me.TAB_Adv.Controls.Add(Me.Label148)
        Me.TAB_Adv.Controls.Add(Me.Lbl_TAB_Adv_MatDICM_02)
        Me.TAB_Adv.Controls.Add(Me.Lbl_TAB_Adv_MatDICM_12)
        Me.TAB_Adv.Controls.Add(Me.Lbl_TAB_Adv_MatDICM_22)
        Me.TAB_Adv.Controls.Add(Me.Label204)
        Me.TAB_Adv.Controls.Add(Me.Label205)
        Me.TAB_Adv.Controls.Add(Me.Label206)
        Me.TAB_Adv.Controls.Add(Me.Lbl_TAB_Adv_MatDICM_01)
        Me.TAB_Adv.Controls.Add(Me.Lbl_TAB_Adv_MatDICM_11)
        Me.TAB_Adv.Controls.Add(Me.Lbl_TAB_Adv_MatDICM_21)
        Me.TAB_Adv.Controls.Add(Me.Label216)
        Me.TAB_Adv.Controls.Add(Me.Label217)
        Me.TAB_Adv.Controls.Add(Me.Label224)
        Me.TAB_Adv.Controls.Add(Me.Label225)
        Me.TAB_Adv.Controls.Add(Me.Lbl_TAB_Adv_MatDICM_00)
        Me.TAB_Adv.Controls.Add(Me.Lbl_TAB_Adv_MatDICM_10)
        Me.TAB_Adv.Controls.Add(Me.Lbl_TAB_Adv_MatDICM_20)
        Me.TAB_Adv.Controls.Add(Me.Label150)
        Me.TAB_Adv.Controls.Add(Me.Label154)
        Me.TAB_Adv.Controls.Add(Me.Label155)
        Me.TAB_Adv.Controls.Add(Me.Label156)
        Me.TAB_Adv.Controls.Add(Me.Label158)
        Me.TAB_Adv.Controls.Add(Me.Label161)
        Me.TAB_Adv.Controls.Add(Me.Label162)
        Me.TAB_Adv.Controls.Add(Me.Label163)
        Me.TAB_Adv.Controls.Add(Me.Label170)
        Me.TAB_Adv.Controls.Add(Me.FlowLayoutPanel5)
        Me.TAB_Adv.Controls.Add(Me.FlowLayoutPanel6)
        Me.TAB_Adv.Controls.Add(Me.btn_reindextation)
        Me.TAB_Adv.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TAB_Adv.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Adv.Name = "TAB_Adv"
        Me.TAB_Adv.Size = New System.Drawing.Size(1241, 704)
        Me.TAB_Adv.TabIndex = 32
        Me.TAB_Adv.Text = "Advanced / Special"
        '
        'Label166
        '
        Me.Label166.AutoSize = True
        Me.Label166.BackColor = System.Drawing.Color.Transparent
        Me.Label166.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label166.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label166.Location = New System.Drawing.Point(925, 216)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(206, 15)
        Me.Label166.TabIndex = 825
        Me.Label166.Text = "*Map Options set from TAB  Results"
        '
        'Btn_TAB_Adv_DrawMaps
        '
        Me.Btn_TAB_Adv_DrawMaps.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_TAB_Adv_DrawMaps.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_TAB_Adv_DrawMaps.FlatAppearance.BorderSize = 0
        Me.Btn_TAB_Adv_DrawMaps.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_Adv_DrawMaps.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_TAB_Adv_DrawMaps.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_TAB_Adv_DrawMaps.Location = New System.Drawing.Point(876, 251)
        Me.Btn_TAB_Adv_DrawMaps.Name = "Btn_TAB_Adv_DrawMaps"
        Me.Btn_TAB_Adv_DrawMaps.Size = New System.Drawing.Size(303, 153)
        Me.Btn_TAB_Adv_DrawMaps.TabIndex = 824
        Me.Btn_TAB_Adv_DrawMaps.Text = "Draw Advanced Maps"
        Me.Btn_TAB_Adv_DrawMaps.UseVisualStyleBackColor = False
        '
        'Label244
        '
        Me.Label244.AutoSize = True
        Me.Label244.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label244.Font = New System.Drawing.Font("Segoe UI Semibold", 9.5!, System.Drawing.FontStyle.Bold)
        Me.Label244.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label244.Location = New System.Drawing.Point(888, 32)
        Me.Label244.Name = "Label244"
        Me.Label244.Size = New System.Drawing.Size(220, 17)
        Me.Label244.TabIndex = 823
        Me.Label244.Text = "From DICM (used for DIC Analysis):"
        '
        'Lbl_TAB_Adv_MatRESU_02
        '
        Me.Lbl_TAB_Adv_MatRESU_02.AutoSize = True
        Me.Lbl_TAB_Adv_MatRESU_02.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_TAB_Adv_MatRESU_02.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_TAB_Adv_MatRESU_02.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_TAB_Adv_MatRESU_02.Location = New System.Drawing.Point(1018, 141)
        Me.Lbl_TAB_Adv_MatRESU_02.Name = "Lbl_TAB_Adv_MatRESU_02"
        Me.Lbl_TAB_Adv_MatRESU_02.Size = New System.Drawing.Size(52, 15)
        Me.Lbl_TAB_Adv_MatRESU_02.TabIndex = 820
        Me.Lbl_TAB_Adv_MatRESU_02.Text = "+0.0000"
        Me.Lbl_TAB_Adv_MatRESU_02.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_TAB_Adv_MatRESU_12
        '
        Me.Lbl_TAB_Adv_MatRESU_12.AutoSize = True
        Me.Lbl_TAB_Adv_MatRESU_12.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_TAB_Adv_MatRESU_12.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Lbl_TAB_Adv_MatRESU_12.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_TAB_Adv_MatRESU_12.Location = New System.Drawing.Point(1018, 160)
        Me.Lbl_TAB_Adv_MatRESU_12.Name = "Lbl_TAB_Adv_MatRESU_12"
        Me.Lbl_TAB_Adv_MatRESU_12.Size = New System.Drawing.Size(52, 15)
        Me.Lbl_TAB_Adv_MatRESU_12.TabIndex = 821
        Me.Lbl_TAB_Adv_MatRESU_12.Text = "+0.0000"
        Me.Lbl_TAB_Adv_MatRESU_12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_TAB_Adv_MatRESU_22
        '
        Me.Lbl_TAB_Adv_MatRESU_22.AutoSize = True
        Me.Lbl_TAB_Adv_MatRESU_22.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_TAB_Adv_MatRESU_22.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Lbl_TAB_Adv_MatRESU_22.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_TAB_Adv_MatRESU_22.Location = New System.Drawing.Point(1018, 179)
        Me.Lbl_TAB_Adv_MatRESU_22.Name = "Lbl_TAB_Adv_MatRESU_22"
        Me.Lbl_TAB_Adv_MatRESU_22.Size = New System.Drawing.Size(52, 15)
        Me.Lbl_TAB_Adv_MatRESU_22.TabIndex = 822
        Me.Lbl_TAB_Adv_MatRESU_22.Text = "+0.0000"
        Me.Lbl_TAB_Adv_MatRESU_22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label231
        '
        Me.Label231.AutoSize = True
        Me.Label231.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label231.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label231.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label231.Location = New System.Drawing.Point(1006, 140)
        Me.Label231.Name = "Label231"
        Me.Label231.Size = New System.Drawing.Size(11, 17)
        Me.Label231.TabIndex = 817
        Me.Label231.Text = "|"
        '
        'Label232
        '
        Me.Label232.AutoSize = True
        Me.Label232.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label232.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label232.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label232.Location = New System.Drawing.Point(1006, 159)
        Me.Label232.Name = "Label232"
        Me.Label232.Size = New System.Drawing.Size(11, 17)
        Me.Label232.TabIndex = 818
        Me.Label232.Text = "|"
        '
        'Label233
        '
        Me.Label233.AutoSize = True
        Me.Label233.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label233.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label233.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label233.Location = New System.Drawing.Point(1006, 178)
        Me.Label233.Name = "Label233"
        Me.Label233.Size = New System.Drawing.Size(11, 17)
        Me.Label233.TabIndex = 819
        Me.Label233.Text = "|"
        '
        'Lbl_TAB_Adv_MatRESU_01
        '
        Me.Lbl_TAB_Adv_MatRESU_01.AutoSize = True
        Me.Lbl_TAB_Adv_MatRESU_01.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_TAB_Adv_MatRESU_01.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_TAB_Adv_MatRESU_01.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_TAB_Adv_MatRESU_01.Location = New System.Drawing.Point(953, 141)
        Me.Lbl_TAB_Adv_MatRESU_01.Name = "Lbl_TAB_Adv_MatRESU_01"
        Me.Lbl_TAB_Adv_MatRESU_01.Size = New System.Drawing.Size(52, 15)
        Me.Lbl_TAB_Adv_MatRESU_01.TabIndex = 814
        Me.Lbl_TAB_Adv_MatRESU_01.Text = "+0.0000"
        Me.Lbl_TAB_Adv_MatRESU_01.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_TAB_Adv_MatRESU_11
        '
        Me.Lbl_TAB_Adv_MatRESU_11.AutoSize = True
        Me.Lbl_TAB_Adv_MatRESU_11.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_TAB_Adv_MatRESU_11.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Lbl_TAB_Adv_MatRESU_11.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_TAB_Adv_MatRESU_11.Location = New System.Drawing.Point(953, 160)
        Me.Lbl_TAB_Adv_MatRESU_11.Name = "Lbl_TAB_Adv_MatRESU_11"
        Me.Lbl_TAB_Adv_MatRESU_11.Size = New System.Drawing.Size(52, 15)
        Me.Lbl_TAB_Adv_MatRESU_11.TabIndex = 815
        Me.Lbl_TAB_Adv_MatRESU_11.Text = "+0.0000"
        Me.Lbl_TAB_Adv_MatRESU_11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_TAB_Adv_MatRESU_21
        '
        Me.Lbl_TAB_Adv_MatRESU_21.AutoSize = True
        Me.Lbl_TAB_Adv_MatRESU_21.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_TAB_Adv_MatRESU_21.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Lbl_TAB_Adv_MatRESU_21.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_TAB_Adv_MatRESU_21.Location = New System.Drawing.Point(953, 179)
        Me.Lbl_TAB_Adv_MatRESU_21.Name = "Lbl_TAB_Adv_MatRESU_21"
        Me.Lbl_TAB_Adv_MatRESU_21.Size = New System.Drawing.Size(52, 15)
        Me.Lbl_TAB_Adv_MatRESU_21.TabIndex = 816
        Me.Lbl_TAB_Adv_MatRESU_21.Text = "+0.0000"
        Me.Lbl_TAB_Adv_MatRESU_21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label237
        '
        Me.Label237.AutoSize = True
        Me.Label237.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label237.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label237.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label237.Location = New System.Drawing.Point(941, 140)
        Me.Label237.Name = "Label237"
        Me.Label237.Size = New System.Drawing.Size(11, 17)
        Me.Label237.TabIndex = 811
        Me.Label237.Text = "|"
        '
        'Label238
        '
        Me.Label238.AutoSize = True
        Me.Label238.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label238.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label238.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label238.Location = New System.Drawing.Point(941, 159)
        Me.Label238.Name = "Label238"
        Me.Label238.Size = New System.Drawing.Size(11, 17)
        Me.Label238.TabIndex = 812
        Me.Label238.Text = "|"
        '
        'Label239
        '
        Me.Label239.AutoSize = True
        Me.Label239.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label239.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label239.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label239.Location = New System.Drawing.Point(941, 178)
        Me.Label239.Name = "Label239"
        Me.Label239.Size = New System.Drawing.Size(11, 17)
        Me.Label239.TabIndex = 813
        Me.Label239.Text = "|"
        '
        'Label240
        '
        Me.Label240.AutoSize = True
        Me.Label240.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label240.Font = New System.Drawing.Font("Segoe UI Semibold", 9.5!, System.Drawing.FontStyle.Bold)
        Me.Label240.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label240.Location = New System.Drawing.Point(888, 118)
        Me.Label240.Name = "Label240"
        Me.Label240.Size = New System.Drawing.Size(261, 17)
        Me.Label240.TabIndex = 807
        Me.Label240.Text = "From RESU (May differ if recomputed sol.)"
        '
        'Lbl_TAB_Adv_MatRESU_00
        '
        Me.Lbl_TAB_Adv_MatRESU_00.AutoSize = True
        Me.Lbl_TAB_Adv_MatRESU_00.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_TAB_Adv_MatRESU_00.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_TAB_Adv_MatRESU_00.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_TAB_Adv_MatRESU_00.Location = New System.Drawing.Point(888, 141)
        Me.Lbl_TAB_Adv_MatRESU_00.Name = "Lbl_TAB_Adv_MatRESU_00"
        Me.Lbl_TAB_Adv_MatRESU_00.Size = New System.Drawing.Size(52, 15)
        Me.Lbl_TAB_Adv_MatRESU_00.TabIndex = 808
        Me.Lbl_TAB_Adv_MatRESU_00.Text = "+0.0000"
        Me.Lbl_TAB_Adv_MatRESU_00.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_TAB_Adv_MatRESU_10
        '
        Me.Lbl_TAB_Adv_MatRESU_10.AutoSize = True
        Me.Lbl_TAB_Adv_MatRESU_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_TAB_Adv_MatRESU_10.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Lbl_TAB_Adv_MatRESU_10.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_TAB_Adv_MatRESU_10.Location = New System.Drawing.Point(888, 160)
        Me.Lbl_TAB_Adv_MatRESU_10.Name = "Lbl_TAB_Adv_MatRESU_10"
        Me.Lbl_TAB_Adv_MatRESU_10.Size = New System.Drawing.Size(52, 15)
        Me.Lbl_TAB_Adv_MatRESU_10.TabIndex = 809
        Me.Lbl_TAB_Adv_MatRESU_10.Text = "+0.0000"
        Me.Lbl_TAB_Adv_MatRESU_10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_TAB_Adv_MatRESU_20
        '
        Me.Lbl_TAB_Adv_MatRESU_20.AutoSize = True
        Me.Lbl_TAB_Adv_MatRESU_20.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_TAB_Adv_MatRESU_20.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Lbl_TAB_Adv_MatRESU_20.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_TAB_Adv_MatRESU_20.Location = New System.Drawing.Point(888, 179)
        Me.Lbl_TAB_Adv_MatRESU_20.Name = "Lbl_TAB_Adv_MatRESU_20"
        Me.Lbl_TAB_Adv_MatRESU_20.Size = New System.Drawing.Size(52, 15)
        Me.Lbl_TAB_Adv_MatRESU_20.TabIndex = 810
        Me.Lbl_TAB_Adv_MatRESU_20.Text = "+0.0000"
        Me.Lbl_TAB_Adv_MatRESU_20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'FlowLayoutPanel7
        '
        Me.FlowLayoutPanel7.Controls.Add(Me.Panel12)
        Me.FlowLayoutPanel7.Controls.Add(Me.Panel64)
        Me.FlowLayoutPanel7.Controls.Add(Me.Panel65)
        Me.FlowLayoutPanel7.Controls.Add(Me.Panel66)
        Me.FlowLayoutPanel7.Controls.Add(Me.Panel67)
        Me.FlowLayoutPanel7.Controls.Add(Me.Panel68)
        Me.FlowLayoutPanel7.Location = New System.Drawing.Point(770, 82)
        Me.FlowLayoutPanel7.Name = "FlowLayoutPanel7"
        Me.FlowLayoutPanel7.Size = New System.Drawing.Size(102, 526)
        Me.FlowLayoutPanel7.TabIndex = 806
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel12.Controls.Add(Me.RB_TAB_Adv_Unit_Wij_DEG)
        Me.Panel12.Controls.Add(Me.RB_TAB_Adv_Unit_Wij_RAD)
        Me.Panel12.Location = New System.Drawing.Point(3, 3)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(97, 84)
        Me.Panel12.TabIndex = 748
        '
        'RB_TAB_Adv_Unit_Wij_DEG
        '
        Me.RB_TAB_Adv_Unit_Wij_DEG.AutoSize = True
        Me.RB_TAB_Adv_Unit_Wij_DEG.BackColor = System.Drawing.Color.Transparent
        Me.RB_TAB_Adv_Unit_Wij_DEG.Checked = True
        Me.RB_TAB_Adv_Unit_Wij_DEG.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_TAB_Adv_Unit_Wij_DEG.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_TAB_Adv_Unit_Wij_DEG.Location = New System.Drawing.Point(13, 7)
        Me.RB_TAB_Adv_Unit_Wij_DEG.Name = "RB_TAB_Adv_Unit_Wij_DEG"
        Me.RB_TAB_Adv_Unit_Wij_DEG.Size = New System.Drawing.Size(67, 19)
        Me.RB_TAB_Adv_Unit_Wij_DEG.TabIndex = 722
        Me.RB_TAB_Adv_Unit_Wij_DEG.TabStop = True
        Me.RB_TAB_Adv_Unit_Wij_DEG.Text = "Degrees"
        Me.RB_TAB_Adv_Unit_Wij_DEG.UseVisualStyleBackColor = False
        '
        'RB_TAB_Adv_Unit_Wij_RAD
        '
        Me.RB_TAB_Adv_Unit_Wij_RAD.AutoSize = True
        Me.RB_TAB_Adv_Unit_Wij_RAD.BackColor = System.Drawing.Color.Transparent
        Me.RB_TAB_Adv_Unit_Wij_RAD.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_TAB_Adv_Unit_Wij_RAD.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_TAB_Adv_Unit_Wij_RAD.Location = New System.Drawing.Point(13, 30)
        Me.RB_TAB_Adv_Unit_Wij_RAD.Name = "RB_TAB_Adv_Unit_Wij_RAD"
        Me.RB_TAB_Adv_Unit_Wij_RAD.Size = New System.Drawing.Size(66, 19)
        Me.RB_TAB_Adv_Unit_Wij_RAD.TabIndex = 723
        Me.RB_TAB_Adv_Unit_Wij_RAD.Text = "Radians"
        Me.RB_TAB_Adv_Unit_Wij_RAD.UseVisualStyleBackColor = False
        '
        'Panel64
        '
        Me.Panel64.Location = New System.Drawing.Point(3, 93)
        Me.Panel64.Name = "Panel64"
        Me.Panel64.Size = New System.Drawing.Size(98, 5)
        Me.Panel64.TabIndex = 752
        '
        'Panel65
        '
        Me.Panel65.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel65.Controls.Add(Me.RB_TAB_Adv_Unit_Eij_Std)
        Me.Panel65.Controls.Add(Me.RB_TAB_Adv_Unit_Eij_µst)
        Me.Panel65.Location = New System.Drawing.Point(3, 104)
        Me.Panel65.Name = "Panel65"
        Me.Panel65.Size = New System.Drawing.Size(98, 84)
        Me.Panel65.TabIndex = 749
        '
        'RB_TAB_Adv_Unit_Eij_Std
        '
        Me.RB_TAB_Adv_Unit_Eij_Std.AutoSize = True
        Me.RB_TAB_Adv_Unit_Eij_Std.BackColor = System.Drawing.Color.Transparent
        Me.RB_TAB_Adv_Unit_Eij_Std.Checked = True
        Me.RB_TAB_Adv_Unit_Eij_Std.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_TAB_Adv_Unit_Eij_Std.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_TAB_Adv_Unit_Eij_Std.Location = New System.Drawing.Point(14, 5)
        Me.RB_TAB_Adv_Unit_Eij_Std.Name = "RB_TAB_Adv_Unit_Eij_Std"
        Me.RB_TAB_Adv_Unit_Eij_Std.Size = New System.Drawing.Size(72, 19)
        Me.RB_TAB_Adv_Unit_Eij_Std.TabIndex = 726
        Me.RB_TAB_Adv_Unit_Eij_Std.TabStop = True
        Me.RB_TAB_Adv_Unit_Eij_Std.Text = "Standard"
        Me.RB_TAB_Adv_Unit_Eij_Std.UseVisualStyleBackColor = False
        '
        'RB_TAB_Adv_Unit_Eij_µst
        '
        Me.RB_TAB_Adv_Unit_Eij_µst.AutoSize = True
        Me.RB_TAB_Adv_Unit_Eij_µst.BackColor = System.Drawing.Color.Transparent
        Me.RB_TAB_Adv_Unit_Eij_µst.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_TAB_Adv_Unit_Eij_µst.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_TAB_Adv_Unit_Eij_µst.Location = New System.Drawing.Point(14, 30)
        Me.RB_TAB_Adv_Unit_Eij_µst.Name = "RB_TAB_Adv_Unit_Eij_µst"
        Me.RB_TAB_Adv_Unit_Eij_µst.Size = New System.Drawing.Size(61, 19)
        Me.RB_TAB_Adv_Unit_Eij_µst.TabIndex = 727
        Me.RB_TAB_Adv_Unit_Eij_µst.Text = "µstrain"
        Me.RB_TAB_Adv_Unit_Eij_µst.UseVisualStyleBackColor = False
        '
        'Panel66
        '
        Me.Panel66.Location = New System.Drawing.Point(3, 194)
        Me.Panel66.Name = "Panel66"
        Me.Panel66.Size = New System.Drawing.Size(98, 5)
        Me.Panel66.TabIndex = 753
        '
        'Panel67
        '
        Me.Panel67.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel67.Controls.Add(Me.CB_TAB_Adv_INDvsSR_Dis_____Abs)
        Me.Panel67.Controls.Add(Me.CB_TAB_Adv_INDvsSR_Wij_CS1_Abs)
        Me.Panel67.Controls.Add(Me.CB_TAB_Adv_IGvsSR__Dis_____Abs)
        Me.Panel67.Controls.Add(Me.CB_TAB_Adv_IGvsSR__Wij_CSd_Abs)
        Me.Panel67.Location = New System.Drawing.Point(3, 205)
        Me.Panel67.Name = "Panel67"
        Me.Panel67.Size = New System.Drawing.Size(98, 114)
        Me.Panel67.TabIndex = 755
        '
        'CB_TAB_Adv_INDvsSR_Dis_____Abs
        '
        Me.CB_TAB_Adv_INDvsSR_Dis_____Abs.AutoSize = True
        Me.CB_TAB_Adv_INDvsSR_Dis_____Abs.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Adv_INDvsSR_Dis_____Abs.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Adv_INDvsSR_Dis_____Abs.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Adv_INDvsSR_Dis_____Abs.Location = New System.Drawing.Point(6, 91)
        Me.CB_TAB_Adv_INDvsSR_Dis_____Abs.Name = "CB_TAB_Adv_INDvsSR_Dis_____Abs"
        Me.CB_TAB_Adv_INDvsSR_Dis_____Abs.Size = New System.Drawing.Size(86, 19)
        Me.CB_TAB_Adv_INDvsSR_Dis_____Abs.TabIndex = 800
        Me.CB_TAB_Adv_INDvsSR_Dis_____Abs.Text = "Abs. values"
        Me.CB_TAB_Adv_INDvsSR_Dis_____Abs.UseVisualStyleBackColor = False
        '
        'CB_TAB_Adv_INDvsSR_Wij_CS1_Abs
        '
        Me.CB_TAB_Adv_INDvsSR_Wij_CS1_Abs.AutoSize = True
        Me.CB_TAB_Adv_INDvsSR_Wij_CS1_Abs.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Adv_INDvsSR_Wij_CS1_Abs.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Adv_INDvsSR_Wij_CS1_Abs.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Adv_INDvsSR_Wij_CS1_Abs.Location = New System.Drawing.Point(6, 62)
        Me.CB_TAB_Adv_INDvsSR_Wij_CS1_Abs.Name = "CB_TAB_Adv_INDvsSR_Wij_CS1_Abs"
        Me.CB_TAB_Adv_INDvsSR_Wij_CS1_Abs.Size = New System.Drawing.Size(86, 19)
        Me.CB_TAB_Adv_INDvsSR_Wij_CS1_Abs.TabIndex = 799
        Me.CB_TAB_Adv_INDvsSR_Wij_CS1_Abs.Text = "Abs. values"
        Me.CB_TAB_Adv_INDvsSR_Wij_CS1_Abs.UseVisualStyleBackColor = False
        '
        'CB_TAB_Adv_IGvsSR__Dis_____Abs
        '
        Me.CB_TAB_Adv_IGvsSR__Dis_____Abs.AutoSize = True
        Me.CB_TAB_Adv_IGvsSR__Dis_____Abs.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Adv_IGvsSR__Dis_____Abs.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Adv_IGvsSR__Dis_____Abs.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Adv_IGvsSR__Dis_____Abs.Location = New System.Drawing.Point(6, 33)
        Me.CB_TAB_Adv_IGvsSR__Dis_____Abs.Name = "CB_TAB_Adv_IGvsSR__Dis_____Abs"
        Me.CB_TAB_Adv_IGvsSR__Dis_____Abs.Size = New System.Drawing.Size(86, 19)
        Me.CB_TAB_Adv_IGvsSR__Dis_____Abs.TabIndex = 798
        Me.CB_TAB_Adv_IGvsSR__Dis_____Abs.Text = "Abs. values"
        Me.CB_TAB_Adv_IGvsSR__Dis_____Abs.UseVisualStyleBackColor = False
        '
        'CB_TAB_Adv_IGvsSR__Wij_CSd_Abs
        '
        Me.CB_TAB_Adv_IGvsSR__Wij_CSd_Abs.AutoSize = True
        Me.CB_TAB_Adv_IGvsSR__Wij_CSd_Abs.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Adv_IGvsSR__Wij_CSd_Abs.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Adv_IGvsSR__Wij_CSd_Abs.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Adv_IGvsSR__Wij_CSd_Abs.Location = New System.Drawing.Point(6, 4)
        Me.CB_TAB_Adv_IGvsSR__Wij_CSd_Abs.Name = "CB_TAB_Adv_IGvsSR__Wij_CSd_Abs"
        Me.CB_TAB_Adv_IGvsSR__Wij_CSd_Abs.Size = New System.Drawing.Size(86, 19)
        Me.CB_TAB_Adv_IGvsSR__Wij_CSd_Abs.TabIndex = 797
        Me.CB_TAB_Adv_IGvsSR__Wij_CSd_Abs.Text = "Abs. values"
        Me.CB_TAB_Adv_IGvsSR__Wij_CSd_Abs.UseVisualStyleBackColor = False
        '
        'Panel68
        '
        Me.Panel68.Location = New System.Drawing.Point(3, 325)
        Me.Panel68.Name = "Panel68"
        Me.Panel68.Size = New System.Drawing.Size(98, 5)
        Me.Panel68.TabIndex = 753
        '
        'Label148
        '
        Me.Label148.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label148.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label148.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label148.Location = New System.Drawing.Point(772, 9)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(100, 67)
        Me.Label148.TabIndex = 805
        Me.Label148.Text = "Units Selection"
        Me.Label148.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_TAB_Adv_MatDICM_02
        '
        Me.Lbl_TAB_Adv_MatDICM_02.AutoSize = True
        Me.Lbl_TAB_Adv_MatDICM_02.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_TAB_Adv_MatDICM_02.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_TAB_Adv_MatDICM_02.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_TAB_Adv_MatDICM_02.Location = New System.Drawing.Point(1018, 53)
        Me.Lbl_TAB_Adv_MatDICM_02.Name = "Lbl_TAB_Adv_MatDICM_02"
        Me.Lbl_TAB_Adv_MatDICM_02.Size = New System.Drawing.Size(52, 15)
        Me.Lbl_TAB_Adv_MatDICM_02.TabIndex = 802
        Me.Lbl_TAB_Adv_MatDICM_02.Text = "+0.0000"
        Me.Lbl_TAB_Adv_MatDICM_02.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_TAB_Adv_MatDICM_12
        '
        Me.Lbl_TAB_Adv_MatDICM_12.AutoSize = True
        Me.Lbl_TAB_Adv_MatDICM_12.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_TAB_Adv_MatDICM_12.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Lbl_TAB_Adv_MatDICM_12.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_TAB_Adv_MatDICM_12.Location = New System.Drawing.Point(1018, 72)
        Me.Lbl_TAB_Adv_MatDICM_12.Name = "Lbl_TAB_Adv_MatDICM_12"
        Me.Lbl_TAB_Adv_MatDICM_12.Size = New System.Drawing.Size(52, 15)
        Me.Lbl_TAB_Adv_MatDICM_12.TabIndex = 803
        Me.Lbl_TAB_Adv_MatDICM_12.Text = "+0.0000"
        Me.Lbl_TAB_Adv_MatDICM_12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_TAB_Adv_MatDICM_22
        '
        Me.Lbl_TAB_Adv_MatDICM_22.AutoSize = True
        Me.Lbl_TAB_Adv_MatDICM_22.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_TAB_Adv_MatDICM_22.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Lbl_TAB_Adv_MatDICM_22.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_TAB_Adv_MatDICM_22.Location = New System.Drawing.Point(1018, 91)
        Me.Lbl_TAB_Adv_MatDICM_22.Name = "Lbl_TAB_Adv_MatDICM_22"
        Me.Lbl_TAB_Adv_MatDICM_22.Size = New System.Drawing.Size(52, 15)
        Me.Lbl_TAB_Adv_MatDICM_22.TabIndex = 804
        Me.Lbl_TAB_Adv_MatDICM_22.Text = "+0.0000"
        Me.Lbl_TAB_Adv_MatDICM_22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label204
        '
        Me.Label204.AutoSize = True
        Me.Label204.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label204.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label204.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label204.Location = New System.Drawing.Point(1006, 52)
        Me.Label204.Name = "Label204"
        Me.Label204.Size = New System.Drawing.Size(11, 17)
        Me.Label204.TabIndex = 799
        Me.Label204.Text = "|"
        '
        'Label205
        '
        Me.Label205.AutoSize = True
        Me.Label205.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label205.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label205.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label205.Location = New System.Drawing.Point(1006, 71)
        Me.Label205.Name = "Label205"
        Me.Label205.Size = New System.Drawing.Size(11, 17)
        Me.Label205.TabIndex = 800
        Me.Label205.Text = "|"
        '
        'Label206
        '
        Me.Label206.AutoSize = True
        Me.Label206.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label206.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label206.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label206.Location = New System.Drawing.Point(1006, 90)
        Me.Label206.Name = "Label206"
        Me.Label206.Size = New System.Drawing.Size(11, 17)
        Me.Label206.TabIndex = 801
        Me.Label206.Text = "|"
        '
        'Lbl_TAB_Adv_MatDICM_01
        '
        Me.Lbl_TAB_Adv_MatDICM_01.AutoSize = True
        Me.Lbl_TAB_Adv_MatDICM_01.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_TAB_Adv_MatDICM_01.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_TAB_Adv_MatDICM_01.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_TAB_Adv_MatDICM_01.Location = New System.Drawing.Point(953, 53)
        Me.Lbl_TAB_Adv_MatDICM_01.Name = "Lbl_TAB_Adv_MatDICM_01"
        Me.Lbl_TAB_Adv_MatDICM_01.Size = New System.Drawing.Size(52, 15)
        Me.Lbl_TAB_Adv_MatDICM_01.TabIndex = 796
        Me.Lbl_TAB_Adv_MatDICM_01.Text = "+0.0000"
        Me.Lbl_TAB_Adv_MatDICM_01.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_TAB_Adv_MatDICM_11
        '
        Me.Lbl_TAB_Adv_MatDICM_11.AutoSize = True
        Me.Lbl_TAB_Adv_MatDICM_11.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_TAB_Adv_MatDICM_11.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Lbl_TAB_Adv_MatDICM_11.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_TAB_Adv_MatDICM_11.Location = New System.Drawing.Point(953, 72)
        Me.Lbl_TAB_Adv_MatDICM_11.Name = "Lbl_TAB_Adv_MatDICM_11"
        Me.Lbl_TAB_Adv_MatDICM_11.Size = New System.Drawing.Size(52, 15)
        Me.Lbl_TAB_Adv_MatDICM_11.TabIndex = 797
        Me.Lbl_TAB_Adv_MatDICM_11.Text = "+0.0000"
        Me.Lbl_TAB_Adv_MatDICM_11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_TAB_Adv_MatDICM_21
        '
        Me.Lbl_TAB_Adv_MatDICM_21.AutoSize = True
        Me.Lbl_TAB_Adv_MatDICM_21.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_TAB_Adv_MatDICM_21.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Lbl_TAB_Adv_MatDICM_21.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_TAB_Adv_MatDICM_21.Location = New System.Drawing.Point(953, 91)
        Me.Lbl_TAB_Adv_MatDICM_21.Name = "Lbl_TAB_Adv_MatDICM_21"
        Me.Lbl_TAB_Adv_MatDICM_21.Size = New System.Drawing.Size(52, 15)
        Me.Lbl_TAB_Adv_MatDICM_21.TabIndex = 798
        Me.Lbl_TAB_Adv_MatDICM_21.Text = "+0.0000"
        Me.Lbl_TAB_Adv_MatDICM_21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label216
        '
        Me.Label216.AutoSize = True
        Me.Label216.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label216.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label216.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label216.Location = New System.Drawing.Point(941, 52)
        Me.Label216.Name = "Label216"
        Me.Label216.Size = New System.Drawing.Size(11, 17)
        Me.Label216.TabIndex = 793
        Me.Label216.Text = "|"
        '
        'Label217
        '
        Me.Label217.AutoSize = True
        Me.Label217.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label217.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label217.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label217.Location = New System.Drawing.Point(941, 71)
        Me.Label217.Name = "Label217"
        Me.Label217.Size = New System.Drawing.Size(11, 17)
        Me.Label217.TabIndex = 794
        Me.Label217.Text = "|"
        '
        'Label224
        '
        Me.Label224.AutoSize = True
        Me.Label224.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label224.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label224.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label224.Location = New System.Drawing.Point(941, 90)
        Me.Label224.Name = "Label224"
        Me.Label224.Size = New System.Drawing.Size(11, 17)
        Me.Label224.TabIndex = 795
        Me.Label224.Text = "|"
        '
        'Label225
        '
        Me.Label225.AutoSize = True
        Me.Label225.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label225.Font = New System.Drawing.Font("Segoe UI Semibold", 9.5!, System.Drawing.FontStyle.Bold)
        Me.Label225.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label225.Location = New System.Drawing.Point(888, 9)
        Me.Label225.Name = "Label225"
        Me.Label225.Size = New System.Drawing.Size(178, 17)
        Me.Label225.TabIndex = 789
        Me.Label225.Text = "CS1 to CSd Transition Matrix"
        '
        'Lbl_TAB_Adv_MatDICM_00
        '
        Me.Lbl_TAB_Adv_MatDICM_00.AutoSize = True
        Me.Lbl_TAB_Adv_MatDICM_00.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_TAB_Adv_MatDICM_00.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_TAB_Adv_MatDICM_00.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_TAB_Adv_MatDICM_00.Location = New System.Drawing.Point(888, 53)
        Me.Lbl_TAB_Adv_MatDICM_00.Name = "Lbl_TAB_Adv_MatDICM_00"
        Me.Lbl_TAB_Adv_MatDICM_00.Size = New System.Drawing.Size(52, 15)
        Me.Lbl_TAB_Adv_MatDICM_00.TabIndex = 790
        Me.Lbl_TAB_Adv_MatDICM_00.Text = "+0.0000"
        Me.Lbl_TAB_Adv_MatDICM_00.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_TAB_Adv_MatDICM_10
        '
        Me.Lbl_TAB_Adv_MatDICM_10.AutoSize = True
        Me.Lbl_TAB_Adv_MatDICM_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_TAB_Adv_MatDICM_10.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Lbl_TAB_Adv_MatDICM_10.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_TAB_Adv_MatDICM_10.Location = New System.Drawing.Point(888, 72)
        Me.Lbl_TAB_Adv_MatDICM_10.Name = "Lbl_TAB_Adv_MatDICM_10"
        Me.Lbl_TAB_Adv_MatDICM_10.Size = New System.Drawing.Size(52, 15)
        Me.Lbl_TAB_Adv_MatDICM_10.TabIndex = 791
        Me.Lbl_TAB_Adv_MatDICM_10.Text = "+0.0000"
        Me.Lbl_TAB_Adv_MatDICM_10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_TAB_Adv_MatDICM_20
        '
        Me.Lbl_TAB_Adv_MatDICM_20.AutoSize = True
        Me.Lbl_TAB_Adv_MatDICM_20.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_TAB_Adv_MatDICM_20.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Lbl_TAB_Adv_MatDICM_20.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_TAB_Adv_MatDICM_20.Location = New System.Drawing.Point(888, 91)
        Me.Lbl_TAB_Adv_MatDICM_20.Name = "Lbl_TAB_Adv_MatDICM_20"
        Me.Lbl_TAB_Adv_MatDICM_20.Size = New System.Drawing.Size(52, 15)
        Me.Lbl_TAB_Adv_MatDICM_20.TabIndex = 792
        Me.Lbl_TAB_Adv_MatDICM_20.Text = "+0.0000"
        Me.Lbl_TAB_Adv_MatDICM_20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label150
        '
        Me.Label150.AutoSize = True
        Me.Label150.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label150.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label150.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label150.Location = New System.Drawing.Point(658, 41)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(47, 30)
        Me.Label150.TabIndex = 787
        Me.Label150.Text = "Sample" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(CS1)"
        Me.Label150.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label154
        '
        Me.Label154.AutoSize = True
        Me.Label154.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label154.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label154.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label154.Location = New System.Drawing.Point(606, 41)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(53, 30)
        Me.Label154.TabIndex = 786
        Me.Label154.Text = "Detector" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(CSd)"
        Me.Label154.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label155
        '
        Me.Label155.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label155.Font = New System.Drawing.Font("Segoe UI", 11.0!)
        Me.Label155.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label155.Location = New System.Drawing.Point(600, 36)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(165, 40)
        Me.Label155.TabIndex = 785
        Me.Label155.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label156
        '
        Me.Label156.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label156.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label156.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label156.Location = New System.Drawing.Point(526, 45)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(68, 31)
        Me.Label156.TabIndex = 784
        Me.Label156.Text = "Unit"
        Me.Label156.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label158
        '
        Me.Label158.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label158.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label158.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label158.Location = New System.Drawing.Point(421, 45)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(100, 31)
        Me.Label158.TabIndex = 783
        Me.Label158.Text = "Maximum"
        Me.Label158.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label161
        '
        Me.Label161.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label161.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label161.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label161.Location = New System.Drawing.Point(316, 45)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(100, 31)
        Me.Label161.TabIndex = 782
        Me.Label161.Text = "Minimum"
        Me.Label161.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label162
        '
        Me.Label162.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label162.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label162.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label162.Location = New System.Drawing.Point(7, 9)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(303, 67)
        Me.Label162.TabIndex = 781
        Me.Label162.Text = "Data Type"
        Me.Label162.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label163
        '
        Me.Label163.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label163.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label163.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label163.Location = New System.Drawing.Point(600, 9)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(165, 34)
        Me.Label163.TabIndex = 780
        Me.Label163.Text = "Data plotted in:"
        Me.Label163.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label170
        '
        Me.Label170.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label170.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label170.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label170.Location = New System.Drawing.Point(316, 9)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New System.Drawing.Size(278, 31)
        Me.Label170.TabIndex = 779
        Me.Label170.Text = "Plotted Range"
        Me.Label170.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FlowLayoutPanel5
        '
        Me.FlowLayoutPanel5.Controls.Add(Me.Label159)
        Me.FlowLayoutPanel5.Controls.Add(Me.Panel56)
        Me.FlowLayoutPanel5.Controls.Add(Me.Label160)
        Me.FlowLayoutPanel5.Controls.Add(Me.Panel51)
        Me.FlowLayoutPanel5.Controls.Add(Me.Label165)
        Me.FlowLayoutPanel5.Controls.Add(Me.Panel54)
        Me.FlowLayoutPanel5.Controls.Add(Me.Label164)
        Me.FlowLayoutPanel5.Location = New System.Drawing.Point(5, 82)
        Me.FlowLayoutPanel5.Name = "FlowLayoutPanel5"
        Me.FlowLayoutPanel5.Size = New System.Drawing.Size(125, 526)
        Me.FlowLayoutPanel5.TabIndex = 778
        '
        'Label159
        '
        Me.Label159.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label159.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label159.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label159.Location = New System.Drawing.Point(3, 0)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(120, 90)
        Me.Label159.TabIndex = 689
        Me.Label159.Text = "Initial Guess"
        Me.Label159.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel56
        '
        Me.Panel56.Location = New System.Drawing.Point(3, 93)
        Me.Panel56.Name = "Panel56"
        Me.Panel56.Size = New System.Drawing.Size(110, 5)
        Me.Panel56.TabIndex = 750
        '
        'Label160
        '
        Me.Label160.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label160.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label160.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label160.Location = New System.Drawing.Point(3, 101)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(120, 90)
        Me.Label160.TabIndex = 690
    End Sub
End Class
