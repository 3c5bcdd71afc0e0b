Partial Class Detect2D
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart7()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Detect2D))
        Me.NUD_BkG_Threshold.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_BkG_Threshold.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_BkG_Threshold.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_BkG_Threshold.Location = New System.Drawing.Point(317, 85)
        Me.NUD_BkG_Threshold.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_BkG_Threshold.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_BkG_Threshold.Name = "NUD_BkG_Threshold"
        Me.NUD_BkG_Threshold.Size = New System.Drawing.Size(63, 20)
        Me.NUD_BkG_Threshold.TabIndex = 406
        Me.NUD_BkG_Threshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_BkG_Threshold.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label80.Location = New System.Drawing.Point(254, 86)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(65, 15)
        Me.Label80.TabIndex = 405
        Me.Label80.Text = "Threshold:"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label68.Location = New System.Drawing.Point(97, 84)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(86, 15)
        Me.Label68.TabIndex = 403
        Me.Label68.Text = "- Mean radius:"
        '
        'NUD_BkG_Kernel_Size
        '
        Me.NUD_BkG_Kernel_Size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_BkG_Kernel_Size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_BkG_Kernel_Size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_BkG_Kernel_Size.Location = New System.Drawing.Point(185, 85)
        Me.NUD_BkG_Kernel_Size.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_BkG_Kernel_Size.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_BkG_Kernel_Size.Name = "NUD_BkG_Kernel_Size"
        Me.NUD_BkG_Kernel_Size.Size = New System.Drawing.Size(50, 20)
        Me.NUD_BkG_Kernel_Size.TabIndex = 402
        Me.NUD_BkG_Kernel_Size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_BkG_Kernel_Size.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label64.Location = New System.Drawing.Point(98, 59)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(80, 15)
        Me.Label64.TabIndex = 401
        Me.Label64.Text = "- Radius (px):"
        '
        'NUD_Roll_Ball_Radius
        '
        Me.NUD_Roll_Ball_Radius.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Roll_Ball_Radius.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Roll_Ball_Radius.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Roll_Ball_Radius.Location = New System.Drawing.Point(185, 58)
        Me.NUD_Roll_Ball_Radius.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Roll_Ball_Radius.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_Roll_Ball_Radius.Name = "NUD_Roll_Ball_Radius"
        Me.NUD_Roll_Ball_Radius.Size = New System.Drawing.Size(50, 20)
        Me.NUD_Roll_Ball_Radius.TabIndex = 400
        Me.NUD_Roll_Ball_Radius.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Roll_Ball_Radius.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'RdB_Background_Roll_Ball
        '
        Me.RdB_Background_Roll_Ball.AutoSize = True
        Me.RdB_Background_Roll_Ball.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Background_Roll_Ball.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Background_Roll_Ball.Location = New System.Drawing.Point(9, 57)
        Me.RdB_Background_Roll_Ball.Name = "RdB_Background_Roll_Ball"
        Me.RdB_Background_Roll_Ball.Size = New System.Drawing.Size(nbe_cour_max, 19)
        Me.RdB_Background_Roll_Ball.TabIndex = 399
        Me.RdB_Background_Roll_Ball.Text = "Rolling ball "
        Me.RdB_Background_Roll_Ball.UseVisualStyleBackColor = True
        '
        'RdB_Background_None
        '
        Me.RdB_Background_None.AutoSize = True
        Me.RdB_Background_None.Checked = True
        Me.RdB_Background_None.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Background_None.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Background_None.Location = New System.Drawing.Point(9, 32)
        Me.RdB_Background_None.Name = "RdB_Background_None"
        Me.RdB_Background_None.Size = New System.Drawing.Size(109, 19)
        Me.RdB_Background_None.TabIndex = 398
        Me.RdB_Background_None.TabStop = True
        Me.RdB_Background_None.Text = "No background"
        Me.RdB_Background_None.UseVisualStyleBackColor = True
        '
        'NUD_Piedestal
        '
        Me.NUD_Piedestal.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Piedestal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Piedestal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Piedestal.Location = New System.Drawing.Point(140, 156)
        Me.NUD_Piedestal.Maximum = New Decimal(New Integer() {60000, 0, 0, 0})
        Me.NUD_Piedestal.Name = "NUD_Piedestal"
        Me.NUD_Piedestal.Size = New System.Drawing.Size(108, 20)
        Me.NUD_Piedestal.TabIndex = 396
        Me.NUD_Piedestal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Piedestal.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'RdB_Background_Filter
        '
        Me.RdB_Background_Filter.AutoSize = True
        Me.RdB_Background_Filter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Background_Filter.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Background_Filter.Location = New System.Drawing.Point(9, 82)
        Me.RdB_Background_Filter.Name = "RdB_Background_Filter"
        Me.RdB_Background_Filter.Size = New System.Drawing.Size(69, 19)
        Me.RdB_Background_Filter.TabIndex = 397
        Me.RdB_Background_Filter.Text = "Filtering"
        Me.RdB_Background_Filter.UseVisualStyleBackColor = True
        '
        'CB_Remove_Piedestal
        '
        Me.CB_Remove_Piedestal.AutoSize = True
        Me.CB_Remove_Piedestal.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Remove_Piedestal.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Remove_Piedestal.Location = New System.Drawing.Point(9, 157)
        Me.CB_Remove_Piedestal.Name = "CB_Remove_Piedestal"
        Me.CB_Remove_Piedestal.Size = New System.Drawing.Size(125, 19)
        Me.CB_Remove_Piedestal.TabIndex = 395
        Me.CB_Remove_Piedestal.Text = "Remove piedestal"
        Me.CB_Remove_Piedestal.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label28.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label28.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label28.Location = New System.Drawing.Point(0, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(473, 25)
        Me.Label28.TabIndex = 0
        Me.Label28.Text = "Background"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button12.FlatAppearance.BorderSize = 0
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button12.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button12.Location = New System.Drawing.Point(278, 131)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(85, 46)
        Me.Button12.TabIndex = 308
        Me.Button12.Text = "Fit Gauss"
        Me.Button12.UseVisualStyleBackColor = False
        Me.Button12.Visible = False
        '
        'Button13
        '
        Me.Button13.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button13.FlatAppearance.BorderSize = 0
        Me.Button13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button13.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button13.Location = New System.Drawing.Point(372, 131)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(85, 46)
        Me.Button13.TabIndex = 308
        Me.Button13.Text = "Show Sum"
        Me.Button13.UseVisualStyleBackColor = False
        Me.Button13.Visible = False
        '
        'Panel18
        '
        Me.Panel18.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel18.Controls.Add(Me.Label78)
        Me.Panel18.Controls.Add(Me.NUD_FloodFill_Threshold)
        Me.Panel18.Controls.Add(Me.RdB_File_FloodFill)
        Me.Panel18.Controls.Add(Me.RdB_Col_FloodFill)
        Me.Panel18.Controls.Add(Me.RdB_Row_FloodFill)
        Me.Panel18.Controls.Add(Me.RdB_No_FloodFill)
        Me.Panel18.Controls.Add(Me.Label41)
        Me.Panel18.Controls.Add(Me.Btn_Flood_Fill)
        Me.Panel18.Location = New System.Drawing.Point(3, 620)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(473, 95)
        Me.Panel18.TabIndex = 391
        Me.Panel18.Visible = False
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label78.Location = New System.Drawing.Point(246, 37)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(65, 15)
        Me.Label78.TabIndex = 404
        Me.Label78.Text = "Threshold:"
        '
        'NUD_FloodFill_Threshold
        '
        Me.NUD_FloodFill_Threshold.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_FloodFill_Threshold.DecimalPlaces = 1
        Me.NUD_FloodFill_Threshold.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_FloodFill_Threshold.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_FloodFill_Threshold.Location = New System.Drawing.Point(317, 35)
        Me.NUD_FloodFill_Threshold.Maximum = New Decimal(New Integer() {60000, 0, 0, 0})
        Me.NUD_FloodFill_Threshold.Name = "NUD_FloodFill_Threshold"
        Me.NUD_FloodFill_Threshold.Size = New System.Drawing.Size(92, 20)
        Me.NUD_FloodFill_Threshold.TabIndex = 403
        Me.NUD_FloodFill_Threshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_FloodFill_Threshold.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'RdB_File_FloodFill
        '
        Me.RdB_File_FloodFill.AutoSize = True
        Me.RdB_File_FloodFill.Enabled = False
        Me.RdB_File_FloodFill.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_File_FloodFill.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_File_FloodFill.Location = New System.Drawing.Point(315, 69)
        Me.RdB_File_FloodFill.Name = "RdB_File_FloodFill"
        Me.RdB_File_FloodFill.Size = New System.Drawing.Size(77, 19)
        Me.RdB_File_FloodFill.TabIndex = 402
        Me.RdB_File_FloodFill.Text = "From File"
        Me.RdB_File_FloodFill.UseVisualStyleBackColor = True
        '
        'RdB_Col_FloodFill
        '
        Me.RdB_Col_FloodFill.AutoSize = True
        Me.RdB_Col_FloodFill.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Col_FloodFill.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Col_FloodFill.Location = New System.Drawing.Point(208, 69)
        Me.RdB_Col_FloodFill.Name = "RdB_Col_FloodFill"
        Me.RdB_Col_FloodFill.Size = New System.Drawing.Size(91, 19)
        Me.RdB_Col_FloodFill.TabIndex = 401
        Me.RdB_Col_FloodFill.Text = "Column cor."
        Me.RdB_Col_FloodFill.UseVisualStyleBackColor = True
        '
        'RdB_Row_FloodFill
        '
        Me.RdB_Row_FloodFill.AutoSize = True
        Me.RdB_Row_FloodFill.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Row_FloodFill.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Row_FloodFill.Location = New System.Drawing.Point(119, 69)
        Me.RdB_Row_FloodFill.Name = "RdB_Row_FloodFill"
        Me.RdB_Row_FloodFill.Size = New System.Drawing.Size(73, 19)
        Me.RdB_Row_FloodFill.TabIndex = 400
        Me.RdB_Row_FloodFill.Text = "Row cor."
        Me.RdB_Row_FloodFill.UseVisualStyleBackColor = True
        '
        'RdB_No_FloodFill
        '
        Me.RdB_No_FloodFill.AutoSize = True
        Me.RdB_No_FloodFill.Checked = True
        Me.RdB_No_FloodFill.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_No_FloodFill.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_No_FloodFill.Location = New System.Drawing.Point(9, 69)
        Me.RdB_No_FloodFill.Name = "RdB_No_FloodFill"
        Me.RdB_No_FloodFill.Size = New System.Drawing.Size(94, 19)
        Me.RdB_No_FloodFill.TabIndex = 399
        Me.RdB_No_FloodFill.TabStop = True
        Me.RdB_No_FloodFill.Text = "No Flood Fill"
        Me.RdB_No_FloodFill.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label41.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label41.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label41.Location = New System.Drawing.Point(0, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(473, 25)
        Me.Label41.TabIndex = 0
        Me.Label41.Text = "Flood Fill"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_Flood_Fill
        '
        Me.Btn_Flood_Fill.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Flood_Fill.FlatAppearance.BorderSize = 0
        Me.Btn_Flood_Fill.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Flood_Fill.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Flood_Fill.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Flood_Fill.Location = New System.Drawing.Point(10, 32)
        Me.Btn_Flood_Fill.Name = "Btn_Flood_Fill"
        Me.Btn_Flood_Fill.Size = New System.Drawing.Size(139, 31)
        Me.Btn_Flood_Fill.TabIndex = 308
        Me.Btn_Flood_Fill.Text = "Estimate Flood-Fill"
        Me.Btn_Flood_Fill.UseVisualStyleBackColor = False
        '
        'TP_Integration
        '
        Me.TP_Integration.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TP_Integration.Controls.Add(Me.btn_Genere)
        Me.TP_Integration.Controls.Add(Me.Panel13)
        Me.TP_Integration.Location = New System.Drawing.Point(4, 25)
        Me.TP_Integration.Name = "TP_Integration"
        Me.TP_Integration.Size = New System.Drawing.Size(479, 727)
        Me.TP_Integration.TabIndex = 7
        Me.TP_Integration.Text = "Integration options"
        '
        'btn_Genere
        '
        Me.btn_Genere.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Genere.FlatAppearance.BorderSize = 0
        Me.btn_Genere.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Genere.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Genere.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_Genere.Location = New System.Drawing.Point(3, 167)
        Me.btn_Genere.Name = "btn_Genere"
        Me.btn_Genere.Size = New System.Drawing.Size(473, 46)
        Me.btn_Genere.TabIndex = 392
        Me.btn_Genere.Text = "Genere"
        Me.btn_Genere.UseVisualStyleBackColor = False
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel13.Controls.Add(Me.RdB_Format_Grid)
        Me.Panel13.Controls.Add(Me.Label24)
        Me.Panel13.Controls.Add(Me.NUD_Gamma_Inf)
        Me.Panel13.Controls.Add(Me.Label8)
        Me.Panel13.Controls.Add(Me.NUD_Gamma_Sup)
        Me.Panel13.Controls.Add(Me.NUD_2theta_Inf)
        Me.Panel13.Controls.Add(Me.NUD_2theta_Sup)
        Me.Panel13.Controls.Add(Me.NUD_Pas_2theta)
        Me.Panel13.Controls.Add(Me.Label20)
        Me.Panel13.Controls.Add(Me.Label6)
        Me.Panel13.Controls.Add(Me.Label19)
        Me.Panel13.Controls.Add(Me.NUD_Integration)
        Me.Panel13.Controls.Add(Me.Label18)
        Me.Panel13.Controls.Add(Me.Label7)
        Me.Panel13.Controls.Add(Me.Label17)
        Me.Panel13.Controls.Add(Me.Label14)
        Me.Panel13.Controls.Add(Me.RdB_Format_CRM)
        Me.Panel13.Controls.Add(Me.Label15)
        Me.Panel13.Controls.Add(Me.RdB_format_DT2)
        Me.Panel13.Controls.Add(Me.NUD_Pas_Gamma)
        Me.Panel13.Controls.Add(Me.Label9)
        Me.Panel13.Controls.Add(Me.Label13)
        Me.Panel13.Location = New System.Drawing.Point(3, 5)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(473, 156)
        Me.Panel13.TabIndex = 391
        '
        'RdB_Format_Grid
        '
        Me.RdB_Format_Grid.AutoSize = True
        Me.RdB_Format_Grid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Format_Grid.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Format_Grid.Location = New System.Drawing.Point(135, 31)
        Me.RdB_Format_Grid.Name = "RdB_Format_Grid"
        Me.RdB_Format_Grid.Size = New System.Drawing.Size(66, 19)
        Me.RdB_Format_Grid.TabIndex = 381
        Me.RdB_Format_Grid.TabStop = True
        Me.RdB_Format_Grid.Text = "PF Grid"
        Me.RdB_Format_Grid.UseVisualStyleBackColor = True
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label24.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label24.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label24.Location = New System.Drawing.Point(0, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(473, 25)
        Me.Label24.TabIndex = 0
        Me.Label24.Text = "Options"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUD_Gamma_Inf
        '
        Me.NUD_Gamma_Inf.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Gamma_Inf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Gamma_Inf.DecimalPlaces = 3
        Me.NUD_Gamma_Inf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Gamma_Inf.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Gamma_Inf.Location = New System.Drawing.Point(66, 119)
        Me.NUD_Gamma_Inf.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_Gamma_Inf.Name = "NUD_Gamma_Inf"
        Me.NUD_Gamma_Inf.Size = New System.Drawing.Size(71, 20)
        Me.NUD_Gamma_Inf.TabIndex = 380
        Me.NUD_Gamma_Inf.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Gamma_Inf.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Location = New System.Drawing.Point(14, 33)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(43, 15)
        Me.Label8.TabIndex = 367
        Me.Label8.Text = "Ouput:"
        '
        'NUD_Gamma_Sup
        '
        Me.NUD_Gamma_Sup.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Gamma_Sup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Gamma_Sup.DecimalPlaces = 3
        Me.NUD_Gamma_Sup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Gamma_Sup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Gamma_Sup.Location = New System.Drawing.Point(172, 119)
        Me.NUD_Gamma_Sup.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Gamma_Sup.Name = "NUD_Gamma_Sup"
        Me.NUD_Gamma_Sup.Size = New System.Drawing.Size(78, 20)
        Me.NUD_Gamma_Sup.TabIndex = 379
        Me.NUD_Gamma_Sup.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Gamma_Sup.Value = New Decimal(New Integer() {nbe_case_max, 0, 0, 0})
        '
        'NUD_2theta_Inf
        '
        Me.NUD_2theta_Inf.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_2theta_Inf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_2theta_Inf.DecimalPlaces = 3
        Me.NUD_2theta_Inf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_2theta_Inf.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_2theta_Inf.Location = New System.Drawing.Point(66, 88)
        Me.NUD_2theta_Inf.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_2theta_Inf.Name = "NUD_2theta_Inf"
        Me.NUD_2theta_Inf.Size = New System.Drawing.Size(71, 20)
        Me.NUD_2theta_Inf.TabIndex = 378
        Me.NUD_2theta_Inf.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_2theta_Inf.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'NUD_2theta_Sup
        '
        Me.NUD_2theta_Sup.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_2theta_Sup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_2theta_Sup.DecimalPlaces = 3
        Me.NUD_2theta_Sup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_2theta_Sup.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_2theta_Sup.Location = New System.Drawing.Point(172, 88)
        Me.NUD_2theta_Sup.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_2theta_Sup.Name = "NUD_2theta_Sup"
        Me.NUD_2theta_Sup.Size = New System.Drawing.Size(78, 20)
        Me.NUD_2theta_Sup.TabIndex = 377
        Me.NUD_2theta_Sup.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_2theta_Sup.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'NUD_Pas_2theta
        '
        Me.NUD_Pas_2theta.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Pas_2theta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Pas_2theta.DecimalPlaces = 3
        Me.NUD_Pas_2theta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Pas_2theta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Pas_2theta.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_Pas_2theta.Location = New System.Drawing.Point(310, 88)
        Me.NUD_Pas_2theta.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Pas_2theta.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_Pas_2theta.Name = "NUD_Pas_2theta"
        Me.NUD_Pas_2theta.Size = New System.Drawing.Size(62, 20)
        Me.NUD_Pas_2theta.TabIndex = 336
        Me.NUD_Pas_2theta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Pas_2theta.Value = New Decimal(New Integer() {10, 0, 0, 131072})
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label20.Location = New System.Drawing.Point(143, 123)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(27, 13)
        Me.Label20.TabIndex = 376
        Me.Label20.Text = "Max"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(256, 91)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(54, 15)
        Me.Label6.TabIndex = 337
        Me.Label6.Text = "Step (°) :"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label19.Location = New System.Drawing.Point(143, 92)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(27, 13)
        Me.Label19.TabIndex = 375
        Me.Label19.Text = "Max"
        '
        'NUD_Integration
        '
        Me.NUD_Integration.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Integration.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Integration.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Integration.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Integration.Location = New System.Drawing.Point(407, 88)
        Me.NUD_Integration.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_Integration.Name = "NUD_Integration"
        Me.NUD_Integration.Size = New System.Drawing.Size(35, 20)
        Me.NUD_Integration.TabIndex = 338
        Me.NUD_Integration.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label18.Location = New System.Drawing.Point(39, 123)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(23, 13)
        Me.Label18.TabIndex = 374
        Me.Label18.Text = "min"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Location = New System.Drawing.Point(378, 91)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(23, 15)
        Me.Label7.TabIndex = 339
        Me.Label7.Text = "Int."
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label17.Location = New System.Drawing.Point(40, 92)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(23, 13)
        Me.Label17.TabIndex = 373
        Me.Label17.Text = "min"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label14.Location = New System.Drawing.Point(19, 115)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(15, 19)
        Me.Label14.TabIndex = 372
        Me.Label14.Text = "g"
        '
        'RdB_Format_CRM
        '
        Me.RdB_Format_CRM.AutoSize = True
        Me.RdB_Format_CRM.Checked = True
        Me.RdB_Format_CRM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Format_CRM.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Format_CRM.Location = New System.Drawing.Point(66, 31)
        Me.RdB_Format_CRM.Name = "RdB_Format_CRM"
        Me.RdB_Format_CRM.Size = New System.Drawing.Size(60, 19)
        Me.RdB_Format_CRM.TabIndex = 365
        Me.RdB_Format_CRM.TabStop = True
        Me.RdB_Format_CRM.Text = "PF Pts"
        Me.RdB_Format_CRM.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label15.Location = New System.Drawing.Point(256, 122)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(54, 15)
        Me.Label15.TabIndex = 371
        Me.Label15.Text = "Step (°) :"
        '
        'RdB_format_DT2
        '
        Me.RdB_format_DT2.AutoSize = True
        Me.RdB_format_DT2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_format_DT2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_format_DT2.Location = New System.Drawing.Point(210, 31)
        Me.RdB_format_DT2.Name = "RdB_format_DT2"
        Me.RdB_format_DT2.Size = New System.Drawing.Size(66, 19)
        Me.RdB_format_DT2.TabIndex = 366
        Me.RdB_format_DT2.TabStop = True
        Me.RdB_format_DT2.Text = "Profiles"
        Me.RdB_format_DT2.UseVisualStyleBackColor = True
        '
        'NUD_Pas_Gamma
        '
        Me.NUD_Pas_Gamma.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Pas_Gamma.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Pas_Gamma.DecimalPlaces = 3
        Me.NUD_Pas_Gamma.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Pas_Gamma.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Pas_Gamma.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_Pas_Gamma.Location = New System.Drawing.Point(310, 119)
        Me.NUD_Pas_Gamma.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Pas_Gamma.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_Pas_Gamma.Name = "NUD_Pas_Gamma"
        Me.NUD_Pas_Gamma.Size = New System.Drawing.Size(62, 20)
        Me.NUD_Pas_Gamma.TabIndex = 370
        Me.NUD_Pas_Gamma.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Pas_Gamma.Value = New Decimal(New Integer() {50, 0, 0, 65536})
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label9.Location = New System.Drawing.Point(13, 58)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(137, 15)
        Me.Label9.TabIndex = 368
        Me.Label9.Text = "Integration parameters :"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label13.Location = New System.Drawing.Point(13, 89)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(28, 19)
        Me.Label13.TabIndex = 369
        Me.Label13.Text = "2Q"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BackColor = System.Drawing.Color.GhostWhite
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(40, 3, 3, 3)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.AutoScroll = True
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.SplitContainer1.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.SplitContainer1.Panel1.Controls.Add(Me.FlowLayoutPanel1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.SplitContainer1.Panel2.Controls.Add(Me.Chart2)
        Me.SplitContainer1.Size = New System.Drawing.Size(798, 723)
        Me.SplitContainer1.SplitterDistance = 488
        Me.SplitContainer1.SplitterWidth = 1
        Me.SplitContainer1.TabIndex = 404
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.AutoScroll = True
        Me.FlowLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.FlowLayoutPanel1.Controls.Add(Me.PictureBox1)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_slider)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(45, 3)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(750, 485)
        Me.FlowLayoutPanel1.TabIndex = 398
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PictureBox1.ContextMenuStrip = Me.ContextMenu_Cliche
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(468, 427)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 312
        Me.PictureBox1.TabStop = False
        '
        'ContextMenu_Cliche
        '
        Me.ContextMenu_Cliche.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStrip_Cliche_Save_As_Image, Me.ToolStrip_Cliche_Copy_to_Clipboard, Me.ToolStrip_Cliche_Add_to_Report})
        Me.ContextMenu_Cliche.Name = "ContextMenu_2theta"
        Me.ContextMenu_Cliche.Size = New System.Drawing.Size(170, 70)
        '
        'ToolStrip_Cliche_Save_As_Image
        '
        Me.ToolStrip_Cliche_Save_As_Image.Name = "ToolStrip_Cliche_Save_As_Image"
        Me.ToolStrip_Cliche_Save_As_Image.Size = New System.Drawing.Size(169, 22)
        Me.ToolStrip_Cliche_Save_As_Image.Text = "Save as Image"
        '
        'ToolStrip_Cliche_Copy_to_Clipboard
        '
        Me.ToolStrip_Cliche_Copy_to_Clipboard.Name = "ToolStrip_Cliche_Copy_to_Clipboard"
        Me.ToolStrip_Cliche_Copy_to_Clipboard.Size = New System.Drawing.Size(169, 22)
        Me.ToolStrip_Cliche_Copy_to_Clipboard.Text = "Copy to clipboard"
        '
        'ToolStrip_Cliche_Add_to_Report
        '
        Me.ToolStrip_Cliche_Add_to_Report.Name = "ToolStrip_Cliche_Add_to_Report"
        Me.ToolStrip_Cliche_Add_to_Report.Size = New System.Drawing.Size(169, 22)
        Me.ToolStrip_Cliche_Add_to_Report.Text = "Add to report"
        '
        'Panel_slider
        '
        Me.Panel_slider.Controls.Add(Me.Btn_Slider_min)
        Me.Panel_slider.Controls.Add(Me.Btn_Slider_max)
        Me.Panel_slider.Controls.Add(Me.Btn_Slider)
        Me.Panel_slider.Location = New System.Drawing.Point(477, 3)
        Me.Panel_slider.Name = "Panel_slider"
        Me.Panel_slider.Size = New System.Drawing.Size(45, 312)
        Me.Panel_slider.TabIndex = 399
        '
        'Btn_Slider_min
        '
        Me.Btn_Slider_min.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Btn_Slider_min.BackColor = System.Drawing.Color.GreenYellow
        Me.Btn_Slider_min.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Slider_min.Location = New System.Drawing.Point(4, 239)
        Me.Btn_Slider_min.Name = "Btn_Slider_min"
        Me.Btn_Slider_min.Size = New System.Drawing.Size(36, 5)
        Me.Btn_Slider_min.TabIndex = 320
        Me.Btn_Slider_min.Text = "Button16"
        Me.Btn_Slider_min.UseVisualStyleBackColor = False
        '
        'Btn_Slider_max
        '
        Me.Btn_Slider_max.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Btn_Slider_max.BackColor = System.Drawing.Color.OrangeRed
        Me.Btn_Slider_max.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Slider_max.Location = New System.Drawing.Point(4, 46)
        Me.Btn_Slider_max.Name = "Btn_Slider_max"
        Me.Btn_Slider_max.Size = New System.Drawing.Size(36, 5)
        Me.Btn_Slider_max.TabIndex = 319
        Me.Btn_Slider_max.Text = "Button15"
        Me.Btn_Slider_max.UseVisualStyleBackColor = False
        '
        'Btn_Slider
        '
        Me.Btn_Slider.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Btn_Slider.BackgroundImage = My.Resources.Resources.ATOM_COLORBAR_JET_R
        Me.Btn_Slider.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Slider.Location = New System.Drawing.Point(15, nbe_fig_max)
        Me.Btn_Slider.Name = "Btn_Slider"
        Me.Btn_Slider.Size = New System.Drawing.Size(15, 285)
        Me.Btn_Slider.TabIndex = 318
        Me.Btn_Slider.Text = " "
        Me.Btn_Slider.UseVisualStyleBackColor = True
        '
        'Chart2
        '
        Me.Chart2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Chart2.BackColor = System.Drawing.Color.Transparent
        ChartArea1.AxisX.IsLabelAutoFit = False
        ChartArea1.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX.LabelStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisX.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisX.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea1.AxisX.MajorTickMark.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX.TitleForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisX2.LineColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(202, Byte), Integer))
        ChartArea1.AxisY.IsLabelAutoFit = False
        ChartArea1.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.LabelStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisY.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea1.AxisY.MajorTickMark.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        ChartArea1.AxisY.TitleForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        ChartArea1.CursorX.Interval = 0.1R
        ChartArea1.Name = "ChartArea1"
        Me.Chart2.ChartAreas.Add(ChartArea1)
        Me.Chart2.ContextMenuStrip = Me.ContextMenu_2theta
        Me.Chart2.Location = New System.Drawing.Point(45, 3)
        Me.Chart2.Name = "Chart2"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series1.Name = "Series1"
        Me.Chart2.Series.Add(Series1)
        Me.Chart2.Size = New System.Drawing.Size(750, 291)
        Me.Chart2.TabIndex = 330
        Me.Chart2.Text = "Chart2"
        '
        'ContextMenu_2theta
        '
        Me.ContextMenu_2theta.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStrip_2theta_Save_Image, Me.ToolStrip_2theta_Copy_Clipboard, Me.ToolStrip_2theta_Add_Report, Me.ToolStrip_2theta_Copy_Values})
        Me.ContextMenu_2theta.Name = "ContextMenu_2theta"
        Me.ContextMenu_2theta.Size = New System.Drawing.Size(170, 92)
        '
        'ToolStrip_2theta_Save_Image
        '
        Me.ToolStrip_2theta_Save_Image.Name = "ToolStrip_2theta_Save_Image"
        Me.ToolStrip_2theta_Save_Image.Size = New System.Drawing.Size(169, 22)
        Me.ToolStrip_2theta_Save_Image.Text = "Save as Image"
        '
        'ToolStrip_2theta_Copy_Clipboard
        '
        Me.ToolStrip_2theta_Copy_Clipboard.Name = "ToolStrip_2theta_Copy_Clipboard"
        Me.ToolStrip_2theta_Copy_Clipboard.Size = New System.Drawing.Size(169, 22)
        Me.ToolStrip_2theta_Copy_Clipboard.Text = "Copy to clipboard"
        '
        'ToolStrip_2theta_Add_Report
        '
        Me.ToolStrip_2theta_Add_Report.Name = "ToolStrip_2theta_Add_Report"
        Me.ToolStrip_2theta_Add_Report.Size = New System.Drawing.Size(169, 22)
        Me.ToolStrip_2theta_Add_Report.Text = "Add to report"
        '
        'ToolStrip_2theta_Copy_Values
        '
        Me.ToolStrip_2theta_Copy_Values.Name = "ToolStrip_2theta_Copy_Values"
        Me.ToolStrip_2theta_Copy_Values.Size = New System.Drawing.Size(169, 22)
        Me.ToolStrip_2theta_Copy_Values.Text = "Copy values"
        '
        'Lbl_Filename
        '
        Me.Lbl_Filename.AutoSize = True
        Me.Lbl_Filename.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Filename.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Filename.Location = New System.Drawing.Point(605, 4)
        Me.Lbl_Filename.Name = "Lbl_Filename"
        Me.Lbl_Filename.Size = New System.Drawing.Size(49, 15)
        Me.Lbl_Filename.TabIndex = 405
        Me.Lbl_Filename.Text = "Label22"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Controls.Add(Me.Panel7)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(1393, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 767)
        Me.Panel4.TabIndex = 406
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel7.Location = New System.Drawing.Point(0, 766)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1, 1)
        Me.Panel7.TabIndex = 391
        '
        'Panel8
        '
        Me.Panel8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel8.Controls.Add(Me.ToolStrip2)
        Me.Panel8.Controls.Add(Me.SplitContainer1)
        Me.Panel8.Location = New System.Drawing.Point(595, 22)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(798, 723)
        Me.Panel8.TabIndex = 407
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ToolStrip2.AutoSize = False
        Me.ToolStrip2.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip2.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripBtn_Redraw, Me.ToolStripSeparator1, Me.ToolStripButton_Xray_Zoom_Plus, Me.ToolStripButton_Xray_Zoom_moins, Me.ToolStripButton_Xray_Zoom_Resize, Me.ToolStripBtn_2Theta_Axis, Me.ToolStripBtn_2Theta_Limits, Me.ToolStripBtn_Integration_Limits, Me.ToolStripBtn_InstantGraph, Me.ToolStripBtn_colorbar, Me.ToolStrip_MinMax, Me.ToolStripSeparator2, Me.ToolStrip_Compo, Me.ToolStripSeparator3, Me.ToolStripBtn_Plot_2Theta, Me.ToolStripBtn_Save, Me.ToolStripBtn_Boule, Me.ToolStripSeparator4, Me.ToolStripBtn_help})
        Me.ToolStrip2.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStrip2.Size = New System.Drawing.Size(35, 734)
        Me.ToolStrip2.TabIndex = 405
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripBtn_Redraw
        '
        Me.ToolStripBtn_Redraw.AutoSize = False
        Me.ToolStripBtn_Redraw.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtn_Redraw.BackgroundImage = My.Resources.Resources.redo_bleu
        Me.ToolStripBtn_Redraw.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtn_Redraw.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtn_Redraw.Font = New System.Drawing.Font("Webdings", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtn_Redraw.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtn_Redraw.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtn_Redraw.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtn_Redraw.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtn_Redraw.Name = "ToolStripBtn_Redraw"
        Me.ToolStripBtn_Redraw.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtn_Redraw.Text = ChrW(&HF07C)
        Me.ToolStripBtn_Redraw.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripBtn_Redraw.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical90
        Me.ToolStripBtn_Redraw.ToolTipText = "Redraw"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(33, 6)
        '
        'ToolStripButton_Xray_Zoom_Plus
        '
        Me.ToolStripButton_Xray_Zoom_Plus.AutoSize = False
        Me.ToolStripButton_Xray_Zoom_Plus.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButton_Xray_Zoom_Plus.BackgroundImage = My.Resources.Resources.zoom_in
        Me.ToolStripButton_Xray_Zoom_Plus.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripButton_Xray_Zoom_Plus.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripButton_Xray_Zoom_Plus.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton_Xray_Zoom_Plus.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Xray_Zoom_Plus.Margin = New System.Windows.Forms.Padding(0, 10, 0, 5)
        Me.ToolStripButton_Xray_Zoom_Plus.Name = "ToolStripButton_Xray_Zoom_Plus"
        Me.ToolStripButton_Xray_Zoom_Plus.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripButton_Xray_Zoom_Plus.Text = "ToolStripButton_Xray_Zoom_Plus"
        Me.ToolStripButton_Xray_Zoom_Plus.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripButton_Xray_Zoom_Plus.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical90
        Me.ToolStripButton_Xray_Zoom_Plus.ToolTipText = "Zoom In"
        '
        'ToolStripButton_Xray_Zoom_moins
        '
        Me.ToolStripButton_Xray_Zoom_moins.AutoSize = False
        Me.ToolStripButton_Xray_Zoom_moins.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButton_Xray_Zoom_moins.BackgroundImage = My.Resources.Resources.zoom_out
        Me.ToolStripButton_Xray_Zoom_moins.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripButton_Xray_Zoom_moins.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripButton_Xray_Zoom_moins.Font = New System.Drawing.Font("Webdings", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripButton_Xray_Zoom_moins.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripButton_Xray_Zoom_moins.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton_Xray_Zoom_moins.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Xray_Zoom_moins.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripButton_Xray_Zoom_moins.Name = "ToolStripButton_Xray_Zoom_moins"
        Me.ToolStripButton_Xray_Zoom_moins.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripButton_Xray_Zoom_moins.Text = ChrW(&HF07C)
        Me.ToolStripButton_Xray_Zoom_moins.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripButton_Xray_Zoom_moins.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical90
        Me.ToolStripButton_Xray_Zoom_moins.ToolTipText = "Zoom Out"
        '
        'ToolStripButton_Xray_Zoom_Resize
        '
        Me.ToolStripButton_Xray_Zoom_Resize.AutoSize = False
        Me.ToolStripButton_Xray_Zoom_Resize.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButton_Xray_Zoom_Resize.BackgroundImage = My.Resources.Resources.enlarge
        Me.ToolStripButton_Xray_Zoom_Resize.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripButton_Xray_Zoom_Resize.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripButton_Xray_Zoom_Resize.Font = New System.Drawing.Font("Webdings", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripButton_Xray_Zoom_Resize.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripButton_Xray_Zoom_Resize.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton_Xray_Zoom_Resize.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Xray_Zoom_Resize.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripButton_Xray_Zoom_Resize.Name = "ToolStripButton_Xray_Zoom_Resize"
        Me.ToolStripButton_Xray_Zoom_Resize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStripButton_Xray_Zoom_Resize.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripButton_Xray_Zoom_Resize.Text = ChrW(&HF060)
        Me.ToolStripButton_Xray_Zoom_Resize.ToolTipText = "Reset the size"
        '
        'ToolStripBtn_2Theta_Axis
        '
        Me.ToolStripBtn_2Theta_Axis.AutoSize = False
        Me.ToolStripBtn_2Theta_Axis.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtn_2Theta_Axis.BackgroundImage = CType(resources.GetObject("ToolStripBtn_2Theta_Axis.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripBtn_2Theta_Axis.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtn_2Theta_Axis.Checked = True
        Me.ToolStripBtn_2Theta_Axis.CheckOnClick = True
        Me.ToolStripBtn_2Theta_Axis.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripBtn_2Theta_Axis.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripBtn_2Theta_Axis.Font = New System.Drawing.Font("Webdings", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtn_2Theta_Axis.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtn_2Theta_Axis.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtn_2Theta_Axis.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtn_2Theta_Axis.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtn_2Theta_Axis.Name = "ToolStripBtn_2Theta_Axis"
        Me.ToolStripBtn_2Theta_Axis.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStripBtn_2Theta_Axis.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtn_2Theta_Axis.Text = ChrW(&HF060)
        Me.ToolStripBtn_2Theta_Axis.ToolTipText = "Show/Hide 2Theta Axis"
        '
        'ToolStripBtn_2Theta_Limits
        '
        Me.ToolStripBtn_2Theta_Limits.AutoSize = False
        Me.ToolStripBtn_2Theta_Limits.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtn_2Theta_Limits.BackgroundImage = CType(resources.GetObject("ToolStripBtn_2Theta_Limits.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripBtn_2Theta_Limits.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtn_2Theta_Limits.Checked = True
        Me.ToolStripBtn_2Theta_Limits.CheckOnClick = True
        Me.ToolStripBtn_2Theta_Limits.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripBtn_2Theta_Limits.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtn_2Theta_Limits.Font = New System.Drawing.Font("Webdings", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtn_2Theta_Limits.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtn_2Theta_Limits.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtn_2Theta_Limits.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtn_2Theta_Limits.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtn_2Theta_Limits.Name = "ToolStripBtn_2Theta_Limits"
        Me.ToolStripBtn_2Theta_Limits.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtn_2Theta_Limits.ToolTipText = "Show/Hide 2Theta Limits"
        '
        'ToolStripBtn_Integration_Limits
        '
        Me.ToolStripBtn_Integration_Limits.AutoSize = False
        Me.ToolStripBtn_Integration_Limits.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtn_Integration_Limits.BackgroundImage = CType(resources.GetObject("ToolStripBtn_Integration_Limits.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripBtn_Integration_Limits.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtn_Integration_Limits.Checked = True
        Me.ToolStripBtn_Integration_Limits.CheckOnClick = True
        Me.ToolStripBtn_Integration_Limits.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripBtn_Integration_Limits.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtn_Integration_Limits.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripBtn_Integration_Limits.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtn_Integration_Limits.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtn_Integration_Limits.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtn_Integration_Limits.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtn_Integration_Limits.Name = "ToolStripBtn_Integration_Limits"
    End Sub

End Class
