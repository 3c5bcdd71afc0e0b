Partial Class Jalrotec
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()

        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Location = New System.Drawing.Point(71, 40)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(20, 20)
        Me.Button1.TabIndex = 238
        Me.Button1.UseVisualStyleBackColor = False

        Me.NUD_LineThick.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_LineThick.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_LineThick.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_LineThick.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_LineThick.Location = New System.Drawing.Point(240, 11)
        Me.NUD_LineThick.Maximum = New Decimal(New Integer() {36, 0, 0, 0})
        Me.NUD_LineThick.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_LineThick.Name = "NUD_LineThick"
        Me.NUD_LineThick.Size = New System.Drawing.Size(48, 20)
        Me.NUD_LineThick.TabIndex = 316
        Me.NUD_LineThick.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_LineThick.Value = New Decimal(New Integer() {1, 0, 0, 0})

        Me.lbl_11.AutoSize = True
        Me.lbl_11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_11.Location = New System.Drawing.Point(194, 96)
        Me.lbl_11.Name = "lbl_11"
        Me.lbl_11.Size = New System.Drawing.Size(22, 13)
        Me.lbl_11.TabIndex = 276
        Me.lbl_11.Text = "11:"

        Me.Button6.BackColor = System.Drawing.Color.Silver
        Me.Button6.FlatAppearance.BorderSize = 0
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button6.Location = New System.Drawing.Point(165, 66)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(20, 20)
        Me.Button6.TabIndex = 292
        Me.Button6.UseVisualStyleBackColor = False

        Me.TextBox11.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox11.Location = New System.Drawing.Point(217, 92)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(45, 20)
        Me.TextBox11.TabIndex = 263
        Me.TextBox11.Text = "5"
        Me.TextBox11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center

        Me.TextBox6.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox6.Location = New System.Drawing.Point(117, 66)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(45, 20)
        Me.TextBox6.TabIndex = 248
        Me.TextBox6.Text = "5"
        Me.TextBox6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center

        Me.Button3.BackColor = System.Drawing.Color.Silver
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button3.Location = New System.Drawing.Point(71, 92)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(20, 20)
        Me.Button3.TabIndex = 298
        Me.Button3.UseVisualStyleBackColor = False

        Me.lbl_2.AutoSize = True
        Me.lbl_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_2.Location = New System.Drawing.Point(6, 70)
        Me.lbl_2.Name = "lbl_2"
        Me.lbl_2.Size = New System.Drawing.Size(16, 13)
        Me.lbl_2.TabIndex = 233
        Me.lbl_2.Text = "2:"

        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!,
            System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label44.Location = New System.Drawing.Point(181, 12)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(58, 15)
        Me.Label44.TabIndex = 315
        Me.Label44.Text = "Tickness:"

        Me.lbl_4.AutoSize = True
        Me.lbl_4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_4.Location = New System.Drawing.Point(6, 122)
        Me.lbl_4.Name = "lbl_4"
        Me.lbl_4.Size = New System.Drawing.Size(16, 13)
        Me.lbl_4.TabIndex = 273
        Me.lbl_4.Text = "4:"

        Me.Button7.BackColor = System.Drawing.Color.Silver
        Me.Button7.FlatAppearance.BorderSize = 0
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button7.Location = New System.Drawing.Point(165, 92)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(20, 20)
        Me.Button7.TabIndex = 289
        Me.Button7.UseVisualStyleBackColor = False

        Me.Button8.BackColor = System.Drawing.Color.Silver
        Me.Button8.FlatAppearance.BorderSize = 0
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button8.Location = New System.Drawing.Point(165, 118)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(20, 20)
        Me.Button8.TabIndex = 287
        Me.Button8.UseVisualStyleBackColor = False

        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(8, 147)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(57, 15)
        Me.Label10.TabIndex = 308
        Me.Label10.Text = "Colorbar:"

        Me.lbl_5.AutoSize = True
        Me.lbl_5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_5.Location = New System.Drawing.Point(100, 44)
        Me.lbl_5.Name = "lbl_5"
        Me.lbl_5.Size = New System.Drawing.Size(16, 13)
        Me.lbl_5.TabIndex = 280
        Me.lbl_5.Text = "5:"

        Me.lbl_12.AutoSize = True
        Me.lbl_12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_12.Location = New System.Drawing.Point(194, 122)
        Me.lbl_12.Name = "lbl_12"
        Me.lbl_12.Size = New System.Drawing.Size(22, 13)
        Me.lbl_12.TabIndex = 274
        Me.lbl_12.Text = "12:"

        Me.lbl_1.AutoSize = True
        Me.lbl_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_1.Location = New System.Drawing.Point(6, 44)
        Me.lbl_1.Name = "lbl_1"
        Me.lbl_1.Size = New System.Drawing.Size(16, 13)
        Me.lbl_1.TabIndex = 234
        Me.lbl_1.Text = "1:"

        Me.Button5.BackColor = System.Drawing.Color.Silver
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button5.Location = New System.Drawing.Point(165, 40)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(20, 20)
        Me.Button5.TabIndex = 306
        Me.Button5.UseVisualStyleBackColor = False

        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!,
            System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label16.Location = New System.Drawing.Point(14, 12)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(102, 15)
        Me.Label16.TabIndex = 235
        Me.Label16.Text = "Number of levels:"

        Me.TextBox12.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox12.Location = New System.Drawing.Point(217, 118)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(45, 20)
        Me.TextBox12.TabIndex = 256
        Me.TextBox12.Text = "5"
        Me.TextBox12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center

        Me.lbl_6.AutoSize = True
        Me.lbl_6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_6.Location = New System.Drawing.Point(100, 70)
        Me.lbl_6.Name = "lbl_6"
        Me.lbl_6.Size = New System.Drawing.Size(16, 13)
        Me.lbl_6.TabIndex = 282
        Me.lbl_6.Text = "6:"

        Me.Label77.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label77.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label77.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label77.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label77.Location = New System.Drawing.Point(0, 0)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(663, 39)
        Me.Label77.TabIndex = 42
        Me.Label77.Text = " Pole Figures Plots Parameters"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleCenter


        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Controls.Add(Me.CB_ShowCompo)
        Me.Panel13.Controls.Add(Me.CB_ShowCompo_Only)
        Me.Panel13.Controls.Add(Me.Label39)
        Me.Panel13.Controls.Add(Me.RB_symbol)
        Me.Panel13.Controls.Add(Me.NUD_compsize)
        Me.Panel13.Controls.Add(Me.Label42)
        Me.Panel13.Controls.Add(Me.RB_letter)
        Me.Panel13.Controls.Add(Me.RB_Points)
        Me.Panel13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!,
                                                   System.Drawing.FontStyle.Regular,
                                                   System.Drawing.GraphicsUnit.Point,
                                                   CType(0, Byte))
        Me.Panel13.Location = New System.Drawing.Point(321, 375)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(339, 107)
        Me.Panel13.TabIndex = 399


        Me.CB_ShowCompo.AutoSize = True
        Me.CB_ShowCompo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!,
            System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_ShowCompo.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_ShowCompo.Location = New System.Drawing.Point(20, 28)
        Me.CB_ShowCompo.Name = "CB_ShowCompo"
        Me.CB_ShowCompo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_ShowCompo.Size = New System.Drawing.Size(120, 19)
        Me.CB_ShowCompo.TabIndex = 140
        Me.CB_ShowCompo.Text = "Plot Components"
        Me.CB_ShowCompo.UseVisualStyleBackColor = True

        Me.CB_ShowCompo_Only.AutoSize = True
        Me.CB_ShowCompo_Only.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!,
            System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_ShowCompo_Only.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_ShowCompo_Only.Location = New System.Drawing.Point(20, 52)
        Me.CB_ShowCompo_Only.Name = "CB_ShowCompo_Only"
        Me.CB_ShowCompo_Only.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_ShowCompo_Only.Size = New System.Drawing.Size(123, 19)
        Me.CB_ShowCompo_Only.TabIndex = 140
        Me.CB_ShowCompo_Only.Text = "Components Only"
        Me.CB_ShowCompo_Only.UseVisualStyleBackColor = True

        Me.Label39.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label39.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label39.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label39.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label39.Location = New System.Drawing.Point(0, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(337, 19)
        Me.Label39.TabIndex = 42
        Me.Label39.Text = "Components Plotting Options"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

        Me.RB_symbol.AutoSize = True
        Me.RB_symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!,
            System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_symbol.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_symbol.Location = New System.Drawing.Point(202, 76)
        Me.RB_symbol.Name = "RB_symbol"
        Me.RB_symbol.Size = New System.Drawing.Size(72, 19)
        Me.RB_symbol.TabIndex = 57
        Me.RB_symbol.Text = "Symbols"
        Me.RB_symbol.UseVisualStyleBackColor = True

        Me.NUD_compsize.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_compsize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_compsize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_compsize.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_compsize.Location = New System.Drawing.Point(130, 78)
        Me.NUD_compsize.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.NUD_compsize.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_compsize.Name = "NUD_compsize"
        Me.NUD_compsize.Size = New System.Drawing.Size(42, 20)
        Me.NUD_compsize.TabIndex = 131
        Me.NUD_compsize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_compsize.Value = New Decimal(New Integer() {9, 0, 0, 0})

        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label42.Location = New System.Drawing.Point(19, 78)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(107, 15)
        Me.Label42.TabIndex = 130
        Me.Label42.Text = "Components Size:"

        Me.RB_letter.AutoSize = True
        Me.RB_letter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_letter.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_letter.Location = New System.Drawing.Point(202, 52)
        Me.RB_letter.Name = "RB_letter"
        Me.RB_letter.Size = New System.Drawing.Size(65, 19)
        Me.RB_letter.TabIndex = 58
        Me.RB_letter.Text = "Names"
        Me.RB_letter.UseVisualStyleBackColor = True

        Me.RB_Points.AutoSize = True
        Me.RB_Points.Checked = True
        Me.RB_Points.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Points.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Points.Location = New System.Drawing.Point(202, 28)
        Me.RB_Points.Name = "RB_Points"
        Me.RB_Points.Size = New System.Drawing.Size(59, 19)
        Me.RB_Points.TabIndex = 139
        Me.RB_Points.TabStop = True
        Me.RB_Points.Text = "Points"
        Me.RB_Points.UseVisualStyleBackColor = True


        Me.Panel_Pole_Fig.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Pole_Fig.Controls.Add(Me.NUDNbPole)
        Me.Panel_Pole_Fig.Controls.Add(Me.Label32)
        Me.Panel_Pole_Fig.Controls.Add(Me.Label8)
        Me.Panel_Pole_Fig.Controls.Add(Me.Label29)
        Me.Panel_Pole_Fig.Controls.Add(Me.Label9)
        Me.Panel_Pole_Fig.Controls.Add(Me.Label1)
        Me.Panel_Pole_Fig.Controls.Add(Me.Panel7)
        Me.Panel_Pole_Fig.Controls.Add(Me.Label6)
        Me.Panel_Pole_Fig.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!,
                                                         System.Drawing.FontStyle.Regular,
                                                         System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_Pole_Fig.Location = New System.Drawing.Point(3, 44)
        Me.Panel_Pole_Fig.Name = "Panel_Pole_Fig"
        Me.Panel_Pole_Fig.Size = New System.Drawing.Size(314, 175)
        Me.Panel_Pole_Fig.TabIndex = 398


        Me.NUDNbPole.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUDNbPole.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUDNbPole.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUDNbPole.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUDNbPole.Location = New System.Drawing.Point(90, 28)
        Me.NUDNbPole.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NUDNbPole.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDNbPole.Name = "NUDNbPole"
        Me.NUDNbPole.Size = New System.Drawing.Size(45, 20)
        Me.NUDNbPole.TabIndex = 116
        Me.NUDNbPole.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDNbPole.Value = New Decimal(New Integer() {4, 0, 0, 0})

        Me.Label32.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label32.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label32.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label32.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label32.Location = New System.Drawing.Point(0, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(312, 19)
        Me.Label32.TabIndex = 42
        Me.Label32.Text = "Pole Figures"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Location = New System.Drawing.Point(3, 101)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(16, 15)
        Me.Label8.TabIndex = 91
        Me.Label8.Text = "k:"

        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!,
                                                  System.Drawing.FontStyle.Italic,
                                                  System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Honeydew
        Me.Label29.Location = New System.Drawing.Point(142, 23)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(139, 32)
        Me.Label29.TabIndex = 96
        Me.Label29.Text = "If you change the PFs" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "you need to recalculate"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label9.Location = New System.Drawing.Point(4, 123)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(13, 15)
        Me.Label9.TabIndex = 114
        Me.Label9.Text = "l:"

        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(2, 79)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 15)
        Me.Label1.TabIndex = 92
        Me.Label1.Text = "h:"

        Me.Panel7.Controls.Add(Me.DataGridView_PoleFig)
        Me.Panel7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel7.Location = New System.Drawing.Point(19, 59)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(289, 109)
        Me.Panel7.TabIndex = 136

        Me.DataGridView_PoleFig.AllowUserToAddRows = False
        Me.DataGridView_PoleFig.AllowUserToDeleteRows = False
        Me.DataGridView_PoleFig.AllowUserToResizeColumns = False
        Me.DataGridView_PoleFig.AllowUserToResizeRows = False
        Me.DataGridView_PoleFig.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.DataGridView_PoleFig.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView_PoleFig.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView_PoleFig.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle29.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle29.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle29.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle29.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_PoleFig.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle29
        Me.DataGridView_PoleFig.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_PoleFig.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5})
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle30.BackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle30.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle30.SelectionForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView_PoleFig.DefaultCellStyle = DataGridViewCellStyle30
        Me.DataGridView_PoleFig.EnableHeadersVisualStyles = False
        Me.DataGridView_PoleFig.GridColor = System.Drawing.Color.White
        Me.DataGridView_PoleFig.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.DataGridView_PoleFig.Location = New System.Drawing.Point(5, 4)
        Me.DataGridView_PoleFig.Margin = New System.Windows.Forms.Padding(0)
        Me.DataGridView_PoleFig.Name = "DataGridView_PoleFig"
        Me.DataGridView_PoleFig.RowHeadersVisible = False
        Me.DataGridView_PoleFig.RowHeadersWidth = 28
        Me.DataGridView_PoleFig.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView_PoleFig.Size = New System.Drawing.Size(282, 101)
        Me.DataGridView_PoleFig.TabIndex = 115

        Me.Column1.HeaderText = "#1"
        Me.Column1.Name = "Column1"
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 50

        Me.Column2.HeaderText = "#2"
        Me.Column2.Name = "Column2"
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 50

        Me.Column3.HeaderText = "#3"
        Me.Column3.Name = "Column3"
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 50

        Me.Column4.HeaderText = "#4"
        Me.Column4.Name = "Column4"
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 50

        Me.Column5.HeaderText = "#5"
        Me.Column5.Name = "Column5"
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 50

        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(5, 29)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(85, 15)
        Me.Label6.TabIndex = 96
        Me.Label6.Text = "# Pole figures:"


        Me.Panel19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel19.Controls.Add(Me.CB_west)
        Me.Panel19.Controls.Add(Me.CB_north)
        Me.Panel19.Controls.Add(Me.TB_lbl_Y)
        Me.Panel19.Controls.Add(Me.TB_lbl_X)
        Me.Panel19.Controls.Add(Me.NUD_Font_Size)
        Me.Panel19.Controls.Add(Me.Label56)
        Me.Panel19.Controls.Add(Me.Label99)
        Me.Panel19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!,
                                                   System.Drawing.FontStyle.Regular,
                                                   System.Drawing.GraphicsUnit.Point,
                                                   CType(0, Byte))
        Me.Panel19.Location = New System.Drawing.Point(321, 44)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(339, 92)
        Me.Panel19.TabIndex = 396


        Me.CB_west.AutoSize = True
        Me.CB_west.Checked = True
        Me.CB_west.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_west.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_west.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_west.Location = New System.Drawing.Point(60, 58)
        Me.CB_west.Name = "CB_west"
        Me.CB_west.Size = New System.Drawing.Size(87, 19)
        Me.CB_west.TabIndex = 330
        Me.CB_west.Text = "West Label"
        Me.CB_west.UseVisualStyleBackColor = True

        Me.CB_north.AutoSize = True
        Me.CB_north.Checked = True
        Me.CB_north.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_north.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_north.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_north.Location = New System.Drawing.Point(60, 33)
        Me.CB_north.Name = "CB_north"
        Me.CB_north.Size = New System.Drawing.Size(90, 19)
        Me.CB_north.TabIndex = 329
        Me.CB_north.Text = "North Label"
        Me.CB_north.UseVisualStyleBackColor = True

        Me.TB_lbl_Y.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_lbl_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_lbl_Y.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_lbl_Y.Location = New System.Drawing.Point(16, 57)
        Me.TB_lbl_Y.Name = "TB_lbl_Y"
        Me.TB_lbl_Y.Size = New System.Drawing.Size(38, 20)
        Me.TB_lbl_Y.TabIndex = 328
        Me.TB_lbl_Y.Text = "Y"
        Me.TB_lbl_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Center

        Me.TB_lbl_X.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_lbl_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_lbl_X.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_lbl_X.Location = New System.Drawing.Point(16, 32)
        Me.TB_lbl_X.Name = "TB_lbl_X"
        Me.TB_lbl_X.Size = New System.Drawing.Size(38, 20)
        Me.TB_lbl_X.TabIndex = 327
        Me.TB_lbl_X.Text = "X"
        Me.TB_lbl_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center

        Me.NUD_Font_Size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Font_Size.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Font_Size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Font_Size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Font_Size.Location = New System.Drawing.Point(229, 32)
        Me.NUD_Font_Size.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.NUD_Font_Size.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_Font_Size.Name = "NUD_Font_Size"
        Me.NUD_Font_Size.Size = New System.Drawing.Size(43, 20)
        Me.NUD_Font_Size.TabIndex = 326
        Me.NUD_Font_Size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Font_Size.Value = New Decimal(New Integer() {8, 0, 0, 0})

        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label56.Location = New System.Drawing.Point(162, 34)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(64, 15)
        Me.Label56.TabIndex = 325
        Me.Label56.Text = "Font Size :"

        Me.Label99.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label99.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label99.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label99.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label99.Location = New System.Drawing.Point(0, 0)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(337, 19)
        Me.Label99.TabIndex = 42
        Me.Label99.Text = "Legend Options"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleCenter


        Me.Panel22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel22.Controls.Add(Me.Label41)
        Me.Panel22.Controls.Add(Me.RBtn_Equal_Area)
        Me.Panel22.Controls.Add(Me.RBtn_Stereo)
        Me.Panel22.Controls.Add(Me.NUD_inc)
        Me.Panel22.Controls.Add(Me.NUD_azi)
        Me.Panel22.Controls.Add(Me.Label33)
        Me.Panel22.Controls.Add(Me.Label36)
        Me.Panel22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!,
                                                   System.Drawing.FontStyle.Regular,
                                                   System.Drawing.GraphicsUnit.Point,
                                                   CType(0, Byte))
        Me.Panel22.Location = New System.Drawing.Point(321, 143)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(339, 111)
        Me.Panel22.TabIndex = 401

        Me.Label41.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label41.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label41.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label41.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold,
                                                  System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label41.Location = New System.Drawing.Point(0, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(337, 19)
        Me.Label41.TabIndex = 42
        Me.Label41.Text = "Plotting Options"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

        Me.RBtn_Equal_Area.AutoSize = True
        Me.RBtn_Equal_Area.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBtn_Equal_Area.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RBtn_Equal_Area.Location = New System.Drawing.Point(127, 26)
        Me.RBtn_Equal_Area.Name = "RBtn_Equal_Area"
        Me.RBtn_Equal_Area.Size = New System.Drawing.Size(85, 19)
        Me.RBtn_Equal_Area.TabIndex = 58
        Me.RBtn_Equal_Area.Text = "Equal Area"
        Me.RBtn_Equal_Area.UseVisualStyleBackColor = True

        Me.RBtn_Stereo.AutoSize = True
        Me.RBtn_Stereo.Checked = True
        Me.RBtn_Stereo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBtn_Stereo.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RBtn_Stereo.Location = New System.Drawing.Point(20, 25)
        Me.RBtn_Stereo.Name = "RBtn_Stereo"
        Me.RBtn_Stereo.Size = New System.Drawing.Size(102, 19)
        Me.RBtn_Stereo.TabIndex = 57
        Me.RBtn_Stereo.TabStop = True
        Me.RBtn_Stereo.Text = "Stereographic"
        Me.RBtn_Stereo.UseVisualStyleBackColor = True

        Me.NUD_inc.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_inc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_inc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_inc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_inc.Location = New System.Drawing.Point(149, 78)
        Me.NUD_inc.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_inc.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_inc.Name = "NUD_inc"
        Me.NUD_inc.Size = New System.Drawing.Size(41, 20)
        Me.NUD_inc.TabIndex = 139
        Me.NUD_inc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_inc.Value = New Decimal(New Integer() {1, 0, 0, 0})

        Me.NUD_azi.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_azi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_azi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_azi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_azi.Location = New System.Drawing.Point(149, 54)
        Me.NUD_azi.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_azi.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_azi.Name = "NUD_azi"
        Me.NUD_azi.Size = New System.Drawing.Size(41, 20)
        Me.NUD_azi.TabIndex = 138
        Me.NUD_azi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_azi.Value = New Decimal(New Integer() {1, 0, 0, 0})

        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label33.Location = New System.Drawing.Point(45, 54)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(96, 15)
        Me.Label33.TabIndex = 134
        Me.Label33.Text = "Azimuth step (°):"

        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label36.Location = New System.Drawing.Point(33, 78)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(108, 15)
        Me.Label36.TabIndex = 135
        Me.Label36.Text = "Inclination step (°):"

        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.CB_Show_Wulf)
        Me.Panel10.Controls.Add(Me.NUD_taille_wulf)
        Me.Panel10.Controls.Add(Me.Label45)
        Me.Panel10.Controls.Add(Me.Label46)
        Me.Panel10.Controls.Add(Me.Label51)
        Me.Panel10.Controls.Add(Me.TB_Wulfax1)
        Me.Panel10.Controls.Add(Me.Label50)
        Me.Panel10.Controls.Add(Me.TB_Wulfax2)
        Me.Panel10.Controls.Add(Me.TB_Wulfrot)
        Me.Panel10.Controls.Add(Me.TB_Wulfax3)
        Me.Panel10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!,
                                                   System.Drawing.FontStyle.Regular,
                                                   System.Drawing.GraphicsUnit.Point,
                                                   CType(0, Byte))
        Me.Panel10.Location = New System.Drawing.Point(321, 261)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(339, 107)
        Me.Panel10.TabIndex = 399


        Me.CB_Show_Wulf.AutoSize = True
        Me.CB_Show_Wulf.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Show_Wulf.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Show_Wulf.Location = New System.Drawing.Point(21, 25)
        Me.CB_Show_Wulf.Name = "CB_Show_Wulf"
        Me.CB_Show_Wulf.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_Show_Wulf.Size = New System.Drawing.Size(74, 19)
        Me.CB_Show_Wulf.TabIndex = 351
        Me.CB_Show_Wulf.Text = "Plot Wulf"
        Me.CB_Show_Wulf.UseVisualStyleBackColor = True

        Me.NUD_taille_wulf.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_taille_wulf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_taille_wulf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_taille_wulf.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_taille_wulf.Location = New System.Drawing.Point(237, 25)
        Me.NUD_taille_wulf.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_taille_wulf.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_taille_wulf.Name = "NUD_taille_wulf"
        Me.NUD_taille_wulf.Size = New System.Drawing.Size(34, 20)
        Me.NUD_taille_wulf.TabIndex = 325
        Me.NUD_taille_wulf.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_taille_wulf.Value = New Decimal(New Integer() {1, 0, 0, 0})

        Me.Label45.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label45.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label45.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label45.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label45.Location = New System.Drawing.Point(0, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(337, 19)
        Me.Label45.TabIndex = 42
        Me.Label45.Text = "Wulff Net Options"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label46.Location = New System.Drawing.Point(140, 26)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(92, 15)
        Me.Label46.TabIndex = 324
        Me.Label46.Text = "Line Thickness:"

        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label51.Location = New System.Drawing.Point(23, 79)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(133, 15)
        Me.Label51.TabIndex = 321
        Me.Label51.Text = "Wulff Net Rotation Axis:"

        Me.TB_Wulfax1.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Wulfax1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Wulfax1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Wulfax1.Location = New System.Drawing.Point(161, 78)
        Me.TB_Wulfax1.Name = "TB_Wulfax1"
        Me.TB_Wulfax1.Size = New System.Drawing.Size(34, 20)
        Me.TB_Wulfax1.TabIndex = 320
        Me.TB_Wulfax1.Text = "0"
        Me.TB_Wulfax1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center

        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label50.Location = New System.Drawing.Point(75, 53)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(158, 15)
        Me.Label50.TabIndex = 323
        Me.Label50.Text = "Wulff Net Rotation Angle (°):"

        Me.TB_Wulfax2.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Wulfax2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Wulfax2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Wulfax2.Location = New System.Drawing.Point(199, 78)
        Me.TB_Wulfax2.Name = "TB_Wulfax2"
        Me.TB_Wulfax2.Size = New System.Drawing.Size(34, 20)
        Me.TB_Wulfax2.TabIndex = 319
        Me.TB_Wulfax2.Text = "0"
        Me.TB_Wulfax2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center

        Me.TB_Wulfrot.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Wulfrot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Wulfrot.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Wulfrot.Location = New System.Drawing.Point(237, 52)
        Me.TB_Wulfrot.Name = "TB_Wulfrot"
        Me.TB_Wulfrot.Size = New System.Drawing.Size(34, 20)
        Me.TB_Wulfrot.TabIndex = 322
        Me.TB_Wulfrot.Text = "0"
        Me.TB_Wulfrot.TextAlign = System.Windows.Forms.HorizontalAlignment.Center

        Me.TB_Wulfax3.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Wulfax3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Wulfax3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Wulfax3.Location = New System.Drawing.Point(237, 78)
        Me.TB_Wulfax3.Name = "TB_Wulfax3"
        Me.TB_Wulfax3.Size = New System.Drawing.Size(34, 20)
        Me.TB_Wulfax3.TabIndex = 318
        Me.TB_Wulfax3.Text = "1"
        Me.TB_Wulfax3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center

        Me.Tab_Euler.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Tab_Euler.Controls.Add(Me.Panel16)
        Me.Tab_Euler.Location = New System.Drawing.Point(4, 22)
        Me.Tab_Euler.Name = "Tab_Euler"
        Me.Tab_Euler.Size = New System.Drawing.Size(672, 665)
        Me.Tab_Euler.TabIndex = 2
        Me.Tab_Euler.Text = "Euler Sections"

        Me.Panel16.Anchor =
            System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel16.Controls.Add(Me.Panel_ODF_Component)
        Me.Panel16.Controls.Add(Me.Label78)
        Me.Panel16.Controls.Add(Me.Panel9)
        Me.Panel16.Controls.Add(Me.Panel_Select_ODF_Sections)
        Me.Panel16.Controls.Add(Me.Panel_ODF_Misc)
        Me.Panel16.Location = New System.Drawing.Point(4, 6)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(665, 656)
        Me.Panel16.TabIndex = 525

        Me.Panel_ODF_Component.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_ODF_Component.Controls.Add(Me.CB_ShowCompo_EUL)
        Me.Panel_ODF_Component.Controls.Add(Me.CB_ShowCompo_Only_EUL)
        Me.Panel_ODF_Component.Controls.Add(Me.Label82)
        Me.Panel_ODF_Component.Controls.Add(Me.RB_Points_EUL)
        Me.Panel_ODF_Component.Controls.Add(Me.RB_symbol_EUL)
        Me.Panel_ODF_Component.Controls.Add(Me.RB_letter_EUL)
        Me.Panel_ODF_Component.Controls.Add(Me.NUD_compsize_EUL)
        Me.Panel_ODF_Component.Controls.Add(Me.Label83)
        Me.Panel_ODF_Component.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_ODF_Component.Location = New System.Drawing.Point(3, 284)
        Me.Panel_ODF_Component.Name = "Panel_ODF_Component"
        Me.Panel_ODF_Component.Size = New System.Drawing.Size(314, 107)
        Me.Panel_ODF_Component.TabIndex = 400

        Me.CB_ShowCompo_EUL.AutoSize = True
        Me.CB_ShowCompo_EUL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_ShowCompo_EUL.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_ShowCompo_EUL.Location = New System.Drawing.Point(16, 28)
        Me.CB_ShowCompo_EUL.Name = "CB_ShowCompo_EUL"
        Me.CB_ShowCompo_EUL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_ShowCompo_EUL.Size = New System.Drawing.Size(120, 19)
        Me.CB_ShowCompo_EUL.TabIndex = 141
        Me.CB_ShowCompo_EUL.Text = "Plot Components"
        Me.CB_ShowCompo_EUL.UseVisualStyleBackColor = True

        Me.CB_ShowCompo_Only_EUL.AutoSize = True
        Me.CB_ShowCompo_Only_EUL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_ShowCompo_Only_EUL.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_ShowCompo_Only_EUL.Location = New System.Drawing.Point(16, 53)
        Me.CB_ShowCompo_Only_EUL.Name = "CB_ShowCompo_Only_EUL"
        Me.CB_ShowCompo_Only_EUL.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_ShowCompo_Only_EUL.Size = New System.Drawing.Size(123, 19)
        Me.CB_ShowCompo_Only_EUL.TabIndex = 140
        Me.CB_ShowCompo_Only_EUL.Text = "Components Only"
        Me.CB_ShowCompo_Only_EUL.UseVisualStyleBackColor = True

        Me.Label82.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label82.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label82.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label82.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label82.Location = New System.Drawing.Point(0, 0)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(312, 19)
        Me.Label82.TabIndex = 42
        Me.Label82.Text = "Components Plotting Options"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

        Me.RB_Points_EUL.AutoSize = True
        Me.RB_Points_EUL.Checked = True
        Me.RB_Points_EUL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Points_EUL.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Points_EUL.Location = New System.Drawing.Point(196, 28)
        Me.RB_Points_EUL.Name = "RB_Points_EUL"
        Me.RB_Points_EUL.Size = New System.Drawing.Size(59, 19)
        Me.RB_Points_EUL.TabIndex = 139
        Me.RB_Points_EUL.TabStop = True
        Me.RB_Points_EUL.Text = "Points"
        Me.RB_Points_EUL.UseVisualStyleBackColor = True

        Me.RB_symbol_EUL.AutoSize = True
        Me.RB_symbol_EUL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_symbol_EUL.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_symbol_EUL.Location = New System.Drawing.Point(196, 78)
        Me.RB_symbol_EUL.Name = "RB_symbol_EUL"
        Me.RB_symbol_EUL.Size = New System.Drawing.Size(72, 19)
        Me.RB_symbol_EUL.TabIndex = 57
        Me.RB_symbol_EUL.Text = "Symbols"
        Me.RB_symbol_EUL.UseVisualStyleBackColor = True

        Me.RB_letter_EUL.AutoSize = True
        Me.RB_letter_EUL.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_letter_EUL.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_letter_EUL.Location = New System.Drawing.Point(196, 53)
        Me.RB_letter_EUL.Name = "RB_letter_EUL"
        Me.RB_letter_EUL.Size = New System.Drawing.Size(65, 19)
        Me.RB_letter_EUL.TabIndex = 58
        Me.RB_letter_EUL.Text = "Names"
        Me.RB_letter_EUL.UseVisualStyleBackColor = True

        Me.NUD_compsize_EUL.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_compsize_EUL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_compsize_EUL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_compsize_EUL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_compsize_EUL.Location = New System.Drawing.Point(122, 79)
        Me.NUD_compsize_EUL.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.NUD_compsize_EUL.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_compsize_EUL.Name = "NUD_compsize_EUL"
        Me.NUD_compsize_EUL.Size = New System.Drawing.Size(53, 20)
        Me.NUD_compsize_EUL.TabIndex = 131
        Me.NUD_compsize_EUL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_compsize_EUL.Value = New Decimal(New Integer() {10, 0, 0, 0})

        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label83.Location = New System.Drawing.Point(11, 80)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(107, 15)
        Me.Label83.TabIndex = 130
        Me.Label83.Text = "Components Size:"

        Me.Label78.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label78.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label78.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label78.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label78.Location = New System.Drawing.Point(0, 0)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(663, 39)
        Me.Label78.TabIndex = 42
        Me.Label78.Text = "Euler Sections Plots Parameters"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleCenter

        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.Label49)
        Me.Panel9.Controls.Add(Me.Label52)
        Me.Panel9.Controls.Add(Me.Panel18)
        Me.Panel9.Controls.Add(Me.Label58)
        Me.Panel9.Controls.Add(Me.Label59)
        Me.Panel9.Controls.Add(Me.Panel11)
        Me.Panel9.Controls.Add(Me.Panel12)
        Me.Panel9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!,
                                                 System.Drawing.FontStyle.Regular,
                                                 System.Drawing.GraphicsUnit.Point,
                                                 CType(0, Byte))
        Me.Panel9.Location = New System.Drawing.Point(321, 44)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(339, 433)
        Me.Panel9.TabIndex = 400


        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular,
                                                  System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label49.Location = New System.Drawing.Point(13, 113)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(89, 15)
        Me.Label49.TabIndex = 469
        Me.Label49.Text = "Plotting Range"


        Me.Label52.AutoSize = True
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular,
                                                  System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label52.Location = New System.Drawing.Point(13, 239)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(94, 15)
        Me.Label52.TabIndex = 469
        Me.Label52.Text = "Isolines Options"


        Me.Panel18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel18.Controls.Add(Me.Btn_ADPlevel_EUL)
        Me.Panel18.Controls.Add(Me.NUD_maxlevel_EUL)
        Me.Panel18.Controls.Add(Me.NUD_minlevel_EUL)
        Me.Panel18.Controls.Add(Me.Label53)
        Me.Panel18.Controls.Add(Me.NUD_Increment_EUL)
        Me.Panel18.Controls.Add(Me.CB_evol_ODF)
        Me.Panel18.Controls.Add(Me.Label54)
        Me.Panel18.Controls.Add(Me.Label55)
        Me.Panel18.Controls.Add(Me.Label57)
        Me.Panel18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!,
                                                   System.Drawing.FontStyle.Regular,
                                                   System.Drawing.GraphicsUnit.Point,
                                                   CType(0, Byte))
        Me.Panel18.Location = New System.Drawing.Point(4, 123)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(330, 112)
        Me.Panel18.TabIndex = 468


        Me.Btn_ADPlevel_EUL.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_ADPlevel_EUL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_ADPlevel_EUL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_ADPlevel_EUL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_ADPlevel_EUL.Location = New System.Drawing.Point(183, 46)
        Me.Btn_ADPlevel_EUL.Name = "Btn_ADPlevel_EUL"
        Me.Btn_ADPlevel_EUL.Size = New System.Drawing.Size(103, 50)
        Me.Btn_ADPlevel_EUL.TabIndex = 349
        Me.Btn_ADPlevel_EUL.Text = "Adapt levels"
        Me.Btn_ADPlevel_EUL.UseVisualStyleBackColor = False

        Me.NUD_maxlevel_EUL.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_maxlevel_EUL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_maxlevel_EUL.DecimalPlaces = 2
        Me.NUD_maxlevel_EUL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_maxlevel_EUL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_maxlevel_EUL.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_maxlevel_EUL.Location = New System.Drawing.Point(191, 19)
        Me.NUD_maxlevel_EUL.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_maxlevel_EUL.Minimum = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_maxlevel_EUL.Name = "NUD_maxlevel_EUL"
        Me.NUD_maxlevel_EUL.Size = New System.Drawing.Size(74, 20)
        Me.NUD_maxlevel_EUL.TabIndex = 316
        Me.NUD_maxlevel_EUL.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_maxlevel_EUL.Value = New Decimal(New Integer() {4, 0, 0, 0})
    End Sub

End Class
