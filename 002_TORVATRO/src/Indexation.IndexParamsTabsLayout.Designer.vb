Partial Class Indexation
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Indexation))
        Me.PB_Hough_Filtre.TabIndex = 478
        Me.PB_Hough_Filtre.TabStop = False
        Me.PB_Hough.BackColor = System.Drawing.Color.Transparent
        Me.PB_Hough.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PB_Hough.Location = New System.Drawing.Point(4, 176)
        Me.PB_Hough.Name = "PB_Hough"
        Me.PB_Hough.Size = New System.Drawing.Size(588, 161)
        Me.PB_Hough.TabIndex = 479
        Me.PB_Hough.TabStop = False
        Me.PB_Hough_Remove.BackColor = System.Drawing.Color.Transparent
        Me.PB_Hough_Remove.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PB_Hough_Remove.Location = New System.Drawing.Point(4, 343)
        Me.PB_Hough_Remove.Name = "PB_Hough_Remove"
        Me.PB_Hough_Remove.Size = New System.Drawing.Size(101, 33)
        Me.PB_Hough_Remove.TabIndex = 480
        Me.PB_Hough_Remove.TabStop = False
        '
        'cb_show_all_results
        '
        Me.cb_show_all_results.AutoSize = True
        Me.cb_show_all_results.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_show_all_results.ForeColor = System.Drawing.Color.DodgerBlue
        Me.cb_show_all_results.Location = New System.Drawing.Point(12, 8)
        Me.cb_show_all_results.Name = "cb_show_all_results"
        Me.cb_show_all_results.Size = New System.Drawing.Size(338, 22)
        Me.cb_show_all_results.TabIndex = 492
        Me.cb_show_all_results.Text = "Show Results (will slow down the computation)"
        Me.cb_show_all_results.UseVisualStyleBackColor = True
        '
        'Panel17
        '
        Me.Panel17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel17.Controls.Add(Me.Label44)
        Me.Panel17.Controls.Add(Me.Btn_Run)
        Me.Panel17.Controls.Add(Me.Btn_Test_DLL)
        Me.Panel17.Controls.Add(Me.Btn_Radon_Inv)
        Me.Panel17.Controls.Add(Me.Label45)
        Me.Panel17.Controls.Add(Me.Label46)
        Me.Panel17.Location = New System.Drawing.Point(989, 591)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(255, 95)
        Me.Panel17.TabIndex = 496
        Me.Panel17.Visible = False
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label44.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label44.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label44.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label44.Location = New System.Drawing.Point(0, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(253, 19)
        Me.Label44.TabIndex = 42
        Me.Label44.Text = "Patterns"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Btn_Run
        '
        Me.Btn_Run.Location = New System.Drawing.Point(4, 28)
        Me.Btn_Run.Name = "Btn_Run"
        Me.Btn_Run.Size = New System.Drawing.Size(96, 35)
        Me.Btn_Run.TabIndex = 456
        Me.Btn_Run.Text = "Run R"
        Me.Btn_Run.UseVisualStyleBackColor = True
        '
        'Btn_Test_DLL
        '
        Me.Btn_Test_DLL.Location = New System.Drawing.Point(106, 28)
        Me.Btn_Test_DLL.Name = "Btn_Test_DLL"
        Me.Btn_Test_DLL.Size = New System.Drawing.Size(96, 35)
        Me.Btn_Test_DLL.TabIndex = 473
        Me.Btn_Test_DLL.Text = "Test DLL"
        Me.Btn_Test_DLL.UseVisualStyleBackColor = True
        '
        'Btn_Radon_Inv
        '
        Me.Btn_Radon_Inv.Location = New System.Drawing.Point(43, 69)
        Me.Btn_Radon_Inv.Name = "Btn_Radon_Inv"
        Me.Btn_Radon_Inv.Size = New System.Drawing.Size(96, 35)
        Me.Btn_Radon_Inv.TabIndex = 474
        Me.Btn_Radon_Inv.Text = "Radon_Inv"
        Me.Btn_Radon_Inv.UseVisualStyleBackColor = True
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label45.Location = New System.Drawing.Point(218, 57)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(44, 19)
        Me.Label45.TabIndex = 476
        Me.Label45.Text = "PC_X"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label46.Location = New System.Drawing.Point(218, 86)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(44, 19)
        Me.Label46.TabIndex = 477
        Me.Label46.Text = "PC_X"
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.TreeView_reflectors)
        Me.Panel2.Controls.Add(Me.Label71)
        Me.Panel2.Location = New System.Drawing.Point(320, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(721, 534)
        Me.Panel2.TabIndex = 499
        '
        'TreeView_reflectors
        '
        Me.TreeView_reflectors.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TreeView_reflectors.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView_reflectors.CheckBoxes = True
        Me.TreeView_reflectors.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView_reflectors.ForeColor = System.Drawing.Color.GhostWhite
        Me.TreeView_reflectors.LineColor = System.Drawing.Color.White
        Me.TreeView_reflectors.Location = New System.Drawing.Point(4, 25)
        Me.TreeView_reflectors.Name = "TreeView_reflectors"
        Me.TreeView_reflectors.Size = New System.Drawing.Size(448, 504)
        Me.TreeView_reflectors.TabIndex = 399
        '
        'Label71
        '
        Me.Label71.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label71.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label71.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label71.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label71.Location = New System.Drawing.Point(0, 0)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(719, 19)
        Me.Label71.TabIndex = 42
        Me.Label71.Text = "Reflectors"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel15
        '
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Controls.Add(Me.Label36)
        Me.Panel15.Controls.Add(Me.NUD_Nb_Bande_Lim)
        Me.Panel15.Controls.Add(Me.Label37)
        Me.Panel15.Controls.Add(Me.NUD_Seuil_Rho)
        Me.Panel15.Controls.Add(Me.Label38)
        Me.Panel15.Controls.Add(Me.NUD_Ang_Seuil)
        Me.Panel15.Controls.Add(Me.Label39)
        Me.Panel15.Controls.Add(Me.Label40)
        Me.Panel15.Controls.Add(Me.NUD_Seuil_Theta)
        Me.Panel15.Location = New System.Drawing.Point(6, 3)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(308, 144)
        Me.Panel15.TabIndex = 498
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label36.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label36.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label36.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label36.Location = New System.Drawing.Point(0, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(306, 19)
        Me.Label36.TabIndex = 42
        Me.Label36.Text = "Indexation Parameters"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_Nb_Bande_Lim
        '
        Me.NUD_Nb_Bande_Lim.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Nb_Bande_Lim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Nb_Bande_Lim.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Nb_Bande_Lim.Location = New System.Drawing.Point(215, 30)
        Me.NUD_Nb_Bande_Lim.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NUD_Nb_Bande_Lim.Name = "NUD_Nb_Bande_Lim"
        Me.NUD_Nb_Bande_Lim.Size = New System.Drawing.Size(76, 20)
        Me.NUD_Nb_Bande_Lim.TabIndex = 472
        Me.NUD_Nb_Bande_Lim.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Nb_Bande_Lim.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label37.Location = New System.Drawing.Point(63, 32)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(141, 15)
        Me.Label37.TabIndex = 466
        Me.Label37.Text = "Nb of Band min to index"
        '
        'NUD_Seuil_Rho
        '
        Me.NUD_Seuil_Rho.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Seuil_Rho.DecimalPlaces = 3
        Me.NUD_Seuil_Rho.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Seuil_Rho.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Seuil_Rho.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_Seuil_Rho.Location = New System.Drawing.Point(215, 84)
        Me.NUD_Seuil_Rho.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NUD_Seuil_Rho.Minimum = New Decimal(New Integer() {255, 0, 0, -2147483648})
        Me.NUD_Seuil_Rho.Name = "NUD_Seuil_Rho"
        Me.NUD_Seuil_Rho.Size = New System.Drawing.Size(76, 20)
        Me.NUD_Seuil_Rho.TabIndex = 471
        Me.NUD_Seuil_Rho.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Seuil_Rho.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label38.Location = New System.Drawing.Point(4, 59)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(200, 15)
        Me.Label38.TabIndex = 466
        Me.Label38.Text = "Threshold Angle (°) for band triplet"
        '
        'NUD_Ang_Seuil
        '
        Me.NUD_Ang_Seuil.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Ang_Seuil.DecimalPlaces = 3
        Me.NUD_Ang_Seuil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Ang_Seuil.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Ang_Seuil.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_Ang_Seuil.Location = New System.Drawing.Point(215, 57)
        Me.NUD_Ang_Seuil.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NUD_Ang_Seuil.Minimum = New Decimal(New Integer() {255, 0, 0, -2147483648})
        Me.NUD_Ang_Seuil.Name = "NUD_Ang_Seuil"
        Me.NUD_Ang_Seuil.Size = New System.Drawing.Size(76, 20)
        Me.NUD_Ang_Seuil.TabIndex = 467
        Me.NUD_Ang_Seuil.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Ang_Seuil.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label39.Location = New System.Drawing.Point(73, 86)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(131, 15)
        Me.Label39.TabIndex = 468
        Me.Label39.Text = "Threshold on Rho (px)"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label40.Location = New System.Drawing.Point(74, 113)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(130, 15)
        Me.Label40.TabIndex = 469
        Me.Label40.Text = "Threshold on Theta (°)"
        '
        'NUD_Seuil_Theta
        '
        Me.NUD_Seuil_Theta.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Seuil_Theta.DecimalPlaces = 3
        Me.NUD_Seuil_Theta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Seuil_Theta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Seuil_Theta.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_Seuil_Theta.Location = New System.Drawing.Point(215, 111)
        Me.NUD_Seuil_Theta.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NUD_Seuil_Theta.Minimum = New Decimal(New Integer() {255, 0, 0, -2147483648})
        Me.NUD_Seuil_Theta.Name = "NUD_Seuil_Theta"
        Me.NUD_Seuil_Theta.Size = New System.Drawing.Size(76, 20)
        Me.NUD_Seuil_Theta.TabIndex = 470
        Me.NUD_Seuil_Theta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Seuil_Theta.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Panel16
        '
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel16.Controls.Add(Me.Label41)
        Me.Panel16.Controls.Add(Me.Label42)
        Me.Panel16.Controls.Add(Me.Label43)
        Me.Panel16.Controls.Add(Me.nud_step_rho)
        Me.Panel16.Controls.Add(Me.nud_step_theta)
        Me.Panel16.Location = New System.Drawing.Point(6, 153)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(308, 61)
        Me.Panel16.TabIndex = 497
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label41.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label41.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label41.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label41.Location = New System.Drawing.Point(0, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(306, 19)
        Me.Label41.TabIndex = 42
        Me.Label41.Text = "Radon Parameters"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label42.Location = New System.Drawing.Point(20, 31)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(64, 15)
        Me.Label42.TabIndex = 459
        Me.Label42.Text = "step theta"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label43.Location = New System.Drawing.Point(163, 32)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(53, 15)
        Me.Label43.TabIndex = 457
        Me.Label43.Text = "step rho"
        '
        'nud_step_rho
        '
        Me.nud_step_rho.BackColor = System.Drawing.Color.DodgerBlue
        Me.nud_step_rho.DecimalPlaces = 1
        Me.nud_step_rho.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.nud_step_rho.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.nud_step_rho.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_step_rho.Location = New System.Drawing.Point(220, 31)
        Me.nud_step_rho.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nud_step_rho.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.nud_step_rho.Name = "nud_step_rho"
        Me.nud_step_rho.Size = New System.Drawing.Size(60, 20)
        Me.nud_step_rho.TabIndex = 458
        Me.nud_step_rho.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nud_step_rho.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nud_step_theta
        '
        Me.nud_step_theta.BackColor = System.Drawing.Color.DodgerBlue
        Me.nud_step_theta.DecimalPlaces = 1
        Me.nud_step_theta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.nud_step_theta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.nud_step_theta.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_step_theta.Location = New System.Drawing.Point(90, 30)
        Me.nud_step_theta.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nud_step_theta.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.nud_step_theta.Name = "nud_step_theta"
        Me.nud_step_theta.Size = New System.Drawing.Size(60, 20)
        Me.nud_step_theta.TabIndex = 460
        Me.nud_step_theta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nud_step_theta.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CB_export_file_briveren
        '
        Me.CB_export_file_briveren.AutoSize = True
        Me.CB_export_file_briveren.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_export_file_briveren.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_export_file_briveren.Location = New System.Drawing.Point(14, 229)
        Me.CB_export_file_briveren.Name = "CB_export_file_briveren"
        Me.CB_export_file_briveren.Size = New System.Drawing.Size(135, 22)
        Me.CB_export_file_briveren.TabIndex = 492
        Me.CB_export_file_briveren.Text = "Export file Briveren"
        Me.CB_export_file_briveren.UseVisualStyleBackColor = True
        '
        'Panel_TabControl_EBSD
        '
        Me.Panel_TabControl_EBSD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.FlowLayoutPanel10)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.Panel81)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.Tab_Control_INDEXATION)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.Panel76)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.Panel78)
        Me.Panel_TabControl_EBSD.Location = New System.Drawing.Point(6, 32)
        Me.Panel_TabControl_EBSD.Name = "Panel_TabControl_EBSD"
        Me.Panel_TabControl_EBSD.Size = New System.Drawing.Size(1218, 672)
        Me.Panel_TabControl_EBSD.TabIndex = 551
        '
        'FlowLayoutPanel10
        '
        Me.FlowLayoutPanel10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_My_Data)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Filtering)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Calibration)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Indexation)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Mode_Spot)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Advanced)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Materials)
        Me.FlowLayoutPanel10.ForeColor = System.Drawing.Color.DimGray
        Me.FlowLayoutPanel10.Location = New System.Drawing.Point(1, 1)
        Me.FlowLayoutPanel10.Name = "FlowLayoutPanel10"
        Me.FlowLayoutPanel10.Size = New System.Drawing.Size(140, 671)
        Me.FlowLayoutPanel10.TabIndex = 544
        '
        'Btn_menu_My_Data
        '
        Me.Btn_menu_My_Data.FlatAppearance.BorderSize = 0
        Me.Btn_menu_My_Data.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_My_Data.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_My_Data.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_My_Data.ForeColor = System.Drawing.Color.GreenYellow
        Me.Btn_menu_My_Data.Location = New System.Drawing.Point(3, 3)
        Me.Btn_menu_My_Data.Name = "Btn_menu_My_Data"
        Me.Btn_menu_My_Data.Size = New System.Drawing.Size(134, 102)
        Me.Btn_menu_My_Data.TabIndex = 0
        Me.Btn_menu_My_Data.Text = "___ Step 1 ___" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "My Data" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Phases"
        Me.Btn_menu_My_Data.UseVisualStyleBackColor = True
        '
        'Btn_menu_Filtering
        '
        Me.Btn_menu_Filtering.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Filtering.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Filtering.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Filtering.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Filtering.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Filtering.Location = New System.Drawing.Point(3, 111)
        Me.Btn_menu_Filtering.Name = "Btn_menu_Filtering"
        Me.Btn_menu_Filtering.Size = New System.Drawing.Size(134, 102)
        Me.Btn_menu_Filtering.TabIndex = 1
        Me.Btn_menu_Filtering.Text = "___ Step 2 ___" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Pattern Corrections"
        Me.Btn_menu_Filtering.UseVisualStyleBackColor = True
        '
        'Btn_menu_Calibration
        '
        Me.Btn_menu_Calibration.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Calibration.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Calibration.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Calibration.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Calibration.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Calibration.Location = New System.Drawing.Point(3, 219)
        Me.Btn_menu_Calibration.Name = "Btn_menu_Calibration"
        Me.Btn_menu_Calibration.Size = New System.Drawing.Size(134, 102)
        Me.Btn_menu_Calibration.TabIndex = 2
        Me.Btn_menu_Calibration.Text = "___ Step 3 ___" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Calibration"
        Me.Btn_menu_Calibration.UseVisualStyleBackColor = True
        '
        'Btn_menu_Indexation
        '
        Me.Btn_menu_Indexation.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Indexation.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Indexation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Indexation.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Indexation.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Indexation.Location = New System.Drawing.Point(3, 327)
        Me.Btn_menu_Indexation.Name = "Btn_menu_Indexation"
        Me.Btn_menu_Indexation.Size = New System.Drawing.Size(134, 102)
        Me.Btn_menu_Indexation.TabIndex = 3
        Me.Btn_menu_Indexation.Text = "___ Step 4 ___" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Indexation"
        Me.Btn_menu_Indexation.UseVisualStyleBackColor = True
        '
        'Btn_menu_Mode_Spot
        '
        Me.Btn_menu_Mode_Spot.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Mode_Spot.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Mode_Spot.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Mode_Spot.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Mode_Spot.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Mode_Spot.Location = New System.Drawing.Point(3, 435)
        Me.Btn_menu_Mode_Spot.Name = "Btn_menu_Mode_Spot"
        Me.Btn_menu_Mode_Spot.Size = New System.Drawing.Size(134, 102)
        Me.Btn_menu_Mode_Spot.TabIndex = 4
        Me.Btn_menu_Mode_Spot.Text = "Mode Spot"
        Me.Btn_menu_Mode_Spot.UseVisualStyleBackColor = True
        '
        'Btn_menu_Advanced
        '
        Me.Btn_menu_Advanced.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Advanced.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Advanced.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Advanced.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Advanced.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Advanced.Location = New System.Drawing.Point(3, 543)
        Me.Btn_menu_Advanced.Name = "Btn_menu_Advanced"
        Me.Btn_menu_Advanced.Size = New System.Drawing.Size(134, 102)
        Me.Btn_menu_Advanced.TabIndex = 5
        Me.Btn_menu_Advanced.Text = "Advanced" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Options"
        Me.Btn_menu_Advanced.UseVisualStyleBackColor = True
        '
        'Btn_menu_Materials
        '
        Me.Btn_menu_Materials.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Materials.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Materials.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Materials.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Materials.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Materials.Location = New System.Drawing.Point(3, 651)
        Me.Btn_menu_Materials.Name = "Btn_menu_Materials"
        Me.Btn_menu_Materials.Size = New System.Drawing.Size(134, 17)
        Me.Btn_menu_Materials.TabIndex = 6
        Me.Btn_menu_Materials.Text = "2 - Materials"
        Me.Btn_menu_Materials.UseVisualStyleBackColor = True
        Me.Btn_menu_Materials.Visible = False
        '
        'Panel81
        '
        Me.Panel81.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel81.Location = New System.Drawing.Point(140, 0)
        Me.Panel81.Name = "Panel81"
        Me.Panel81.Size = New System.Drawing.Size(1086, 10)
        Me.Panel81.TabIndex = 548
        '
        'Tab_Control_INDEXATION
        '
        Me.Tab_Control_INDEXATION.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tab_Control_INDEXATION.Controls.Add(Me.TAB_My_Data)
        Me.Tab_Control_INDEXATION.Controls.Add(Me.TAB_Filtering)
        Me.Tab_Control_INDEXATION.Controls.Add(Me.TAB_Calibration)
        Me.Tab_Control_INDEXATION.Controls.Add(Me.TAB_Indexation)
        Me.Tab_Control_INDEXATION.Controls.Add(Me.TAB_Mode_Spot)
        Me.Tab_Control_INDEXATION.Controls.Add(Me.TAB_Advanced)
        Me.Tab_Control_INDEXATION.Controls.Add(Me.TAB_Materials)
        Me.Tab_Control_INDEXATION.Controls.Add(Me.TAB_Poub)
        Me.Tab_Control_INDEXATION.ItemSize = New System.Drawing.Size(15, 18)
        Me.Tab_Control_INDEXATION.Location = New System.Drawing.Point(137, 1)
        Me.Tab_Control_INDEXATION.Margin = New System.Windows.Forms.Padding(0)
        Me.Tab_Control_INDEXATION.Name = "Tab_Control_INDEXATION"
        Me.Tab_Control_INDEXATION.SelectedIndex = 0
        Me.Tab_Control_INDEXATION.Size = New System.Drawing.Size(1090, 678)
        Me.Tab_Control_INDEXATION.TabIndex = 545
        '
        'TAB_My_Data
        '
        Me.TAB_My_Data.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_My_Data.Controls.Add(Me.Panel6)
        Me.TAB_My_Data.Controls.Add(Me.Panel21)
        Me.TAB_My_Data.Controls.Add(Me.Panel_DATA_INFO)
        Me.TAB_My_Data.Location = New System.Drawing.Point(4, 22)
        Me.TAB_My_Data.Margin = New System.Windows.Forms.Padding(0)
        Me.TAB_My_Data.Name = "TAB_My_Data"
        Me.TAB_My_Data.Size = New System.Drawing.Size(1082, 652)
        Me.TAB_My_Data.TabIndex = 0
        Me.TAB_My_Data.Text = "My Data"
        '
        'TAB_Filtering
        '
        Me.TAB_Filtering.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Filtering.Controls.Add(Me.Panel_BDF)
        Me.TAB_Filtering.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Filtering.Margin = New System.Windows.Forms.Padding(0)
        Me.TAB_Filtering.Name = "TAB_Filtering"
        Me.TAB_Filtering.Size = New System.Drawing.Size(1082, 652)
        Me.TAB_Filtering.TabIndex = 1
        Me.TAB_Filtering.Text = "Filtering"
        '
        'TAB_Calibration
        '
        Me.TAB_Calibration.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Calibration.Controls.Add(Me.Panel23)
        Me.TAB_Calibration.Controls.Add(Me.Panel22)
        Me.TAB_Calibration.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Calibration.Margin = New System.Windows.Forms.Padding(0)
        Me.TAB_Calibration.Name = "TAB_Calibration"
        Me.TAB_Calibration.Size = New System.Drawing.Size(1082, 652)
        Me.TAB_Calibration.TabIndex = 2
        Me.TAB_Calibration.Text = "Calibration"
        '
        'TAB_Indexation
        '
        Me.TAB_Indexation.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Indexation.Controls.Add(Me.Panel1)
        Me.TAB_Indexation.Controls.Add(Me.Panel14)
        Me.TAB_Indexation.Controls.Add(Me.PB_phase_map)
        Me.TAB_Indexation.Controls.Add(Me.CB_torvatro_kiku_file)
        Me.TAB_Indexation.Controls.Add(Me.PB_BC)
        Me.TAB_Indexation.Controls.Add(Me.Label_temps)
        Me.TAB_Indexation.Controls.Add(Me.PB_MAD)
        Me.TAB_Indexation.Controls.Add(Me.Panel12)
        Me.TAB_Indexation.Controls.Add(Me.PB_Carto)
        Me.TAB_Indexation.Controls.Add(Me.lbl_mapsize)
        Me.TAB_Indexation.Controls.Add(Me.Button1)
        Me.TAB_Indexation.Controls.Add(Me.lbl_indexation_rate)
        Me.TAB_Indexation.Controls.Add(Me.btn_abort)
        Me.TAB_Indexation.Controls.Add(Me.Label10)
        Me.TAB_Indexation.Controls.Add(Me.btn_advanced)
        Me.TAB_Indexation.Controls.Add(Me.Label6)
        Me.TAB_Indexation.Controls.Add(Me.Label11)
        Me.TAB_Indexation.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Indexation.Margin = New System.Windows.Forms.Padding(0)
        Me.TAB_Indexation.Name = "TAB_Indexation"
        Me.TAB_Indexation.Size = New System.Drawing.Size(1082, 652)
        Me.TAB_Indexation.TabIndex = 3
        Me.TAB_Indexation.Text = "Indexation"
        '
        'TAB_Mode_Spot
        '
        Me.TAB_Mode_Spot.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Mode_Spot.Controls.Add(Me.Panel24)
        Me.TAB_Mode_Spot.Controls.Add(Me.Panel13)
        Me.TAB_Mode_Spot.Controls.Add(Me.Panel17)
        Me.TAB_Mode_Spot.Controls.Add(Me.Panel18)
        Me.TAB_Mode_Spot.Controls.Add(Me.cb_show_all_results)
        Me.TAB_Mode_Spot.Controls.Add(Me.Panel19)
        Me.TAB_Mode_Spot.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Mode_Spot.Margin = New System.Windows.Forms.Padding(0)
        Me.TAB_Mode_Spot.Name = "TAB_Mode_Spot"
        Me.TAB_Mode_Spot.Size = New System.Drawing.Size(1082, 652)
        Me.TAB_Mode_Spot.TabIndex = 4
        Me.TAB_Mode_Spot.Text = "Mode Spot"
        '
        'TAB_Advanced
        '
        Me.TAB_Advanced.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Advanced.Controls.Add(Me.Panel2)
        Me.TAB_Advanced.Controls.Add(Me.Panel15)
        Me.TAB_Advanced.Controls.Add(Me.CB_export_file_briveren)
        Me.TAB_Advanced.Controls.Add(Me.Panel16)
        Me.TAB_Advanced.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Advanced.Margin = New System.Windows.Forms.Padding(0)
        Me.TAB_Advanced.Name = "TAB_Advanced"
        Me.TAB_Advanced.Size = New System.Drawing.Size(1082, 652)
        Me.TAB_Advanced.TabIndex = 5
        Me.TAB_Advanced.Text = "Advanced"
        '
        'TAB_Materials
        '
        Me.TAB_Materials.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Materials.Controls.Add(Me.Label70)
        Me.TAB_Materials.Controls.Add(Me.Panel9)
        Me.TAB_Materials.Controls.Add(Me.TV_data)
        Me.TAB_Materials.Controls.Add(Me.btn_remove)
        Me.TAB_Materials.Controls.Add(Me.lbl_data1)
        Me.TAB_Materials.Controls.Add(Me.btn_Add)
        Me.TAB_Materials.Controls.Add(Me.Label23)
        Me.TAB_Materials.Controls.Add(Me.Panel8)
        Me.TAB_Materials.Controls.Add(Me.Panel3)
        Me.TAB_Materials.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Materials.Margin = New System.Windows.Forms.Padding(0)
        Me.TAB_Materials.Name = "TAB_Materials"
        Me.TAB_Materials.Size = New System.Drawing.Size(1082, 652)
        Me.TAB_Materials.TabIndex = 6
        Me.TAB_Materials.Text = "Materials"
        '
        'TAB_Poub
        '
        Me.TAB_Poub.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Poub.Controls.Add(Me.Button2)
        Me.TAB_Poub.Controls.Add(Me.Panel20)
        Me.TAB_Poub.Controls.Add(Me.Label3)
        Me.TAB_Poub.Controls.Add(Me.Panel10)
        Me.TAB_Poub.Controls.Add(Me.Nud_Num_Pattern_Calib)
        Me.TAB_Poub.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Poub.Margin = New System.Windows.Forms.Padding(0)
        Me.TAB_Poub.Name = "TAB_Poub"
        Me.TAB_Poub.Size = New System.Drawing.Size(1082, 652)
        Me.TAB_Poub.TabIndex = 7
        Me.TAB_Poub.Text = "Poubelle"
        '
        'Panel76
        '
        Me.Panel76.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel76.Location = New System.Drawing.Point(140, 817)
        Me.Panel76.Name = "Panel76"
        Me.Panel76.Size = New System.Drawing.Size(305, 0)
        Me.Panel76.TabIndex = 546
        '
        'Panel78
        '
        Me.Panel78.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel78.Location = New System.Drawing.Point(445, 1)
        Me.Panel78.Name = "Panel78"
        Me.Panel78.Size = New System.Drawing.Size(6, 678)
        Me.Panel78.TabIndex = 547
        '
        'Label76
        '
        Me.Label76.BackColor = System.Drawing.Color.Transparent
        Me.Label76.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label76.Location = New System.Drawing.Point(111, 5)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(299, 25)
        Me.Label76.TabIndex = 558
        Me.Label76.Text = "Module for Indexation"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox_torvatro
        '
        Me.PictureBox_torvatro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox_torvatro.Image = My.Resources.Resources.TORVATRO_LOGO_1
        Me.PictureBox_torvatro.Location = New System.Drawing.Point(7, 5)
        Me.PictureBox_torvatro.Name = "PictureBox_torvatro"
        Me.PictureBox_torvatro.Size = New System.Drawing.Size(112, 28)
        Me.PictureBox_torvatro.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_torvatro.TabIndex = 557
        Me.PictureBox_torvatro.TabStop = False
        '
        'Indexation
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1231, 753)
        Me.Controls.Add(Me.Label76)
        Me.Controls.Add(Me.PictureBox_torvatro)
        Me.Controls.Add(Me.Panel_TabControl_EBSD)
        Me.Controls.Add(Me.Panel_progressbar)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel7)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Indexation"
        Me.Text = "- Indexation"
        Me.Panel_progressbar.ResumeLayout(False)
        Me.Panel_progressbar.PerformLayout()
        Me.PanBgPGB.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.NUD_seuil_fact_struct, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_D_hkl_limit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel9.ResumeLayout(False)
        Me.Panel20.ResumeLayout(False)
        Me.Panel20.PerformLayout()
        CType(Me.NUD_Ymap_min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Xmap_min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Xmap_max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Xmap_stp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Ymap_stp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Ymap_max, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel10.ResumeLayout(False)
        CType(Me.PB_calibration_map, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nud_Num_Pattern_Calib, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel21.ResumeLayout(False)
        CType(Me.PB_CHECK_FSD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_FSD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        CType(Me.PB_CHECK_PHASES, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGW_Indexation_Phases, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_DATA_INFO.ResumeLayout(False)
        Me.Panel_DATA_INFO.PerformLayout()
        CType(Me.PB_Check_DATA_INFO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_BDF.ResumeLayout(False)
        CType(Me.PB_CHECK_PATTERN_CORRECTIONS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.PerformLayout()
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.Panel2.PerformLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        CType(Me.PB_FSD_background, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_BdF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.PB_first_pattern, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_first_pattern_corrige, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Filtering.ResumeLayout(False)
        Me.GroupBox_Filtering.PerformLayout()
        CType(Me.NUD_Filter_Opt1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Pattern.ResumeLayout(False)
        Me.GroupBox_Pattern.PerformLayout()
        CType(Me.NUD_Normalise_Threshold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel23.ResumeLayout(False)
        Me.Panel23.PerformLayout()
        CType(Me.PB_pcx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_d_d, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_pcy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel22.ResumeLayout(False)
        Me.Panel22.PerformLayout()
        CType(Me.PB_CHECK_CALIBRATION, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        CType(Me.NUD_PCY_Min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_PCX_Min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_DD_Step, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_PCX_Max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_DD_Max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_DD_Min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_PCX_step, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_PCY_step, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_PCY_Max, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_res_calib.ResumeLayout(False)
        Me.Panel_res_calib.PerformLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Pattern_Calib, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.NUD_PC_X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Nb_bande, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_PC_Y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_DD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        CType(Me.NUD_Y_max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_X_min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_X_max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Y_min, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        CType(Me.PB_Carto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_MAD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_BC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_phase_map, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel24.ResumeLayout(False)
        CType(Me.PB_FSD_mode_spot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        CType(Me.Nud_Numero_Kiku, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel18.ResumeLayout(False)
        CType(Me.PB_kiku_corr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel19.ResumeLayout(False)
        CType(Me.PB_Hough_Filtre, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Hough, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Hough_Remove, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        CType(Me.NUD_Nb_Bande_Lim, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Seuil_Rho, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Ang_Seuil, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Seuil_Theta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        CType(Me.nud_step_rho, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_step_theta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_TabControl_EBSD.ResumeLayout(False)
        Me.FlowLayoutPanel10.ResumeLayout(False)
        Me.Tab_Control_INDEXATION.ResumeLayout(False)
        Me.TAB_My_Data.ResumeLayout(False)
        Me.TAB_Filtering.ResumeLayout(False)
        Me.TAB_Calibration.ResumeLayout(False)
        Me.TAB_Indexation.ResumeLayout(False)
        Me.TAB_Indexation.PerformLayout()
        Me.TAB_Mode_Spot.ResumeLayout(False)
        Me.TAB_Mode_Spot.PerformLayout()
        Me.TAB_Advanced.ResumeLayout(False)
        Me.TAB_Advanced.PerformLayout()
        Me.TAB_Materials.ResumeLayout(False)
        Me.TAB_Materials.PerformLayout()
        Me.TAB_Poub.ResumeLayout(False)
        Me.TAB_Poub.PerformLayout()
        CType(Me.PictureBox_torvatro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
