Partial Class HR_EBSD
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Windows Form Designer
    'Elle peut être modifiée à l'aide du Windows Form Designer.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart8()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.NUD_TAB_DIC_OptDist_BC_OrderRd.TabIndex = 415
        Me.NUD_TAB_DIC_OptDist_BC_OrderRd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.BackColor = System.Drawing.Color.Transparent
        Me.Label80.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label80.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label80.Location = New System.Drawing.Point(23, 6)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(113, 15)
        Me.Label80.TabIndex = 416
        Me.Label80.Text = "Radial Dist. Coeff. Ki"
        '
        'DataGrid_TAB_DIC_OptDist_BC_Rd
        '
        Me.DataGrid_TAB_DIC_OptDist_BC_Rd.AllowUserToAddRows = False
        Me.DataGrid_TAB_DIC_OptDist_BC_Rd.AllowUserToDeleteRows = False
        Me.DataGrid_TAB_DIC_OptDist_BC_Rd.AllowUserToResizeColumns = False
        Me.DataGrid_TAB_DIC_OptDist_BC_Rd.AllowUserToResizeRows = False
        Me.DataGrid_TAB_DIC_OptDist_BC_Rd.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.DataGrid_TAB_DIC_OptDist_BC_Rd.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGrid_TAB_DIC_OptDist_BC_Rd.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGrid_TAB_DIC_OptDist_BC_Rd.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGrid_TAB_DIC_OptDist_BC_Rd.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGrid_TAB_DIC_OptDist_BC_Rd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGrid_TAB_DIC_OptDist_BC_Rd.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGrid_TAB_DIC_OptDist_BC_Rd.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGrid_TAB_DIC_OptDist_BC_Rd.EnableHeadersVisualStyles = False
        Me.DataGrid_TAB_DIC_OptDist_BC_Rd.GridColor = System.Drawing.Color.White
        Me.DataGrid_TAB_DIC_OptDist_BC_Rd.Location = New System.Drawing.Point(47, 25)
        Me.DataGrid_TAB_DIC_OptDist_BC_Rd.Name = "DataGrid_TAB_DIC_OptDist_BC_Rd"
        Me.DataGrid_TAB_DIC_OptDist_BC_Rd.RowHeadersVisible = False
        Me.DataGrid_TAB_DIC_OptDist_BC_Rd.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGrid_TAB_DIC_OptDist_BC_Rd.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.DataGrid_TAB_DIC_OptDist_BC_Rd.Size = New System.Drawing.Size(232, 50)
        Me.DataGrid_TAB_DIC_OptDist_BC_Rd.TabIndex = 419
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "#1"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 50
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "#2"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 50
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "#3"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 50
        '
        'Panel_TAB_DIC_OptDist_PlotFact
        '
        Me.Panel_TAB_DIC_OptDist_PlotFact.Controls.Add(Me.Label171)
        Me.Panel_TAB_DIC_OptDist_PlotFact.Controls.Add(Me.NUD_TAB_DIC_OptDist_PlotFact)
        Me.Panel_TAB_DIC_OptDist_PlotFact.Location = New System.Drawing.Point(3, 190)
        Me.Panel_TAB_DIC_OptDist_PlotFact.Name = "Panel_TAB_DIC_OptDist_PlotFact"
        Me.Panel_TAB_DIC_OptDist_PlotFact.Size = New System.Drawing.Size(285, 25)
        Me.Panel_TAB_DIC_OptDist_PlotFact.TabIndex = 425
        '
        'Label171
        '
        Me.Label171.AutoSize = True
        Me.Label171.BackColor = System.Drawing.Color.Transparent
        Me.Label171.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label171.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label171.Location = New System.Drawing.Point(2, 4)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(212, 15)
        Me.Label171.TabIndex = 423
        Me.Label171.Text = "Exagerate effects on plot (1 = disabled)"
        '
        'NUD_TAB_DIC_OptDist_PlotFact
        '
        Me.NUD_TAB_DIC_OptDist_PlotFact.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_DIC_OptDist_PlotFact.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_DIC_OptDist_PlotFact.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_DIC_OptDist_PlotFact.Location = New System.Drawing.Point(228, 3)
        Me.NUD_TAB_DIC_OptDist_PlotFact.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_TAB_DIC_OptDist_PlotFact.Name = "NUD_TAB_DIC_OptDist_PlotFact"
        Me.NUD_TAB_DIC_OptDist_PlotFact.Size = New System.Drawing.Size(56, 20)
        Me.NUD_TAB_DIC_OptDist_PlotFact.TabIndex = 422
        Me.NUD_TAB_DIC_OptDist_PlotFact.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_DIC_OptDist_PlotFact.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.BackColor = System.Drawing.Color.Transparent
        Me.Label79.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label79.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label79.Location = New System.Drawing.Point(6, 28)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(97, 15)
        Me.Label79.TabIndex = 130
        Me.Label79.Text = "Distorsion Model"
        '
        'CBox_TAB_DIC_OptDist_Model
        '
        Me.CBox_TAB_DIC_OptDist_Model.BackColor = System.Drawing.Color.DodgerBlue
        Me.CBox_TAB_DIC_OptDist_Model.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBox_TAB_DIC_OptDist_Model.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBox_TAB_DIC_OptDist_Model.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBox_TAB_DIC_OptDist_Model.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CBox_TAB_DIC_OptDist_Model.FormattingEnabled = True
        Me.CBox_TAB_DIC_OptDist_Model.Items.AddRange(New Object() {"No Correction", "Brown-Conrady"})
        Me.CBox_TAB_DIC_OptDist_Model.Location = New System.Drawing.Point(116, 26)
        Me.CBox_TAB_DIC_OptDist_Model.Name = "CBox_TAB_DIC_OptDist_Model"
        Me.CBox_TAB_DIC_OptDist_Model.Size = New System.Drawing.Size(172, 21)
        Me.CBox_TAB_DIC_OptDist_Model.TabIndex = 127
        '
        'Lbl_Panel_TAB_DIC_OptDist
        '
        Me.Lbl_Panel_TAB_DIC_OptDist.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_Panel_TAB_DIC_OptDist.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_Panel_TAB_DIC_OptDist.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Panel_TAB_DIC_OptDist.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Panel_TAB_DIC_OptDist.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Panel_TAB_DIC_OptDist.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_Panel_TAB_DIC_OptDist.Name = "Lbl_Panel_TAB_DIC_OptDist"
        Me.Lbl_Panel_TAB_DIC_OptDist.Size = New System.Drawing.Size(300, 19)
        Me.Lbl_Panel_TAB_DIC_OptDist.TabIndex = 42
        Me.Lbl_Panel_TAB_DIC_OptDist.Text = "Optical Distortion"
        Me.Lbl_Panel_TAB_DIC_OptDist.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PB_TAB_DIC_Kiku
        '
        Me.PB_TAB_DIC_Kiku.BackColor = System.Drawing.Color.Transparent
        Me.PB_TAB_DIC_Kiku.Location = New System.Drawing.Point(330, 50)
        Me.PB_TAB_DIC_Kiku.Name = "PB_TAB_DIC_Kiku"
        Me.PB_TAB_DIC_Kiku.Size = New System.Drawing.Size(840, 690)
        Me.PB_TAB_DIC_Kiku.TabIndex = 425
        Me.PB_TAB_DIC_Kiku.TabStop = False
        '
        'TAB_Map
        '
        Me.TAB_Map.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Map.Controls.Add(Me.Label74)
        Me.TAB_Map.Controls.Add(Me.CB_TAB_Map_PlotArea)
        Me.TAB_Map.Controls.Add(Me.Panel_TAB_Map_PlotRef_Opt)
        Me.TAB_Map.Controls.Add(Me.TAB_Map_ListView)
        Me.TAB_Map.Controls.Add(Me.Label75)
        Me.TAB_Map.Controls.Add(Me.Lbl_TAB_Map_CurrentPosit)
        Me.TAB_Map.Controls.Add(Me.Label73)
        Me.TAB_Map.Controls.Add(Me.CB_TAB_Map_PlotRef)
        Me.TAB_Map.Controls.Add(Me.Panel_TAB_Map_BackNext)
        Me.TAB_Map.Controls.Add(Me.FlowPanel_TAB_REGION)
        Me.TAB_Map.Controls.Add(Me.Lbl_TAB_Map_CurrentValue)
        Me.TAB_Map.Controls.Add(Me.PB_TAB_Map)
        Me.TAB_Map.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TAB_Map.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Map.Name = "TAB_Map"
        Me.TAB_Map.Size = New System.Drawing.Size(1241, 704)
        Me.TAB_Map.TabIndex = 30
        Me.TAB_Map.Text = "4. Region to Analyze"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.BackColor = System.Drawing.Color.Transparent
        Me.Label74.Font = New System.Drawing.Font("Candara", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label74.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label74.Location = New System.Drawing.Point(643, 5)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(131, 18)
        Me.Label74.TabIndex = 540
        Me.Label74.Text = "Map Current Value:"
        '
        'CB_TAB_Map_PlotArea
        '
        Me.CB_TAB_Map_PlotArea.AutoSize = True
        Me.CB_TAB_Map_PlotArea.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Map_PlotArea.Checked = True
        Me.CB_TAB_Map_PlotArea.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_TAB_Map_PlotArea.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CB_TAB_Map_PlotArea.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Map_PlotArea.Location = New System.Drawing.Point(331, 26)
        Me.CB_TAB_Map_PlotArea.Name = "CB_TAB_Map_PlotArea"
        Me.CB_TAB_Map_PlotArea.Size = New System.Drawing.Size(132, 19)
        Me.CB_TAB_Map_PlotArea.TabIndex = 547
        Me.CB_TAB_Map_PlotArea.Text = "Plot Area to Analyze"
        Me.CB_TAB_Map_PlotArea.UseVisualStyleBackColor = False
        '
        'Panel_TAB_Map_PlotRef_Opt
        '
        Me.Panel_TAB_Map_PlotRef_Opt.Controls.Add(Me.RB_TAB_Map_PlotRef_Cust)
        Me.Panel_TAB_Map_PlotRef_Opt.Controls.Add(Me.RB_TAB_Map_PlotRef_Auto)
        Me.Panel_TAB_Map_PlotRef_Opt.Controls.Add(Me.Btn_TAB_Map_PlotRef_ColorCust)
        Me.Panel_TAB_Map_PlotRef_Opt.Location = New System.Drawing.Point(462, 3)
        Me.Panel_TAB_Map_PlotRef_Opt.Name = "Panel_TAB_Map_PlotRef_Opt"
        Me.Panel_TAB_Map_PlotRef_Opt.Size = New System.Drawing.Size(159, 25)
        Me.Panel_TAB_Map_PlotRef_Opt.TabIndex = 546
        '
        'RB_TAB_Map_PlotRef_Cust
        '
        Me.RB_TAB_Map_PlotRef_Cust.AutoSize = True
        Me.RB_TAB_Map_PlotRef_Cust.BackColor = System.Drawing.Color.Transparent
        Me.RB_TAB_Map_PlotRef_Cust.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_TAB_Map_PlotRef_Cust.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_TAB_Map_PlotRef_Cust.Location = New System.Drawing.Point(60, 3)
        Me.RB_TAB_Map_PlotRef_Cust.Name = "RB_TAB_Map_PlotRef_Cust"
        Me.RB_TAB_Map_PlotRef_Cust.Size = New System.Drawing.Size(67, 19)
        Me.RB_TAB_Map_PlotRef_Cust.TabIndex = 545
        Me.RB_TAB_Map_PlotRef_Cust.Text = "Custom"
        Me.RB_TAB_Map_PlotRef_Cust.UseVisualStyleBackColor = False
        '
        'RB_TAB_Map_PlotRef_Auto
        '
        Me.RB_TAB_Map_PlotRef_Auto.AutoSize = True
        Me.RB_TAB_Map_PlotRef_Auto.BackColor = System.Drawing.Color.Transparent
        Me.RB_TAB_Map_PlotRef_Auto.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_TAB_Map_PlotRef_Auto.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_TAB_Map_PlotRef_Auto.Location = New System.Drawing.Point(3, 3)
        Me.RB_TAB_Map_PlotRef_Auto.Name = "RB_TAB_Map_PlotRef_Auto"
        Me.RB_TAB_Map_PlotRef_Auto.Size = New System.Drawing.Size(51, 19)
        Me.RB_TAB_Map_PlotRef_Auto.TabIndex = 544
        Me.RB_TAB_Map_PlotRef_Auto.Text = "Auto"
        Me.RB_TAB_Map_PlotRef_Auto.UseVisualStyleBackColor = False
        '
        'Btn_TAB_Map_PlotRef_ColorCust
        '
        Me.Btn_TAB_Map_PlotRef_ColorCust.BackColor = System.Drawing.Color.Black
        Me.Btn_TAB_Map_PlotRef_ColorCust.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Btn_TAB_Map_PlotRef_ColorCust.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_Map_PlotRef_ColorCust.Location = New System.Drawing.Point(129, 5)
        Me.Btn_TAB_Map_PlotRef_ColorCust.Name = "Btn_TAB_Map_PlotRef_ColorCust"
        Me.Btn_TAB_Map_PlotRef_ColorCust.Size = New System.Drawing.Size(25, 16)
        Me.Btn_TAB_Map_PlotRef_ColorCust.TabIndex = 531
        Me.Btn_TAB_Map_PlotRef_ColorCust.UseVisualStyleBackColor = False
        '
        'TAB_Map_ListView
        '
        Me.TAB_Map_ListView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TAB_Map_ListView.AutoArrange = False
        Me.TAB_Map_ListView.BackColor = System.Drawing.Color.White
        Me.TAB_Map_ListView.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TAB_Map_ListView.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TAB_Map_ListView.ForeColor = System.Drawing.Color.GhostWhite
        Me.TAB_Map_ListView.HideSelection = False
        Me.TAB_Map_ListView.LabelEdit = True
        Me.TAB_Map_ListView.Location = New System.Drawing.Point(389, 634)
        Me.TAB_Map_ListView.Name = "TAB_Map_ListView"
        Me.TAB_Map_ListView.Size = New System.Drawing.Size(836, 44)
        Me.TAB_Map_ListView.TabIndex = 542
        Me.TAB_Map_ListView.UseCompatibleStateImageBehavior = False
        Me.TAB_Map_ListView.View = System.Windows.Forms.View.SmallIcon
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.BackColor = System.Drawing.Color.Transparent
        Me.Label75.Font = New System.Drawing.Font("Candara", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label75.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label75.Location = New System.Drawing.Point(714, 26)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(63, 18)
        Me.Label75.TabIndex = 541
        Me.Label75.Text = "Position:"
        '
        'Lbl_TAB_Map_CurrentPosit
        '
        Me.Lbl_TAB_Map_CurrentPosit.AutoSize = True
        Me.Lbl_TAB_Map_CurrentPosit.Font = New System.Drawing.Font("Candara", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_TAB_Map_CurrentPosit.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_TAB_Map_CurrentPosit.Location = New System.Drawing.Point(777, 26)
        Me.Lbl_TAB_Map_CurrentPosit.Name = "Lbl_TAB_Map_CurrentPosit"
        Me.Lbl_TAB_Map_CurrentPosit.Size = New System.Drawing.Size(20, 18)
        Me.Lbl_TAB_Map_CurrentPosit.TabIndex = 539
        Me.Lbl_TAB_Map_CurrentPosit.Text = "---"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.BackColor = System.Drawing.Color.Transparent
        Me.Label73.Font = New System.Drawing.Font("Segoe UI Light", 24.0!)
        Me.Label73.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label73.Location = New System.Drawing.Point(618, -2)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(27, 45)
        Me.Label73.TabIndex = 538
        Me.Label73.Text = "|"
        '
        'CB_TAB_Map_PlotRef
        '
        Me.CB_TAB_Map_PlotRef.AutoSize = True
        Me.CB_TAB_Map_PlotRef.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Map_PlotRef.Checked = True
        Me.CB_TAB_Map_PlotRef.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_TAB_Map_PlotRef.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CB_TAB_Map_PlotRef.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Map_PlotRef.Location = New System.Drawing.Point(331, 6)
        Me.CB_TAB_Map_PlotRef.Name = "CB_TAB_Map_PlotRef"
        Me.CB_TAB_Map_PlotRef.Size = New System.Drawing.Size(107, 19)
        Me.CB_TAB_Map_PlotRef.TabIndex = 529
        Me.CB_TAB_Map_PlotRef.Text = "Plot References"
        Me.CB_TAB_Map_PlotRef.UseVisualStyleBackColor = False
        '
        'Panel_TAB_Map_BackNext
        '
        Me.Panel_TAB_Map_BackNext.Controls.Add(Me.TAB_Map_BackPnl)
        Me.Panel_TAB_Map_BackNext.Controls.Add(Me.TAB_Map_NextPnl)
        Me.Panel_TAB_Map_BackNext.Location = New System.Drawing.Point(980, 0)
        Me.Panel_TAB_Map_BackNext.Name = "Panel_TAB_Map_BackNext"
        Me.Panel_TAB_Map_BackNext.Size = New System.Drawing.Size(190, 45)
        Me.Panel_TAB_Map_BackNext.TabIndex = 503
        '
        'TAB_Map_BackPnl
        '
        Me.TAB_Map_BackPnl.BackColor = System.Drawing.Color.DodgerBlue
        Me.TAB_Map_BackPnl.Controls.Add(Me.TAB_Map_BackLbl)
        Me.TAB_Map_BackPnl.Controls.Add(Me.TAB_Map_BackIcon)
        Me.TAB_Map_BackPnl.Location = New System.Drawing.Point(1, 5)
        Me.TAB_Map_BackPnl.Name = "TAB_Map_BackPnl"
        Me.TAB_Map_BackPnl.Size = New System.Drawing.Size(90, 35)
        Me.TAB_Map_BackPnl.TabIndex = 500
        '
        'TAB_Map_BackLbl
        '
        Me.TAB_Map_BackLbl.AutoSize = True
        Me.TAB_Map_BackLbl.BackColor = System.Drawing.Color.Transparent
        Me.TAB_Map_BackLbl.Font = New System.Drawing.Font("Candara", 14.0!, System.Drawing.FontStyle.Bold)
        Me.TAB_Map_BackLbl.ForeColor = System.Drawing.Color.GhostWhite
        Me.TAB_Map_BackLbl.Location = New System.Drawing.Point(36, 6)
        Me.TAB_Map_BackLbl.Name = "TAB_Map_BackLbl"
        Me.TAB_Map_BackLbl.Size = New System.Drawing.Size(48, 23)
        Me.TAB_Map_BackLbl.TabIndex = 498
        Me.TAB_Map_BackLbl.Text = "Back"
        Me.TAB_Map_BackLbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TAB_Map_BackIcon
        '
        Me.TAB_Map_BackIcon.BackgroundImage = My.Resources.Resources.previous2_blanc
        Me.TAB_Map_BackIcon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.TAB_Map_BackIcon.Location = New System.Drawing.Point(0, 0)
        Me.TAB_Map_BackIcon.Name = "TAB_Map_BackIcon"
        Me.TAB_Map_BackIcon.Size = New System.Drawing.Size(35, 35)
        Me.TAB_Map_BackIcon.TabIndex = 499
        '
        'TAB_Map_NextPnl
        '
        Me.TAB_Map_NextPnl.BackColor = System.Drawing.Color.DodgerBlue
        Me.TAB_Map_NextPnl.Controls.Add(Me.TAB_Map_NextLbl)
        Me.TAB_Map_NextPnl.Controls.Add(Me.TAB_Map_NextIcon)
        Me.TAB_Map_NextPnl.Location = New System.Drawing.Point(96, 5)
        Me.TAB_Map_NextPnl.Name = "TAB_Map_NextPnl"
        Me.TAB_Map_NextPnl.Size = New System.Drawing.Size(90, 35)
        Me.TAB_Map_NextPnl.TabIndex = 499
        '
        'TAB_Map_NextLbl
        '
        Me.TAB_Map_NextLbl.AutoSize = True
        Me.TAB_Map_NextLbl.BackColor = System.Drawing.Color.Transparent
        Me.TAB_Map_NextLbl.Font = New System.Drawing.Font("Candara", 14.0!, System.Drawing.FontStyle.Bold)
        Me.TAB_Map_NextLbl.ForeColor = System.Drawing.Color.GhostWhite
        Me.TAB_Map_NextLbl.Location = New System.Drawing.Point(5, 6)
        Me.TAB_Map_NextLbl.Name = "TAB_Map_NextLbl"
        Me.TAB_Map_NextLbl.Size = New System.Drawing.Size(50, 23)
        Me.TAB_Map_NextLbl.TabIndex = 498
        Me.TAB_Map_NextLbl.Text = "Next"
        Me.TAB_Map_NextLbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TAB_Map_NextIcon
        '
        Me.TAB_Map_NextIcon.BackgroundImage = My.Resources.Resources.next2_blanc
        Me.TAB_Map_NextIcon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.TAB_Map_NextIcon.Location = New System.Drawing.Point(57, 0)
        Me.TAB_Map_NextIcon.Name = "TAB_Map_NextIcon"
        Me.TAB_Map_NextIcon.Size = New System.Drawing.Size(35, 35)
        Me.TAB_Map_NextIcon.TabIndex = 499
        '
        'FlowPanel_TAB_REGION
        '
        Me.FlowPanel_TAB_REGION.Controls.Add(Me.Panel_TAB_Map_Area)
        Me.FlowPanel_TAB_REGION.Controls.Add(Me.Panel_TAB_Map_Refs)
        Me.FlowPanel_TAB_REGION.Controls.Add(Me.Panel_TAB_Map_ShowKiku)
        Me.FlowPanel_TAB_REGION.Controls.Add(Me.Panel_TAB_Map_ExportPatt)
        Me.FlowPanel_TAB_REGION.Location = New System.Drawing.Point(3, 3)
        Me.FlowPanel_TAB_REGION.Name = "FlowPanel_TAB_REGION"
        Me.FlowPanel_TAB_REGION.Size = New System.Drawing.Size(310, 728)
        Me.FlowPanel_TAB_REGION.TabIndex = 428
        '
        'Panel_TAB_Map_Area
        '
        Me.Panel_TAB_Map_Area.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_TAB_Map_Area.Controls.Add(Me.FlowPanel_TAB_Map_Area)
        Me.Panel_TAB_Map_Area.Controls.Add(Me.Lbl_Panel_TAB_Map_Area)
        Me.Panel_TAB_Map_Area.Location = New System.Drawing.Point(3, 3)
        Me.Panel_TAB_Map_Area.Name = "Panel_TAB_Map_Area"
        Me.Panel_TAB_Map_Area.Size = New System.Drawing.Size(300, 154)
        Me.Panel_TAB_Map_Area.TabIndex = 418
        '
        'FlowPanel_TAB_Map_Area
        '
        Me.FlowPanel_TAB_Map_Area.Controls.Add(Me.RB_TAB_Map_Area_AllGr)
        Me.FlowPanel_TAB_Map_Area.Controls.Add(Me.RB_TAB_Map_Area_List)
        Me.FlowPanel_TAB_Map_Area.Controls.Add(Me.Panel_TAB_Map_Area_List_Opt)
        Me.FlowPanel_TAB_Map_Area.Controls.Add(Me.RB_TAB_Map_Area_Crit)
        Me.FlowPanel_TAB_Map_Area.Controls.Add(Me.Panel_TAB_Map_Area_Crit_Opt)
        Me.FlowPanel_TAB_Map_Area.Controls.Add(Me.RB_TAB_Map_Area_Rect)
        Me.FlowPanel_TAB_Map_Area.Controls.Add(Me.Panel_TAB_Map_Area_Rect_Opt)
        Me.FlowPanel_TAB_Map_Area.Controls.Add(Me.RB_TAB_Map_Area_Free)
        Me.FlowPanel_TAB_Map_Area.Controls.Add(Me.Panel_TAB_Map_Area_Free_Opt)
        Me.FlowPanel_TAB_Map_Area.Location = New System.Drawing.Point(4, 22)
        Me.FlowPanel_TAB_Map_Area.Name = "FlowPanel_TAB_Map_Area"
        Me.FlowPanel_TAB_Map_Area.Size = New System.Drawing.Size(290, 395)
        Me.FlowPanel_TAB_Map_Area.TabIndex = 584
        '
        'RB_TAB_Map_Area_AllGr
        '
        Me.RB_TAB_Map_Area_AllGr.BackColor = System.Drawing.Color.Transparent
        Me.RB_TAB_Map_Area_AllGr.Checked = True
        Me.RB_TAB_Map_Area_AllGr.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_TAB_Map_Area_AllGr.ForeColor = System.Drawing.Color.GhostWhite
        Me.RB_TAB_Map_Area_AllGr.Location = New System.Drawing.Point(3, 3)
        Me.RB_TAB_Map_Area_AllGr.Name = "RB_TAB_Map_Area_AllGr"
        Me.RB_TAB_Map_Area_AllGr.Size = New System.Drawing.Size(285, 19)
        Me.RB_TAB_Map_Area_AllGr.TabIndex = 430
        Me.RB_TAB_Map_Area_AllGr.TabStop = True
        Me.RB_TAB_Map_Area_AllGr.Text = "All Grains"
        Me.RB_TAB_Map_Area_AllGr.UseVisualStyleBackColor = False
        '
        'RB_TAB_Map_Area_List
        '
        Me.RB_TAB_Map_Area_List.BackColor = System.Drawing.Color.Transparent
        Me.RB_TAB_Map_Area_List.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_TAB_Map_Area_List.ForeColor = System.Drawing.Color.GhostWhite
        Me.RB_TAB_Map_Area_List.Location = New System.Drawing.Point(3, 28)
        Me.RB_TAB_Map_Area_List.Name = "RB_TAB_Map_Area_List"
        Me.RB_TAB_Map_Area_List.Size = New System.Drawing.Size(285, 19)
        Me.RB_TAB_Map_Area_List.TabIndex = 575
        Me.RB_TAB_Map_Area_List.Text = "List of Grains"
        Me.RB_TAB_Map_Area_List.UseVisualStyleBackColor = False
        '
        'Panel_TAB_Map_Area_List_Opt
        '
        Me.Panel_TAB_Map_Area_List_Opt.Controls.Add(Me.Btn_TAB_Map_Area_List_Clear)
        Me.Panel_TAB_Map_Area_List_Opt.Controls.Add(Me.Btn_TAB_Map_Area_List_StartEnd)
        Me.Panel_TAB_Map_Area_List_Opt.Controls.Add(Me.TB_TAB_Map_Area_List)
        Me.Panel_TAB_Map_Area_List_Opt.Controls.Add(Me.Btn_TAB_Map_Area_List_SelectAll)
        Me.Panel_TAB_Map_Area_List_Opt.Location = New System.Drawing.Point(3, 53)
        Me.Panel_TAB_Map_Area_List_Opt.Name = "Panel_TAB_Map_Area_List_Opt"
        Me.Panel_TAB_Map_Area_List_Opt.Size = New System.Drawing.Size(285, 65)
        Me.Panel_TAB_Map_Area_List_Opt.TabIndex = 585
        '
        'Btn_TAB_Map_Area_List_Clear
        '
        Me.Btn_TAB_Map_Area_List_Clear.BackColor = System.Drawing.Color.OrangeRed
        Me.Btn_TAB_Map_Area_List_Clear.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_TAB_Map_Area_List_Clear.FlatAppearance.BorderSize = 0
        Me.Btn_TAB_Map_Area_List_Clear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_Map_Area_List_Clear.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_TAB_Map_Area_List_Clear.ForeColor = System.Drawing.Color.White
        Me.Btn_TAB_Map_Area_List_Clear.Location = New System.Drawing.Point(10, 30)
        Me.Btn_TAB_Map_Area_List_Clear.Name = "Btn_TAB_Map_Area_List_Clear"
        Me.Btn_TAB_Map_Area_List_Clear.Size = New System.Drawing.Size(85, 30)
        Me.Btn_TAB_Map_Area_List_Clear.TabIndex = 583
        Me.Btn_TAB_Map_Area_List_Clear.Text = "Clear"
        Me.Btn_TAB_Map_Area_List_Clear.UseVisualStyleBackColor = False
        '
        'Btn_TAB_Map_Area_List_StartEnd
        '
        Me.Btn_TAB_Map_Area_List_StartEnd.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_TAB_Map_Area_List_StartEnd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_TAB_Map_Area_List_StartEnd.FlatAppearance.BorderSize = 0
        Me.Btn_TAB_Map_Area_List_StartEnd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_Map_Area_List_StartEnd.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_TAB_Map_Area_List_StartEnd.ForeColor = System.Drawing.Color.White
        Me.Btn_TAB_Map_Area_List_StartEnd.Location = New System.Drawing.Point(178, 30)
        Me.Btn_TAB_Map_Area_List_StartEnd.Name = "Btn_TAB_Map_Area_List_StartEnd"
        Me.Btn_TAB_Map_Area_List_StartEnd.Size = New System.Drawing.Size(105, 30)
        Me.Btn_TAB_Map_Area_List_StartEnd.TabIndex = 585
        Me.Btn_TAB_Map_Area_List_StartEnd.Text = "Start Selection"
        Me.Btn_TAB_Map_Area_List_StartEnd.UseVisualStyleBackColor = False
        '
        'TB_TAB_Map_Area_List
        '
        Me.TB_TAB_Map_Area_List.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_TAB_Map_Area_List.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_TAB_Map_Area_List.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_TAB_Map_Area_List.Location = New System.Drawing.Point(10, 1)
        Me.TB_TAB_Map_Area_List.Name = "TB_TAB_Map_Area_List"
        Me.TB_TAB_Map_Area_List.Size = New System.Drawing.Size(273, 20)
        Me.TB_TAB_Map_Area_List.TabIndex = 580
        Me.TB_TAB_Map_Area_List.Text = "1,2,3"
        Me.TB_TAB_Map_Area_List.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Btn_TAB_Map_Area_List_SelectAll
        '
        Me.Btn_TAB_Map_Area_List_SelectAll.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_TAB_Map_Area_List_SelectAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_TAB_Map_Area_List_SelectAll.FlatAppearance.BorderSize = 0
        Me.Btn_TAB_Map_Area_List_SelectAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_Map_Area_List_SelectAll.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_TAB_Map_Area_List_SelectAll.ForeColor = System.Drawing.Color.White
        Me.Btn_TAB_Map_Area_List_SelectAll.Location = New System.Drawing.Point(99, 30)
        Me.Btn_TAB_Map_Area_List_SelectAll.Name = "Btn_TAB_Map_Area_List_SelectAll"
        Me.Btn_TAB_Map_Area_List_SelectAll.Size = New System.Drawing.Size(75, 30)
        Me.Btn_TAB_Map_Area_List_SelectAll.TabIndex = 582
        Me.Btn_TAB_Map_Area_List_SelectAll.Text = "Select All"
        Me.Btn_TAB_Map_Area_List_SelectAll.UseVisualStyleBackColor = False
        '
        'RB_TAB_Map_Area_Crit
        '
        Me.RB_TAB_Map_Area_Crit.BackColor = System.Drawing.Color.Transparent
        Me.RB_TAB_Map_Area_Crit.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_TAB_Map_Area_Crit.ForeColor = System.Drawing.Color.GhostWhite
        Me.RB_TAB_Map_Area_Crit.Location = New System.Drawing.Point(3, 124)
        Me.RB_TAB_Map_Area_Crit.Name = "RB_TAB_Map_Area_Crit"
        Me.RB_TAB_Map_Area_Crit.Size = New System.Drawing.Size(285, 19)
        Me.RB_TAB_Map_Area_Crit.TabIndex = 573
        Me.RB_TAB_Map_Area_Crit.Text = "From Criterion"
        Me.RB_TAB_Map_Area_Crit.UseVisualStyleBackColor = False
        '
        'Panel_TAB_Map_Area_Crit_Opt
        '
        Me.Panel_TAB_Map_Area_Crit_Opt.Controls.Add(Me.NUD_TAB_Map_Area_Crit_Min)
        Me.Panel_TAB_Map_Area_Crit_Opt.Controls.Add(Me.NUD_TAB_Map_Area_Crit_Max)
        Me.Panel_TAB_Map_Area_Crit_Opt.Controls.Add(Me.Lbl_TAB_Map_Area_Crit_Betw2)
        Me.Panel_TAB_Map_Area_Crit_Opt.Controls.Add(Me.Lbl_TAB_Map_Area_Crit_Thr2)
        Me.Panel_TAB_Map_Area_Crit_Opt.Controls.Add(Me.Lbl_TAB_Map_Area_Crit_Thr1)
        Me.Panel_TAB_Map_Area_Crit_Opt.Controls.Add(Me.CBox_TAB_Map_Area_Crit)
        Me.Panel_TAB_Map_Area_Crit_Opt.Controls.Add(Me.NUD_TAB_Map_Area_Crit_Thr)
        Me.Panel_TAB_Map_Area_Crit_Opt.Controls.Add(Me.Lbl_TAB_Map_Area_Crit_Betw1)
        Me.Panel_TAB_Map_Area_Crit_Opt.Location = New System.Drawing.Point(3, 149)
        Me.Panel_TAB_Map_Area_Crit_Opt.Name = "Panel_TAB_Map_Area_Crit_Opt"
        Me.Panel_TAB_Map_Area_Crit_Opt.Size = New System.Drawing.Size(285, 50)
        Me.Panel_TAB_Map_Area_Crit_Opt.TabIndex = 579
        '
        'NUD_TAB_Map_Area_Crit_Min
        '
        Me.NUD_TAB_Map_Area_Crit_Min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Map_Area_Crit_Min.DecimalPlaces = 2
        Me.NUD_TAB_Map_Area_Crit_Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Map_Area_Crit_Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Map_Area_Crit_Min.Location = New System.Drawing.Point(42, 26)
        Me.NUD_TAB_Map_Area_Crit_Min.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_TAB_Map_Area_Crit_Min.Name = "NUD_TAB_Map_Area_Crit_Min"
        Me.NUD_TAB_Map_Area_Crit_Min.Size = New System.Drawing.Size(80, 20)
        Me.NUD_TAB_Map_Area_Crit_Min.TabIndex = 588
        Me.NUD_TAB_Map_Area_Crit_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_TAB_Map_Area_Crit_Max
        '
        Me.NUD_TAB_Map_Area_Crit_Max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Map_Area_Crit_Max.DecimalPlaces = 2
        Me.NUD_TAB_Map_Area_Crit_Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Map_Area_Crit_Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Map_Area_Crit_Max.Location = New System.Drawing.Point(162, 26)
        Me.NUD_TAB_Map_Area_Crit_Max.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_TAB_Map_Area_Crit_Max.Name = "NUD_TAB_Map_Area_Crit_Max"
        Me.NUD_TAB_Map_Area_Crit_Max.Size = New System.Drawing.Size(80, 20)
        Me.NUD_TAB_Map_Area_Crit_Max.TabIndex = 587
        Me.NUD_TAB_Map_Area_Crit_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Lbl_TAB_Map_Area_Crit_Betw2
        '
        Me.Lbl_TAB_Map_Area_Crit_Betw2.AutoSize = True
        Me.Lbl_TAB_Map_Area_Crit_Betw2.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Map_Area_Crit_Betw2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Map_Area_Crit_Betw2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Map_Area_Crit_Betw2.Location = New System.Drawing.Point(246, 29)
        Me.Lbl_TAB_Map_Area_Crit_Betw2.Name = "Lbl_TAB_Map_Area_Crit_Betw2"
        Me.Lbl_TAB_Map_Area_Crit_Betw2.Size = New System.Drawing.Size(37, 15)
        Me.Lbl_TAB_Map_Area_Crit_Betw2.TabIndex = 586
        Me.Lbl_TAB_Map_Area_Crit_Betw2.Text = "[µm²]"
        '
        'Lbl_TAB_Map_Area_Crit_Thr2
        '
        Me.Lbl_TAB_Map_Area_Crit_Thr2.AutoSize = True
        Me.Lbl_TAB_Map_Area_Crit_Thr2.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Map_Area_Crit_Thr2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Map_Area_Crit_Thr2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Map_Area_Crit_Thr2.Location = New System.Drawing.Point(246, 3)
        Me.Lbl_TAB_Map_Area_Crit_Thr2.Name = "Lbl_TAB_Map_Area_Crit_Thr2"
        Me.Lbl_TAB_Map_Area_Crit_Thr2.Size = New System.Drawing.Size(37, 15)
        Me.Lbl_TAB_Map_Area_Crit_Thr2.TabIndex = 585
        Me.Lbl_TAB_Map_Area_Crit_Thr2.Text = "[µm²]"
        '
        'Lbl_TAB_Map_Area_Crit_Thr1
        '
        Me.Lbl_TAB_Map_Area_Crit_Thr1.AutoSize = True
        Me.Lbl_TAB_Map_Area_Crit_Thr1.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Map_Area_Crit_Thr1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Map_Area_Crit_Thr1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Map_Area_Crit_Thr1.Location = New System.Drawing.Point(125, 3)
        Me.Lbl_TAB_Map_Area_Crit_Thr1.Name = "Lbl_TAB_Map_Area_Crit_Thr1"
        Me.Lbl_TAB_Map_Area_Crit_Thr1.Size = New System.Drawing.Size(31, 15)
        Me.Lbl_TAB_Map_Area_Crit_Thr1.TabIndex = 574
        Me.Lbl_TAB_Map_Area_Crit_Thr1.Text = "than"
        '
        'CBox_TAB_Map_Area_Crit
        '
        Me.CBox_TAB_Map_Area_Crit.BackColor = System.Drawing.Color.DodgerBlue
        Me.CBox_TAB_Map_Area_Crit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBox_TAB_Map_Area_Crit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBox_TAB_Map_Area_Crit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBox_TAB_Map_Area_Crit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CBox_TAB_Map_Area_Crit.FormattingEnabled = True
        Me.CBox_TAB_Map_Area_Crit.Items.AddRange(New Object() {"Smaller", "Bigger", "Between"})
        Me.CBox_TAB_Map_Area_Crit.Location = New System.Drawing.Point(14, 0)
        Me.CBox_TAB_Map_Area_Crit.Name = "CBox_TAB_Map_Area_Crit"
        Me.CBox_TAB_Map_Area_Crit.Size = New System.Drawing.Size(108, 21)
        Me.CBox_TAB_Map_Area_Crit.TabIndex = 573
        '
        'NUD_TAB_Map_Area_Crit_Thr
        '
        Me.NUD_TAB_Map_Area_Crit_Thr.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Map_Area_Crit_Thr.DecimalPlaces = 2
        Me.NUD_TAB_Map_Area_Crit_Thr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Map_Area_Crit_Thr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Map_Area_Crit_Thr.Location = New System.Drawing.Point(162, 0)
        Me.NUD_TAB_Map_Area_Crit_Thr.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_TAB_Map_Area_Crit_Thr.Name = "NUD_TAB_Map_Area_Crit_Thr"
        Me.NUD_TAB_Map_Area_Crit_Thr.Size = New System.Drawing.Size(80, 20)
        Me.NUD_TAB_Map_Area_Crit_Thr.TabIndex = 285
        Me.NUD_TAB_Map_Area_Crit_Thr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Lbl_TAB_Map_Area_Crit_Betw1
        '
        Me.Lbl_TAB_Map_Area_Crit_Betw1.AutoSize = True
        Me.Lbl_TAB_Map_Area_Crit_Betw1.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Map_Area_Crit_Betw1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Map_Area_Crit_Betw1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Map_Area_Crit_Betw1.Location = New System.Drawing.Point(127, 29)
        Me.Lbl_TAB_Map_Area_Crit_Betw1.Name = "Lbl_TAB_Map_Area_Crit_Betw1"
        Me.Lbl_TAB_Map_Area_Crit_Betw1.Size = New System.Drawing.Size(27, 15)
        Me.Lbl_TAB_Map_Area_Crit_Betw1.TabIndex = 278
        Me.Lbl_TAB_Map_Area_Crit_Betw1.Text = "and"
        '
        'RB_TAB_Map_Area_Rect
        '
        Me.RB_TAB_Map_Area_Rect.BackColor = System.Drawing.Color.Transparent
        Me.RB_TAB_Map_Area_Rect.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_TAB_Map_Area_Rect.ForeColor = System.Drawing.Color.GhostWhite
        Me.RB_TAB_Map_Area_Rect.Location = New System.Drawing.Point(3, 205)
        Me.RB_TAB_Map_Area_Rect.Name = "RB_TAB_Map_Area_Rect"
        Me.RB_TAB_Map_Area_Rect.Size = New System.Drawing.Size(285, 19)
        Me.RB_TAB_Map_Area_Rect.TabIndex = 587
        Me.RB_TAB_Map_Area_Rect.Text = "Rectangular Region"
        Me.RB_TAB_Map_Area_Rect.UseVisualStyleBackColor = False
        '
        'Panel_TAB_Map_Area_Rect_Opt
        '
        Me.Panel_TAB_Map_Area_Rect_Opt.Controls.Add(Me.NUD_TAB_Map_Area_Rect_Y2)
        Me.Panel_TAB_Map_Area_Rect_Opt.Controls.Add(Me.NUD_TAB_Map_Area_Rect_Y1)
        Me.Panel_TAB_Map_Area_Rect_Opt.Controls.Add(Me.NUD_TAB_Map_Area_Rect_X2)
        Me.Panel_TAB_Map_Area_Rect_Opt.Controls.Add(Me.NUD_TAB_Map_Area_Rect_X1)
        Me.Panel_TAB_Map_Area_Rect_Opt.Controls.Add(Me.Label105)
        Me.Panel_TAB_Map_Area_Rect_Opt.Controls.Add(Me.Label131)
        Me.Panel_TAB_Map_Area_Rect_Opt.Controls.Add(Me.Label132)
        Me.Panel_TAB_Map_Area_Rect_Opt.Controls.Add(Me.Label133)
        Me.Panel_TAB_Map_Area_Rect_Opt.Location = New System.Drawing.Point(3, 230)
        Me.Panel_TAB_Map_Area_Rect_Opt.Name = "Panel_TAB_Map_Area_Rect_Opt"
        Me.Panel_TAB_Map_Area_Rect_Opt.Size = New System.Drawing.Size(285, 50)
        Me.Panel_TAB_Map_Area_Rect_Opt.TabIndex = 586
        '
        'NUD_TAB_Map_Area_Rect_Y2
        '
        Me.NUD_TAB_Map_Area_Rect_Y2.BackColor = System.Drawing.Color.Yellow
        Me.NUD_TAB_Map_Area_Rect_Y2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Map_Area_Rect_Y2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Map_Area_Rect_Y2.Location = New System.Drawing.Point(160, 27)
        Me.NUD_TAB_Map_Area_Rect_Y2.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_TAB_Map_Area_Rect_Y2.Name = "NUD_TAB_Map_Area_Rect_Y2"
        Me.NUD_TAB_Map_Area_Rect_Y2.Size = New System.Drawing.Size(80, 20)
        Me.NUD_TAB_Map_Area_Rect_Y2.TabIndex = 285
        Me.NUD_TAB_Map_Area_Rect_Y2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_TAB_Map_Area_Rect_Y1
        '
        Me.NUD_TAB_Map_Area_Rect_Y1.BackColor = System.Drawing.Color.YellowGreen
        Me.NUD_TAB_Map_Area_Rect_Y1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Map_Area_Rect_Y1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Map_Area_Rect_Y1.Location = New System.Drawing.Point(160, 2)
        Me.NUD_TAB_Map_Area_Rect_Y1.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_TAB_Map_Area_Rect_Y1.Name = "NUD_TAB_Map_Area_Rect_Y1"
        Me.NUD_TAB_Map_Area_Rect_Y1.Size = New System.Drawing.Size(80, 20)
        Me.NUD_TAB_Map_Area_Rect_Y1.TabIndex = 282
        Me.NUD_TAB_Map_Area_Rect_Y1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_TAB_Map_Area_Rect_X2
        '
        Me.NUD_TAB_Map_Area_Rect_X2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Map_Area_Rect_X2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Map_Area_Rect_X2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Map_Area_Rect_X2.Location = New System.Drawing.Point(42, 27)
        Me.NUD_TAB_Map_Area_Rect_X2.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_TAB_Map_Area_Rect_X2.Name = "NUD_TAB_Map_Area_Rect_X2"
        Me.NUD_TAB_Map_Area_Rect_X2.Size = New System.Drawing.Size(80, 20)
        Me.NUD_TAB_Map_Area_Rect_X2.TabIndex = 284
        Me.NUD_TAB_Map_Area_Rect_X2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_TAB_Map_Area_Rect_X1
        '
        Me.NUD_TAB_Map_Area_Rect_X1.BackColor = System.Drawing.Color.OrangeRed
        Me.NUD_TAB_Map_Area_Rect_X1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Map_Area_Rect_X1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Map_Area_Rect_X1.Location = New System.Drawing.Point(42, 2)
        Me.NUD_TAB_Map_Area_Rect_X1.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_TAB_Map_Area_Rect_X1.Name = "NUD_TAB_Map_Area_Rect_X1"
        Me.NUD_TAB_Map_Area_Rect_X1.Size = New System.Drawing.Size(80, 20)
        Me.NUD_TAB_Map_Area_Rect_X1.TabIndex = 277
        Me.NUD_TAB_Map_Area_Rect_X1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.BackColor = System.Drawing.Color.Transparent
        Me.Label105.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label105.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label105.Location = New System.Drawing.Point(137, 30)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(20, 15)
        Me.Label105.TabIndex = 278
        Me.Label105.Text = "Y2"
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.BackColor = System.Drawing.Color.Transparent
        Me.Label131.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label131.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label131.Location = New System.Drawing.Point(138, 5)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(20, 15)
        Me.Label131.TabIndex = 279
        Me.Label131.Text = "Y1"
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.BackColor = System.Drawing.Color.Transparent
        Me.Label132.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label132.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label132.Location = New System.Drawing.Point(19, 30)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(20, 15)
        Me.Label132.TabIndex = 280
        Me.Label132.Text = "X2"
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.BackColor = System.Drawing.Color.Transparent
        Me.Label133.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label133.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label133.Location = New System.Drawing.Point(20, 5)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(20, 15)
        Me.Label133.TabIndex = 281
        Me.Label133.Text = "X1"
        '
        'RB_TAB_Map_Area_Free
        '
        Me.RB_TAB_Map_Area_Free.BackColor = System.Drawing.Color.Transparent
        Me.RB_TAB_Map_Area_Free.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_TAB_Map_Area_Free.ForeColor = System.Drawing.Color.GhostWhite
        Me.RB_TAB_Map_Area_Free.Location = New System.Drawing.Point(3, 286)
        Me.RB_TAB_Map_Area_Free.Name = "RB_TAB_Map_Area_Free"
        Me.RB_TAB_Map_Area_Free.Size = New System.Drawing.Size(285, 19)
        Me.RB_TAB_Map_Area_Free.TabIndex = 577
        Me.RB_TAB_Map_Area_Free.Text = "Free Shape Region"
        Me.RB_TAB_Map_Area_Free.UseVisualStyleBackColor = False
        '
        'Panel_TAB_Map_Area_Free_Opt
        '
        Me.Panel_TAB_Map_Area_Free_Opt.Controls.Add(Me.Btn_TAB_Map_Area_Free_Edit)
        Me.Panel_TAB_Map_Area_Free_Opt.Controls.Add(Me.Btn_TAB_Map_Area_Free_Clear)
        Me.Panel_TAB_Map_Area_Free_Opt.Controls.Add(Me.Btn_TAB_Map_Area_Free_StartStop)
        Me.Panel_TAB_Map_Area_Free_Opt.Location = New System.Drawing.Point(3, 311)
        Me.Panel_TAB_Map_Area_Free_Opt.Name = "Panel_TAB_Map_Area_Free_Opt"
        Me.Panel_TAB_Map_Area_Free_Opt.Size = New System.Drawing.Size(285, 35)
        Me.Panel_TAB_Map_Area_Free_Opt.TabIndex = 586
        '
        'Btn_TAB_Map_Area_Free_Edit
        '
        Me.Btn_TAB_Map_Area_Free_Edit.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_TAB_Map_Area_Free_Edit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_TAB_Map_Area_Free_Edit.FlatAppearance.BorderSize = 0
        Me.Btn_TAB_Map_Area_Free_Edit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_Map_Area_Free_Edit.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_TAB_Map_Area_Free_Edit.ForeColor = System.Drawing.Color.White
        Me.Btn_TAB_Map_Area_Free_Edit.Location = New System.Drawing.Point(99, 2)
        Me.Btn_TAB_Map_Area_Free_Edit.Name = "Btn_TAB_Map_Area_Free_Edit"
        Me.Btn_TAB_Map_Area_Free_Edit.Size = New System.Drawing.Size(75, 30)
        Me.Btn_TAB_Map_Area_Free_Edit.TabIndex = 585
        Me.Btn_TAB_Map_Area_Free_Edit.Text = "Edit"
        Me.Btn_TAB_Map_Area_Free_Edit.UseVisualStyleBackColor = False
        '
        'Btn_TAB_Map_Area_Free_Clear
        '
        Me.Btn_TAB_Map_Area_Free_Clear.BackColor = System.Drawing.Color.OrangeRed
        Me.Btn_TAB_Map_Area_Free_Clear.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_TAB_Map_Area_Free_Clear.FlatAppearance.BorderSize = 0
        Me.Btn_TAB_Map_Area_Free_Clear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_Map_Area_Free_Clear.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_TAB_Map_Area_Free_Clear.ForeColor = System.Drawing.Color.White
        Me.Btn_TAB_Map_Area_Free_Clear.Location = New System.Drawing.Point(20, 2)
        Me.Btn_TAB_Map_Area_Free_Clear.Name = "Btn_TAB_Map_Area_Free_Clear"
        Me.Btn_TAB_Map_Area_Free_Clear.Size = New System.Drawing.Size(75, 30)
        Me.Btn_TAB_Map_Area_Free_Clear.TabIndex = 584
        Me.Btn_TAB_Map_Area_Free_Clear.Text = "Clear"
        Me.Btn_TAB_Map_Area_Free_Clear.UseVisualStyleBackColor = False
        '
        'Btn_TAB_Map_Area_Free_StartStop
        '
        Me.Btn_TAB_Map_Area_Free_StartStop.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_TAB_Map_Area_Free_StartStop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_TAB_Map_Area_Free_StartStop.FlatAppearance.BorderSize = 0
        Me.Btn_TAB_Map_Area_Free_StartStop.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_Map_Area_Free_StartStop.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_TAB_Map_Area_Free_StartStop.ForeColor = System.Drawing.Color.White
        Me.Btn_TAB_Map_Area_Free_StartStop.Location = New System.Drawing.Point(178, 2)
        Me.Btn_TAB_Map_Area_Free_StartStop.Name = "Btn_TAB_Map_Area_Free_StartStop"
        Me.Btn_TAB_Map_Area_Free_StartStop.Size = New System.Drawing.Size(105, 30)
        Me.Btn_TAB_Map_Area_Free_StartStop.TabIndex = 582
        Me.Btn_TAB_Map_Area_Free_StartStop.Text = "Start Selection"
        Me.Btn_TAB_Map_Area_Free_StartStop.UseVisualStyleBackColor = False
        '
        'Lbl_Panel_TAB_Map_Area
        '
        Me.Lbl_Panel_TAB_Map_Area.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_Panel_TAB_Map_Area.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_Panel_TAB_Map_Area.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Panel_TAB_Map_Area.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Panel_TAB_Map_Area.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Panel_TAB_Map_Area.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_Panel_TAB_Map_Area.Name = "Lbl_Panel_TAB_Map_Area"
        Me.Lbl_Panel_TAB_Map_Area.Size = New System.Drawing.Size(300, 19)
        Me.Lbl_Panel_TAB_Map_Area.TabIndex = 42
        Me.Lbl_Panel_TAB_Map_Area.Text = "Grains or Region Selection"
        Me.Lbl_Panel_TAB_Map_Area.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_TAB_Map_Refs
        '
        Me.Panel_TAB_Map_Refs.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_TAB_Map_Refs.Controls.Add(Me.FlowPanel_TAB_Map_Refs)
        Me.Panel_TAB_Map_Refs.Controls.Add(Me.Button17)
        Me.Panel_TAB_Map_Refs.Controls.Add(Me.Lbl_Panel_TAB_Map_Refs)
        Me.Panel_TAB_Map_Refs.Location = New System.Drawing.Point(3, 163)
        Me.Panel_TAB_Map_Refs.Name = "Panel_TAB_Map_Refs"
        Me.Panel_TAB_Map_Refs.Size = New System.Drawing.Size(300, 138)
        Me.Panel_TAB_Map_Refs.TabIndex = 419
        '
        'FlowPanel_TAB_Map_Refs
        '
        Me.FlowPanel_TAB_Map_Refs.Controls.Add(Me.RB_TAB_Map_Refs_Auto)
        Me.FlowPanel_TAB_Map_Refs.Controls.Add(Me.RB_TAB_Map_Refs_Cust)
        Me.FlowPanel_TAB_Map_Refs.Controls.Add(Me.Panel_TAB_Map_Refs_Cust_Opt)
        Me.FlowPanel_TAB_Map_Refs.Controls.Add(Me.RB_TAB_Map_Refs_Uniq)
        Me.FlowPanel_TAB_Map_Refs.Controls.Add(Me.Panel_TAB_Map_Refs_Unique_Opt)
        Me.FlowPanel_TAB_Map_Refs.Location = New System.Drawing.Point(4, 22)
        Me.FlowPanel_TAB_Map_Refs.Name = "FlowPanel_TAB_Map_Refs"
        Me.FlowPanel_TAB_Map_Refs.Size = New System.Drawing.Size(290, 250)
        Me.FlowPanel_TAB_Map_Refs.TabIndex = 570
        '
        'RB_TAB_Map_Refs_Auto
        '
        Me.RB_TAB_Map_Refs_Auto.BackColor = System.Drawing.Color.Transparent
        Me.RB_TAB_Map_Refs_Auto.Checked = True
        Me.RB_TAB_Map_Refs_Auto.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_TAB_Map_Refs_Auto.ForeColor = System.Drawing.Color.GhostWhite
        Me.RB_TAB_Map_Refs_Auto.Location = New System.Drawing.Point(3, 3)
        Me.RB_TAB_Map_Refs_Auto.Name = "RB_TAB_Map_Refs_Auto"
        Me.RB_TAB_Map_Refs_Auto.Size = New System.Drawing.Size(280, 19)
        Me.RB_TAB_Map_Refs_Auto.TabIndex = 277
        Me.RB_TAB_Map_Refs_Auto.TabStop = True
        Me.RB_TAB_Map_Refs_Auto.Text = "Grain References set by ""Grain Interior"""
        Me.RB_TAB_Map_Refs_Auto.UseVisualStyleBackColor = False
        '
        'RB_TAB_Map_Refs_Cust
        '
        Me.RB_TAB_Map_Refs_Cust.BackColor = System.Drawing.Color.Transparent
        Me.RB_TAB_Map_Refs_Cust.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_TAB_Map_Refs_Cust.ForeColor = System.Drawing.Color.GhostWhite
        Me.RB_TAB_Map_Refs_Cust.Location = New System.Drawing.Point(3, 28)
        Me.RB_TAB_Map_Refs_Cust.Name = "RB_TAB_Map_Refs_Cust"
        Me.RB_TAB_Map_Refs_Cust.Size = New System.Drawing.Size(280, 19)
        Me.RB_TAB_Map_Refs_Cust.TabIndex = 279
        Me.RB_TAB_Map_Refs_Cust.Text = "Custom Grain References"
        Me.RB_TAB_Map_Refs_Cust.UseVisualStyleBackColor = False
        '
        'Panel_TAB_Map_Refs_Cust_Opt
        '
        Me.Panel_TAB_Map_Refs_Cust_Opt.Controls.Add(Me.Lbl_TAB_Map_Refs_Cust_MouseMove)
    End Sub

End Class
