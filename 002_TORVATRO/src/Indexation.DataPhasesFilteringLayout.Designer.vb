Partial Class Indexation
    Inherits System.Windows.Forms.Form

    'NOTE: the following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.PB_CHECK_PHASES.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PB_CHECK_PHASES.Location = New System.Drawing.Point(355, 10)
        Me.PB_CHECK_PHASES.Name = "PB_CHECK_PHASES"
        Me.PB_CHECK_PHASES.Size = New System.Drawing.Size(20, 20)
        Me.PB_CHECK_PHASES.TabIndex = 520
        Me.PB_CHECK_PHASES.TabStop = False
        '
        'btn_validate_phases
        '
        Me.btn_validate_phases.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_validate_phases.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_validate_phases.FlatAppearance.BorderSize = 0
        Me.btn_validate_phases.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_validate_phases.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn_validate_phases.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_validate_phases.Location = New System.Drawing.Point(331, 42)
        Me.btn_validate_phases.Name = "btn_validate_phases"
        Me.btn_validate_phases.Size = New System.Drawing.Size(158, 32)
        Me.btn_validate_phases.TabIndex = 514
        Me.btn_validate_phases.Text = "Validate"
        Me.btn_validate_phases.UseVisualStyleBackColor = False
        '
        'btn_remove_phase
        '
        Me.btn_remove_phase.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_remove_phase.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_remove_phase.FlatAppearance.BorderSize = 0
        Me.btn_remove_phase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_remove_phase.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn_remove_phase.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_remove_phase.Location = New System.Drawing.Point(170, 42)
        Me.btn_remove_phase.Name = "btn_remove_phase"
        Me.btn_remove_phase.Size = New System.Drawing.Size(158, 32)
        Me.btn_remove_phase.TabIndex = 513
        Me.btn_remove_phase.Text = "REMOVE last phasis"
        Me.btn_remove_phase.UseVisualStyleBackColor = False
        '
        'btn_add_phase
        '
        Me.btn_add_phase.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_add_phase.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_add_phase.FlatAppearance.BorderSize = 0
        Me.btn_add_phase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_add_phase.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn_add_phase.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_add_phase.Location = New System.Drawing.Point(4, 42)
        Me.btn_add_phase.Name = "btn_add_phase"
        Me.btn_add_phase.Size = New System.Drawing.Size(163, 32)
        Me.btn_add_phase.TabIndex = 512
        Me.btn_add_phase.Text = "ADD Phasis"
        Me.btn_add_phase.UseVisualStyleBackColor = False
        '
        'DGW_Indexation_Phases
        '
        Me.DGW_Indexation_Phases.AllowUserToAddRows = False
        Me.DGW_Indexation_Phases.AllowUserToDeleteRows = False
        Me.DGW_Indexation_Phases.AllowUserToResizeColumns = False
        Me.DGW_Indexation_Phases.AllowUserToResizeRows = False
        Me.DGW_Indexation_Phases.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.DGW_Indexation_Phases.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.DGW_Indexation_Phases.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGW_Indexation_Phases.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DGW_Indexation_Phases.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGW_Indexation_Phases.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGW_Indexation_Phases.ColumnHeadersHeight = 28
        Me.DGW_Indexation_Phases.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGW_Indexation_Phases.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column7, Me.Column6, Me.Column1, Me.Column2, Me.Indice, Me.Column8})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGW_Indexation_Phases.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGW_Indexation_Phases.EnableHeadersVisualStyles = False
        Me.DGW_Indexation_Phases.GridColor = System.Drawing.SystemColors.ControlText
        Me.DGW_Indexation_Phases.Location = New System.Drawing.Point(4, 80)
        Me.DGW_Indexation_Phases.MultiSelect = False
        Me.DGW_Indexation_Phases.Name = "DGW_Indexation_Phases"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGW_Indexation_Phases.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DGW_Indexation_Phases.RowHeadersWidth = 50
        Me.DGW_Indexation_Phases.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DGW_Indexation_Phases.Size = New System.Drawing.Size(485, 198)
        Me.DGW_Indexation_Phases.TabIndex = 141
        '
        'Column7
        '
        Me.Column7.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column7.HeaderText = "Name"
        Me.Column7.Name = "Column7"
        Me.Column7.ToolTipText = "Name"
        Me.Column7.Width = 59
        '
        'Column6
        '
        Me.Column6.HeaderText = "Space Groupe"
        Me.Column6.Name = "Column6"
        Me.Column6.ToolTipText = "Space Groupe"
        Me.Column6.Width = 94
        '
        'Column1
        '
        Me.Column1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column1.HeaderText = "dhkl limit"
        Me.Column1.Name = "Column1"
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.ToolTipText = "dhkl limit"
        Me.Column1.Width = 53
        '
        'Column2
        '
        Me.Column2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column2.HeaderText = "Fact Struct limit"
        Me.Column2.Name = "Column2"
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.ToolTipText = "Fact Struct limit"
        Me.Column2.Width = 81
        '
        'Indice
        '
        Me.Indice.HeaderText = "Max Indices"
        Me.Indice.Name = "Indice"
        Me.Indice.Width = 53
        '
        'Column8
        '
        Me.Column8.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.Column8.HeaderText = "Custom"
        Me.Column8.Name = "Column8"
        Me.Column8.ToolTipText = "Custom Phase"
        Me.Column8.Width = 69
        '
        'lbl_CHECK_PHASES
        '
        Me.lbl_CHECK_PHASES.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.lbl_CHECK_PHASES.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_CHECK_PHASES.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_CHECK_PHASES.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_CHECK_PHASES.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_CHECK_PHASES.Location = New System.Drawing.Point(0, 0)
        Me.lbl_CHECK_PHASES.Name = "lbl_CHECK_PHASES"
        Me.lbl_CHECK_PHASES.Size = New System.Drawing.Size(492, 39)
        Me.lbl_CHECK_PHASES.TabIndex = 42
        Me.lbl_CHECK_PHASES.Text = "Step 1 - Choose The Phases"
        Me.lbl_CHECK_PHASES.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel_DATA_INFO
        '
        Me.Panel_DATA_INFO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_DATA_INFO.Controls.Add(Me.PB_Check_DATA_INFO)
        Me.Panel_DATA_INFO.Controls.Add(Me.lbl_CHECK_DATA_INFO)
        Me.Panel_DATA_INFO.Controls.Add(Me.lbl_Pattern_Depth)
        Me.Panel_DATA_INFO.Controls.Add(Me.Label67)
        Me.Panel_DATA_INFO.Controls.Add(Me.Label66)
        Me.Panel_DATA_INFO.Controls.Add(Me.Label20)
        Me.Panel_DATA_INFO.Controls.Add(Me.lbl_Configuration)
        Me.Panel_DATA_INFO.Controls.Add(Me.lbl_Map_size_X)
        Me.Panel_DATA_INFO.Controls.Add(Me.Label55)
        Me.Panel_DATA_INFO.Controls.Add(Me.lbl_EBSD_System)
        Me.Panel_DATA_INFO.Controls.Add(Me.lbl_Map_size_Y)
        Me.Panel_DATA_INFO.Controls.Add(Me.Label65)
        Me.Panel_DATA_INFO.Controls.Add(Me.Label57)
        Me.Panel_DATA_INFO.Controls.Add(Me.lbl_Pattern_Resolution)
        Me.Panel_DATA_INFO.Controls.Add(Me.lbl_Magnification)
        Me.Panel_DATA_INFO.Controls.Add(Me.Label64)
        Me.Panel_DATA_INFO.Controls.Add(Me.Label58)
        Me.Panel_DATA_INFO.Controls.Add(Me.lbl_Insertion_distance)
        Me.Panel_DATA_INFO.Controls.Add(Me.lbl_Tension)
        Me.Panel_DATA_INFO.Controls.Add(Me.Label63)
        Me.Panel_DATA_INFO.Controls.Add(Me.Label59)
        Me.Panel_DATA_INFO.Controls.Add(Me.lbl_Woring_Distance)
        Me.Panel_DATA_INFO.Controls.Add(Me.lbl_Tilt)
        Me.Panel_DATA_INFO.Controls.Add(Me.Label62)
        Me.Panel_DATA_INFO.Controls.Add(Me.Label60)
        Me.Panel_DATA_INFO.Controls.Add(Me.lbl_Euler_detector)
        Me.Panel_DATA_INFO.Controls.Add(Me.lbl_Euler_Sample)
        Me.Panel_DATA_INFO.Controls.Add(Me.Label61)
        Me.Panel_DATA_INFO.Location = New System.Drawing.Point(3, 4)
        Me.Panel_DATA_INFO.Name = "Panel_DATA_INFO"
        Me.Panel_DATA_INFO.Size = New System.Drawing.Size(494, 352)
        Me.Panel_DATA_INFO.TabIndex = 515
        '
        'PB_Check_DATA_INFO
        '
        Me.PB_Check_DATA_INFO.BackColor = System.Drawing.Color.Transparent
        Me.PB_Check_DATA_INFO.BackgroundImage = My.Resources.Resources.VERT
        Me.PB_Check_DATA_INFO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PB_Check_DATA_INFO.Location = New System.Drawing.Point(394, 10)
        Me.PB_Check_DATA_INFO.Name = "PB_Check_DATA_INFO"
        Me.PB_Check_DATA_INFO.Size = New System.Drawing.Size(20, 20)
        Me.PB_Check_DATA_INFO.TabIndex = 514
        Me.PB_Check_DATA_INFO.TabStop = False
        '
        'lbl_CHECK_DATA_INFO
        '
        Me.lbl_CHECK_DATA_INFO.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.lbl_CHECK_DATA_INFO.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_CHECK_DATA_INFO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_CHECK_DATA_INFO.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_CHECK_DATA_INFO.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_CHECK_DATA_INFO.Location = New System.Drawing.Point(0, 0)
        Me.lbl_CHECK_DATA_INFO.Name = "lbl_CHECK_DATA_INFO"
        Me.lbl_CHECK_DATA_INFO.Size = New System.Drawing.Size(492, 39)
        Me.lbl_CHECK_DATA_INFO.TabIndex = 42
        Me.lbl_CHECK_DATA_INFO.Text = "Step 0 - Check Your Data Information"
        Me.lbl_CHECK_DATA_INFO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Pattern_Depth
        '
        Me.lbl_Pattern_Depth.AutoSize = True
        Me.lbl_Pattern_Depth.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Pattern_Depth.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Pattern_Depth.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_Pattern_Depth.Location = New System.Drawing.Point(151, 277)
        Me.lbl_Pattern_Depth.Name = "lbl_Pattern_Depth"
        Me.lbl_Pattern_Depth.Size = New System.Drawing.Size(46, 17)
        Me.lbl_Pattern_Depth.TabIndex = 513
        Me.lbl_Pattern_Depth.Text = "16 Bits"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.BackColor = System.Drawing.Color.Transparent
        Me.Label67.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label67.Location = New System.Drawing.Point(60, 323)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(90, 17)
        Me.Label67.TabIndex = 513
        Me.Label67.Text = "Configuration:"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.BackColor = System.Drawing.Color.Transparent
        Me.Label66.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label66.Location = New System.Drawing.Point(59, 277)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(91, 17)
        Me.Label66.TabIndex = 513
        Me.Label66.Text = "Pattern Depth:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label20.Location = New System.Drawing.Point(74, 47)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(76, 17)
        Me.Label20.TabIndex = 513
        Me.Label20.Text = "Map size X:"
        '
        'lbl_Configuration
        '
        Me.lbl_Configuration.AutoSize = True
        Me.lbl_Configuration.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Configuration.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Configuration.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_Configuration.Location = New System.Drawing.Point(151, 323)
        Me.lbl_Configuration.Name = "lbl_Configuration"
        Me.lbl_Configuration.Size = New System.Drawing.Size(38, 17)
        Me.lbl_Configuration.TabIndex = 513
        Me.lbl_Configuration.Text = "EBSD"
        '
        'lbl_Map_size_X
        '
        Me.lbl_Map_size_X.AutoSize = True
        Me.lbl_Map_size_X.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Map_size_X.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Map_size_X.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_Map_size_X.Location = New System.Drawing.Point(151, 47)
        Me.lbl_Map_size_X.Name = "lbl_Map_size_X"
        Me.lbl_Map_size_X.Size = New System.Drawing.Size(227, 17)
        Me.lbl_Map_size_X.TabIndex = 513
        Me.lbl_Map_size_X.Text = "1200 pixels every 0.245 µm = 500 µm"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label55.Location = New System.Drawing.Point(75, 70)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(75, 17)
        Me.Label55.TabIndex = 513
        Me.Label55.Text = "Map size Y:"
        '
        'lbl_EBSD_System
        '
        Me.lbl_EBSD_System.AutoSize = True
        Me.lbl_EBSD_System.BackColor = System.Drawing.Color.Transparent
        Me.lbl_EBSD_System.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_EBSD_System.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_EBSD_System.Location = New System.Drawing.Point(151, 300)
        Me.lbl_EBSD_System.Name = "lbl_EBSD_System"
        Me.lbl_EBSD_System.Size = New System.Drawing.Size(49, 17)
        Me.lbl_EBSD_System.TabIndex = 513
        Me.lbl_EBSD_System.Text = "Oxford"
        '
        'lbl_Map_size_Y
        '
        Me.lbl_Map_size_Y.AutoSize = True
        Me.lbl_Map_size_Y.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Map_size_Y.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Map_size_Y.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_Map_size_Y.Location = New System.Drawing.Point(151, 70)
        Me.lbl_Map_size_Y.Name = "lbl_Map_size_Y"
        Me.lbl_Map_size_Y.Size = New System.Drawing.Size(227, 17)
        Me.lbl_Map_size_Y.TabIndex = 513
        Me.lbl_Map_size_Y.Text = "1200 pixels every 0.245 µm = 500 µm"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label65.Location = New System.Drawing.Point(64, 300)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(86, 17)
        Me.Label65.TabIndex = 513
        Me.Label65.Text = "EBSD System:"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label57.Location = New System.Drawing.Point(60, 93)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(90, 17)
        Me.Label57.TabIndex = 513
        Me.Label57.Text = "Magnification:"
        '
        'lbl_Pattern_Resolution
        '
        Me.lbl_Pattern_Resolution.AutoSize = True
        Me.lbl_Pattern_Resolution.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Pattern_Resolution.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Pattern_Resolution.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_Pattern_Resolution.Location = New System.Drawing.Point(151, 254)
        Me.lbl_Pattern_Resolution.Name = "lbl_Pattern_Resolution"
        Me.lbl_Pattern_Resolution.Size = New System.Drawing.Size(115, 17)
        Me.lbl_Pattern_Resolution.TabIndex = 513
        Me.lbl_Pattern_Resolution.Text = "1244 x 1024 pixels"
        '
        'lbl_Magnification
        '
        Me.lbl_Magnification.AutoSize = True
        Me.lbl_Magnification.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Magnification.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Magnification.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_Magnification.Location = New System.Drawing.Point(151, 93)
        Me.lbl_Magnification.Name = "lbl_Magnification"
        Me.lbl_Magnification.Size = New System.Drawing.Size(47, 17)
        Me.lbl_Magnification.TabIndex = 513
        Me.lbl_Magnification.Text = "500k X"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.BackColor = System.Drawing.Color.Transparent
        Me.Label64.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label64.Location = New System.Drawing.Point(33, 254)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(117, 17)
        Me.Label64.TabIndex = 513
        Me.Label64.Text = "Pattern Resolution:"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label58.Location = New System.Drawing.Point(95, 116)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(55, 17)
        Me.Label58.TabIndex = 513
        Me.Label58.Text = "Tension:"
        '
        'lbl_Insertion_distance
        '
        Me.lbl_Insertion_distance.AutoSize = True
        Me.lbl_Insertion_distance.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Insertion_distance.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Insertion_distance.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_Insertion_distance.Location = New System.Drawing.Point(151, 231)
        Me.lbl_Insertion_distance.Name = "lbl_Insertion_distance"
        Me.lbl_Insertion_distance.Size = New System.Drawing.Size(55, 17)
        Me.lbl_Insertion_distance.TabIndex = 513
        Me.lbl_Insertion_distance.Text = "100 mm"
        '
        'lbl_Tension
        '
        Me.lbl_Tension.AutoSize = True
        Me.lbl_Tension.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Tension.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Tension.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_Tension.Location = New System.Drawing.Point(151, 116)
        Me.lbl_Tension.Name = "lbl_Tension"
        Me.lbl_Tension.Size = New System.Drawing.Size(40, 17)
        Me.lbl_Tension.TabIndex = 513
        Me.lbl_Tension.Text = "20 kV"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label63.Location = New System.Drawing.Point(36, 231)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(114, 17)
        Me.Label63.TabIndex = 513
        Me.Label63.Text = "Insertion Distance:"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label59.Location = New System.Drawing.Point(122, 139)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(28, 17)
        Me.Label59.TabIndex = 513
        Me.Label59.Text = "Tilt:"
        '
        'lbl_Woring_Distance
        '
        Me.lbl_Woring_Distance.AutoSize = True
        Me.lbl_Woring_Distance.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Woring_Distance.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Woring_Distance.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_Woring_Distance.Location = New System.Drawing.Point(151, 208)
        Me.lbl_Woring_Distance.Name = "lbl_Woring_Distance"
        Me.lbl_Woring_Distance.Size = New System.Drawing.Size(48, 17)
        Me.lbl_Woring_Distance.TabIndex = 513
        Me.lbl_Woring_Distance.Text = "16 mm"
        '
        'lbl_Tilt
        '
        Me.lbl_Tilt.AutoSize = True
        Me.lbl_Tilt.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Tilt.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Tilt.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_Tilt.Location = New System.Drawing.Point(151, 139)
        Me.lbl_Tilt.Name = "lbl_Tilt"
        Me.lbl_Tilt.Size = New System.Drawing.Size(85, 17)
        Me.lbl_Tilt.TabIndex = 513
        Me.lbl_Tilt.Text = "70° around X"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        Me.Label62.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label62.Location = New System.Drawing.Point(38, 208)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(112, 17)
        Me.Label62.TabIndex = 513
        Me.Label62.Text = "Working Distance:"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label60.Location = New System.Drawing.Point(79, 162)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(71, 17)
        Me.Label60.TabIndex = 513
        Me.Label60.Text = "Data Euler:"
        '
        'lbl_Euler_detector
        '
        Me.lbl_Euler_detector.AutoSize = True
        Me.lbl_Euler_detector.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Euler_detector.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Euler_detector.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_Euler_detector.Location = New System.Drawing.Point(151, 185)
        Me.lbl_Euler_detector.Name = "lbl_Euler_detector"
        Me.lbl_Euler_detector.Size = New System.Drawing.Size(151, 17)
        Me.lbl_Euler_detector.TabIndex = 513
        Me.lbl_Euler_detector.Text = "360.00°, 360.00°, 360.00°"
        '
        'lbl_Euler_Sample
        '
        Me.lbl_Euler_Sample.AutoSize = True
        Me.lbl_Euler_Sample.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Euler_Sample.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Euler_Sample.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_Euler_Sample.Location = New System.Drawing.Point(151, 162)
        Me.lbl_Euler_Sample.Name = "lbl_Euler_Sample"
        Me.lbl_Euler_Sample.Size = New System.Drawing.Size(151, 17)
        Me.lbl_Euler_Sample.TabIndex = 513
        Me.lbl_Euler_Sample.Text = "360.00°, 360.00°, 360.00°"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label61.Location = New System.Drawing.Point(56, 185)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(94, 17)
        Me.Label61.TabIndex = 513
        Me.Label61.Text = "Detector Euler:"
        '
        'Panel_BDF
        '
        Me.Panel_BDF.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel_BDF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_BDF.Controls.Add(Me.btn_validate_pattern_correction)
        Me.Panel_BDF.Controls.Add(Me.PB_CHECK_PATTERN_CORRECTIONS)
        Me.Panel_BDF.Controls.Add(Me.SplitContainer1)
        Me.Panel_BDF.Controls.Add(Me.GroupBox_Filtering)
        Me.Panel_BDF.Controls.Add(Me.GroupBox_Pattern)
        Me.Panel_BDF.Controls.Add(Me.lbl_CHECK_PATTERN_CORRECTIONS)
        Me.Panel_BDF.Location = New System.Drawing.Point(0, 3)
        Me.Panel_BDF.Name = "Panel_BDF"
        Me.Panel_BDF.Size = New System.Drawing.Size(1073, 646)
        Me.Panel_BDF.TabIndex = 515
        '
        'btn_validate_pattern_correction
        '
        Me.btn_validate_pattern_correction.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_validate_pattern_correction.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_validate_pattern_correction.FlatAppearance.BorderSize = 0
        Me.btn_validate_pattern_correction.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_validate_pattern_correction.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn_validate_pattern_correction.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_validate_pattern_correction.Location = New System.Drawing.Point(6, 306)
        Me.btn_validate_pattern_correction.Name = "btn_validate_pattern_correction"
        Me.btn_validate_pattern_correction.Size = New System.Drawing.Size(185, 32)
        Me.btn_validate_pattern_correction.TabIndex = 530
        Me.btn_validate_pattern_correction.Text = "Validate"
        Me.btn_validate_pattern_correction.UseVisualStyleBackColor = False
        '
        'PB_CHECK_PATTERN_CORRECTIONS
        '
        Me.PB_CHECK_PATTERN_CORRECTIONS.BackColor = System.Drawing.Color.Transparent
        Me.PB_CHECK_PATTERN_CORRECTIONS.BackgroundImage = My.Resources.Resources.VERT
        Me.PB_CHECK_PATTERN_CORRECTIONS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PB_CHECK_PATTERN_CORRECTIONS.Location = New System.Drawing.Point(642, 9)
        Me.PB_CHECK_PATTERN_CORRECTIONS.Name = "PB_CHECK_PATTERN_CORRECTIONS"
        Me.PB_CHECK_PATTERN_CORRECTIONS.Size = New System.Drawing.Size(20, 20)
        Me.PB_CHECK_PATTERN_CORRECTIONS.TabIndex = 529
        Me.PB_CHECK_PATTERN_CORRECTIONS.TabStop = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(196, 42)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer3)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Size = New System.Drawing.Size(872, 599)
        Me.SplitContainer1.SplitterDistance = 377
        Me.SplitContainer1.TabIndex = 528
        '
        'SplitContainer3
        '
        Me.SplitContainer3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.SplitContainer3.Panel1.Controls.Add(Me.lbl_FSD_correction_patterns)
        Me.SplitContainer3.Panel1.Controls.Add(Me.PB_FSD_background)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.SplitContainer3.Panel2.Controls.Add(Me.PB_BdF)
        Me.SplitContainer3.Panel2.Controls.Add(Me.lbl_generated_backgroung)
        Me.SplitContainer3.Size = New System.Drawing.Size(377, 599)
        Me.SplitContainer3.SplitterDistance = 294
        Me.SplitContainer3.TabIndex = 530
        '
        'lbl_FSD_correction_patterns
        '
        Me.lbl_FSD_correction_patterns.AutoSize = True
        Me.lbl_FSD_correction_patterns.BackColor = System.Drawing.Color.Transparent
        Me.lbl_FSD_correction_patterns.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_FSD_correction_patterns.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_FSD_correction_patterns.Location = New System.Drawing.Point(6, 6)
        Me.lbl_FSD_correction_patterns.Name = "lbl_FSD_correction_patterns"
        Me.lbl_FSD_correction_patterns.Size = New System.Drawing.Size(78, 17)
        Me.lbl_FSD_correction_patterns.TabIndex = 524
        Me.lbl_FSD_correction_patterns.Text = "Virtual FSD"
        '
        'PB_FSD_background
        '
        Me.PB_FSD_background.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.PB_FSD_background.BackColor = System.Drawing.Color.Transparent
        Me.PB_FSD_background.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PB_FSD_background.Location = New System.Drawing.Point(6, 30)
        Me.PB_FSD_background.Name = "PB_FSD_background"
        Me.PB_FSD_background.Size = New System.Drawing.Size(362, 251)
        Me.PB_FSD_background.TabIndex = 524
        Me.PB_FSD_background.TabStop = False
        '
        'PB_BdF
        '
        Me.PB_BdF.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.PB_BdF.BackColor = System.Drawing.Color.Transparent
        Me.PB_BdF.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PB_BdF.Location = New System.Drawing.Point(6, 29)
        Me.PB_BdF.Name = "PB_BdF"
        Me.PB_BdF.Size = New System.Drawing.Size(362, 261)
        Me.PB_BdF.TabIndex = 328
        Me.PB_BdF.TabStop = False
        '
        'lbl_generated_backgroung
        '
        Me.lbl_generated_backgroung.AutoSize = True
        Me.lbl_generated_backgroung.BackColor = System.Drawing.Color.Transparent
        Me.lbl_generated_backgroung.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_generated_backgroung.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_generated_backgroung.Location = New System.Drawing.Point(6, 6)
        Me.lbl_generated_backgroung.Name = "lbl_generated_backgroung"
        Me.lbl_generated_backgroung.Size = New System.Drawing.Size(81, 17)
        Me.lbl_generated_backgroung.TabIndex = 521
        Me.lbl_generated_backgroung.Text = "Background"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.SplitContainer2.Panel1.Controls.Add(Me.PB_first_pattern)
        Me.SplitContainer2.Panel1.Controls.Add(Me.lbl_first_pattern_Uncorrected)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.SplitContainer2.Panel2.Controls.Add(Me.PB_first_pattern_corrige)
        Me.SplitContainer2.Panel2.Controls.Add(Me.lbl_first_pattern_corrected)
        Me.SplitContainer2.Size = New System.Drawing.Size(491, 599)
        Me.SplitContainer2.SplitterDistance = 294
        Me.SplitContainer2.TabIndex = 529
        '
        'PB_first_pattern
        '
        Me.PB_first_pattern.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.PB_first_pattern.BackColor = System.Drawing.Color.Transparent
        Me.PB_first_pattern.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PB_first_pattern.Location = New System.Drawing.Point(3, 30)
        Me.PB_first_pattern.Name = "PB_first_pattern"
        Me.PB_first_pattern.Size = New System.Drawing.Size(476, 251)
        Me.PB_first_pattern.TabIndex = 523
        Me.PB_first_pattern.TabStop = False
        '
        'lbl_first_pattern_Uncorrected
        '
        Me.lbl_first_pattern_Uncorrected.AutoSize = True
        Me.lbl_first_pattern_Uncorrected.BackColor = System.Drawing.Color.Transparent
        Me.lbl_first_pattern_Uncorrected.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_first_pattern_Uncorrected.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_first_pattern_Uncorrected.Location = New System.Drawing.Point(3, 5)
        Me.lbl_first_pattern_Uncorrected.Name = "lbl_first_pattern_Uncorrected"
        Me.lbl_first_pattern_Uncorrected.Size = New System.Drawing.Size(113, 17)
        Me.lbl_first_pattern_Uncorrected.TabIndex = 521
        Me.lbl_first_pattern_Uncorrected.Text = "First Raw Pattern"
        '
        'PB_first_pattern_corrige
        '
        Me.PB_first_pattern_corrige.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.PB_first_pattern_corrige.BackColor = System.Drawing.Color.Transparent
        Me.PB_first_pattern_corrige.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PB_first_pattern_corrige.Location = New System.Drawing.Point(4, 29)
        Me.PB_first_pattern_corrige.Name = "PB_first_pattern_corrige"
        Me.PB_first_pattern_corrige.Size = New System.Drawing.Size(473, 261)
        Me.PB_first_pattern_corrige.TabIndex = 520
        Me.PB_first_pattern_corrige.TabStop = False
        '
        'lbl_first_pattern_corrected
        '
        Me.lbl_first_pattern_corrected.AutoSize = True
        Me.lbl_first_pattern_corrected.BackColor = System.Drawing.Color.Transparent
        Me.lbl_first_pattern_corrected.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_first_pattern_corrected.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_first_pattern_corrected.Location = New System.Drawing.Point(4, 6)
        Me.lbl_first_pattern_corrected.Name = "lbl_first_pattern_corrected"
        Me.lbl_first_pattern_corrected.Size = New System.Drawing.Size(147, 17)
        Me.lbl_first_pattern_corrected.TabIndex = 521
        Me.lbl_first_pattern_corrected.Text = "First Pattern Corrected"
        '
        'GroupBox_Filtering
        '
        Me.GroupBox_Filtering.Controls.Add(Me.NUD_Filter_Opt1)
        Me.GroupBox_Filtering.Controls.Add(Me.CbB_FilterType)
        Me.GroupBox_Filtering.Controls.Add(Me.lbl_CbB_FilterType)
        Me.GroupBox_Filtering.Controls.Add(Me.lbl_Filter_Opt1)
        Me.GroupBox_Filtering.Controls.Add(Me.btn_generate_bkg)
        Me.GroupBox_Filtering.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_Filtering.ForeColor = System.Drawing.Color.GhostWhite
        Me.GroupBox_Filtering.Location = New System.Drawing.Point(6, 160)
        Me.GroupBox_Filtering.Name = "GroupBox_Filtering"
        Me.GroupBox_Filtering.Size = New System.Drawing.Size(185, 140)
        Me.GroupBox_Filtering.TabIndex = 527
        Me.GroupBox_Filtering.TabStop = False
        Me.GroupBox_Filtering.Text = "Background removal"
        '
        'NUD_Filter_Opt1
        '
        Me.NUD_Filter_Opt1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Filter_Opt1.DecimalPlaces = 1
        Me.NUD_Filter_Opt1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Filter_Opt1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Filter_Opt1.Location = New System.Drawing.Point(72, 107)
        Me.NUD_Filter_Opt1.Name = "NUD_Filter_Opt1"
        Me.NUD_Filter_Opt1.Size = New System.Drawing.Size(107, 20)
        Me.NUD_Filter_Opt1.TabIndex = 441
        Me.NUD_Filter_Opt1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Filter_Opt1.Value = New Decimal(New Integer() {25, 0, 0, 65536})
        '
        'CbB_FilterType
        '
        Me.CbB_FilterType.BackColor = System.Drawing.Color.DodgerBlue
        Me.CbB_FilterType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CbB_FilterType.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbB_FilterType.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CbB_FilterType.FormattingEnabled = True
        Me.CbB_FilterType.Items.AddRange(New Object() {"Binning-based", "Gaussian blurr", "Background Image", "FFT Bandpass"})
        Me.CbB_FilterType.Location = New System.Drawing.Point(6, 78)
        Me.CbB_FilterType.Name = "CbB_FilterType"
        Me.CbB_FilterType.Size = New System.Drawing.Size(173, 21)
        Me.CbB_FilterType.TabIndex = 434
        '
        'lbl_CbB_FilterType
        '
        Me.lbl_CbB_FilterType.AutoSize = True
        Me.lbl_CbB_FilterType.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbl_CbB_FilterType.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_CbB_FilterType.Location = New System.Drawing.Point(5, 60)
        Me.lbl_CbB_FilterType.Name = "lbl_CbB_FilterType"
        Me.lbl_CbB_FilterType.Size = New System.Drawing.Size(52, 15)
        Me.lbl_CbB_FilterType.TabIndex = 436
        Me.lbl_CbB_FilterType.Text = "Method:"
        '
        'lbl_Filter_Opt1
        '
        Me.lbl_Filter_Opt1.AutoSize = True
        Me.lbl_Filter_Opt1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbl_Filter_Opt1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_Filter_Opt1.Location = New System.Drawing.Point(6, 109)
        Me.lbl_Filter_Opt1.Name = "lbl_Filter_Opt1"
        Me.lbl_Filter_Opt1.Size = New System.Drawing.Size(60, 15)
        Me.lbl_Filter_Opt1.TabIndex = 438
        Me.lbl_Filter_Opt1.Text = "filter_opt1"
        '
        'btn_generate_bkg
        '
        Me.btn_generate_bkg.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_generate_bkg.FlatAppearance.BorderSize = 0
        Me.btn_generate_bkg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_generate_bkg.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_generate_bkg.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_generate_bkg.Location = New System.Drawing.Point(6, 21)
        Me.btn_generate_bkg.Name = "btn_generate_bkg"
        Me.btn_generate_bkg.Size = New System.Drawing.Size(173, 32)
        Me.btn_generate_bkg.TabIndex = 519
        Me.btn_generate_bkg.Text = "Generate Background"
        Me.btn_generate_bkg.UseVisualStyleBackColor = False
        '
        'GroupBox_Pattern
        '
        Me.GroupBox_Pattern.Controls.Add(Me.lbl_CbB_color)
        Me.GroupBox_Pattern.Controls.Add(Me.CbB_Color)
        Me.GroupBox_Pattern.Controls.Add(Me.lbl_NUD_Normalise)
        Me.GroupBox_Pattern.Controls.Add(Me.NUD_Normalise_Threshold)
        Me.GroupBox_Pattern.Controls.Add(Me.CB_Normalise)
        Me.GroupBox_Pattern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox_Pattern.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_Pattern.ForeColor = System.Drawing.Color.GhostWhite
        Me.GroupBox_Pattern.Location = New System.Drawing.Point(6, 43)
        Me.GroupBox_Pattern.Name = "GroupBox_Pattern"
        Me.GroupBox_Pattern.Size = New System.Drawing.Size(185, 109)
        Me.GroupBox_Pattern.TabIndex = 526
        Me.GroupBox_Pattern.TabStop = False
        Me.GroupBox_Pattern.Text = "Pattern display"
        '
        'lbl_CbB_color
        '
        Me.lbl_CbB_color.AutoSize = True
        Me.lbl_CbB_color.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbl_CbB_color.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_CbB_color.Location = New System.Drawing.Point(6, 23)
        Me.lbl_CbB_color.Name = "lbl_CbB_color"
        Me.lbl_CbB_color.Size = New System.Drawing.Size(39, 15)
        Me.lbl_CbB_color.TabIndex = 449
        Me.lbl_CbB_color.Text = "Color:"
        '
        'CbB_Color
        '
        Me.CbB_Color.BackColor = System.Drawing.Color.DodgerBlue
        Me.CbB_Color.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CbB_Color.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbB_Color.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CbB_Color.FormattingEnabled = True
        Me.CbB_Color.Items.AddRange(New Object() {"Gray Scale", "Blue", "Red", "Green", "Colored", "Negative"})
        Me.CbB_Color.Location = New System.Drawing.Point(51, 21)
        Me.CbB_Color.Name = "CbB_Color"
        Me.CbB_Color.Size = New System.Drawing.Size(124, 21)
        Me.CbB_Color.TabIndex = 448
        '
        'lbl_NUD_Normalise
        '
        Me.lbl_NUD_Normalise.AutoSize = True
        Me.lbl_NUD_Normalise.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbl_NUD_Normalise.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_NUD_Normalise.Location = New System.Drawing.Point(8, 54)
        Me.lbl_NUD_Normalise.Name = "lbl_NUD_Normalise"
        Me.lbl_NUD_Normalise.Size = New System.Drawing.Size(66, 15)
        Me.lbl_NUD_Normalise.TabIndex = 447
        Me.lbl_NUD_Normalise.Text = "Truncation:"
        Me.lbl_NUD_Normalise.UseWaitCursor = True
        '
        'NUD_Normalise_Threshold
        '
        Me.NUD_Normalise_Threshold.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Normalise_Threshold.DecimalPlaces = 1
        Me.NUD_Normalise_Threshold.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Normalise_Threshold.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Normalise_Threshold.Location = New System.Drawing.Point(80, 52)
        Me.NUD_Normalise_Threshold.Name = "NUD_Normalise_Threshold"
        Me.NUD_Normalise_Threshold.Size = New System.Drawing.Size(95, 20)
        Me.NUD_Normalise_Threshold.TabIndex = 444
        Me.NUD_Normalise_Threshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Normalise_Threshold.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'CB_Normalise
        '
        Me.CB_Normalise.AutoSize = True
        Me.CB_Normalise.BackColor = System.Drawing.Color.Transparent
        Me.CB_Normalise.Checked = True
        Me.CB_Normalise.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Normalise.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CB_Normalise.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Normalise.Location = New System.Drawing.Point(9, 82)
        Me.CB_Normalise.Name = "CB_Normalise"
        Me.CB_Normalise.Size = New System.Drawing.Size(118, 19)
        Me.CB_Normalise.TabIndex = 441
        Me.CB_Normalise.Text = "Normalise intens."
        Me.CB_Normalise.UseVisualStyleBackColor = False
        '
        'lbl_CHECK_PATTERN_CORRECTIONS
        '
        Me.lbl_CHECK_PATTERN_CORRECTIONS.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.lbl_CHECK_PATTERN_CORRECTIONS.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_CHECK_PATTERN_CORRECTIONS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_CHECK_PATTERN_CORRECTIONS.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_CHECK_PATTERN_CORRECTIONS.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_CHECK_PATTERN_CORRECTIONS.Location = New System.Drawing.Point(0, 0)
        Me.lbl_CHECK_PATTERN_CORRECTIONS.Name = "lbl_CHECK_PATTERN_CORRECTIONS"
        Me.lbl_CHECK_PATTERN_CORRECTIONS.Size = New System.Drawing.Size(1071, 39)
        Me.lbl_CHECK_PATTERN_CORRECTIONS.TabIndex = 43
        Me.lbl_CHECK_PATTERN_CORRECTIONS.Text = "Step 3 - Patterns Correction"
        Me.lbl_CHECK_PATTERN_CORRECTIONS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel23
        '
        Me.Panel23.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel23.Controls.Add(Me.Label74)
        Me.Panel23.Controls.Add(Me.Label75)
        Me.Panel23.Controls.Add(Me.Label73)
        Me.Panel23.Controls.Add(Me.Label72)
        Me.Panel23.Controls.Add(Me.PB_pcx)
        Me.Panel23.Controls.Add(Me.PB_d_d)
        Me.Panel23.Controls.Add(Me.PB_pcy)
        Me.Panel23.Location = New System.Drawing.Point(783, 4)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(291, 645)
        Me.Panel23.TabIndex = 522
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.BackColor = System.Drawing.Color.Transparent
        Me.Label74.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label74.Location = New System.Drawing.Point(7, 234)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(168, 17)
        Me.Label74.TabIndex = 525
        Me.Label74.Text = "Pattern Centre Y variation"
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.BackColor = System.Drawing.Color.Transparent
        Me.Label75.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label75.Location = New System.Drawing.Point(7, 424)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(231, 17)
        Me.Label75.TabIndex = 527
        Me.Label75.Text = "Detect to Sample Distance Variation"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.BackColor = System.Drawing.Color.Transparent
        Me.Label73.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label73.Location = New System.Drawing.Point(6, 44)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(169, 17)
        Me.Label73.TabIndex = 525
        Me.Label73.Text = "Pattern Centre X variation"
        '
        'Label72
        '
        Me.Label72.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label72.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label72.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label72.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label72.Location = New System.Drawing.Point(0, 0)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(289, 39)
        Me.Label72.TabIndex = 42
        Me.Label72.Text = "Results"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PB_pcx
        '
        Me.PB_pcx.Location = New System.Drawing.Point(6, 65)
        Me.PB_pcx.Name = "PB_pcx"
        Me.PB_pcx.Size = New System.Drawing.Size(279, 165)
        Me.PB_pcx.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_pcx.TabIndex = 514
        Me.PB_pcx.TabStop = False
        '
        'PB_d_d
        '
        Me.PB_d_d.Location = New System.Drawing.Point(6, 445)
        Me.PB_d_d.Name = "PB_d_d"
        Me.PB_d_d.Size = New System.Drawing.Size(279, 165)
        Me.PB_d_d.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_d_d.TabIndex = 516
        Me.PB_d_d.TabStop = False
        '
        'PB_pcy
        '
        Me.PB_pcy.Location = New System.Drawing.Point(6, 255)
        Me.PB_pcy.Name = "PB_pcy"
        Me.PB_pcy.Size = New System.Drawing.Size(279, 165)
        Me.PB_pcy.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_pcy.TabIndex = 515
        Me.PB_pcy.TabStop = False
        '
        'Panel22
        '
        Me.Panel22.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel22.Controls.Add(Me.Label69)
        Me.Panel22.Controls.Add(Me.Label68)
        Me.Panel22.Controls.Add(Me.Label18)
        Me.Panel22.Controls.Add(Me.btn_load_pattern_calibration)
        Me.Panel22.Controls.Add(Me.RB_varying_Geometry)
        Me.Panel22.Controls.Add(Me.PB_CHECK_CALIBRATION)
        Me.Panel22.Controls.Add(Me.Panel11)
        Me.Panel22.Controls.Add(Me.Panel_res_calib)
        Me.Panel22.Controls.Add(Me.btn_abort2)
        Me.Panel22.Controls.Add(Me.Label24)
        Me.Panel22.Controls.Add(Me.lbl_CHECK_CALIBRATION)
        Me.Panel22.Controls.Add(Me.Btn_Load_Pattern_Calib)
        Me.Panel22.Controls.Add(Me.PB_Pattern_Calib)
        Me.Panel22.Location = New System.Drawing.Point(3, 3)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(774, 646)
        Me.Panel22.TabIndex = 521
        '
        'Label69
        '
        Me.Label69.BackColor = System.Drawing.Color.Transparent
        Me.Label69.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label69.Location = New System.Drawing.Point(9, 125)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(429, 42)
        Me.Label69.TabIndex = 527
        Me.Label69.Text = "Or select a pattern in your map (click on the map in the filtering tab) and make " &
    "a calibration"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.BackColor = System.Drawing.Color.Transparent
        Me.Label68.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label68.Location = New System.Drawing.Point(9, 54)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(172, 17)
        Me.Label68.TabIndex = 527
        Me.Label68.Text = "Either load a calibration file"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label18.Location = New System.Drawing.Point(9, 82)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(429, 43)
        Me.Label18.TabIndex = 527
        Me.Label18.Text = "Or I know my geometry -> choose varying geometry or not and go to ""Indexation"" tab"
        '
        'btn_load_pattern_calibration
        '
        Me.btn_load_pattern_calibration.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_load_pattern_calibration.FlatAppearance.BorderSize = 0
        Me.btn_load_pattern_calibration.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_load_pattern_calibration.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_load_pattern_calibration.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_load_pattern_calibration.Location = New System.Drawing.Point(187, 46)
        Me.btn_load_pattern_calibration.Name = "btn_load_pattern_calibration"
        Me.btn_load_pattern_calibration.Size = New System.Drawing.Size(253, 32)
        Me.btn_load_pattern_calibration.TabIndex = 526
        Me.btn_load_pattern_calibration.Text = "Load *.cali.torvatro file"
        Me.btn_load_pattern_calibration.UseVisualStyleBackColor = False
        '
        'RB_varying_Geometry
        '
        Me.RB_varying_Geometry.AutoSize = True
        Me.RB_varying_Geometry.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_varying_Geometry.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_varying_Geometry.Location = New System.Drawing.Point(9, 170)
        Me.RB_varying_Geometry.Name = "RB_varying_Geometry"
        Me.RB_varying_Geometry.Size = New System.Drawing.Size(125, 19)
        Me.RB_varying_Geometry.TabIndex = 525
        Me.RB_varying_Geometry.Text = "Varying Geometry"
        Me.RB_varying_Geometry.UseVisualStyleBackColor = True
        '
        'PB_CHECK_CALIBRATION
        '
        Me.PB_CHECK_CALIBRATION.BackColor = System.Drawing.Color.Transparent
        Me.PB_CHECK_CALIBRATION.BackgroundImage = My.Resources.Resources.VERT
        Me.PB_CHECK_CALIBRATION.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PB_CHECK_CALIBRATION.Location = New System.Drawing.Point(459, 10)
        Me.PB_CHECK_CALIBRATION.Name = "PB_CHECK_CALIBRATION"
    End Sub

End Class
