Partial Class Jalrotec
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim ListViewItem631 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem632 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem633 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem634 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem635 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem636 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem637 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem638 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem639 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem640 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem641 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem642 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem643 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem644 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem645 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem646 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem647 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem648 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem649 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem650 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem651 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem652 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem653 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem654 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem655 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem656 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem657 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem658 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem659 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem660 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem661 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem662 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem663 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem664 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem665 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem666 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem667 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem668 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem669 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem670 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem671 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem672 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem673 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem674 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem675 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem676 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem677 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem678 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem679 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem680 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem681 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem682 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem683 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem684 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem685 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem686 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem687 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem688 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem689 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem690 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem691 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem692 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem693 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem694 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem695 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem696 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem697 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem698 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem699 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem700 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem701 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem702 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Me.NUD_minlevel_EUL.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_minlevel_EUL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_minlevel_EUL.DecimalPlaces = 2
        Me.NUD_minlevel_EUL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_minlevel_EUL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_minlevel_EUL.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_minlevel_EUL.Location = New System.Drawing.Point(70, 19)
        Me.NUD_minlevel_EUL.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.NUD_minlevel_EUL.Minimum = New Decimal(New Integer() {300, 0, 0, -2147483648})
        Me.NUD_minlevel_EUL.Name = "NUD_minlevel_EUL"
        Me.NUD_minlevel_EUL.Size = New System.Drawing.Size(74, 20)
        Me.NUD_minlevel_EUL.TabIndex = 316
        Me.NUD_minlevel_EUL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_minlevel_EUL.Value = New Decimal(New Integer() {7, 0, 0, 65536})
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label53.Location = New System.Drawing.Point(33, 20)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(31, 15)
        Me.Label53.TabIndex = 232
        Me.Label53.Text = "min:"
        '
        'NUD_Increment_EUL
        '
        Me.NUD_Increment_EUL.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Increment_EUL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Increment_EUL.DecimalPlaces = 2
        Me.NUD_Increment_EUL.Enabled = False
        Me.NUD_Increment_EUL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Increment_EUL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Increment_EUL.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_Increment_EUL.Location = New System.Drawing.Point(97, 75)
        Me.NUD_Increment_EUL.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.NUD_Increment_EUL.Minimum = New Decimal(New Integer() {1, 0, 0, 393216})
        Me.NUD_Increment_EUL.Name = "NUD_Increment_EUL"
        Me.NUD_Increment_EUL.Size = New System.Drawing.Size(76, 20)
        Me.NUD_Increment_EUL.TabIndex = 316
        Me.NUD_Increment_EUL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Increment_EUL.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'CB_evol_ODF
        '
        Me.CB_evol_ODF.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_evol_ODF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_evol_ODF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_evol_ODF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_evol_ODF.FormattingEnabled = True
        Me.CB_evol_ODF.Items.AddRange(New Object() {"Linear", "Sqrt(2)", "Sqrt(3)", "Fixed"})
        Me.CB_evol_ODF.Location = New System.Drawing.Point(97, 48)
        Me.CB_evol_ODF.Name = "CB_evol_ODF"
        Me.CB_evol_ODF.Size = New System.Drawing.Size(76, 21)
        Me.CB_evol_ODF.TabIndex = 237
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label54.Location = New System.Drawing.Point(152, 20)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(34, 15)
        Me.Label54.TabIndex = 231
        Me.Label54.Text = "max:"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label55.Location = New System.Drawing.Point(29, 75)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(65, 15)
        Me.Label55.TabIndex = 315
        Me.Label55.Text = "Increment:"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label57.Location = New System.Drawing.Point(34, 49)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(60, 15)
        Me.Label57.TabIndex = 230
        Me.Label57.Text = "Evolution:"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label58.Location = New System.Drawing.Point(11, 20)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(107, 15)
        Me.Label58.TabIndex = 467
        Me.Label58.Text = "Coloring and Style"
        '
        'Label59
        '
        Me.Label59.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label59.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label59.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label59.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label59.Location = New System.Drawing.Point(0, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(337, 19)
        Me.Label59.TabIndex = 42
        Me.Label59.Text = "Plotting Options"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel11
        '
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.btn_colorbar_ODF)
        Me.Panel11.Controls.Add(Me.Label60)
        Me.Panel11.Controls.Add(Me.CB_circle_EUL)
        Me.Panel11.Controls.Add(Me.CB_Isolines_EUL)
        Me.Panel11.Controls.Add(Me.CB_Filled_EUL)
        Me.Panel11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel11.Location = New System.Drawing.Point(4, 29)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(330, 81)
        Me.Panel11.TabIndex = 466
        '
        'btn_colorbar_ODF
        '
        Me.btn_colorbar_ODF.Location = New System.Drawing.Point(86, 42)
        Me.btn_colorbar_ODF.Name = "btn_colorbar_ODF"
        Me.btn_colorbar_ODF.Size = New System.Drawing.Size(223, 19)
        Me.btn_colorbar_ODF.TabIndex = 312
        Me.btn_colorbar_ODF.UseVisualStyleBackColor = True
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label60.Location = New System.Drawing.Point(24, 43)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(57, 15)
        Me.Label60.TabIndex = 236
        Me.Label60.Text = "Colorbar:"
        '
        'CB_circle_EUL
        '
        Me.CB_circle_EUL.AutoSize = True
        Me.CB_circle_EUL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_circle_EUL.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_circle_EUL.Location = New System.Drawing.Point(161, 17)
        Me.CB_circle_EUL.Name = "CB_circle_EUL"
        Me.CB_circle_EUL.Size = New System.Drawing.Size(63, 19)
        Me.CB_circle_EUL.TabIndex = 139
        Me.CB_circle_EUL.Text = "Circles"
        Me.CB_circle_EUL.UseVisualStyleBackColor = True
        '
        'CB_Isolines_EUL
        '
        Me.CB_Isolines_EUL.AutoSize = True
        Me.CB_Isolines_EUL.Checked = True
        Me.CB_Isolines_EUL.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Isolines_EUL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Isolines_EUL.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Isolines_EUL.Location = New System.Drawing.Point(89, 17)
        Me.CB_Isolines_EUL.Name = "CB_Isolines_EUL"
        Me.CB_Isolines_EUL.Size = New System.Drawing.Size(68, 19)
        Me.CB_Isolines_EUL.TabIndex = 139
        Me.CB_Isolines_EUL.Text = "Isolines"
        Me.CB_Isolines_EUL.UseVisualStyleBackColor = True
        '
        'CB_Filled_EUL
        '
        Me.CB_Filled_EUL.AutoSize = True
        Me.CB_Filled_EUL.Checked = True
        Me.CB_Filled_EUL.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Filled_EUL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Filled_EUL.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Filled_EUL.Location = New System.Drawing.Point(29, 17)
        Me.CB_Filled_EUL.Name = "CB_Filled_EUL"
        Me.CB_Filled_EUL.Size = New System.Drawing.Size(56, 19)
        Me.CB_Filled_EUL.TabIndex = 139
        Me.CB_Filled_EUL.Text = "Filled"
        Me.CB_Filled_EUL.UseVisualStyleBackColor = True
        '
        'Panel12
        '
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.btn_colorbar_ODF_Levels)
        Me.Panel12.Controls.Add(Me.TB_5)
        Me.Panel12.Controls.Add(Me.btn_6)
        Me.Panel12.Controls.Add(Me.btn_7)
        Me.Panel12.Controls.Add(Me.TB_3)
        Me.Panel12.Controls.Add(Me.btn_3)
        Me.Panel12.Controls.Add(Me.TB_1)
        Me.Panel12.Controls.Add(Me.btn_9)
        Me.Panel12.Controls.Add(Me.btn_8)
        Me.Panel12.Controls.Add(Me.btn_12)
        Me.Panel12.Controls.Add(Me.NUD_nblevel_EUL)
        Me.Panel12.Controls.Add(Me.btn_10)
        Me.Panel12.Controls.Add(Me.btn_11)
        Me.Panel12.Controls.Add(Me.TB_4)
        Me.Panel12.Controls.Add(Me.NUD_LineThick_EUL)
        Me.Panel12.Controls.Add(Me.btn_5)
        Me.Panel12.Controls.Add(Me.TB_12)
        Me.Panel12.Controls.Add(Me.lbl_eul_12)
        Me.Panel12.Controls.Add(Me.btn_1)
        Me.Panel12.Controls.Add(Me.lbl_eul_6)
        Me.Panel12.Controls.Add(Me.btn_4)
        Me.Panel12.Controls.Add(Me.TB_11)
        Me.Panel12.Controls.Add(Me.TB_6)
        Me.Panel12.Controls.Add(Me.lbl_eul_5)
        Me.Panel12.Controls.Add(Me.TB_7)
        Me.Panel12.Controls.Add(Me.TB_10)
        Me.Panel12.Controls.Add(Me.btn_2)
        Me.Panel12.Controls.Add(Me.lbl_eul_1)
        Me.Panel12.Controls.Add(Me.TB_9)
        Me.Panel12.Controls.Add(Me.lbl_eul_11)
        Me.Panel12.Controls.Add(Me.TB_8)
        Me.Panel12.Controls.Add(Me.lbl_eul_4)
        Me.Panel12.Controls.Add(Me.lbl_eul_7)
        Me.Panel12.Controls.Add(Me.TB_2)
        Me.Panel12.Controls.Add(Me.lbl_eul_2)
        Me.Panel12.Controls.Add(Me.lbl_eul_10)
        Me.Panel12.Controls.Add(Me.Label70)
        Me.Panel12.Controls.Add(Me.lbl_eul_9)
        Me.Panel12.Controls.Add(Me.lbl_eul_8)
        Me.Panel12.Controls.Add(Me.Label73)
        Me.Panel12.Controls.Add(Me.lbl_eul_3)
        Me.Panel12.Controls.Add(Me.Label75)
        Me.Panel12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel12.Location = New System.Drawing.Point(4, 249)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(330, 179)
        Me.Panel12.TabIndex = 468
        '
        'btn_colorbar_ODF_Levels
        '
        Me.btn_colorbar_ODF_Levels.Location = New System.Drawing.Point(77, 145)
        Me.btn_colorbar_ODF_Levels.Name = "btn_colorbar_ODF_Levels"
        Me.btn_colorbar_ODF_Levels.Size = New System.Drawing.Size(225, 19)
        Me.btn_colorbar_ODF_Levels.TabIndex = 349
        Me.btn_colorbar_ODF_Levels.UseVisualStyleBackColor = True
        '
        'TB_5
        '
        Me.TB_5.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_5.Location = New System.Drawing.Point(132, 40)
        Me.TB_5.Name = "TB_5"
        Me.TB_5.Size = New System.Drawing.Size(45, 20)
        Me.TB_5.TabIndex = 259
        Me.TB_5.Text = "5"
        Me.TB_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btn_6
        '
        Me.btn_6.BackColor = System.Drawing.Color.Silver
        Me.btn_6.FlatAppearance.BorderSize = 0
        Me.btn_6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_6.Location = New System.Drawing.Point(181, 66)
        Me.btn_6.Name = "btn_6"
        Me.btn_6.Size = New System.Drawing.Size(20, 20)
        Me.btn_6.TabIndex = 292
        Me.btn_6.UseVisualStyleBackColor = False
        '
        'btn_7
        '
        Me.btn_7.BackColor = System.Drawing.Color.Silver
        Me.btn_7.FlatAppearance.BorderSize = 0
        Me.btn_7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_7.Location = New System.Drawing.Point(181, 92)
        Me.btn_7.Name = "btn_7"
        Me.btn_7.Size = New System.Drawing.Size(20, 20)
        Me.btn_7.TabIndex = 289
        Me.btn_7.UseVisualStyleBackColor = False
        '
        'TB_3
        '
        Me.TB_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_3.Location = New System.Drawing.Point(34, 92)
        Me.TB_3.Name = "TB_3"
        Me.TB_3.Size = New System.Drawing.Size(45, 20)
        Me.TB_3.TabIndex = 242
        Me.TB_3.Text = "5"
        Me.TB_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btn_3
        '
        Me.btn_3.BackColor = System.Drawing.Color.Silver
        Me.btn_3.FlatAppearance.BorderSize = 0
        Me.btn_3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_3.Location = New System.Drawing.Point(84, 92)
        Me.btn_3.Name = "btn_3"
        Me.btn_3.Size = New System.Drawing.Size(20, 20)
        Me.btn_3.TabIndex = 298
        Me.btn_3.UseVisualStyleBackColor = False
        '
        'TB_1
        '
        Me.TB_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_1.Location = New System.Drawing.Point(34, 40)
        Me.TB_1.Name = "TB_1"
        Me.TB_1.Size = New System.Drawing.Size(45, 20)
        Me.TB_1.TabIndex = 229
        Me.TB_1.Text = "5"
        Me.TB_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btn_9
        '
        Me.btn_9.BackColor = System.Drawing.Color.Silver
        Me.btn_9.FlatAppearance.BorderSize = 0
        Me.btn_9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_9.Location = New System.Drawing.Point(281, 40)
        Me.btn_9.Name = "btn_9"
        Me.btn_9.Size = New System.Drawing.Size(20, 20)
        Me.btn_9.TabIndex = 303
        Me.btn_9.UseVisualStyleBackColor = False
        '
        'btn_8
        '
        Me.btn_8.BackColor = System.Drawing.Color.Silver
        Me.btn_8.FlatAppearance.BorderSize = 0
        Me.btn_8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_8.Location = New System.Drawing.Point(181, 118)
        Me.btn_8.Name = "btn_8"
        Me.btn_8.Size = New System.Drawing.Size(20, 20)
        Me.btn_8.TabIndex = 287
        Me.btn_8.UseVisualStyleBackColor = False
        '
        'btn_12
        '
        Me.btn_12.BackColor = System.Drawing.Color.Silver
        Me.btn_12.FlatAppearance.BorderSize = 0
        Me.btn_12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_12.Location = New System.Drawing.Point(281, 118)
        Me.btn_12.Name = "btn_12"
        Me.btn_12.Size = New System.Drawing.Size(20, 20)
        Me.btn_12.TabIndex = 296
        Me.btn_12.UseVisualStyleBackColor = False
        '
        'NUD_nblevel_EUL
        '
        Me.NUD_nblevel_EUL.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_nblevel_EUL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_nblevel_EUL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_nblevel_EUL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_nblevel_EUL.Location = New System.Drawing.Point(118, 11)
        Me.NUD_nblevel_EUL.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.NUD_nblevel_EUL.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_nblevel_EUL.Name = "NUD_nblevel_EUL"
        Me.NUD_nblevel_EUL.Size = New System.Drawing.Size(49, 20)
        Me.NUD_nblevel_EUL.TabIndex = 236
        Me.NUD_nblevel_EUL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_nblevel_EUL.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'btn_10
        '
        Me.btn_10.BackColor = System.Drawing.Color.Silver
        Me.btn_10.FlatAppearance.BorderSize = 0
        Me.btn_10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_10.Location = New System.Drawing.Point(281, 66)
        Me.btn_10.Name = "btn_10"
        Me.btn_10.Size = New System.Drawing.Size(20, 20)
        Me.btn_10.TabIndex = 304
        Me.btn_10.UseVisualStyleBackColor = False
        '
        'btn_11
        '
        Me.btn_11.BackColor = System.Drawing.Color.Silver
        Me.btn_11.FlatAppearance.BorderSize = 0
        Me.btn_11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_11.Location = New System.Drawing.Point(281, 92)
        Me.btn_11.Name = "btn_11"
        Me.btn_11.Size = New System.Drawing.Size(20, 20)
        Me.btn_11.TabIndex = 305
        Me.btn_11.UseVisualStyleBackColor = False
        '
        'TB_4
        '
        Me.TB_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_4.Location = New System.Drawing.Point(34, 118)
        Me.TB_4.Name = "TB_4"
        Me.TB_4.Size = New System.Drawing.Size(45, 20)
        Me.TB_4.TabIndex = 252
        Me.TB_4.Text = "5"
        Me.TB_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_LineThick_EUL
        '
        Me.NUD_LineThick_EUL.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_LineThick_EUL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_LineThick_EUL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_LineThick_EUL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_LineThick_EUL.Location = New System.Drawing.Point(241, 11)
        Me.NUD_LineThick_EUL.Maximum = New Decimal(New Integer() {36, 0, 0, 0})
        Me.NUD_LineThick_EUL.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_LineThick_EUL.Name = "NUD_LineThick_EUL"
        Me.NUD_LineThick_EUL.Size = New System.Drawing.Size(49, 20)
        Me.NUD_LineThick_EUL.TabIndex = 316
        Me.NUD_LineThick_EUL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_LineThick_EUL.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btn_5
        '
        Me.btn_5.BackColor = System.Drawing.Color.Silver
        Me.btn_5.FlatAppearance.BorderSize = 0
        Me.btn_5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_5.Location = New System.Drawing.Point(181, 40)
        Me.btn_5.Name = "btn_5"
        Me.btn_5.Size = New System.Drawing.Size(20, 20)
        Me.btn_5.TabIndex = 306
        Me.btn_5.UseVisualStyleBackColor = False
        '
        'TB_12
        '
        Me.TB_12.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_12.Location = New System.Drawing.Point(232, 118)
        Me.TB_12.Name = "TB_12"
        Me.TB_12.Size = New System.Drawing.Size(45, 20)
        Me.TB_12.TabIndex = 256
        Me.TB_12.Text = "5"
        Me.TB_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_eul_12
        '
        Me.lbl_eul_12.AutoSize = True
        Me.lbl_eul_12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_eul_12.Location = New System.Drawing.Point(209, 122)
        Me.lbl_eul_12.Name = "lbl_eul_12"
        Me.lbl_eul_12.Size = New System.Drawing.Size(22, 13)
        Me.lbl_eul_12.TabIndex = 274
        Me.lbl_eul_12.Text = "12:"
        '
        'btn_1
        '
        Me.btn_1.BackColor = System.Drawing.Color.Silver
        Me.btn_1.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btn_1.FlatAppearance.BorderSize = 0
        Me.btn_1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_1.Location = New System.Drawing.Point(84, 40)
        Me.btn_1.Name = "btn_1"
        Me.btn_1.Size = New System.Drawing.Size(20, 20)
        Me.btn_1.TabIndex = 238
        Me.btn_1.UseVisualStyleBackColor = False
        '
        'lbl_eul_6
        '
        Me.lbl_eul_6.AutoSize = True
        Me.lbl_eul_6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_eul_6.Location = New System.Drawing.Point(116, 70)
        Me.lbl_eul_6.Name = "lbl_eul_6"
        Me.lbl_eul_6.Size = New System.Drawing.Size(16, 13)
        Me.lbl_eul_6.TabIndex = 282
        Me.lbl_eul_6.Text = "6:"
        '
        'btn_4
        '
        Me.btn_4.BackColor = System.Drawing.Color.Silver
        Me.btn_4.FlatAppearance.BorderSize = 0
        Me.btn_4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_4.Location = New System.Drawing.Point(84, 118)
        Me.btn_4.Name = "btn_4"
        Me.btn_4.Size = New System.Drawing.Size(20, 20)
        Me.btn_4.TabIndex = 299
        Me.btn_4.UseVisualStyleBackColor = False
        '
        'TB_11
        '
        Me.TB_11.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_11.Location = New System.Drawing.Point(232, 92)
        Me.TB_11.Name = "TB_11"
        Me.TB_11.Size = New System.Drawing.Size(45, 20)
        Me.TB_11.TabIndex = 263
        Me.TB_11.Text = "5"
        Me.TB_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_6
        '
        Me.TB_6.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_6.Location = New System.Drawing.Point(132, 66)
        Me.TB_6.Name = "TB_6"
        Me.TB_6.Size = New System.Drawing.Size(45, 20)
        Me.TB_6.TabIndex = 248
        Me.TB_6.Text = "5"
        Me.TB_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_eul_5
        '
        Me.lbl_eul_5.AutoSize = True
        Me.lbl_eul_5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_eul_5.Location = New System.Drawing.Point(116, 44)
        Me.lbl_eul_5.Name = "lbl_eul_5"
        Me.lbl_eul_5.Size = New System.Drawing.Size(16, 13)
        Me.lbl_eul_5.TabIndex = 280
        Me.lbl_eul_5.Text = "5:"
        '
        'TB_7
        '
        Me.TB_7.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_7.Location = New System.Drawing.Point(132, 92)
        Me.TB_7.Name = "TB_7"
        Me.TB_7.Size = New System.Drawing.Size(45, 20)
        Me.TB_7.TabIndex = 249
        Me.TB_7.Text = "5"
        Me.TB_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_10
        '
        Me.TB_10.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_10.Location = New System.Drawing.Point(232, 66)
        Me.TB_10.Name = "TB_10"
        Me.TB_10.Size = New System.Drawing.Size(45, 20)
        Me.TB_10.TabIndex = 245
        Me.TB_10.Text = "5"
        Me.TB_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btn_2
        '
        Me.btn_2.BackColor = System.Drawing.Color.Silver
        Me.btn_2.FlatAppearance.BorderSize = 0
        Me.btn_2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_2.Location = New System.Drawing.Point(84, 66)
        Me.btn_2.Name = "btn_2"
        Me.btn_2.Size = New System.Drawing.Size(20, 20)
        Me.btn_2.TabIndex = 241
        Me.btn_2.UseVisualStyleBackColor = False
        '
        'lbl_eul_1
        '
        Me.lbl_eul_1.AutoSize = True
        Me.lbl_eul_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_eul_1.Location = New System.Drawing.Point(16, 44)
        Me.lbl_eul_1.Name = "lbl_eul_1"
        Me.lbl_eul_1.Size = New System.Drawing.Size(16, 13)
        Me.lbl_eul_1.TabIndex = 234
        Me.lbl_eul_1.Text = "1:"
        '
        'TB_9
        '
        Me.TB_9.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_9.Location = New System.Drawing.Point(232, 40)
        Me.TB_9.Name = "TB_9"
        Me.TB_9.Size = New System.Drawing.Size(45, 20)
        Me.TB_9.TabIndex = 244
        Me.TB_9.Text = "5"
        Me.TB_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_eul_11
        '
        Me.lbl_eul_11.AutoSize = True
        Me.lbl_eul_11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_eul_11.Location = New System.Drawing.Point(209, 96)
        Me.lbl_eul_11.Name = "lbl_eul_11"
        Me.lbl_eul_11.Size = New System.Drawing.Size(22, 13)
        Me.lbl_eul_11.TabIndex = 276
        Me.lbl_eul_11.Text = "11:"
        '
        'TB_8
        '
        Me.TB_8.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_8.Location = New System.Drawing.Point(132, 118)
        Me.TB_8.Name = "TB_8"
        Me.TB_8.Size = New System.Drawing.Size(45, 20)
        Me.TB_8.TabIndex = 250
        Me.TB_8.Text = "5"
        Me.TB_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_eul_4
        '
        Me.lbl_eul_4.AutoSize = True
        Me.lbl_eul_4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_eul_4.Location = New System.Drawing.Point(16, 122)
        Me.lbl_eul_4.Name = "lbl_eul_4"
        Me.lbl_eul_4.Size = New System.Drawing.Size(16, 13)
        Me.lbl_eul_4.TabIndex = 273
        Me.lbl_eul_4.Text = "4:"
        '
        'lbl_eul_7
        '
        Me.lbl_eul_7.AutoSize = True
        Me.lbl_eul_7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_eul_7.Location = New System.Drawing.Point(115, 96)
        Me.lbl_eul_7.Name = "lbl_eul_7"
        Me.lbl_eul_7.Size = New System.Drawing.Size(16, 13)
        Me.lbl_eul_7.TabIndex = 279
        Me.lbl_eul_7.Text = "7:"
        '
        'TB_2
        '
        Me.TB_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_2.Location = New System.Drawing.Point(34, 66)
        Me.TB_2.Name = "TB_2"
        Me.TB_2.Size = New System.Drawing.Size(45, 20)
        Me.TB_2.TabIndex = 239
        Me.TB_2.Text = "5"
        Me.TB_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_eul_2
        '
        Me.lbl_eul_2.AutoSize = True
        Me.lbl_eul_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_eul_2.Location = New System.Drawing.Point(16, 70)
        Me.lbl_eul_2.Name = "lbl_eul_2"
        Me.lbl_eul_2.Size = New System.Drawing.Size(16, 13)
        Me.lbl_eul_2.TabIndex = 233
        Me.lbl_eul_2.Text = "2:"
        '
        'lbl_eul_10
        '
        Me.lbl_eul_10.AutoSize = True
        Me.lbl_eul_10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_eul_10.Location = New System.Drawing.Point(209, 70)
        Me.lbl_eul_10.Name = "lbl_eul_10"
        Me.lbl_eul_10.Size = New System.Drawing.Size(22, 13)
        Me.lbl_eul_10.TabIndex = 284
        Me.lbl_eul_10.Text = "10:"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label70.Location = New System.Drawing.Point(174, 12)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(65, 15)
        Me.Label70.TabIndex = 315
        Me.Label70.Text = "Thickness:"
        '
        'lbl_eul_9
        '
        Me.lbl_eul_9.AutoSize = True
        Me.lbl_eul_9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_eul_9.Location = New System.Drawing.Point(215, 44)
        Me.lbl_eul_9.Name = "lbl_eul_9"
        Me.lbl_eul_9.Size = New System.Drawing.Size(16, 13)
        Me.lbl_eul_9.TabIndex = 277
        Me.lbl_eul_9.Text = "9:"
        '
        'lbl_eul_8
        '
        Me.lbl_eul_8.AutoSize = True
        Me.lbl_eul_8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_eul_8.Location = New System.Drawing.Point(115, 122)
        Me.lbl_eul_8.Name = "lbl_eul_8"
        Me.lbl_eul_8.Size = New System.Drawing.Size(16, 13)
        Me.lbl_eul_8.TabIndex = 278
        Me.lbl_eul_8.Text = "8:"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label73.Location = New System.Drawing.Point(19, 147)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(57, 15)
        Me.Label73.TabIndex = 308
        Me.Label73.Text = "Colorbar:"
        '
        'lbl_eul_3
        '
        Me.lbl_eul_3.AutoSize = True
        Me.lbl_eul_3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_eul_3.Location = New System.Drawing.Point(16, 96)
        Me.lbl_eul_3.Name = "lbl_eul_3"
        Me.lbl_eul_3.Size = New System.Drawing.Size(16, 13)
        Me.lbl_eul_3.TabIndex = 240
        Me.lbl_eul_3.Text = "3:"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label75.Location = New System.Drawing.Point(13, 12)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(102, 15)
        Me.Label75.TabIndex = 235
        Me.Label75.Text = "Number of levels:"
        '
        'Panel_Select_ODF_Sections
        '
        Me.Panel_Select_ODF_Sections.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.Label15)
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.Label30)
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.NUD_ODFangstep)
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.Label34)
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.btn_selectall)
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.Label37)
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.ComboBoxType_Sections)
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.NUD_odfmaxphi1)
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.Label38)
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.NUD_odfmaxphi2)
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.Label47)
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.NUD_odfmaxphi0)
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.ListView_ODF_Sections)
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.Label48)
        Me.Panel_Select_ODF_Sections.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_Select_ODF_Sections.Location = New System.Drawing.Point(3, 44)
        Me.Panel_Select_ODF_Sections.Name = "Panel_Select_ODF_Sections"
        Me.Panel_Select_ODF_Sections.Size = New System.Drawing.Size(314, 236)
        Me.Panel_Select_ODF_Sections.TabIndex = 398
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label15.Location = New System.Drawing.Point(6, 207)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(31, 15)
        Me.Label15.TabIndex = 319
        Me.Label15.Text = "max"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label30.Location = New System.Drawing.Point(197, 205)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(27, 19)
        Me.Label30.TabIndex = 317
        Me.Label30.Text = "j2"
        '
        'NUD_ODFangstep
        '
        Me.NUD_ODFangstep.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_ODFangstep.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_ODFangstep.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_ODFangstep.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_ODFangstep.Location = New System.Drawing.Point(108, 27)
        Me.NUD_ODFangstep.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_ODFangstep.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_ODFangstep.Name = "NUD_ODFangstep"
        Me.NUD_ODFangstep.Size = New System.Drawing.Size(56, 20)
        Me.NUD_ODFangstep.TabIndex = 247
        Me.NUD_ODFangstep.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_ODFangstep.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label34.Location = New System.Drawing.Point(120, 205)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(19, 19)
        Me.Label34.TabIndex = 318
        Me.Label34.Text = "j"
        '
        'btn_selectall
        '
        Me.btn_selectall.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_selectall.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_selectall.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_selectall.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_selectall.Location = New System.Drawing.Point(171, 27)
        Me.btn_selectall.Name = "btn_selectall"
        Me.btn_selectall.Size = New System.Drawing.Size(133, 47)
        Me.btn_selectall.TabIndex = 246
        Me.btn_selectall.Text = "Select all"
        Me.btn_selectall.UseVisualStyleBackColor = False
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label37.Location = New System.Drawing.Point(34, 205)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(27, 19)
        Me.Label37.TabIndex = 316
        Me.Label37.Text = "j1"
        '
        'ComboBoxType_Sections
        '
        Me.ComboBoxType_Sections.BackColor = System.Drawing.Color.DodgerBlue
        Me.ComboBoxType_Sections.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxType_Sections.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxType_Sections.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ComboBoxType_Sections.FormattingEnabled = True
        Me.ComboBoxType_Sections.Items.AddRange(New Object() {"Phi", "Phi1", "Phi2"})
        Me.ComboBoxType_Sections.Location = New System.Drawing.Point(108, 52)
        Me.ComboBoxType_Sections.Name = "ComboBoxType_Sections"
        Me.ComboBoxType_Sections.Size = New System.Drawing.Size(56, 21)
        Me.ComboBoxType_Sections.TabIndex = 245
        '
        'NUD_odfmaxphi1
        '
        Me.NUD_odfmaxphi1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_odfmaxphi1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_odfmaxphi1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_odfmaxphi1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_odfmaxphi1.Location = New System.Drawing.Point(64, 206)
        Me.NUD_odfmaxphi1.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_odfmaxphi1.Name = "NUD_odfmaxphi1"
        Me.NUD_odfmaxphi1.Size = New System.Drawing.Size(50, 20)
        Me.NUD_odfmaxphi1.TabIndex = 313
        Me.NUD_odfmaxphi1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_odfmaxphi1.Value = New Decimal(New Integer() {360, 0, 0, 0})
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label38.Location = New System.Drawing.Point(4, 53)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(100, 15)
        Me.Label38.TabIndex = 244
        Me.Label38.Text = "Type of sections :"
        '
        'NUD_odfmaxphi2
        '
        Me.NUD_odfmaxphi2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_odfmaxphi2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_odfmaxphi2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_odfmaxphi2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_odfmaxphi2.Location = New System.Drawing.Point(226, 206)
        Me.NUD_odfmaxphi2.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_odfmaxphi2.Name = "NUD_odfmaxphi2"
        Me.NUD_odfmaxphi2.Size = New System.Drawing.Size(50, 20)
        Me.NUD_odfmaxphi2.TabIndex = 315
        Me.NUD_odfmaxphi2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_odfmaxphi2.Value = New Decimal(New Integer() {360, 0, 0, 0})
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label47.Location = New System.Drawing.Point(19, 28)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(85, 15)
        Me.Label47.TabIndex = 243
        Me.Label47.Text = "Boxes size (°):"
        '
        'NUD_odfmaxphi0
        '
        Me.NUD_odfmaxphi0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_odfmaxphi0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_odfmaxphi0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_odfmaxphi0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_odfmaxphi0.Location = New System.Drawing.Point(141, 206)
        Me.NUD_odfmaxphi0.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_odfmaxphi0.Name = "NUD_odfmaxphi0"
        Me.NUD_odfmaxphi0.Size = New System.Drawing.Size(50, 20)
        Me.NUD_odfmaxphi0.TabIndex = 314
        Me.NUD_odfmaxphi0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_odfmaxphi0.Value = New Decimal(New Integer() {360, 0, 0, 0})
        '
        'ListView_ODF_Sections
        '
        Me.ListView_ODF_Sections.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ListView_ODF_Sections.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView_ODF_Sections.CheckBoxes = True
        Me.ListView_ODF_Sections.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListView_ODF_Sections.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ListView_ODF_Sections.HideSelection = False
        ListViewItem631.StateImageIndex = 0
        ListViewItem632.StateImageIndex = 0
        ListViewItem633.StateImageIndex = 0
        ListViewItem634.StateImageIndex = 0
        ListViewItem635.StateImageIndex = 0
        ListViewItem636.StateImageIndex = 0
        ListViewItem637.StateImageIndex = 0
        ListViewItem638.StateImageIndex = 0
        ListViewItem639.StateImageIndex = 0
        ListViewItem640.StateImageIndex = 0
        ListViewItem641.StateImageIndex = 0
        ListViewItem642.StateImageIndex = 0
        ListViewItem643.StateImageIndex = 0
        ListViewItem644.StateImageIndex = 0
        ListViewItem645.StateImageIndex = 0
        ListViewItem646.StateImageIndex = 0
        ListViewItem647.StateImageIndex = 0
        ListViewItem648.StateImageIndex = 0
        ListViewItem649.StateImageIndex = 0
        ListViewItem650.StateImageIndex = 0
        ListViewItem651.StateImageIndex = 0
        ListViewItem652.StateImageIndex = 0
        ListViewItem653.StateImageIndex = 0
        ListViewItem654.StateImageIndex = 0
        ListViewItem655.StateImageIndex = 0
        ListViewItem656.StateImageIndex = 0
        ListViewItem657.StateImageIndex = 0
        ListViewItem658.StateImageIndex = 0
        ListViewItem659.StateImageIndex = 0
        ListViewItem660.StateImageIndex = 0
        ListViewItem661.StateImageIndex = 0
        ListViewItem662.StateImageIndex = 0
        ListViewItem663.StateImageIndex = 0
        ListViewItem664.StateImageIndex = 0
        ListViewItem665.StateImageIndex = 0
        ListViewItem666.StateImageIndex = 0
        ListViewItem667.StateImageIndex = 0
        ListViewItem668.StateImageIndex = 0
        ListViewItem669.StateImageIndex = 0
        ListViewItem670.StateImageIndex = 0
        ListViewItem671.StateImageIndex = 0
        ListViewItem672.StateImageIndex = 0
        ListViewItem673.StateImageIndex = 0
        ListViewItem674.StateImageIndex = 0
        ListViewItem675.StateImageIndex = 0
        ListViewItem676.StateImageIndex = 0
        ListViewItem677.StateImageIndex = 0
        ListViewItem678.StateImageIndex = 0
        ListViewItem679.StateImageIndex = 0
        ListViewItem680.StateImageIndex = 0
        ListViewItem681.StateImageIndex = 0
        ListViewItem682.StateImageIndex = 0
        ListViewItem683.StateImageIndex = 0
        ListViewItem684.StateImageIndex = 0
        ListViewItem685.StateImageIndex = 0
        ListViewItem686.StateImageIndex = 0
        ListViewItem687.StateImageIndex = 0
        ListViewItem688.StateImageIndex = 0
        ListViewItem689.StateImageIndex = 0
        ListViewItem690.StateImageIndex = 0
        ListViewItem691.StateImageIndex = 0
        ListViewItem692.StateImageIndex = 0
        ListViewItem693.StateImageIndex = 0
        ListViewItem694.StateImageIndex = 0
        ListViewItem695.StateImageIndex = 0
        ListViewItem696.StateImageIndex = 0
        ListViewItem697.StateImageIndex = 0
        ListViewItem698.StateImageIndex = 0
        ListViewItem699.StateImageIndex = 0
        ListViewItem700.StateImageIndex = 0
        ListViewItem701.StateImageIndex = 0
        ListViewItem702.StateImageIndex = 0
        Me.ListView_ODF_Sections.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem631, ListViewItem632, ListViewItem633, ListViewItem634, ListViewItem635, ListViewItem636, ListViewItem637, ListViewItem638, ListViewItem639, ListViewItem640, ListViewItem641, ListViewItem642, ListViewItem643, ListViewItem644, ListViewItem645, ListViewItem646, ListViewItem647, ListViewItem648, ListViewItem649, ListViewItem650, ListViewItem651, ListViewItem652, ListViewItem653, ListViewItem654, ListViewItem655, ListViewItem656, ListViewItem657, ListViewItem658, ListViewItem659, ListViewItem660, ListViewItem661, ListViewItem662, ListViewItem663, ListViewItem664, ListViewItem665, ListViewItem666, ListViewItem667, ListViewItem668, ListViewItem669, ListViewItem670, ListViewItem671, ListViewItem672, ListViewItem673, ListViewItem674, ListViewItem675, ListViewItem676, ListViewItem677, ListViewItem678, ListViewItem679, ListViewItem680, ListViewItem681, ListViewItem682, ListViewItem683, ListViewItem684, ListViewItem685, ListViewItem686, ListViewItem687, ListViewItem688, ListViewItem689, ListViewItem690, ListViewItem691, ListViewItem692, ListViewItem693, ListViewItem694, ListViewItem695, ListViewItem696, ListViewItem697, ListViewItem698, ListViewItem699, ListViewItem700, ListViewItem701, ListViewItem702})
        Me.ListView_ODF_Sections.Location = New System.Drawing.Point(3, 85)
        Me.ListView_ODF_Sections.Margin = New System.Windows.Forms.Padding(0)
        Me.ListView_ODF_Sections.Name = "ListView_ODF_Sections"
        Me.ListView_ODF_Sections.Size = New System.Drawing.Size(305, 110)
        Me.ListView_ODF_Sections.TabIndex = 111
        Me.ListView_ODF_Sections.UseCompatibleStateImageBehavior = False
        Me.ListView_ODF_Sections.View = System.Windows.Forms.View.List
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label48.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label48.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label48.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label48.Location = New System.Drawing.Point(0, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(312, 19)
        Me.Label48.TabIndex = 42
        Me.Label48.Text = "Select ODF Sections"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel_ODF_Misc
        '
        Me.Panel_ODF_Misc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_ODF_Misc.Controls.Add(Me.CB_Cylindrical_Sections)
        Me.Panel_ODF_Misc.Controls.Add(Me.CB_Fond_Domain)
        Me.Panel_ODF_Misc.Controls.Add(Me.Label80)
        Me.Panel_ODF_Misc.Controls.Add(Me.NUD_fontsize_EUL)
        Me.Panel_ODF_Misc.Controls.Add(Me.Label81)
        Me.Panel_ODF_Misc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_ODF_Misc.Location = New System.Drawing.Point(3, 396)
        Me.Panel_ODF_Misc.Name = "Panel_ODF_Misc"
        Me.Panel_ODF_Misc.Size = New System.Drawing.Size(314, 81)
        Me.Panel_ODF_Misc.TabIndex = 518
        '
        'CB_Cylindrical_Sections
        '
        Me.CB_Cylindrical_Sections.AutoSize = True
        Me.CB_Cylindrical_Sections.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Cylindrical_Sections.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Cylindrical_Sections.Location = New System.Drawing.Point(142, 50)
        Me.CB_Cylindrical_Sections.Name = "CB_Cylindrical_Sections"
        Me.CB_Cylindrical_Sections.Size = New System.Drawing.Size(132, 19)
        Me.CB_Cylindrical_Sections.TabIndex = 331
        Me.CB_Cylindrical_Sections.Text = "Cylindrical Sections"
        Me.CB_Cylindrical_Sections.UseVisualStyleBackColor = True
        '
        'CB_Fond_Domain
        '
        Me.CB_Fond_Domain.AutoSize = True
        Me.CB_Fond_Domain.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Fond_Domain.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Fond_Domain.Location = New System.Drawing.Point(142, 25)
        Me.CB_Fond_Domain.Name = "CB_Fond_Domain"
        Me.CB_Fond_Domain.Size = New System.Drawing.Size(104, 19)
        Me.CB_Fond_Domain.TabIndex = 329
        Me.CB_Fond_Domain.Text = "Fond. Domain"
        Me.CB_Fond_Domain.UseVisualStyleBackColor = True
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
        Me.Label80.Size = New System.Drawing.Size(312, 19)
        Me.Label80.TabIndex = 42
        Me.Label80.Text = "Miscellaneous"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_fontsize_EUL
        '
        Me.NUD_fontsize_EUL.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_fontsize_EUL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_fontsize_EUL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_fontsize_EUL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_fontsize_EUL.Location = New System.Drawing.Point(83, 26)
        Me.NUD_fontsize_EUL.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.NUD_fontsize_EUL.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_fontsize_EUL.Name = "NUD_fontsize_EUL"
        Me.NUD_fontsize_EUL.Size = New System.Drawing.Size(38, 20)
        Me.NUD_fontsize_EUL.TabIndex = 328
        Me.NUD_fontsize_EUL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_fontsize_EUL.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'Label81
        '
        Me.Label81.AutoSize = True
    End Sub
End Class
