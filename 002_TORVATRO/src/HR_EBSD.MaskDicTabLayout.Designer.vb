Partial Class HR_EBSD
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        '
        'CB_TAB_Pattern_Median_Apply
        '
        Me.CB_TAB_Pattern_Median_Apply.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Pattern_Median_Apply.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CB_TAB_Pattern_Median_Apply.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Pattern_Median_Apply.Location = New System.Drawing.Point(12, 23)
        Me.CB_TAB_Pattern_Median_Apply.Name = "CB_TAB_Pattern_Median_Apply"
        Me.CB_TAB_Pattern_Median_Apply.Size = New System.Drawing.Size(98, 19)
        Me.CB_TAB_Pattern_Median_Apply.TabIndex = 275
        Me.CB_TAB_Pattern_Median_Apply.Text = "Median Filter "
        Me.CB_TAB_Pattern_Median_Apply.UseVisualStyleBackColor = False
        '
        'NUD_TAB_Pattern_Gaussian_Rd
        '
        Me.NUD_TAB_Pattern_Gaussian_Rd.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Pattern_Gaussian_Rd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Pattern_Gaussian_Rd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Pattern_Gaussian_Rd.Location = New System.Drawing.Point(197, 48)
        Me.NUD_TAB_Pattern_Gaussian_Rd.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NUD_TAB_Pattern_Gaussian_Rd.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_TAB_Pattern_Gaussian_Rd.Name = "NUD_TAB_Pattern_Gaussian_Rd"
        Me.NUD_TAB_Pattern_Gaussian_Rd.Size = New System.Drawing.Size(60, 20)
        Me.NUD_TAB_Pattern_Gaussian_Rd.TabIndex = 273
        Me.NUD_TAB_Pattern_Gaussian_Rd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Pattern_Gaussian_Rd.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_TAB_Pattern_Gaussian_Nb
        '
        Me.NUD_TAB_Pattern_Gaussian_Nb.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Pattern_Gaussian_Nb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Pattern_Gaussian_Nb.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Pattern_Gaussian_Nb.Location = New System.Drawing.Point(125, 48)
        Me.NUD_TAB_Pattern_Gaussian_Nb.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NUD_TAB_Pattern_Gaussian_Nb.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_TAB_Pattern_Gaussian_Nb.Name = "NUD_TAB_Pattern_Gaussian_Nb"
        Me.NUD_TAB_Pattern_Gaussian_Nb.Size = New System.Drawing.Size(60, 20)
        Me.NUD_TAB_Pattern_Gaussian_Nb.TabIndex = 273
        Me.NUD_TAB_Pattern_Gaussian_Nb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Pattern_Gaussian_Nb.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_TAB_Pattern_Median_Rd
        '
        Me.NUD_TAB_Pattern_Median_Rd.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Pattern_Median_Rd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Pattern_Median_Rd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Pattern_Median_Rd.Location = New System.Drawing.Point(197, 22)
        Me.NUD_TAB_Pattern_Median_Rd.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NUD_TAB_Pattern_Median_Rd.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_TAB_Pattern_Median_Rd.Name = "NUD_TAB_Pattern_Median_Rd"
        Me.NUD_TAB_Pattern_Median_Rd.Size = New System.Drawing.Size(60, 20)
        Me.NUD_TAB_Pattern_Median_Rd.TabIndex = 273
        Me.NUD_TAB_Pattern_Median_Rd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Pattern_Median_Rd.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_TAB_Pattern_Median_Nb
        '
        Me.NUD_TAB_Pattern_Median_Nb.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Pattern_Median_Nb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Pattern_Median_Nb.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Pattern_Median_Nb.Location = New System.Drawing.Point(125, 22)
        Me.NUD_TAB_Pattern_Median_Nb.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NUD_TAB_Pattern_Median_Nb.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_TAB_Pattern_Median_Nb.Name = "NUD_TAB_Pattern_Median_Nb"
        Me.NUD_TAB_Pattern_Median_Nb.Size = New System.Drawing.Size(60, 20)
        Me.NUD_TAB_Pattern_Median_Nb.TabIndex = 273
        Me.NUD_TAB_Pattern_Median_Nb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Pattern_Median_Nb.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CB_TAB_Pattern_Filter_Apply
        '
        Me.CB_TAB_Pattern_Filter_Apply.AutoSize = True
        Me.CB_TAB_Pattern_Filter_Apply.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Pattern_Filter_Apply.Checked = True
        Me.CB_TAB_Pattern_Filter_Apply.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_TAB_Pattern_Filter_Apply.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CB_TAB_Pattern_Filter_Apply.ForeColor = System.Drawing.Color.GhostWhite
        Me.CB_TAB_Pattern_Filter_Apply.Location = New System.Drawing.Point(8, 25)
        Me.CB_TAB_Pattern_Filter_Apply.Name = "CB_TAB_Pattern_Filter_Apply"
        Me.CB_TAB_Pattern_Filter_Apply.Size = New System.Drawing.Size(98, 19)
        Me.CB_TAB_Pattern_Filter_Apply.TabIndex = 285
        Me.CB_TAB_Pattern_Filter_Apply.Text = "Filter Patterns"
        Me.CB_TAB_Pattern_Filter_Apply.UseVisualStyleBackColor = False
        '
        'btn_TAB_Pattern_Refresh1
        '
        Me.btn_TAB_Pattern_Refresh1.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_TAB_Pattern_Refresh1.BackgroundImage = My.Resources.Resources.play3_ghost
        Me.btn_TAB_Pattern_Refresh1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_TAB_Pattern_Refresh1.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_TAB_Pattern_Refresh1.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_TAB_Pattern_Refresh1.FlatAppearance.BorderSize = 0
        Me.btn_TAB_Pattern_Refresh1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_TAB_Pattern_Refresh1.Location = New System.Drawing.Point(276, 20)
        Me.btn_TAB_Pattern_Refresh1.Name = "btn_TAB_Pattern_Refresh1"
        Me.btn_TAB_Pattern_Refresh1.Size = New System.Drawing.Size(24, 135)
        Me.btn_TAB_Pattern_Refresh1.TabIndex = 122
        Me.btn_TAB_Pattern_Refresh1.UseVisualStyleBackColor = False
        '
        'Lbl_Panel_FILTER
        '
        Me.Lbl_Panel_FILTER.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_Panel_FILTER.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_Panel_FILTER.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Panel_FILTER.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Panel_FILTER.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Panel_FILTER.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_Panel_FILTER.Name = "Lbl_Panel_FILTER"
        Me.Lbl_Panel_FILTER.Size = New System.Drawing.Size(300, 20)
        Me.Lbl_Panel_FILTER.TabIndex = 42
        Me.Lbl_Panel_FILTER.Text = "Pattern Filtering"
        Me.Lbl_Panel_FILTER.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_TAB_Pattern_Mask
        '
        Me.Panel_TAB_Pattern_Mask.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_TAB_Pattern_Mask.Controls.Add(Me.btn_TAB_Pattern_Refresh2)
        Me.Panel_TAB_Pattern_Mask.Controls.Add(Me.Panel_TAB_Pattern_Mask_Sub)
        Me.Panel_TAB_Pattern_Mask.Controls.Add(Me.CB_TAB_Pattern_Mask_Apply)
        Me.Panel_TAB_Pattern_Mask.Controls.Add(Me.Button3)
        Me.Panel_TAB_Pattern_Mask.Controls.Add(Me.Lbl_Panel_MASK)
        Me.Panel_TAB_Pattern_Mask.Location = New System.Drawing.Point(3, 164)
        Me.Panel_TAB_Pattern_Mask.Name = "Panel_TAB_Pattern_Mask"
        Me.Panel_TAB_Pattern_Mask.Size = New System.Drawing.Size(300, 132)
        Me.Panel_TAB_Pattern_Mask.TabIndex = 474
        '
        'btn_TAB_Pattern_Refresh2
        '
        Me.btn_TAB_Pattern_Refresh2.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_TAB_Pattern_Refresh2.BackgroundImage = My.Resources.Resources.play3_ghost
        Me.btn_TAB_Pattern_Refresh2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_TAB_Pattern_Refresh2.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_TAB_Pattern_Refresh2.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_TAB_Pattern_Refresh2.FlatAppearance.BorderSize = 0
        Me.btn_TAB_Pattern_Refresh2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_TAB_Pattern_Refresh2.Location = New System.Drawing.Point(276, 20)
        Me.btn_TAB_Pattern_Refresh2.Name = "btn_TAB_Pattern_Refresh2"
        Me.btn_TAB_Pattern_Refresh2.Size = New System.Drawing.Size(24, 112)
        Me.btn_TAB_Pattern_Refresh2.TabIndex = 477
        Me.btn_TAB_Pattern_Refresh2.UseVisualStyleBackColor = False
        '
        'Panel_TAB_Pattern_Mask_Sub
        '
        Me.Panel_TAB_Pattern_Mask_Sub.Controls.Add(Me.Btn_TAB_Pattern_Mask_AdvParam)
        Me.Panel_TAB_Pattern_Mask_Sub.Controls.Add(Me.RB_TAB_Pattern_Mask_IB_TKDonaxis)
        Me.Panel_TAB_Pattern_Mask_Sub.Controls.Add(Me.RB_TAB_Pattern_Mask_IB_Threshold)
        Me.Panel_TAB_Pattern_Mask_Sub.Controls.Add(Me.Panel_TAB_Pattern_Mask_RB)
        Me.Panel_TAB_Pattern_Mask_Sub.Controls.Add(Me.CB_TAB_Pattern_Mask_RB)
        Me.Panel_TAB_Pattern_Mask_Sub.Controls.Add(Me.CB_TAB_Pattern_Mask_IB)
        Me.Panel_TAB_Pattern_Mask_Sub.Enabled = False
        Me.Panel_TAB_Pattern_Mask_Sub.Location = New System.Drawing.Point(6, 49)
        Me.Panel_TAB_Pattern_Mask_Sub.Name = "Panel_TAB_Pattern_Mask_Sub"
        Me.Panel_TAB_Pattern_Mask_Sub.Size = New System.Drawing.Size(275, 279)
        Me.Panel_TAB_Pattern_Mask_Sub.TabIndex = 476
        '
        'RB_TAB_Pattern_Mask_IB_TKDonaxis
        '
        Me.RB_TAB_Pattern_Mask_IB_TKDonaxis.AutoSize = True
        Me.RB_TAB_Pattern_Mask_IB_TKDonaxis.BackColor = System.Drawing.Color.Transparent
        Me.RB_TAB_Pattern_Mask_IB_TKDonaxis.Checked = True
        Me.RB_TAB_Pattern_Mask_IB_TKDonaxis.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_TAB_Pattern_Mask_IB_TKDonaxis.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_TAB_Pattern_Mask_IB_TKDonaxis.Location = New System.Drawing.Point(32, 25)
        Me.RB_TAB_Pattern_Mask_IB_TKDonaxis.Name = "RB_TAB_Pattern_Mask_IB_TKDonaxis"
        Me.RB_TAB_Pattern_Mask_IB_TKDonaxis.Size = New System.Drawing.Size(169, 19)
        Me.RB_TAB_Pattern_Mask_IB_TKDonaxis.TabIndex = 423
        Me.RB_TAB_Pattern_Mask_IB_TKDonaxis.TabStop = True
        Me.RB_TAB_Pattern_Mask_IB_TKDonaxis.Text = "On-axis TKD spot detection"
        Me.RB_TAB_Pattern_Mask_IB_TKDonaxis.UseVisualStyleBackColor = False
        '
        'RB_TAB_Pattern_Mask_IB_Threshold
        '
        Me.RB_TAB_Pattern_Mask_IB_Threshold.AutoSize = True
        Me.RB_TAB_Pattern_Mask_IB_Threshold.BackColor = System.Drawing.Color.Transparent
        Me.RB_TAB_Pattern_Mask_IB_Threshold.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_TAB_Pattern_Mask_IB_Threshold.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_TAB_Pattern_Mask_IB_Threshold.Location = New System.Drawing.Point(32, 47)
        Me.RB_TAB_Pattern_Mask_IB_Threshold.Name = "RB_TAB_Pattern_Mask_IB_Threshold"
        Me.RB_TAB_Pattern_Mask_IB_Threshold.Size = New System.Drawing.Size(77, 19)
        Me.RB_TAB_Pattern_Mask_IB_Threshold.TabIndex = 424
        Me.RB_TAB_Pattern_Mask_IB_Threshold.Text = "Threshold"
        Me.RB_TAB_Pattern_Mask_IB_Threshold.UseVisualStyleBackColor = False
        '
        'Panel_TAB_Pattern_Mask_RB
        '
        Me.Panel_TAB_Pattern_Mask_RB.Controls.Add(Me.Btn_TAB_Pattern_Mask_RB_PlotRegions)
        Me.Panel_TAB_Pattern_Mask_RB.Controls.Add(Me.Label106)
        Me.Panel_TAB_Pattern_Mask_RB.Controls.Add(Me.DataGrid_TAB_Pattern_Mask_RB)
        Me.Panel_TAB_Pattern_Mask_RB.Controls.Add(Me.Label21)
        Me.Panel_TAB_Pattern_Mask_RB.Controls.Add(Me.Label22)
        Me.Panel_TAB_Pattern_Mask_RB.Controls.Add(Me.Label23)
        Me.Panel_TAB_Pattern_Mask_RB.Controls.Add(Me.Label25)
        Me.Panel_TAB_Pattern_Mask_RB.Controls.Add(Me.Label26)
        Me.Panel_TAB_Pattern_Mask_RB.Controls.Add(Me.NUD_TAB_Pattern_Mask_RB_RegNb)
        Me.Panel_TAB_Pattern_Mask_RB.Controls.Add(Me.Label27)
        Me.Panel_TAB_Pattern_Mask_RB.Location = New System.Drawing.Point(5, 93)
        Me.Panel_TAB_Pattern_Mask_RB.Name = "Panel_TAB_Pattern_Mask_RB"
        Me.Panel_TAB_Pattern_Mask_RB.Size = New System.Drawing.Size(257, 183)
        Me.Panel_TAB_Pattern_Mask_RB.TabIndex = 418
        '
        'Btn_TAB_Pattern_Mask_RB_PlotRegions
        '
        Me.Btn_TAB_Pattern_Mask_RB_PlotRegions.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_TAB_Pattern_Mask_RB_PlotRegions.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_TAB_Pattern_Mask_RB_PlotRegions.FlatAppearance.BorderSize = 0
        Me.Btn_TAB_Pattern_Mask_RB_PlotRegions.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_Pattern_Mask_RB_PlotRegions.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_TAB_Pattern_Mask_RB_PlotRegions.ForeColor = System.Drawing.Color.White
        Me.Btn_TAB_Pattern_Mask_RB_PlotRegions.Location = New System.Drawing.Point(168, 1)
        Me.Btn_TAB_Pattern_Mask_RB_PlotRegions.Name = "Btn_TAB_Pattern_Mask_RB_PlotRegions"
        Me.Btn_TAB_Pattern_Mask_RB_PlotRegions.Size = New System.Drawing.Size(80, 23)
        Me.Btn_TAB_Pattern_Mask_RB_PlotRegions.TabIndex = 539
        Me.Btn_TAB_Pattern_Mask_RB_PlotRegions.Text = "Plot regions"
        Me.Btn_TAB_Pattern_Mask_RB_PlotRegions.UseVisualStyleBackColor = False
        '
        'Label106
        '
        Me.Label106.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label106.AutoSize = True
        Me.Label106.BackColor = System.Drawing.Color.Transparent
        Me.Label106.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label106.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label106.Location = New System.Drawing.Point(7, 158)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(176, 15)
        Me.Label106.TabIndex = 280
        Me.Label106.Text = "E: Ellipse, R: Rectangle; D: Donut"
        '
        'DataGrid_TAB_Pattern_Mask_RB
        '
        Me.DataGrid_TAB_Pattern_Mask_RB.AllowUserToAddRows = False
        Me.DataGrid_TAB_Pattern_Mask_RB.AllowUserToDeleteRows = False
        Me.DataGrid_TAB_Pattern_Mask_RB.AllowUserToResizeColumns = False
        Me.DataGrid_TAB_Pattern_Mask_RB.AllowUserToResizeRows = False
        Me.DataGrid_TAB_Pattern_Mask_RB.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DataGrid_TAB_Pattern_Mask_RB.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.DataGrid_TAB_Pattern_Mask_RB.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGrid_TAB_Pattern_Mask_RB.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGrid_TAB_Pattern_Mask_RB.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGrid_TAB_Pattern_Mask_RB.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGrid_TAB_Pattern_Mask_RB.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid_TAB_Pattern_Mask_RB.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGrid_TAB_Pattern_Mask_RB.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGrid_TAB_Pattern_Mask_RB.EnableHeadersVisualStyles = False
        Me.DataGrid_TAB_Pattern_Mask_RB.GridColor = System.Drawing.Color.White
        Me.DataGrid_TAB_Pattern_Mask_RB.Location = New System.Drawing.Point(51, 28)
        Me.DataGrid_TAB_Pattern_Mask_RB.Name = "DataGrid_TAB_Pattern_Mask_RB"
        Me.DataGrid_TAB_Pattern_Mask_RB.RowHeadersVisible = False
        Me.DataGrid_TAB_Pattern_Mask_RB.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGrid_TAB_Pattern_Mask_RB.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.DataGrid_TAB_Pattern_Mask_RB.Size = New System.Drawing.Size(208, 145)
        Me.DataGrid_TAB_Pattern_Mask_RB.TabIndex = 279
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "#1"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Width = 50
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "#2"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.Width = 50
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "#3"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.Width = 50
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label21.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label21.Location = New System.Drawing.Point(7, 49)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(38, 15)
        Me.Label21.TabIndex = 273
        Me.Label21.Text = "E/R/D"
        '
        'Label22
        '
        Me.Label22.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label22.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label22.Location = New System.Drawing.Point(19, 93)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(14, 15)
        Me.Label22.TabIndex = 276
        Me.Label22.Text = "Y"
        '
        'Label23
        '
        Me.Label23.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label23.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label23.Location = New System.Drawing.Point(23, 6)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(71, 15)
        Me.Label23.TabIndex = 129
        Me.Label23.Text = "Nb. Regions"
        '
        'Label25
        '
        Me.Label25.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label25.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label25.Location = New System.Drawing.Point(4, 115)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(44, 15)
        Me.Label25.TabIndex = 275
        Me.Label25.Text = "W/Rint"
        '
        'Label26
        '
        Me.Label26.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label26.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label26.Location = New System.Drawing.Point(4, 137)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(44, 15)
        Me.Label26.TabIndex = 274
        Me.Label26.Text = "H/Rext"
        '
        'NUD_TAB_Pattern_Mask_RB_RegNb
        '
        Me.NUD_TAB_Pattern_Mask_RB_RegNb.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NUD_TAB_Pattern_Mask_RB_RegNb.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Pattern_Mask_RB_RegNb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Pattern_Mask_RB_RegNb.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Pattern_Mask_RB_RegNb.Location = New System.Drawing.Point(98, 3)
        Me.NUD_TAB_Pattern_Mask_RB_RegNb.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NUD_TAB_Pattern_Mask_RB_RegNb.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_TAB_Pattern_Mask_RB_RegNb.Name = "NUD_TAB_Pattern_Mask_RB_RegNb"
        Me.NUD_TAB_Pattern_Mask_RB_RegNb.Size = New System.Drawing.Size(45, 20)
        Me.NUD_TAB_Pattern_Mask_RB_RegNb.TabIndex = 12
        Me.NUD_TAB_Pattern_Mask_RB_RegNb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Pattern_Mask_RB_RegNb.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label27
        '
        Me.Label27.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label27.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label27.Location = New System.Drawing.Point(19, 71)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(14, 15)
        Me.Label27.TabIndex = 273
        Me.Label27.Text = "X"
        '
        'CB_TAB_Pattern_Mask_RB
        '
        Me.CB_TAB_Pattern_Mask_RB.AutoSize = True
        Me.CB_TAB_Pattern_Mask_RB.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Pattern_Mask_RB.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CB_TAB_Pattern_Mask_RB.ForeColor = System.Drawing.Color.GhostWhite
        Me.CB_TAB_Pattern_Mask_RB.Location = New System.Drawing.Point(12, 73)
        Me.CB_TAB_Pattern_Mask_RB.Name = "CB_TAB_Pattern_Mask_RB"
        Me.CB_TAB_Pattern_Mask_RB.Size = New System.Drawing.Size(177, 19)
        Me.CB_TAB_Pattern_Mask_RB.TabIndex = 279
        Me.CB_TAB_Pattern_Mask_RB.Text = "Region-based (user-defined)"
        Me.CB_TAB_Pattern_Mask_RB.UseVisualStyleBackColor = False
        '
        'CB_TAB_Pattern_Mask_IB
        '
        Me.CB_TAB_Pattern_Mask_IB.AutoSize = True
        Me.CB_TAB_Pattern_Mask_IB.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Pattern_Mask_IB.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CB_TAB_Pattern_Mask_IB.ForeColor = System.Drawing.Color.GhostWhite
        Me.CB_TAB_Pattern_Mask_IB.Location = New System.Drawing.Point(12, 5)
        Me.CB_TAB_Pattern_Mask_IB.Name = "CB_TAB_Pattern_Mask_IB"
        Me.CB_TAB_Pattern_Mask_IB.Size = New System.Drawing.Size(170, 19)
        Me.CB_TAB_Pattern_Mask_IB.TabIndex = 279
        Me.CB_TAB_Pattern_Mask_IB.Text = "Intensity based (automatic)"
        Me.CB_TAB_Pattern_Mask_IB.UseVisualStyleBackColor = False
        '
        'CB_TAB_Pattern_Mask_Apply
        '
        Me.CB_TAB_Pattern_Mask_Apply.AutoSize = True
        Me.CB_TAB_Pattern_Mask_Apply.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Pattern_Mask_Apply.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CB_TAB_Pattern_Mask_Apply.ForeColor = System.Drawing.Color.GhostWhite
        Me.CB_TAB_Pattern_Mask_Apply.Location = New System.Drawing.Point(8, 26)
        Me.CB_TAB_Pattern_Mask_Apply.Name = "CB_TAB_Pattern_Mask_Apply"
        Me.CB_TAB_Pattern_Mask_Apply.Size = New System.Drawing.Size(88, 19)
        Me.CB_TAB_Pattern_Mask_Apply.TabIndex = 285
        Me.CB_TAB_Pattern_Mask_Apply.Text = "Apply Mask"
        Me.CB_TAB_Pattern_Mask_Apply.UseVisualStyleBackColor = False
        '
        'Lbl_Panel_MASK
        '
        Me.Lbl_Panel_MASK.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_Panel_MASK.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_Panel_MASK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Panel_MASK.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Panel_MASK.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Panel_MASK.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_Panel_MASK.Margin = New System.Windows.Forms.Padding(0)
        Me.Lbl_Panel_MASK.Name = "Lbl_Panel_MASK"
        Me.Lbl_Panel_MASK.Size = New System.Drawing.Size(300, 20)
        Me.Lbl_Panel_MASK.TabIndex = 42
        Me.Lbl_Panel_MASK.Text = "Mask"
        Me.Lbl_Panel_MASK.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_TAB_Pattern_Display
        '
        Me.Panel_TAB_Pattern_Display.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_TAB_Pattern_Display.Controls.Add(Me.Lbl_TAB_Pattern_Display_MouseMoveOn)
        Me.Panel_TAB_Pattern_Display.Controls.Add(Me.Panel_TAB_Pattern_Display_SUBbot)
        Me.Panel_TAB_Pattern_Display.Controls.Add(Me.Label16)
        Me.Panel_TAB_Pattern_Display.Controls.Add(Me.NUD_TAB_Pattern_Display_GrNb)
        Me.Panel_TAB_Pattern_Display.Controls.Add(Me.CB_TAB_Pattern_Display_QckFilt)
        Me.Panel_TAB_Pattern_Display.Controls.Add(Me.CB_TAB_Pattern_Display_RefOnly)
        Me.Panel_TAB_Pattern_Display.Controls.Add(Me.PB_TAB_Pattern_Map)
        Me.Panel_TAB_Pattern_Display.Controls.Add(Me.Button2)
        Me.Panel_TAB_Pattern_Display.Controls.Add(Me.Lbl_Panel_DispPattSelection)
        Me.Panel_TAB_Pattern_Display.Location = New System.Drawing.Point(3, 302)
        Me.Panel_TAB_Pattern_Display.Name = "Panel_TAB_Pattern_Display"
        Me.Panel_TAB_Pattern_Display.Size = New System.Drawing.Size(300, 353)
        Me.Panel_TAB_Pattern_Display.TabIndex = 470
        '
        'Panel_TAB_Pattern_Display_SUBbot
        '
        Me.Panel_TAB_Pattern_Display_SUBbot.Controls.Add(Me.Label15)
        Me.Panel_TAB_Pattern_Display_SUBbot.Controls.Add(Me.NUD_TAB_Pattern_Display_PixX)
        Me.Panel_TAB_Pattern_Display_SUBbot.Controls.Add(Me.NUD_TAB_Pattern_Display_PixY)
        Me.Panel_TAB_Pattern_Display_SUBbot.Controls.Add(Me.Label83)
        Me.Panel_TAB_Pattern_Display_SUBbot.Controls.Add(Me.Label96)
        Me.Panel_TAB_Pattern_Display_SUBbot.Location = New System.Drawing.Point(3, 318)
        Me.Panel_TAB_Pattern_Display_SUBbot.Name = "Panel_TAB_Pattern_Display_SUBbot"
        Me.Panel_TAB_Pattern_Display_SUBbot.Size = New System.Drawing.Size(292, 25)
        Me.Panel_TAB_Pattern_Display_SUBbot.TabIndex = 494
        '
        'NUD_TAB_Pattern_Display_PixX
        '
        Me.NUD_TAB_Pattern_Display_PixX.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Pattern_Display_PixX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_TAB_Pattern_Display_PixX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Pattern_Display_PixX.Location = New System.Drawing.Point(131, 2)
        Me.NUD_TAB_Pattern_Display_PixX.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_TAB_Pattern_Display_PixX.Name = "NUD_TAB_Pattern_Display_PixX"
        Me.NUD_TAB_Pattern_Display_PixX.Size = New System.Drawing.Size(62, 20)
        Me.NUD_TAB_Pattern_Display_PixX.TabIndex = 24
        Me.NUD_TAB_Pattern_Display_PixX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_TAB_Pattern_Display_PixY
        '
        Me.NUD_TAB_Pattern_Display_PixY.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Pattern_Display_PixY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Pattern_Display_PixY.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Pattern_Display_PixY.Location = New System.Drawing.Point(225, 2)
        Me.NUD_TAB_Pattern_Display_PixY.Maximum = New Decimal(New Integer() {10240, 0, 0, 0})
        Me.NUD_TAB_Pattern_Display_PixY.Name = "NUD_TAB_Pattern_Display_PixY"
        Me.NUD_TAB_Pattern_Display_PixY.Size = New System.Drawing.Size(62, 20)
        Me.NUD_TAB_Pattern_Display_PixY.TabIndex = 30
        Me.NUD_TAB_Pattern_Display_PixY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_TAB_Pattern_Display_GrNb
        '
        Me.NUD_TAB_Pattern_Display_GrNb.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Pattern_Display_GrNb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Pattern_Display_GrNb.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Pattern_Display_GrNb.Location = New System.Drawing.Point(228, 49)
        Me.NUD_TAB_Pattern_Display_GrNb.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_TAB_Pattern_Display_GrNb.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_TAB_Pattern_Display_GrNb.Name = "NUD_TAB_Pattern_Display_GrNb"
        Me.NUD_TAB_Pattern_Display_GrNb.Size = New System.Drawing.Size(62, 20)
        Me.NUD_TAB_Pattern_Display_GrNb.TabIndex = 473
        Me.NUD_TAB_Pattern_Display_GrNb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Pattern_Display_GrNb.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CB_TAB_Pattern_Display_QckFilt
        '
        Me.CB_TAB_Pattern_Display_QckFilt.AutoSize = True
        Me.CB_TAB_Pattern_Display_QckFilt.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Pattern_Display_QckFilt.Checked = True
        Me.CB_TAB_Pattern_Display_QckFilt.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_TAB_Pattern_Display_QckFilt.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CB_TAB_Pattern_Display_QckFilt.ForeColor = System.Drawing.Color.GhostWhite
        Me.CB_TAB_Pattern_Display_QckFilt.Location = New System.Drawing.Point(9, 27)
        Me.CB_TAB_Pattern_Display_QckFilt.Name = "CB_TAB_Pattern_Display_QckFilt"
        Me.CB_TAB_Pattern_Display_QckFilt.Size = New System.Drawing.Size(191, 19)
        Me.CB_TAB_Pattern_Display_QckFilt.TabIndex = 285
        Me.CB_TAB_Pattern_Display_QckFilt.Text = "Apply a Quick Filter for Preview"
        Me.CB_TAB_Pattern_Display_QckFilt.UseVisualStyleBackColor = False
        '
        'CB_TAB_Pattern_Display_RefOnly
        '
        Me.CB_TAB_Pattern_Display_RefOnly.AutoSize = True
        Me.CB_TAB_Pattern_Display_RefOnly.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Pattern_Display_RefOnly.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CB_TAB_Pattern_Display_RefOnly.ForeColor = System.Drawing.Color.GhostWhite
        Me.CB_TAB_Pattern_Display_RefOnly.Location = New System.Drawing.Point(9, 49)
        Me.CB_TAB_Pattern_Display_RefOnly.Name = "CB_TAB_Pattern_Display_RefOnly"
        Me.CB_TAB_Pattern_Display_RefOnly.Size = New System.Drawing.Size(120, 19)
        Me.CB_TAB_Pattern_Display_RefOnly.TabIndex = 284
        Me.CB_TAB_Pattern_Display_RefOnly.Text = "Ref. Patterns Only"
        Me.CB_TAB_Pattern_Display_RefOnly.UseVisualStyleBackColor = False
        '
        'PB_TAB_Pattern_Map
        '
        Me.PB_TAB_Pattern_Map.Location = New System.Drawing.Point(9, 75)
        Me.PB_TAB_Pattern_Map.Name = "PB_TAB_Pattern_Map"
        Me.PB_TAB_Pattern_Map.Size = New System.Drawing.Size(281, 237)
        Me.PB_TAB_Pattern_Map.TabIndex = 281
        Me.PB_TAB_Pattern_Map.TabStop = False
        '
        'Lbl_Panel_DispPattSelection
        '
        Me.Lbl_Panel_DispPattSelection.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_Panel_DispPattSelection.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_Panel_DispPattSelection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Panel_DispPattSelection.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Panel_DispPattSelection.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Panel_DispPattSelection.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_Panel_DispPattSelection.Margin = New System.Windows.Forms.Padding(0)
        Me.Lbl_Panel_DispPattSelection.Name = "Lbl_Panel_DispPattSelection"
        Me.Lbl_Panel_DispPattSelection.Size = New System.Drawing.Size(300, 20)
        Me.Lbl_Panel_DispPattSelection.TabIndex = 42
        Me.Lbl_Panel_DispPattSelection.Text = "Displayed Pattern Selection"
        Me.Lbl_Panel_DispPattSelection.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PB_TAB_Pattern_Kiku
        '
        Me.PB_TAB_Pattern_Kiku.BackColor = System.Drawing.Color.Transparent
        Me.PB_TAB_Pattern_Kiku.Location = New System.Drawing.Point(330, 50)
        Me.PB_TAB_Pattern_Kiku.Name = "PB_TAB_Pattern_Kiku"
        Me.PB_TAB_Pattern_Kiku.Size = New System.Drawing.Size(840, 690)
        Me.PB_TAB_Pattern_Kiku.TabIndex = 492
        Me.PB_TAB_Pattern_Kiku.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Segoe UI Light", 24.0!)
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(679, -2)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 45)
        Me.Label2.TabIndex = 542
        Me.Label2.Text = "|"
        '
        'TAB_DIC
        '
        Me.TAB_DIC.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_DIC.Controls.Add(Me.Btn_TAB_DIC_ColorXopt)
        Me.TAB_DIC.Controls.Add(Me.CB_TAB_DIC_PlotXopt)
        Me.TAB_DIC.Controls.Add(Me.Label81)
        Me.TAB_DIC.Controls.Add(Me.Label13)
        Me.TAB_DIC.Controls.Add(Me.Label123)
        Me.TAB_DIC.Controls.Add(Me.Label113)
        Me.TAB_DIC.Controls.Add(Me.NUD_TAB_DIC_PlotRef_GrNb)
        Me.TAB_DIC.Controls.Add(Me.Label36)
        Me.TAB_DIC.Controls.Add(Me.Label35)
        Me.TAB_DIC.Controls.Add(Me.CB_TAB_DIC_PlotSR_Fill)
        Me.TAB_DIC.Controls.Add(Me.CB_TAB_DIC_PlotIG_Fill)
        Me.TAB_DIC.Controls.Add(Me.Btn_TAB_DIC_ColorSR)
        Me.TAB_DIC.Controls.Add(Me.Btn_TAB_DIC_ColorIG)
        Me.TAB_DIC.Controls.Add(Me.CB_TAB_DIC_PlotSR)
        Me.TAB_DIC.Controls.Add(Me.CB_TAB_DIC_PlotIG)
        Me.TAB_DIC.Controls.Add(Me.Btn_TAB_DIC_ColorX0)
        Me.TAB_DIC.Controls.Add(Me.Btn_TAB_DIC_ColorPC)
        Me.TAB_DIC.Controls.Add(Me.CB_TAB_DIC_PlotX0)
        Me.TAB_DIC.Controls.Add(Me.CB_TAB_DIC_PlotPC)
        Me.TAB_DIC.Controls.Add(Me.Panel_TAB_DIC_BackNext)
        Me.TAB_DIC.Controls.Add(Me.FlowPanel_TAB_DIC)
        Me.TAB_DIC.Controls.Add(Me.PB_TAB_DIC_Kiku)
        Me.TAB_DIC.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TAB_DIC.Location = New System.Drawing.Point(4, 22)
        Me.TAB_DIC.Name = "TAB_DIC"
        Me.TAB_DIC.Size = New System.Drawing.Size(1241, 704)
        Me.TAB_DIC.TabIndex = 29
        Me.TAB_DIC.Text = "3. DIC Settings"
        '
        'Btn_TAB_DIC_ColorXopt
        '
        Me.Btn_TAB_DIC_ColorXopt.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_TAB_DIC_ColorXopt.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_TAB_DIC_ColorXopt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_DIC_ColorXopt.Location = New System.Drawing.Point(463, 26)
        Me.Btn_TAB_DIC_ColorXopt.Name = "Btn_TAB_DIC_ColorXopt"
        Me.Btn_TAB_DIC_ColorXopt.Size = New System.Drawing.Size(25, 16)
        Me.Btn_TAB_DIC_ColorXopt.TabIndex = 544
        Me.Btn_TAB_DIC_ColorXopt.UseVisualStyleBackColor = False
        '
        'CB_TAB_DIC_PlotXopt
        '
        Me.CB_TAB_DIC_PlotXopt.AutoSize = True
        Me.CB_TAB_DIC_PlotXopt.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_DIC_PlotXopt.Checked = True
        Me.CB_TAB_DIC_PlotXopt.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_TAB_DIC_PlotXopt.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_DIC_PlotXopt.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_DIC_PlotXopt.Location = New System.Drawing.Point(463, 5)
        Me.CB_TAB_DIC_PlotXopt.Name = "CB_TAB_DIC_PlotXopt"
        Me.CB_TAB_DIC_PlotXopt.Size = New System.Drawing.Size(52, 19)
        Me.CB_TAB_DIC_PlotXopt.TabIndex = 543
        Me.CB_TAB_DIC_PlotXopt.Text = "Xopt"
        Me.CB_TAB_DIC_PlotXopt.UseVisualStyleBackColor = False
        '
        'NUD_TAB_DIC_PlotRef_GrNb
        '
        Me.NUD_TAB_DIC_PlotRef_GrNb.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_DIC_PlotRef_GrNb.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_DIC_PlotRef_GrNb.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_DIC_PlotRef_GrNb.Location = New System.Drawing.Point(875, 25)
        Me.NUD_TAB_DIC_PlotRef_GrNb.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_TAB_DIC_PlotRef_GrNb.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_TAB_DIC_PlotRef_GrNb.Name = "NUD_TAB_DIC_PlotRef_GrNb"
        Me.NUD_TAB_DIC_PlotRef_GrNb.Size = New System.Drawing.Size(62, 20)
        Me.NUD_TAB_DIC_PlotRef_GrNb.TabIndex = 539
        Me.NUD_TAB_DIC_PlotRef_GrNb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_DIC_PlotRef_GrNb.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Segoe UI Light", 24.0!)
        Me.Label36.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label36.Location = New System.Drawing.Point(813, -2)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(27, 45)
        Me.Label36.TabIndex = 537
        Me.Label36.Text = "|"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Segoe UI Light", 24.0!)
        Me.Label35.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label35.Location = New System.Drawing.Point(511, -2)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(27, 45)
        Me.Label35.TabIndex = 536
        Me.Label35.Text = "|"
        '
        'CB_TAB_DIC_PlotSR_Fill
        '
        Me.CB_TAB_DIC_PlotSR_Fill.AutoSize = True
        Me.CB_TAB_DIC_PlotSR_Fill.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_DIC_PlotSR_Fill.Checked = True
        Me.CB_TAB_DIC_PlotSR_Fill.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_TAB_DIC_PlotSR_Fill.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_DIC_PlotSR_Fill.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_DIC_PlotSR_Fill.Location = New System.Drawing.Point(732, 26)
        Me.CB_TAB_DIC_PlotSR_Fill.Name = "CB_TAB_DIC_PlotSR_Fill"
        Me.CB_TAB_DIC_PlotSR_Fill.Size = New System.Drawing.Size(83, 19)
        Me.CB_TAB_DIC_PlotSR_Fill.TabIndex = 534
        Me.CB_TAB_DIC_PlotSR_Fill.Text = "Fill Region"
        Me.CB_TAB_DIC_PlotSR_Fill.UseVisualStyleBackColor = False
        '
        'CB_TAB_DIC_PlotIG_Fill
        '
        Me.CB_TAB_DIC_PlotIG_Fill.AutoSize = True
        Me.CB_TAB_DIC_PlotIG_Fill.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_DIC_PlotIG_Fill.Checked = True
        Me.CB_TAB_DIC_PlotIG_Fill.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_TAB_DIC_PlotIG_Fill.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_DIC_PlotIG_Fill.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_DIC_PlotIG_Fill.Location = New System.Drawing.Point(732, 5)
        Me.CB_TAB_DIC_PlotIG_Fill.Name = "CB_TAB_DIC_PlotIG_Fill"
        Me.CB_TAB_DIC_PlotIG_Fill.Size = New System.Drawing.Size(83, 19)
        Me.CB_TAB_DIC_PlotIG_Fill.TabIndex = 533
        Me.CB_TAB_DIC_PlotIG_Fill.Text = "Fill Region"
        Me.CB_TAB_DIC_PlotIG_Fill.UseVisualStyleBackColor = False
        '
        'Btn_TAB_DIC_ColorSR
        '
        Me.Btn_TAB_DIC_ColorSR.BackColor = System.Drawing.Color.GreenYellow
        Me.Btn_TAB_DIC_ColorSR.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_TAB_DIC_ColorSR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_DIC_ColorSR.Location = New System.Drawing.Point(700, 26)
        Me.Btn_TAB_DIC_ColorSR.Name = "Btn_TAB_DIC_ColorSR"
        Me.Btn_TAB_DIC_ColorSR.Size = New System.Drawing.Size(25, 16)
        Me.Btn_TAB_DIC_ColorSR.TabIndex = 532
        Me.Btn_TAB_DIC_ColorSR.UseVisualStyleBackColor = False
        '
        'Btn_TAB_DIC_ColorIG
        '
        Me.Btn_TAB_DIC_ColorIG.BackColor = System.Drawing.Color.DarkGray
        Me.Btn_TAB_DIC_ColorIG.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_TAB_DIC_ColorIG.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_DIC_ColorIG.Location = New System.Drawing.Point(700, 6)
        Me.Btn_TAB_DIC_ColorIG.Name = "Btn_TAB_DIC_ColorIG"
        Me.Btn_TAB_DIC_ColorIG.Size = New System.Drawing.Size(25, 16)
        Me.Btn_TAB_DIC_ColorIG.TabIndex = 531
        Me.Btn_TAB_DIC_ColorIG.UseVisualStyleBackColor = False
        '
        'CB_TAB_DIC_PlotSR
        '
        Me.CB_TAB_DIC_PlotSR.AutoSize = True
        Me.CB_TAB_DIC_PlotSR.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_DIC_PlotSR.Checked = True
        Me.CB_TAB_DIC_PlotSR.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_TAB_DIC_PlotSR.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_DIC_PlotSR.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_DIC_PlotSR.Location = New System.Drawing.Point(537, 26)
        Me.CB_TAB_DIC_PlotSR.Name = "CB_TAB_DIC_PlotSR"
        Me.CB_TAB_DIC_PlotSR.Size = New System.Drawing.Size(161, 19)
        Me.CB_TAB_DIC_PlotSR.TabIndex = 530
        Me.CB_TAB_DIC_PlotSR.Text = "Plot Subpix. Reg. Subset"
        Me.CB_TAB_DIC_PlotSR.UseVisualStyleBackColor = False
        '
        'CB_TAB_DIC_PlotIG
        '
        Me.CB_TAB_DIC_PlotIG.AutoSize = True
        Me.CB_TAB_DIC_PlotIG.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_DIC_PlotIG.Checked = True
        Me.CB_TAB_DIC_PlotIG.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_TAB_DIC_PlotIG.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_DIC_PlotIG.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_DIC_PlotIG.Location = New System.Drawing.Point(537, 5)
        Me.CB_TAB_DIC_PlotIG.Name = "CB_TAB_DIC_PlotIG"
        Me.CB_TAB_DIC_PlotIG.Size = New System.Drawing.Size(149, 19)
        Me.CB_TAB_DIC_PlotIG.TabIndex = 529
        Me.CB_TAB_DIC_PlotIG.Text = "Plot Init. Guess Subset"
        Me.CB_TAB_DIC_PlotIG.UseVisualStyleBackColor = False
        '
        'Btn_TAB_DIC_ColorX0
        '
        Me.Btn_TAB_DIC_ColorX0.BackColor = System.Drawing.Color.GhostWhite
        Me.Btn_TAB_DIC_ColorX0.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_TAB_DIC_ColorX0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_DIC_ColorX0.Location = New System.Drawing.Point(417, 26)
        Me.Btn_TAB_DIC_ColorX0.Name = "Btn_TAB_DIC_ColorX0"
        Me.Btn_TAB_DIC_ColorX0.Size = New System.Drawing.Size(25, 16)
        Me.Btn_TAB_DIC_ColorX0.TabIndex = 528
        Me.Btn_TAB_DIC_ColorX0.UseVisualStyleBackColor = False
        '
        'Btn_TAB_DIC_ColorPC
        '
        Me.Btn_TAB_DIC_ColorPC.BackColor = System.Drawing.Color.Red
        Me.Btn_TAB_DIC_ColorPC.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_TAB_DIC_ColorPC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_DIC_ColorPC.Location = New System.Drawing.Point(371, 26)
        Me.Btn_TAB_DIC_ColorPC.Name = "Btn_TAB_DIC_ColorPC"
        Me.Btn_TAB_DIC_ColorPC.Size = New System.Drawing.Size(25, 16)
        Me.Btn_TAB_DIC_ColorPC.TabIndex = 527
        Me.Btn_TAB_DIC_ColorPC.UseVisualStyleBackColor = False
        '
        'CB_TAB_DIC_PlotX0
        '
        Me.CB_TAB_DIC_PlotX0.AutoSize = True
        Me.CB_TAB_DIC_PlotX0.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_DIC_PlotX0.Checked = True
        Me.CB_TAB_DIC_PlotX0.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_TAB_DIC_PlotX0.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_DIC_PlotX0.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_DIC_PlotX0.Location = New System.Drawing.Point(417, 5)
        Me.CB_TAB_DIC_PlotX0.Name = "CB_TAB_DIC_PlotX0"
        Me.CB_TAB_DIC_PlotX0.Size = New System.Drawing.Size(40, 19)
        Me.CB_TAB_DIC_PlotX0.TabIndex = 525
        Me.CB_TAB_DIC_PlotX0.Text = "X0"
        Me.CB_TAB_DIC_PlotX0.UseVisualStyleBackColor = False
        '
        'CB_TAB_DIC_PlotPC
        '
        Me.CB_TAB_DIC_PlotPC.AutoSize = True
        Me.CB_TAB_DIC_PlotPC.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_DIC_PlotPC.Checked = True
        Me.CB_TAB_DIC_PlotPC.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_TAB_DIC_PlotPC.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_DIC_PlotPC.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_DIC_PlotPC.Location = New System.Drawing.Point(371, 5)
        Me.CB_TAB_DIC_PlotPC.Name = "CB_TAB_DIC_PlotPC"
        Me.CB_TAB_DIC_PlotPC.Size = New System.Drawing.Size(40, 19)
        Me.CB_TAB_DIC_PlotPC.TabIndex = 524
        Me.CB_TAB_DIC_PlotPC.Text = "PC"
        Me.CB_TAB_DIC_PlotPC.UseVisualStyleBackColor = False
        '
        'Panel_TAB_DIC_BackNext
        '
        Me.Panel_TAB_DIC_BackNext.Controls.Add(Me.TAB_DIC_BackPnl)
        Me.Panel_TAB_DIC_BackNext.Controls.Add(Me.TAB_DIC_NextPnl)
        Me.Panel_TAB_DIC_BackNext.Location = New System.Drawing.Point(980, 0)
        Me.Panel_TAB_DIC_BackNext.Name = "Panel_TAB_DIC_BackNext"
        Me.Panel_TAB_DIC_BackNext.Size = New System.Drawing.Size(190, 45)
        Me.Panel_TAB_DIC_BackNext.TabIndex = 503
        '
        'TAB_DIC_BackPnl
        '
        Me.TAB_DIC_BackPnl.BackColor = System.Drawing.Color.DodgerBlue
        Me.TAB_DIC_BackPnl.Controls.Add(Me.TAB_DIC_BackLbl)
        Me.TAB_DIC_BackPnl.Controls.Add(Me.TAB_DIC_BackIcon)
        Me.TAB_DIC_BackPnl.Location = New System.Drawing.Point(1, 5)
        Me.TAB_DIC_BackPnl.Name = "TAB_DIC_BackPnl"
        Me.TAB_DIC_BackPnl.Size = New System.Drawing.Size(90, 35)
        Me.TAB_DIC_BackPnl.TabIndex = 500
        '
        'TAB_DIC_BackLbl
        '
        Me.TAB_DIC_BackLbl.AutoSize = True
        Me.TAB_DIC_BackLbl.BackColor = System.Drawing.Color.Transparent
        Me.TAB_DIC_BackLbl.Font = New System.Drawing.Font("Candara", 14.0!, System.Drawing.FontStyle.Bold)
        Me.TAB_DIC_BackLbl.ForeColor = System.Drawing.Color.GhostWhite
        Me.TAB_DIC_BackLbl.Location = New System.Drawing.Point(36, 6)
        Me.TAB_DIC_BackLbl.Name = "TAB_DIC_BackLbl"
        Me.TAB_DIC_BackLbl.Size = New System.Drawing.Size(48, 23)
        Me.TAB_DIC_BackLbl.TabIndex = 498
        Me.TAB_DIC_BackLbl.Text = "Back"
        Me.TAB_DIC_BackLbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TAB_DIC_BackIcon
        '
        Me.TAB_DIC_BackIcon.BackgroundImage = My.Resources.Resources.previous2_blanc
        Me.TAB_DIC_BackIcon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.TAB_DIC_BackIcon.Location = New System.Drawing.Point(0, 0)
        Me.TAB_DIC_BackIcon.Name = "TAB_DIC_BackIcon"
        Me.TAB_DIC_BackIcon.Size = New System.Drawing.Size(35, 35)
        Me.TAB_DIC_BackIcon.TabIndex = 499
        '
        'TAB_DIC_NextPnl
        '
        Me.TAB_DIC_NextPnl.BackColor = System.Drawing.Color.DodgerBlue
        Me.TAB_DIC_NextPnl.Controls.Add(Me.TAB_DIC_NextLbl)
        Me.TAB_DIC_NextPnl.Controls.Add(Me.TAB_DIC_NextIcon)
        Me.TAB_DIC_NextPnl.Location = New System.Drawing.Point(96, 5)
        Me.TAB_DIC_NextPnl.Name = "TAB_DIC_NextPnl"
        Me.TAB_DIC_NextPnl.Size = New System.Drawing.Size(90, 35)
        Me.TAB_DIC_NextPnl.TabIndex = 499
        '
        'TAB_DIC_NextLbl
        '
        Me.TAB_DIC_NextLbl.AutoSize = True
        Me.TAB_DIC_NextLbl.BackColor = System.Drawing.Color.Transparent
        Me.TAB_DIC_NextLbl.Font = New System.Drawing.Font("Candara", 14.0!, System.Drawing.FontStyle.Bold)
        Me.TAB_DIC_NextLbl.ForeColor = System.Drawing.Color.GhostWhite
        Me.TAB_DIC_NextLbl.Location = New System.Drawing.Point(5, 6)
        Me.TAB_DIC_NextLbl.Name = "TAB_DIC_NextLbl"
        Me.TAB_DIC_NextLbl.Size = New System.Drawing.Size(50, 23)
        Me.TAB_DIC_NextLbl.TabIndex = 498
        Me.TAB_DIC_NextLbl.Text = "Next"
        Me.TAB_DIC_NextLbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TAB_DIC_NextIcon
        '
        Me.TAB_DIC_NextIcon.BackgroundImage = My.Resources.Resources.next2_blanc
        Me.TAB_DIC_NextIcon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.TAB_DIC_NextIcon.Location = New System.Drawing.Point(57, 0)
        Me.TAB_DIC_NextIcon.Name = "TAB_DIC_NextIcon"
        Me.TAB_DIC_NextIcon.Size = New System.Drawing.Size(35, 35)
        Me.TAB_DIC_NextIcon.TabIndex = 499
        '
        'FlowPanel_TAB_DIC
        '
        Me.FlowPanel_TAB_DIC.Controls.Add(Me.Panel_TAB_DIC_IG)
        Me.FlowPanel_TAB_DIC.Controls.Add(Me.Panel_TAB_DIC_SR)
        Me.FlowPanel_TAB_DIC.Controls.Add(Me.Panel_TAB_DIC_OptDist)
        Me.FlowPanel_TAB_DIC.Location = New System.Drawing.Point(3, 3)
        Me.FlowPanel_TAB_DIC.Name = "FlowPanel_TAB_DIC"
        Me.FlowPanel_TAB_DIC.Size = New System.Drawing.Size(310, 736)
        Me.FlowPanel_TAB_DIC.TabIndex = 427
        '
        'Panel_TAB_DIC_IG
        '
        Me.Panel_TAB_DIC_IG.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_TAB_DIC_IG.Controls.Add(Me.FlowPanel_TAB_DIC_IG)
        Me.Panel_TAB_DIC_IG.Controls.Add(Me.Button6)
        Me.Panel_TAB_DIC_IG.Controls.Add(Me.Lbl_Panel_TAB_DIC_IG)
        Me.Panel_TAB_DIC_IG.Controls.Add(Me.CBox_TAB_DIC_IG_Method)
        Me.Panel_TAB_DIC_IG.Controls.Add(Me.Label120)
        Me.Panel_TAB_DIC_IG.Location = New System.Drawing.Point(3, 3)
        Me.Panel_TAB_DIC_IG.Name = "Panel_TAB_DIC_IG"
    End Sub

End Class
