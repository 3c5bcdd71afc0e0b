Partial Class HR_EBSD
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart13()
        Me.NUD_TAB_Res_EeqVM___Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_EeqVM___Max.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_TAB_Res_EeqVM___Max.Location = New System.Drawing.Point(273, 2)
        Me.NUD_TAB_Res_EeqVM___Max.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.NUD_TAB_Res_EeqVM___Max.Name = "NUD_TAB_Res_EeqVM___Max"
        Me.NUD_TAB_Res_EeqVM___Max.Size = New System.Drawing.Size(90, 20)
        Me.NUD_TAB_Res_EeqVM___Max.TabIndex = 599
        Me.NUD_TAB_Res_EeqVM___Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Res_EeqVM___Max.Value = New Decimal(New Integer() {5, 0, 0, 196608})
        '
        'NUD_TAB_Res_EeqVM___Min
        '
        Me.NUD_TAB_Res_EeqVM___Min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_EeqVM___Min.DecimalPlaces = 6
        Me.NUD_TAB_Res_EeqVM___Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_EeqVM___Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_EeqVM___Min.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_TAB_Res_EeqVM___Min.Location = New System.Drawing.Point(176, 2)
        Me.NUD_TAB_Res_EeqVM___Min.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_TAB_Res_EeqVM___Min.Name = "NUD_TAB_Res_EeqVM___Min"
        Me.NUD_TAB_Res_EeqVM___Min.Size = New System.Drawing.Size(90, 20)
        Me.NUD_TAB_Res_EeqVM___Min.TabIndex = 600
        Me.NUD_TAB_Res_EeqVM___Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Lbl_TAB_Res_Map_EeqVM
        '
        Me.Lbl_TAB_Res_Map_EeqVM.AutoSize = True
        Me.Lbl_TAB_Res_Map_EeqVM.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Res_Map_EeqVM.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Res_Map_EeqVM.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Res_Map_EeqVM.Location = New System.Drawing.Point(4, 5)
        Me.Lbl_TAB_Res_Map_EeqVM.Name = "Lbl_TAB_Res_Map_EeqVM"
        Me.Lbl_TAB_Res_Map_EeqVM.Size = New System.Drawing.Size(162, 15)
        Me.Lbl_TAB_Res_Map_EeqVM.TabIndex = 559
        Me.Lbl_TAB_Res_Map_EeqVM.Text = "CODE Von Mises equiv. Strain"
        '
        'Panel20
        '
        Me.Panel20.Location = New System.Drawing.Point(3, 134)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(625, 5)
        Me.Panel20.TabIndex = 709
        '
        'Panel22
        '
        Me.Panel22.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel22.Controls.Add(Me.CB_TAB_Res_Plot_Sij_____CS2)
        Me.Panel22.Controls.Add(Me.CB_TAB_Res_Plot_Sij_____CSc)
        Me.Panel22.Controls.Add(Me.CB_TAB_Res_Plot_Sij_____CS1)
        Me.Panel22.Controls.Add(Me.Lbl_TAB_Res_Unit_Sij)
        Me.Panel22.Controls.Add(Me.NUD_TAB_Res_Sij_____Max)
        Me.Panel22.Controls.Add(Me.NUD_TAB_Res_Sij_____Min)
        Me.Panel22.Controls.Add(Me.Lbl_TAB_Res_Map_Sij)
        Me.Panel22.Location = New System.Drawing.Point(3, 145)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(625, 24)
        Me.Panel22.TabIndex = 701
        '
        'CB_TAB_Res_Plot_Sij_____CS2
        '
        Me.CB_TAB_Res_Plot_Sij_____CS2.AutoSize = True
        Me.CB_TAB_Res_Plot_Sij_____CS2.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Res_Plot_Sij_____CS2.Enabled = False
        Me.CB_TAB_Res_Plot_Sij_____CS2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Res_Plot_Sij_____CS2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Res_Plot_Sij_____CS2.Location = New System.Drawing.Point(585, 5)
        Me.CB_TAB_Res_Plot_Sij_____CS2.Name = "CB_TAB_Res_Plot_Sij_____CS2"
        Me.CB_TAB_Res_Plot_Sij_____CS2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_TAB_Res_Plot_Sij_____CS2.Size = New System.Drawing.Size(15, 14)
        Me.CB_TAB_Res_Plot_Sij_____CS2.TabIndex = 665
        Me.CB_TAB_Res_Plot_Sij_____CS2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CB_TAB_Res_Plot_Sij_____CS2.UseVisualStyleBackColor = False
        '
        'CB_TAB_Res_Plot_Sij_____CSc
        '
        Me.CB_TAB_Res_Plot_Sij_____CSc.AutoSize = True
        Me.CB_TAB_Res_Plot_Sij_____CSc.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Res_Plot_Sij_____CSc.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Res_Plot_Sij_____CSc.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Res_Plot_Sij_____CSc.Location = New System.Drawing.Point(534, 5)
        Me.CB_TAB_Res_Plot_Sij_____CSc.Name = "CB_TAB_Res_Plot_Sij_____CSc"
        Me.CB_TAB_Res_Plot_Sij_____CSc.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_TAB_Res_Plot_Sij_____CSc.Size = New System.Drawing.Size(15, 14)
        Me.CB_TAB_Res_Plot_Sij_____CSc.TabIndex = 664
        Me.CB_TAB_Res_Plot_Sij_____CSc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CB_TAB_Res_Plot_Sij_____CSc.UseVisualStyleBackColor = False
        '
        'CB_TAB_Res_Plot_Sij_____CS1
        '
        Me.CB_TAB_Res_Plot_Sij_____CS1.AutoSize = True
        Me.CB_TAB_Res_Plot_Sij_____CS1.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Res_Plot_Sij_____CS1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Res_Plot_Sij_____CS1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Res_Plot_Sij_____CS1.Location = New System.Drawing.Point(481, 5)
        Me.CB_TAB_Res_Plot_Sij_____CS1.Name = "CB_TAB_Res_Plot_Sij_____CS1"
        Me.CB_TAB_Res_Plot_Sij_____CS1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_TAB_Res_Plot_Sij_____CS1.Size = New System.Drawing.Size(15, 14)
        Me.CB_TAB_Res_Plot_Sij_____CS1.TabIndex = 663
        Me.CB_TAB_Res_Plot_Sij_____CS1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CB_TAB_Res_Plot_Sij_____CS1.UseVisualStyleBackColor = False
        '
        'Lbl_TAB_Res_Unit_Sij
        '
        Me.Lbl_TAB_Res_Unit_Sij.AutoSize = True
        Me.Lbl_TAB_Res_Unit_Sij.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Res_Unit_Sij.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Res_Unit_Sij.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Res_Unit_Sij.Location = New System.Drawing.Point(373, 5)
        Me.Lbl_TAB_Res_Unit_Sij.Name = "Lbl_TAB_Res_Unit_Sij"
        Me.Lbl_TAB_Res_Unit_Sij.Size = New System.Drawing.Size(39, 15)
        Me.Lbl_TAB_Res_Unit_Sij.TabIndex = 662
        Me.Lbl_TAB_Res_Unit_Sij.Text = "[MPa]"
        Me.Lbl_TAB_Res_Unit_Sij.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_TAB_Res_Sij_____Max
        '
        Me.NUD_TAB_Res_Sij_____Max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_Sij_____Max.DecimalPlaces = 3
        Me.NUD_TAB_Res_Sij_____Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_Sij_____Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_Sij_____Max.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_TAB_Res_Sij_____Max.Location = New System.Drawing.Point(273, 2)
        Me.NUD_TAB_Res_Sij_____Max.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_TAB_Res_Sij_____Max.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NUD_TAB_Res_Sij_____Max.Name = "NUD_TAB_Res_Sij_____Max"
        Me.NUD_TAB_Res_Sij_____Max.Size = New System.Drawing.Size(90, 20)
        Me.NUD_TAB_Res_Sij_____Max.TabIndex = 599
        Me.NUD_TAB_Res_Sij_____Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Res_Sij_____Max.Value = New Decimal(New Integer() {500, 0, 0, 0})
        '
        'NUD_TAB_Res_Sij_____Min
        '
        Me.NUD_TAB_Res_Sij_____Min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_Sij_____Min.DecimalPlaces = 3
        Me.NUD_TAB_Res_Sij_____Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_Sij_____Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_Sij_____Min.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_TAB_Res_Sij_____Min.Location = New System.Drawing.Point(176, 2)
        Me.NUD_TAB_Res_Sij_____Min.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_TAB_Res_Sij_____Min.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NUD_TAB_Res_Sij_____Min.Name = "NUD_TAB_Res_Sij_____Min"
        Me.NUD_TAB_Res_Sij_____Min.Size = New System.Drawing.Size(90, 20)
        Me.NUD_TAB_Res_Sij_____Min.TabIndex = 600
        Me.NUD_TAB_Res_Sij_____Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Res_Sij_____Min.Value = New Decimal(New Integer() {500, 0, 0, -2147483648})
        '
        'Lbl_TAB_Res_Map_Sij
        '
        Me.Lbl_TAB_Res_Map_Sij.AutoSize = True
        Me.Lbl_TAB_Res_Map_Sij.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Res_Map_Sij.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Res_Map_Sij.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Res_Map_Sij.Location = New System.Drawing.Point(4, 5)
        Me.Lbl_TAB_Res_Map_Sij.Name = "Lbl_TAB_Res_Map_Sij"
        Me.Lbl_TAB_Res_Map_Sij.Size = New System.Drawing.Size(97, 15)
        Me.Lbl_TAB_Res_Map_Sij.TabIndex = 559
        Me.Lbl_TAB_Res_Map_Sij.Text = "CODE Stresses Sij"
        '
        'Panel23
        '
        Me.Panel23.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel23.Controls.Add(Me.CB_TAB_Res_Plot_SeqVM______)
        Me.Panel23.Controls.Add(Me.Lbl_TAB_Res_Unit_Svm)
        Me.Panel23.Controls.Add(Me.NUD_TAB_Res_SeqVM___Max)
        Me.Panel23.Controls.Add(Me.NUD_TAB_Res_SeqVM___Min)
        Me.Panel23.Controls.Add(Me.Lbl_TAB_Res_Map_SeqVM)
        Me.Panel23.Location = New System.Drawing.Point(3, 175)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(625, 24)
        Me.Panel23.TabIndex = 700
        '
        'CB_TAB_Res_Plot_SeqVM______
        '
        Me.CB_TAB_Res_Plot_SeqVM______.AutoSize = True
        Me.CB_TAB_Res_Plot_SeqVM______.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Res_Plot_SeqVM______.Checked = True
        Me.CB_TAB_Res_Plot_SeqVM______.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_TAB_Res_Plot_SeqVM______.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Res_Plot_SeqVM______.ForeColor = System.Drawing.Color.DarkGray
        Me.CB_TAB_Res_Plot_SeqVM______.Location = New System.Drawing.Point(482, 3)
        Me.CB_TAB_Res_Plot_SeqVM______.Name = "CB_TAB_Res_Plot_SeqVM______"
        Me.CB_TAB_Res_Plot_SeqVM______.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_TAB_Res_Plot_SeqVM______.Size = New System.Drawing.Size(135, 19)
        Me.CB_TAB_Res_Plot_SeqVM______.TabIndex = 668
        Me.CB_TAB_Res_Plot_SeqVM______.Text = "Frame independent"
        Me.CB_TAB_Res_Plot_SeqVM______.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CB_TAB_Res_Plot_SeqVM______.UseVisualStyleBackColor = False
        '
        'Lbl_TAB_Res_Unit_Svm
        '
        Me.Lbl_TAB_Res_Unit_Svm.AutoSize = True
        Me.Lbl_TAB_Res_Unit_Svm.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Res_Unit_Svm.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Res_Unit_Svm.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Res_Unit_Svm.Location = New System.Drawing.Point(373, 5)
        Me.Lbl_TAB_Res_Unit_Svm.Name = "Lbl_TAB_Res_Unit_Svm"
        Me.Lbl_TAB_Res_Unit_Svm.Size = New System.Drawing.Size(39, 15)
        Me.Lbl_TAB_Res_Unit_Svm.TabIndex = 662
        Me.Lbl_TAB_Res_Unit_Svm.Text = "[MPa]"
        Me.Lbl_TAB_Res_Unit_Svm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_TAB_Res_SeqVM___Max
        '
        Me.NUD_TAB_Res_SeqVM___Max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_SeqVM___Max.DecimalPlaces = 3
        Me.NUD_TAB_Res_SeqVM___Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_SeqVM___Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_SeqVM___Max.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_TAB_Res_SeqVM___Max.Location = New System.Drawing.Point(273, 2)
        Me.NUD_TAB_Res_SeqVM___Max.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_TAB_Res_SeqVM___Max.Name = "NUD_TAB_Res_SeqVM___Max"
        Me.NUD_TAB_Res_SeqVM___Max.Size = New System.Drawing.Size(90, 20)
        Me.NUD_TAB_Res_SeqVM___Max.TabIndex = 599
        Me.NUD_TAB_Res_SeqVM___Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Res_SeqVM___Max.Value = New Decimal(New Integer() {500, 0, 0, 0})
        '
        'NUD_TAB_Res_SeqVM___Min
        '
        Me.NUD_TAB_Res_SeqVM___Min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_SeqVM___Min.DecimalPlaces = 3
        Me.NUD_TAB_Res_SeqVM___Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_SeqVM___Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_SeqVM___Min.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_TAB_Res_SeqVM___Min.Location = New System.Drawing.Point(176, 2)
        Me.NUD_TAB_Res_SeqVM___Min.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_TAB_Res_SeqVM___Min.Name = "NUD_TAB_Res_SeqVM___Min"
        Me.NUD_TAB_Res_SeqVM___Min.Size = New System.Drawing.Size(90, 20)
        Me.NUD_TAB_Res_SeqVM___Min.TabIndex = 600
        Me.NUD_TAB_Res_SeqVM___Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Lbl_TAB_Res_Map_SeqVM
        '
        Me.Lbl_TAB_Res_Map_SeqVM.AutoSize = True
        Me.Lbl_TAB_Res_Map_SeqVM.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Res_Map_SeqVM.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Res_Map_SeqVM.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Res_Map_SeqVM.Location = New System.Drawing.Point(4, 5)
        Me.Lbl_TAB_Res_Map_SeqVM.Name = "Lbl_TAB_Res_Map_SeqVM"
        Me.Lbl_TAB_Res_Map_SeqVM.Size = New System.Drawing.Size(165, 15)
        Me.Lbl_TAB_Res_Map_SeqVM.TabIndex = 559
        Me.Lbl_TAB_Res_Map_SeqVM.Text = "CODE Von Mises equiv. Stress "
        '
        'Panel24
        '
        Me.Panel24.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel24.Controls.Add(Me.CB_TAB_Res_Plot_Shydrostat_)
        Me.Panel24.Controls.Add(Me.Lbl_TAB_Res_Unit_Shy)
        Me.Panel24.Controls.Add(Me.NUD_TAB_Res_Shydro__Max)
        Me.Panel24.Controls.Add(Me.NUD_TAB_Res_Shydro__Min)
        Me.Panel24.Controls.Add(Me.Lbl_TAB_Res_Map_Shydro)
        Me.Panel24.Enabled = False
        Me.Panel24.Location = New System.Drawing.Point(3, 205)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(625, 24)
        Me.Panel24.TabIndex = 699
        '
        'CB_TAB_Res_Plot_Shydrostat_
        '
        Me.CB_TAB_Res_Plot_Shydrostat_.AutoSize = True
        Me.CB_TAB_Res_Plot_Shydrostat_.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Res_Plot_Shydrostat_.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Res_Plot_Shydrostat_.ForeColor = System.Drawing.Color.DarkGray
        Me.CB_TAB_Res_Plot_Shydrostat_.Location = New System.Drawing.Point(482, 3)
        Me.CB_TAB_Res_Plot_Shydrostat_.Name = "CB_TAB_Res_Plot_Shydrostat_"
        Me.CB_TAB_Res_Plot_Shydrostat_.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_TAB_Res_Plot_Shydrostat_.Size = New System.Drawing.Size(135, 19)
        Me.CB_TAB_Res_Plot_Shydrostat_.TabIndex = 669
        Me.CB_TAB_Res_Plot_Shydrostat_.Text = "Frame independent"
        Me.CB_TAB_Res_Plot_Shydrostat_.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CB_TAB_Res_Plot_Shydrostat_.UseVisualStyleBackColor = False
        '
        'Lbl_TAB_Res_Unit_Shy
        '
        Me.Lbl_TAB_Res_Unit_Shy.AutoSize = True
        Me.Lbl_TAB_Res_Unit_Shy.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Res_Unit_Shy.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Res_Unit_Shy.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Res_Unit_Shy.Location = New System.Drawing.Point(373, 5)
        Me.Lbl_TAB_Res_Unit_Shy.Name = "Lbl_TAB_Res_Unit_Shy"
        Me.Lbl_TAB_Res_Unit_Shy.Size = New System.Drawing.Size(39, 15)
        Me.Lbl_TAB_Res_Unit_Shy.TabIndex = 662
        Me.Lbl_TAB_Res_Unit_Shy.Text = "[MPa]"
        Me.Lbl_TAB_Res_Unit_Shy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_TAB_Res_Shydro__Max
        '
        Me.NUD_TAB_Res_Shydro__Max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_Shydro__Max.DecimalPlaces = 3
        Me.NUD_TAB_Res_Shydro__Max.Enabled = False
        Me.NUD_TAB_Res_Shydro__Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_Shydro__Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_Shydro__Max.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_TAB_Res_Shydro__Max.Location = New System.Drawing.Point(273, 2)
        Me.NUD_TAB_Res_Shydro__Max.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_TAB_Res_Shydro__Max.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NUD_TAB_Res_Shydro__Max.Name = "NUD_TAB_Res_Shydro__Max"
        Me.NUD_TAB_Res_Shydro__Max.Size = New System.Drawing.Size(90, 20)
        Me.NUD_TAB_Res_Shydro__Max.TabIndex = 599
        Me.NUD_TAB_Res_Shydro__Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Res_Shydro__Max.Value = New Decimal(New Integer() {500, 0, 0, 0})
        '
        'NUD_TAB_Res_Shydro__Min
        '
        Me.NUD_TAB_Res_Shydro__Min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_Shydro__Min.DecimalPlaces = 3
        Me.NUD_TAB_Res_Shydro__Min.Enabled = False
        Me.NUD_TAB_Res_Shydro__Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_Shydro__Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_Shydro__Min.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_TAB_Res_Shydro__Min.Location = New System.Drawing.Point(176, 2)
        Me.NUD_TAB_Res_Shydro__Min.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_TAB_Res_Shydro__Min.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NUD_TAB_Res_Shydro__Min.Name = "NUD_TAB_Res_Shydro__Min"
        Me.NUD_TAB_Res_Shydro__Min.Size = New System.Drawing.Size(90, 20)
        Me.NUD_TAB_Res_Shydro__Min.TabIndex = 600
        Me.NUD_TAB_Res_Shydro__Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Res_Shydro__Min.Value = New Decimal(New Integer() {500, 0, 0, -2147483648})
        '
        'Lbl_TAB_Res_Map_Shydro
        '
        Me.Lbl_TAB_Res_Map_Shydro.AutoSize = True
        Me.Lbl_TAB_Res_Map_Shydro.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Res_Map_Shydro.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Res_Map_Shydro.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Res_Map_Shydro.Location = New System.Drawing.Point(4, 5)
        Me.Lbl_TAB_Res_Map_Shydro.Name = "Lbl_TAB_Res_Map_Shydro"
        Me.Lbl_TAB_Res_Map_Shydro.Size = New System.Drawing.Size(139, 15)
        Me.Lbl_TAB_Res_Map_Shydro.TabIndex = 559
        Me.Lbl_TAB_Res_Map_Shydro.Text = "CODE Hydrostratic Stress"
        '
        'Panel25
        '
        Me.Panel25.Location = New System.Drawing.Point(3, 235)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(625, 5)
        Me.Panel25.TabIndex = 712
        Me.Panel25.Visible = False
        '
        'Panel31
        '
        Me.Panel31.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel31.Controls.Add(Me.CB_TAB_Res_Plot_EnergyDensi)
        Me.Panel31.Controls.Add(Me.Lbl_TAB_Res_Unit_EnD)
        Me.Panel31.Controls.Add(Me.NUD_TAB_Res_Energy__Max)
        Me.Panel31.Controls.Add(Me.NUD_TAB_Res_Energy__Min)
        Me.Panel31.Controls.Add(Me.Lbl_TAB_Res_Map_Energy)
        Me.Panel31.Enabled = False
        Me.Panel31.Location = New System.Drawing.Point(3, 246)
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(625, 24)
        Me.Panel31.TabIndex = 685
        Me.Panel31.Visible = False
        '
        'CB_TAB_Res_Plot_EnergyDensi
        '
        Me.CB_TAB_Res_Plot_EnergyDensi.AutoSize = True
        Me.CB_TAB_Res_Plot_EnergyDensi.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Res_Plot_EnergyDensi.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Res_Plot_EnergyDensi.ForeColor = System.Drawing.Color.DarkGray
        Me.CB_TAB_Res_Plot_EnergyDensi.Location = New System.Drawing.Point(482, 2)
        Me.CB_TAB_Res_Plot_EnergyDensi.Name = "CB_TAB_Res_Plot_EnergyDensi"
        Me.CB_TAB_Res_Plot_EnergyDensi.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_TAB_Res_Plot_EnergyDensi.Size = New System.Drawing.Size(135, 19)
        Me.CB_TAB_Res_Plot_EnergyDensi.TabIndex = 670
        Me.CB_TAB_Res_Plot_EnergyDensi.Text = "Frame independent"
        Me.CB_TAB_Res_Plot_EnergyDensi.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CB_TAB_Res_Plot_EnergyDensi.UseVisualStyleBackColor = False
        '
        'Lbl_TAB_Res_Unit_EnD
        '
        Me.Lbl_TAB_Res_Unit_EnD.AutoSize = True
        Me.Lbl_TAB_Res_Unit_EnD.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Res_Unit_EnD.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Res_Unit_EnD.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Res_Unit_EnD.Location = New System.Drawing.Point(373, 5)
        Me.Lbl_TAB_Res_Unit_EnD.Name = "Lbl_TAB_Res_Unit_EnD"
        Me.Lbl_TAB_Res_Unit_EnD.Size = New System.Drawing.Size(20, 15)
        Me.Lbl_TAB_Res_Unit_EnD.TabIndex = 662
        Me.Lbl_TAB_Res_Unit_EnD.Text = "[-]"
        Me.Lbl_TAB_Res_Unit_EnD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_TAB_Res_Energy__Max
        '
        Me.NUD_TAB_Res_Energy__Max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_Energy__Max.DecimalPlaces = 3
        Me.NUD_TAB_Res_Energy__Max.Enabled = False
        Me.NUD_TAB_Res_Energy__Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_Energy__Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_Energy__Max.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_TAB_Res_Energy__Max.Location = New System.Drawing.Point(273, 2)
        Me.NUD_TAB_Res_Energy__Max.Maximum = New Decimal(New Integer() {1661992960, 1808227885, 5, 0})
        Me.NUD_TAB_Res_Energy__Max.Minimum = New Decimal(New Integer() {1661992960, 1808227885, 5, -2147483648})
        Me.NUD_TAB_Res_Energy__Max.Name = "NUD_TAB_Res_Energy__Max"
        Me.NUD_TAB_Res_Energy__Max.Size = New System.Drawing.Size(90, 20)
        Me.NUD_TAB_Res_Energy__Max.TabIndex = 599
        Me.NUD_TAB_Res_Energy__Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Res_Energy__Max.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NUD_TAB_Res_Energy__Min
        '
        Me.NUD_TAB_Res_Energy__Min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_Energy__Min.DecimalPlaces = 3
        Me.NUD_TAB_Res_Energy__Min.Enabled = False
        Me.NUD_TAB_Res_Energy__Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_Energy__Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_Energy__Min.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_TAB_Res_Energy__Min.Location = New System.Drawing.Point(176, 2)
        Me.NUD_TAB_Res_Energy__Min.Maximum = New Decimal(New Integer() {1661992960, 1808227885, 5, 0})
        Me.NUD_TAB_Res_Energy__Min.Minimum = New Decimal(New Integer() {1661992960, 1808227885, 5, -2147483648})
        Me.NUD_TAB_Res_Energy__Min.Name = "NUD_TAB_Res_Energy__Min"
        Me.NUD_TAB_Res_Energy__Min.Size = New System.Drawing.Size(90, 20)
        Me.NUD_TAB_Res_Energy__Min.TabIndex = 600
        Me.NUD_TAB_Res_Energy__Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Res_Energy__Min.Value = New Decimal(New Integer() {5, 0, 0, -2147483648})
        '
        'Lbl_TAB_Res_Map_Energy
        '
        Me.Lbl_TAB_Res_Map_Energy.AutoSize = True
        Me.Lbl_TAB_Res_Map_Energy.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Res_Map_Energy.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Res_Map_Energy.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Res_Map_Energy.Location = New System.Drawing.Point(4, 5)
        Me.Lbl_TAB_Res_Map_Energy.Name = "Lbl_TAB_Res_Map_Energy"
        Me.Lbl_TAB_Res_Map_Energy.Size = New System.Drawing.Size(168, 15)
        Me.Lbl_TAB_Res_Map_Energy.TabIndex = 559
        Me.Lbl_TAB_Res_Map_Energy.Text = "Strain Energy Density Function"
        '
        'Panel30
        '
        Me.Panel30.Location = New System.Drawing.Point(3, 276)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(625, 5)
        Me.Panel30.TabIndex = 754
        '
        'Panel26
        '
        Me.Panel26.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel26.Controls.Add(Me.CB_TAB_Res_Plot_GND_____CSc)
        Me.Panel26.Controls.Add(Me.CB_TAB_Res_Plot_GND_____CS1)
        Me.Panel26.Controls.Add(Me.Lbl_TAB_Res_Unit_GND_1)
        Me.Panel26.Controls.Add(Me.NUD_TAB_Res_GND_____Max)
        Me.Panel26.Controls.Add(Me.NUD_TAB_Res_GND_____Min)
        Me.Panel26.Controls.Add(Me.Lbl_TAB_Res_Map_aij)
        Me.Panel26.Location = New System.Drawing.Point(3, 287)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(625, 24)
        Me.Panel26.TabIndex = 760
        '
        'CB_TAB_Res_Plot_GND_____CSc
        '
        Me.CB_TAB_Res_Plot_GND_____CSc.AutoSize = True
        Me.CB_TAB_Res_Plot_GND_____CSc.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Res_Plot_GND_____CSc.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Res_Plot_GND_____CSc.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Res_Plot_GND_____CSc.Location = New System.Drawing.Point(534, 5)
        Me.CB_TAB_Res_Plot_GND_____CSc.Name = "CB_TAB_Res_Plot_GND_____CSc"
        Me.CB_TAB_Res_Plot_GND_____CSc.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_TAB_Res_Plot_GND_____CSc.Size = New System.Drawing.Size(15, 14)
        Me.CB_TAB_Res_Plot_GND_____CSc.TabIndex = 664
        Me.CB_TAB_Res_Plot_GND_____CSc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CB_TAB_Res_Plot_GND_____CSc.UseVisualStyleBackColor = False
        '
        'CB_TAB_Res_Plot_GND_____CS1
        '
        Me.CB_TAB_Res_Plot_GND_____CS1.AutoSize = True
        Me.CB_TAB_Res_Plot_GND_____CS1.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Res_Plot_GND_____CS1.Checked = True
        Me.CB_TAB_Res_Plot_GND_____CS1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_TAB_Res_Plot_GND_____CS1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Res_Plot_GND_____CS1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Res_Plot_GND_____CS1.Location = New System.Drawing.Point(481, 5)
        Me.CB_TAB_Res_Plot_GND_____CS1.Name = "CB_TAB_Res_Plot_GND_____CS1"
        Me.CB_TAB_Res_Plot_GND_____CS1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_TAB_Res_Plot_GND_____CS1.Size = New System.Drawing.Size(15, 14)
        Me.CB_TAB_Res_Plot_GND_____CS1.TabIndex = 663
        Me.CB_TAB_Res_Plot_GND_____CS1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CB_TAB_Res_Plot_GND_____CS1.UseVisualStyleBackColor = False
        '
        'Lbl_TAB_Res_Unit_GND_1
        '
        Me.Lbl_TAB_Res_Unit_GND_1.AutoSize = True
        Me.Lbl_TAB_Res_Unit_GND_1.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Res_Unit_GND_1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Res_Unit_GND_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Res_Unit_GND_1.Location = New System.Drawing.Point(373, 5)
        Me.Lbl_TAB_Res_Unit_GND_1.Name = "Lbl_TAB_Res_Unit_GND_1"
        Me.Lbl_TAB_Res_Unit_GND_1.Size = New System.Drawing.Size(79, 15)
        Me.Lbl_TAB_Res_Unit_GND_1.TabIndex = 662
        Me.Lbl_TAB_Res_Unit_GND_1.Text = "[x10^   µm-1]"
        Me.Lbl_TAB_Res_Unit_GND_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_TAB_Res_GND_____Max
        '
        Me.NUD_TAB_Res_GND_____Max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_GND_____Max.DecimalPlaces = 6
        Me.NUD_TAB_Res_GND_____Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_GND_____Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_GND_____Max.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_TAB_Res_GND_____Max.Location = New System.Drawing.Point(273, 2)
        Me.NUD_TAB_Res_GND_____Max.Maximum = New Decimal(New Integer() {1661992960, 1808227885, 5, 0})
        Me.NUD_TAB_Res_GND_____Max.Minimum = New Decimal(New Integer() {1661992960, 1808227885, 5, -2147483648})
        Me.NUD_TAB_Res_GND_____Max.Name = "NUD_TAB_Res_GND_____Max"
        Me.NUD_TAB_Res_GND_____Max.Size = New System.Drawing.Size(90, 20)
        Me.NUD_TAB_Res_GND_____Max.TabIndex = 599
        Me.NUD_TAB_Res_GND_____Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Res_GND_____Max.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'NUD_TAB_Res_GND_____Min
        '
        Me.NUD_TAB_Res_GND_____Min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_GND_____Min.DecimalPlaces = 6
        Me.NUD_TAB_Res_GND_____Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_GND_____Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_GND_____Min.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_TAB_Res_GND_____Min.Location = New System.Drawing.Point(176, 2)
        Me.NUD_TAB_Res_GND_____Min.Maximum = New Decimal(New Integer() {1661992960, 1808227885, 5, 0})
        Me.NUD_TAB_Res_GND_____Min.Minimum = New Decimal(New Integer() {1661992960, 1808227885, 5, -2147483648})
        Me.NUD_TAB_Res_GND_____Min.Name = "NUD_TAB_Res_GND_____Min"
        Me.NUD_TAB_Res_GND_____Min.Size = New System.Drawing.Size(90, 20)
        Me.NUD_TAB_Res_GND_____Min.TabIndex = 600
        Me.NUD_TAB_Res_GND_____Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Res_GND_____Min.Value = New Decimal(New Integer() {5, 0, 0, -2147418112})
        '
        'Lbl_TAB_Res_Map_aij
        '
        Me.Lbl_TAB_Res_Map_aij.AutoSize = True
        Me.Lbl_TAB_Res_Map_aij.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Res_Map_aij.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Res_Map_aij.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Res_Map_aij.Location = New System.Drawing.Point(4, 5)
        Me.Lbl_TAB_Res_Map_aij.Name = "Lbl_TAB_Res_Map_aij"
        Me.Lbl_TAB_Res_Map_aij.Size = New System.Drawing.Size(143, 15)
        Me.Lbl_TAB_Res_Map_aij.TabIndex = 559
        Me.Lbl_TAB_Res_Map_aij.Text = "CODE Nye's tensor comp."
        '
        'Panel27
        '
        Me.Panel27.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel27.Controls.Add(Me.CB_TAB_Res_Plot_GNDcurv_CSc)
        Me.Panel27.Controls.Add(Me.CB_TAB_Res_Plot_GNDcurv_CS1)
        Me.Panel27.Controls.Add(Me.NUD_TAB_Res_GNDcurv_Max)
        Me.Panel27.Controls.Add(Me.Lbl_TAB_Res_Unit_GND_2)
        Me.Panel27.Controls.Add(Me.NUD_TAB_Res_GNDcurv_Min)
        Me.Panel27.Controls.Add(Me.Lbl_TAB_Res_Map_a_curva)
        Me.Panel27.Location = New System.Drawing.Point(3, 317)
        Me.Panel27.Name = "Panel27"
        Me.Panel27.Size = New System.Drawing.Size(625, 24)
        Me.Panel27.TabIndex = 759
        '
        'CB_TAB_Res_Plot_GNDcurv_CSc
        '
        Me.CB_TAB_Res_Plot_GNDcurv_CSc.AutoSize = True
        Me.CB_TAB_Res_Plot_GNDcurv_CSc.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Res_Plot_GNDcurv_CSc.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Res_Plot_GNDcurv_CSc.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Res_Plot_GNDcurv_CSc.Location = New System.Drawing.Point(534, 5)
        Me.CB_TAB_Res_Plot_GNDcurv_CSc.Name = "CB_TAB_Res_Plot_GNDcurv_CSc"
        Me.CB_TAB_Res_Plot_GNDcurv_CSc.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_TAB_Res_Plot_GNDcurv_CSc.Size = New System.Drawing.Size(15, 14)
        Me.CB_TAB_Res_Plot_GNDcurv_CSc.TabIndex = 664
        Me.CB_TAB_Res_Plot_GNDcurv_CSc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CB_TAB_Res_Plot_GNDcurv_CSc.UseVisualStyleBackColor = False
        '
        'CB_TAB_Res_Plot_GNDcurv_CS1
        '
        Me.CB_TAB_Res_Plot_GNDcurv_CS1.AutoSize = True
        Me.CB_TAB_Res_Plot_GNDcurv_CS1.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Res_Plot_GNDcurv_CS1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Res_Plot_GNDcurv_CS1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Res_Plot_GNDcurv_CS1.Location = New System.Drawing.Point(481, 5)
        Me.CB_TAB_Res_Plot_GNDcurv_CS1.Name = "CB_TAB_Res_Plot_GNDcurv_CS1"
        Me.CB_TAB_Res_Plot_GNDcurv_CS1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_TAB_Res_Plot_GNDcurv_CS1.Size = New System.Drawing.Size(15, 14)
        Me.CB_TAB_Res_Plot_GNDcurv_CS1.TabIndex = 663
        Me.CB_TAB_Res_Plot_GNDcurv_CS1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CB_TAB_Res_Plot_GNDcurv_CS1.UseVisualStyleBackColor = False
        '
        'NUD_TAB_Res_GNDcurv_Max
        '
        Me.NUD_TAB_Res_GNDcurv_Max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_GNDcurv_Max.DecimalPlaces = 6
        Me.NUD_TAB_Res_GNDcurv_Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_GNDcurv_Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_GNDcurv_Max.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_TAB_Res_GNDcurv_Max.Location = New System.Drawing.Point(273, 2)
        Me.NUD_TAB_Res_GNDcurv_Max.Maximum = New Decimal(New Integer() {1661992960, 1808227885, 5, 0})
        Me.NUD_TAB_Res_GNDcurv_Max.Minimum = New Decimal(New Integer() {1661992960, 1808227885, 5, -2147483648})
        Me.NUD_TAB_Res_GNDcurv_Max.Name = "NUD_TAB_Res_GNDcurv_Max"
        Me.NUD_TAB_Res_GNDcurv_Max.Size = New System.Drawing.Size(90, 20)
        Me.NUD_TAB_Res_GNDcurv_Max.TabIndex = 599
        Me.NUD_TAB_Res_GNDcurv_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Res_GNDcurv_Max.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'Lbl_TAB_Res_Unit_GND_2
        '
        Me.Lbl_TAB_Res_Unit_GND_2.AutoSize = True
        Me.Lbl_TAB_Res_Unit_GND_2.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Res_Unit_GND_2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Res_Unit_GND_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Res_Unit_GND_2.Location = New System.Drawing.Point(373, 5)
        Me.Lbl_TAB_Res_Unit_GND_2.Name = "Lbl_TAB_Res_Unit_GND_2"
        Me.Lbl_TAB_Res_Unit_GND_2.Size = New System.Drawing.Size(44, 15)
        Me.Lbl_TAB_Res_Unit_GND_2.TabIndex = 662
        Me.Lbl_TAB_Res_Unit_GND_2.Text = "[µm-1]"
        Me.Lbl_TAB_Res_Unit_GND_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_TAB_Res_GNDcurv_Min
        '
        Me.NUD_TAB_Res_GNDcurv_Min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_GNDcurv_Min.DecimalPlaces = 6
        Me.NUD_TAB_Res_GNDcurv_Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_GNDcurv_Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_GNDcurv_Min.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_TAB_Res_GNDcurv_Min.Location = New System.Drawing.Point(176, 2)
        Me.NUD_TAB_Res_GNDcurv_Min.Maximum = New Decimal(New Integer() {1661992960, 1808227885, 5, 0})
        Me.NUD_TAB_Res_GNDcurv_Min.Minimum = New Decimal(New Integer() {1661992960, 1808227885, 5, -2147483648})
        Me.NUD_TAB_Res_GNDcurv_Min.Name = "NUD_TAB_Res_GNDcurv_Min"
        Me.NUD_TAB_Res_GNDcurv_Min.Size = New System.Drawing.Size(90, 20)
        Me.NUD_TAB_Res_GNDcurv_Min.TabIndex = 600
        Me.NUD_TAB_Res_GNDcurv_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Res_GNDcurv_Min.Value = New Decimal(New Integer() {5, 0, 0, -2147418112})
        '
        'Lbl_TAB_Res_Map_a_curva
        '
        Me.Lbl_TAB_Res_Map_a_curva.AutoSize = True
        Me.Lbl_TAB_Res_Map_a_curva.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Res_Map_a_curva.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Res_Map_a_curva.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Res_Map_a_curva.Location = New System.Drawing.Point(4, 5)
        Me.Lbl_TAB_Res_Map_a_curva.Name = "Lbl_TAB_Res_Map_a_curva"
        Me.Lbl_TAB_Res_Map_a_curva.Size = New System.Drawing.Size(159, 15)
        Me.Lbl_TAB_Res_Map_a_curva.TabIndex = 559
        Me.Lbl_TAB_Res_Map_a_curva.Text = "Curvatures contribution only"
        '
        'Panel28
        '
        Me.Panel28.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel28.Controls.Add(Me.CB_TAB_Res_Plot_GNDcurl_CSc)
        Me.Panel28.Controls.Add(Me.CB_TAB_Res_Plot_GNDcurl_CS1)
        Me.Panel28.Controls.Add(Me.Lbl_TAB_Res_Unit_GND_3)
        Me.Panel28.Controls.Add(Me.NUD_TAB_Res_GNDcurl_Max)
        Me.Panel28.Controls.Add(Me.NUD_TAB_Res_GNDcurl_Min)
        Me.Panel28.Controls.Add(Me.Lbl_TAB_Res_Map_a_curlE)
        Me.Panel28.Location = New System.Drawing.Point(3, 347)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(625, 24)
        Me.Panel28.TabIndex = 758
        '
        'CB_TAB_Res_Plot_GNDcurl_CSc
        '
        Me.CB_TAB_Res_Plot_GNDcurl_CSc.AutoSize = True
        Me.CB_TAB_Res_Plot_GNDcurl_CSc.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Res_Plot_GNDcurl_CSc.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Res_Plot_GNDcurl_CSc.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Res_Plot_GNDcurl_CSc.Location = New System.Drawing.Point(534, 5)
        Me.CB_TAB_Res_Plot_GNDcurl_CSc.Name = "CB_TAB_Res_Plot_GNDcurl_CSc"
        Me.CB_TAB_Res_Plot_GNDcurl_CSc.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_TAB_Res_Plot_GNDcurl_CSc.Size = New System.Drawing.Size(15, 14)
        Me.CB_TAB_Res_Plot_GNDcurl_CSc.TabIndex = 664
        Me.CB_TAB_Res_Plot_GNDcurl_CSc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CB_TAB_Res_Plot_GNDcurl_CSc.UseVisualStyleBackColor = False
        '
        'CB_TAB_Res_Plot_GNDcurl_CS1
        '
        Me.CB_TAB_Res_Plot_GNDcurl_CS1.AutoSize = True
        Me.CB_TAB_Res_Plot_GNDcurl_CS1.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Res_Plot_GNDcurl_CS1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Res_Plot_GNDcurl_CS1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Res_Plot_GNDcurl_CS1.Location = New System.Drawing.Point(481, 5)
        Me.CB_TAB_Res_Plot_GNDcurl_CS1.Name = "CB_TAB_Res_Plot_GNDcurl_CS1"
        Me.CB_TAB_Res_Plot_GNDcurl_CS1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_TAB_Res_Plot_GNDcurl_CS1.Size = New System.Drawing.Size(15, 14)
        Me.CB_TAB_Res_Plot_GNDcurl_CS1.TabIndex = 663
        Me.CB_TAB_Res_Plot_GNDcurl_CS1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CB_TAB_Res_Plot_GNDcurl_CS1.UseVisualStyleBackColor = False
        '
        'Lbl_TAB_Res_Unit_GND_3
        '
        Me.Lbl_TAB_Res_Unit_GND_3.AutoSize = True
        Me.Lbl_TAB_Res_Unit_GND_3.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Res_Unit_GND_3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Res_Unit_GND_3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Res_Unit_GND_3.Location = New System.Drawing.Point(373, 5)
        Me.Lbl_TAB_Res_Unit_GND_3.Name = "Lbl_TAB_Res_Unit_GND_3"
        Me.Lbl_TAB_Res_Unit_GND_3.Size = New System.Drawing.Size(44, 15)
        Me.Lbl_TAB_Res_Unit_GND_3.TabIndex = 662
        Me.Lbl_TAB_Res_Unit_GND_3.Text = "[µm-1]"
        Me.Lbl_TAB_Res_Unit_GND_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_TAB_Res_GNDcurl_Max
        '
        Me.NUD_TAB_Res_GNDcurl_Max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_GNDcurl_Max.DecimalPlaces = 6
        Me.NUD_TAB_Res_GNDcurl_Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_GNDcurl_Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_GNDcurl_Max.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_TAB_Res_GNDcurl_Max.Location = New System.Drawing.Point(273, 2)
        Me.NUD_TAB_Res_GNDcurl_Max.Maximum = New Decimal(New Integer() {1661992960, 1808227885, 5, 0})
        Me.NUD_TAB_Res_GNDcurl_Max.Minimum = New Decimal(New Integer() {1661992960, 1808227885, 5, -2147483648})
        Me.NUD_TAB_Res_GNDcurl_Max.Name = "NUD_TAB_Res_GNDcurl_Max"
        Me.NUD_TAB_Res_GNDcurl_Max.Size = New System.Drawing.Size(90, 20)
        Me.NUD_TAB_Res_GNDcurl_Max.TabIndex = 599
        Me.NUD_TAB_Res_GNDcurl_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Res_GNDcurl_Max.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'NUD_TAB_Res_GNDcurl_Min
        '
        Me.NUD_TAB_Res_GNDcurl_Min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_GNDcurl_Min.DecimalPlaces = 6
        Me.NUD_TAB_Res_GNDcurl_Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_GNDcurl_Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_GNDcurl_Min.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_TAB_Res_GNDcurl_Min.Location = New System.Drawing.Point(176, 2)
        Me.NUD_TAB_Res_GNDcurl_Min.Maximum = New Decimal(New Integer() {1661992960, 1808227885, 5, 0})
        Me.NUD_TAB_Res_GNDcurl_Min.Minimum = New Decimal(New Integer() {1661992960, 1808227885, 5, -2147483648})
        Me.NUD_TAB_Res_GNDcurl_Min.Name = "NUD_TAB_Res_GNDcurl_Min"
        Me.NUD_TAB_Res_GNDcurl_Min.Size = New System.Drawing.Size(90, 20)
        Me.NUD_TAB_Res_GNDcurl_Min.TabIndex = 600
        Me.NUD_TAB_Res_GNDcurl_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Res_GNDcurl_Min.Value = New Decimal(New Integer() {5, 0, 0, -2147418112})
        '
        'Lbl_TAB_Res_Map_a_curlE
        '
        Me.Lbl_TAB_Res_Map_a_curlE.AutoSize = True
        Me.Lbl_TAB_Res_Map_a_curlE.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Res_Map_a_curlE.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Res_Map_a_curlE.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Res_Map_a_curlE.Location = New System.Drawing.Point(4, 5)
        Me.Lbl_TAB_Res_Map_a_curlE.Name = "Lbl_TAB_Res_Map_a_curlE"
        Me.Lbl_TAB_Res_Map_a_curlE.Size = New System.Drawing.Size(147, 15)
        Me.Lbl_TAB_Res_Map_a_curlE.TabIndex = 559
        Me.Lbl_TAB_Res_Map_a_curlE.Text = "Elastic strains contrib. only"
        '
        'Panel29
        '
        Me.Panel29.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel29.Controls.Add(Me.CB_TAB_Res_Plot_GNDnorm____)
        Me.Panel29.Controls.Add(Me.Lbl_TAB_Res_Unit_GND_4)
        Me.Panel29.Controls.Add(Me.NUD_TAB_Res_GNDnorm_Max)
        Me.Panel29.Controls.Add(Me.NUD_TAB_Res_GNDnorm_Min)
        Me.Panel29.Controls.Add(Me.Lbl_TAB_Res_Map_a_norm)
        Me.Panel29.Location = New System.Drawing.Point(3, 377)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(625, 24)
        Me.Panel29.TabIndex = 757
        '
        'CB_TAB_Res_Plot_GNDnorm____
        '
        Me.CB_TAB_Res_Plot_GNDnorm____.AutoSize = True
        Me.CB_TAB_Res_Plot_GNDnorm____.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Res_Plot_GNDnorm____.Checked = True
        Me.CB_TAB_Res_Plot_GNDnorm____.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_TAB_Res_Plot_GNDnorm____.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Res_Plot_GNDnorm____.ForeColor = System.Drawing.Color.DarkGray
        Me.CB_TAB_Res_Plot_GNDnorm____.Location = New System.Drawing.Point(482, 2)
        Me.CB_TAB_Res_Plot_GNDnorm____.Name = "CB_TAB_Res_Plot_GNDnorm____"
        Me.CB_TAB_Res_Plot_GNDnorm____.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_TAB_Res_Plot_GNDnorm____.Size = New System.Drawing.Size(135, 19)
        Me.CB_TAB_Res_Plot_GNDnorm____.TabIndex = 671
        Me.CB_TAB_Res_Plot_GNDnorm____.Text = "Frame independent"
        Me.CB_TAB_Res_Plot_GNDnorm____.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CB_TAB_Res_Plot_GNDnorm____.UseVisualStyleBackColor = False
        '
        'Lbl_TAB_Res_Unit_GND_4
        '
        Me.Lbl_TAB_Res_Unit_GND_4.AutoSize = True
        Me.Lbl_TAB_Res_Unit_GND_4.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Res_Unit_GND_4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Res_Unit_GND_4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Res_Unit_GND_4.Location = New System.Drawing.Point(373, 5)
        Me.Lbl_TAB_Res_Unit_GND_4.Name = "Lbl_TAB_Res_Unit_GND_4"
        Me.Lbl_TAB_Res_Unit_GND_4.Size = New System.Drawing.Size(44, 15)
        Me.Lbl_TAB_Res_Unit_GND_4.TabIndex = 662
        Me.Lbl_TAB_Res_Unit_GND_4.Text = "[µm-1]"
        Me.Lbl_TAB_Res_Unit_GND_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_TAB_Res_GNDnorm_Max
        '
        Me.NUD_TAB_Res_GNDnorm_Max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_GNDnorm_Max.DecimalPlaces = 6
        Me.NUD_TAB_Res_GNDnorm_Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_GNDnorm_Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_GNDnorm_Max.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_TAB_Res_GNDnorm_Max.Location = New System.Drawing.Point(273, 2)
        Me.NUD_TAB_Res_GNDnorm_Max.Maximum = New Decimal(New Integer() {1661992960, 1808227885, 5, 0})
        Me.NUD_TAB_Res_GNDnorm_Max.Name = "NUD_TAB_Res_GNDnorm_Max"
        Me.NUD_TAB_Res_GNDnorm_Max.Size = New System.Drawing.Size(90, 20)
        Me.NUD_TAB_Res_GNDnorm_Max.TabIndex = 599
        Me.NUD_TAB_Res_GNDnorm_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Res_GNDnorm_Max.Value = New Decimal(New Integer() {1248333882, 32509, 0, 983040})
        '
        'NUD_TAB_Res_GNDnorm_Min
        '
        Me.NUD_TAB_Res_GNDnorm_Min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_GNDnorm_Min.DecimalPlaces = 6
        Me.NUD_TAB_Res_GNDnorm_Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_GNDnorm_Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_GNDnorm_Min.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_TAB_Res_GNDnorm_Min.Location = New System.Drawing.Point(176, 2)
        Me.NUD_TAB_Res_GNDnorm_Min.Maximum = New Decimal(New Integer() {1661992960, 1808227885, 5, 0})
        Me.NUD_TAB_Res_GNDnorm_Min.Name = "NUD_TAB_Res_GNDnorm_Min"
        Me.NUD_TAB_Res_GNDnorm_Min.Size = New System.Drawing.Size(90, 20)
        Me.NUD_TAB_Res_GNDnorm_Min.TabIndex = 600
        Me.NUD_TAB_Res_GNDnorm_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Lbl_TAB_Res_Map_a_norm
        '
        Me.Lbl_TAB_Res_Map_a_norm.AutoSize = True
        Me.Lbl_TAB_Res_Map_a_norm.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Res_Map_a_norm.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Res_Map_a_norm.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Res_Map_a_norm.Location = New System.Drawing.Point(4, 5)
        Me.Lbl_TAB_Res_Map_a_norm.Name = "Lbl_TAB_Res_Map_a_norm"
        Me.Lbl_TAB_Res_Map_a_norm.Size = New System.Drawing.Size(159, 15)
        Me.Lbl_TAB_Res_Map_a_norm.TabIndex = 559
        Me.Lbl_TAB_Res_Map_a_norm.Text = "CODE Nye's tensor norm ||a||"
        '
        'Panel32
        '
        Me.Panel32.Location = New System.Drawing.Point(3, 407)
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(625, 5)
        Me.Panel32.TabIndex = 761
        '
        'Panel33
        '
        Me.Panel33.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel33.Controls.Add(Me.CB_TAB_Res_Plot_ICGN_NbIter)
        Me.Panel33.Controls.Add(Me.Label128)
        Me.Panel33.Controls.Add(Me.NUD_TAB_Res_NbIter__Max)
        Me.Panel33.Controls.Add(Me.NUD_TAB_Res_NbIter__Min)
        Me.Panel33.Controls.Add(Me.Lbl_TAB_Res_Map_NbIter)
        Me.Panel33.Location = New System.Drawing.Point(3, 418)
        Me.Panel33.Name = "Panel33"
        Me.Panel33.Size = New System.Drawing.Size(625, 24)
        Me.Panel33.TabIndex = 755
        '
        'CB_TAB_Res_Plot_ICGN_NbIter
        '
        Me.CB_TAB_Res_Plot_ICGN_NbIter.AutoSize = True
        Me.CB_TAB_Res_Plot_ICGN_NbIter.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Res_Plot_ICGN_NbIter.Checked = True
        Me.CB_TAB_Res_Plot_ICGN_NbIter.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_TAB_Res_Plot_ICGN_NbIter.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Res_Plot_ICGN_NbIter.ForeColor = System.Drawing.Color.DarkGray
        Me.CB_TAB_Res_Plot_ICGN_NbIter.Location = New System.Drawing.Point(482, 3)
        Me.CB_TAB_Res_Plot_ICGN_NbIter.Name = "CB_TAB_Res_Plot_ICGN_NbIter"
        Me.CB_TAB_Res_Plot_ICGN_NbIter.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_TAB_Res_Plot_ICGN_NbIter.Size = New System.Drawing.Size(135, 19)
        Me.CB_TAB_Res_Plot_ICGN_NbIter.TabIndex = 671
        Me.CB_TAB_Res_Plot_ICGN_NbIter.Text = "Frame independent"
        Me.CB_TAB_Res_Plot_ICGN_NbIter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CB_TAB_Res_Plot_ICGN_NbIter.UseVisualStyleBackColor = False
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.BackColor = System.Drawing.Color.Transparent
    End Sub

End Class
