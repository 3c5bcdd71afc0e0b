Partial Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart18()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EBSD_Interface))
        Me.btn_Internal_length.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_Internal_length.FlatAppearance.BorderSize = 0
        Me.btn_Internal_length.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_Internal_length.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_Internal_length.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Internal_length.Location = New System.Drawing.Point(191, 24)
        Me.btn_Internal_length.Name = "btn_Internal_length"
        Me.btn_Internal_length.Size = New System.Drawing.Size(60, 60)
        Me.btn_Internal_length.TabIndex = 465
        Me.btn_Internal_length.UseVisualStyleBackColor = False
        '
        'Label273
        '
        Me.Label273.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label273.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label273.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label273.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label273.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label273.Location = New System.Drawing.Point(0, 0)
        Me.Label273.Name = "Label273"
        Me.Label273.Size = New System.Drawing.Size(279, 19)
        Me.Label273.TabIndex = 8
        Me.Label273.Text = "Tools"
        '
        'btn_mcf2
        '
        Me.btn_mcf2.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_mcf2.BackgroundImage = My.Resources.Resources.logologo
        Me.btn_mcf2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_mcf2.FlatAppearance.BorderSize = 0
        Me.btn_mcf2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_mcf2.Location = New System.Drawing.Point(105, 25)
        Me.btn_mcf2.Name = "btn_mcf2"
        Me.btn_mcf2.Size = New System.Drawing.Size(60, 60)
        Me.btn_mcf2.TabIndex = 123
        Me.btn_mcf2.UseVisualStyleBackColor = False
        '
        'Label275
        '
        Me.Label275.AutoSize = True
        Me.Label275.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label275.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label275.Location = New System.Drawing.Point(175, 85)
        Me.Label275.Name = "Label275"
        Me.Label275.Size = New System.Drawing.Size(93, 30)
        Me.Label275.TabIndex = 463
        Me.Label275.Text = "Internal Length" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "by FFT"
        Me.Label275.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label245
        '
        Me.Label245.AutoSize = True
        Me.Label245.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label245.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label245.Location = New System.Drawing.Point(22, 86)
        Me.Label245.Name = "Label245"
        Me.Label245.Size = New System.Drawing.Size(67, 15)
        Me.Label245.TabIndex = 463
        Me.Label245.Text = "PC Analysis"
        Me.Label245.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_ref_bfg09
        '
        Me.btn_ref_bfg09.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_ref_bfg09.BackColor = System.Drawing.Color.Transparent
        Me.btn_ref_bfg09.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_ref_bfg09.FlatAppearance.BorderSize = 0
        Me.btn_ref_bfg09.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_ref_bfg09.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_ref_bfg09.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ref_bfg09.Location = New System.Drawing.Point(91, 89)
        Me.btn_ref_bfg09.Name = "btn_ref_bfg09"
        Me.btn_ref_bfg09.Size = New System.Drawing.Size(20, 20)
        Me.btn_ref_bfg09.TabIndex = 381
        Me.btn_ref_bfg09.UseVisualStyleBackColor = False
        '
        'Label180
        '
        Me.Label180.AutoSize = True
        Me.Label180.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label180.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label180.Location = New System.Drawing.Point(115, 87)
        Me.Label180.Name = "Label180"
        Me.Label180.Size = New System.Drawing.Size(40, 15)
        Me.Label180.TabIndex = 124
        Me.Label180.Text = "M.C.F."
        Me.Label180.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_PCA
        '
        Me.btn_PCA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_PCA.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_PCA.BackgroundImage = My.Resources.Resources.stats_bars2_bleu
        Me.btn_PCA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_PCA.FlatAppearance.BorderSize = 0
        Me.btn_PCA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_PCA.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_PCA.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_PCA.Location = New System.Drawing.Point(25, 24)
        Me.btn_PCA.Name = "btn_PCA"
        Me.btn_PCA.Size = New System.Drawing.Size(60, 60)
        Me.btn_PCA.TabIndex = 462
        Me.btn_PCA.UseVisualStyleBackColor = False
        '
        'Panel42
        '
        Me.Panel42.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel42.Controls.Add(Me.Label164)
        Me.Panel42.Controls.Add(Me.Label167)
        Me.Panel42.Controls.Add(Me.Label165)
        Me.Panel42.Controls.Add(Me.btn_distrib)
        Me.Panel42.Controls.Add(Me.Btn_instantplots)
        Me.Panel42.Location = New System.Drawing.Point(3, 3)
        Me.Panel42.Name = "Panel42"
        Me.Panel42.Size = New System.Drawing.Size(279, 123)
        Me.Panel42.TabIndex = 18
        '
        'Label164
        '
        Me.Label164.AutoSize = True
        Me.Label164.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label164.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label164.Location = New System.Drawing.Point(38, 92)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(76, 15)
        Me.Label164.TabIndex = 124
        Me.Label164.Text = "Instant Plots"
        Me.Label164.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label167
        '
        Me.Label167.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label167.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label167.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label167.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label167.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label167.Location = New System.Drawing.Point(0, 0)
        Me.Label167.Name = "Label167"
        Me.Label167.Size = New System.Drawing.Size(279, 19)
        Me.Label167.TabIndex = 8
        Me.Label167.Text = "Plots"
        '
        'Label165
        '
        Me.Label165.AutoSize = True
        Me.Label165.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label165.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label165.Location = New System.Drawing.Point(154, 92)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(77, 15)
        Me.Label165.TabIndex = 124
        Me.Label165.Text = "Distributions"
        Me.Label165.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_distrib
        '
        Me.btn_distrib.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_distrib.BackgroundImage = My.Resources.Resources.stats_bars_bleu
        Me.btn_distrib.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_distrib.FlatAppearance.BorderSize = 0
        Me.btn_distrib.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_distrib.Location = New System.Drawing.Point(162, 29)
        Me.btn_distrib.Name = "btn_distrib"
        Me.btn_distrib.Size = New System.Drawing.Size(60, 60)
        Me.btn_distrib.TabIndex = 123
        Me.btn_distrib.UseVisualStyleBackColor = False
        '
        'Btn_instantplots
        '
        Me.Btn_instantplots.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Btn_instantplots.BackgroundImage = My.Resources.Resources.stats_dots_bleu
        Me.Btn_instantplots.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_instantplots.FlatAppearance.BorderSize = 0
        Me.Btn_instantplots.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_instantplots.Location = New System.Drawing.Point(46, 29)
        Me.Btn_instantplots.Name = "Btn_instantplots"
        Me.Btn_instantplots.Size = New System.Drawing.Size(60, 60)
        Me.Btn_instantplots.TabIndex = 123
        Me.Btn_instantplots.UseVisualStyleBackColor = False
        '
        'Panel57
        '
        Me.Panel57.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel57.Controls.Add(Me.Label274)
        Me.Panel57.Controls.Add(Me.Panel63)
        Me.Panel57.Controls.Add(Me.Label271)
        Me.Panel57.Controls.Add(Me.Panel62)
        Me.Panel57.Controls.Add(Me.Label176)
        Me.Panel57.Controls.Add(Me.Label272)
        Me.Panel57.Controls.Add(Me.TreeView_pca_ebsd)
        Me.Panel57.Controls.Add(Me.btn_find_clusters)
        Me.Panel57.Location = New System.Drawing.Point(3, 261)
        Me.Panel57.Name = "Panel57"
        Me.Panel57.Size = New System.Drawing.Size(279, 545)
        Me.Panel57.TabIndex = 508
        '
        'Label274
        '
        Me.Label274.AutoSize = True
        Me.Label274.BackColor = System.Drawing.Color.Transparent
        Me.Label274.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label274.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label274.Location = New System.Drawing.Point(9, 78)
        Me.Label274.Name = "Label274"
        Me.Label274.Size = New System.Drawing.Size(129, 15)
        Me.Label274.TabIndex = 517
        Me.Label274.Text = "Calculation Parameters"
        Me.Label274.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel63
        '
        Me.Panel63.BackColor = System.Drawing.Color.Transparent
        Me.Panel63.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel63.Controls.Add(Me.RB_On_grains)
        Me.Panel63.Controls.Add(Me.RB_On_Pixels)
        Me.Panel63.Controls.Add(Me.NUD_nb_clusters)
        Me.Panel63.Controls.Add(Me.Label18)
        Me.Panel63.Location = New System.Drawing.Point(2, 87)
        Me.Panel63.Name = "Panel63"
        Me.Panel63.Size = New System.Drawing.Size(274, 72)
        Me.Panel63.TabIndex = 518
        '
        'RB_On_grains
        '
        Me.RB_On_grains.AutoSize = True
        Me.RB_On_grains.Checked = True
        Me.RB_On_grains.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_On_grains.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_On_grains.Location = New System.Drawing.Point(137, 40)
        Me.RB_On_grains.Name = "RB_On_grains"
        Me.RB_On_grains.Size = New System.Drawing.Size(111, 19)
        Me.RB_On_grains.TabIndex = 508
        Me.RB_On_grains.TabStop = True
        Me.RB_On_grains.Text = "On Grain Values"
        Me.RB_On_grains.UseVisualStyleBackColor = True
        '
        'RB_On_Pixels
        '
        Me.RB_On_Pixels.AutoSize = True
        Me.RB_On_Pixels.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_On_Pixels.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_On_Pixels.Location = New System.Drawing.Point(22, 40)
        Me.RB_On_Pixels.Name = "RB_On_Pixels"
        Me.RB_On_Pixels.Size = New System.Drawing.Size(109, 19)
        Me.RB_On_Pixels.TabIndex = 509
        Me.RB_On_Pixels.Text = "On Pixel Values"
        Me.RB_On_Pixels.UseVisualStyleBackColor = True
        '
        'NUD_nb_clusters
        '
        Me.NUD_nb_clusters.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_nb_clusters.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_nb_clusters.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NUD_nb_clusters.Location = New System.Drawing.Point(179, 12)
        Me.NUD_nb_clusters.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NUD_nb_clusters.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_nb_clusters.Name = "NUD_nb_clusters"
        Me.NUD_nb_clusters.Size = New System.Drawing.Size(64, 20)
        Me.NUD_nb_clusters.TabIndex = 504
        Me.NUD_nb_clusters.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_nb_clusters.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label18.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label18.Location = New System.Drawing.Point(18, 14)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(155, 15)
        Me.Label18.TabIndex = 505
        Me.Label18.Text = "Number of clusters to find:"
        '
        'Label271
        '
        Me.Label271.AutoSize = True
        Me.Label271.BackColor = System.Drawing.Color.Transparent
        Me.Label271.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label271.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label271.Location = New System.Drawing.Point(8, 164)
        Me.Label271.Name = "Label271"
        Me.Label271.Size = New System.Drawing.Size(90, 15)
        Me.Label271.TabIndex = 515
        Me.Label271.Text = "Results Options"
        Me.Label271.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel62
        '
        Me.Panel62.BackColor = System.Drawing.Color.Transparent
        Me.Panel62.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel62.Controls.Add(Me.CB_Kmeans_Export)
        Me.Panel62.Controls.Add(Me.CB_Kmeans_BC)
        Me.Panel62.Location = New System.Drawing.Point(2, 173)
        Me.Panel62.Name = "Panel62"
        Me.Panel62.Size = New System.Drawing.Size(274, 68)
        Me.Panel62.TabIndex = 516
        '
        'CB_Kmeans_Export
        '
        Me.CB_Kmeans_Export.AutoSize = True
        Me.CB_Kmeans_Export.BackColor = System.Drawing.Color.Transparent
        Me.CB_Kmeans_Export.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Kmeans_Export.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Kmeans_Export.Location = New System.Drawing.Point(18, 38)
        Me.CB_Kmeans_Export.Name = "CB_Kmeans_Export"
        Me.CB_Kmeans_Export.Size = New System.Drawing.Size(210, 19)
        Me.CB_Kmeans_Export.TabIndex = 513
        Me.CB_Kmeans_Export.Text = "Export TORVATRO files for each cluster"
        Me.CB_Kmeans_Export.UseVisualStyleBackColor = False
        '
        'CB_Kmeans_BC
        '
        Me.CB_Kmeans_BC.AutoSize = True
        Me.CB_Kmeans_BC.BackColor = System.Drawing.Color.Transparent
        Me.CB_Kmeans_BC.Checked = True
        Me.CB_Kmeans_BC.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Kmeans_BC.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Kmeans_BC.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Kmeans_BC.Location = New System.Drawing.Point(18, 13)
        Me.CB_Kmeans_BC.Name = "CB_Kmeans_BC"
        Me.CB_Kmeans_BC.Size = New System.Drawing.Size(156, 19)
        Me.CB_Kmeans_BC.TabIndex = 513
        Me.CB_Kmeans_BC.Text = "BC as Maps Background"
        Me.CB_Kmeans_BC.UseVisualStyleBackColor = False
        '
        'Label176
        '
        Me.Label176.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label176.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label176.Location = New System.Drawing.Point(5, 23)
        Me.Label176.Name = "Label176"
        Me.Label176.Size = New System.Drawing.Size(270, 48)
        Me.Label176.TabIndex = 514
        Me.Label176.Text = "K-means calculation are performed on the current displayed map, for two consecuti" &
    "ve calculations don't forget to reselect the map"
        Me.Label176.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label272
        '
        Me.Label272.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label272.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label272.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label272.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label272.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label272.Location = New System.Drawing.Point(0, 0)
        Me.Label272.Name = "Label272"
        Me.Label272.Size = New System.Drawing.Size(279, 19)
        Me.Label272.TabIndex = 8
        Me.Label272.Text = "Clusters - K-means"
        '
        'TreeView_pca_ebsd
        '
        Me.TreeView_pca_ebsd.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.TreeView_pca_ebsd.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView_pca_ebsd.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView_pca_ebsd.ForeColor = System.Drawing.Color.GreenYellow
        Me.TreeView_pca_ebsd.LineColor = System.Drawing.Color.Honeydew
        Me.TreeView_pca_ebsd.Location = New System.Drawing.Point(4, 285)
        Me.TreeView_pca_ebsd.Name = "TreeView_pca_ebsd"
        Me.TreeView_pca_ebsd.Size = New System.Drawing.Size(271, 257)
        Me.TreeView_pca_ebsd.TabIndex = 506
        '
        'btn_find_clusters
        '
        Me.btn_find_clusters.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_find_clusters.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_find_clusters.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn_find_clusters.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_find_clusters.Location = New System.Drawing.Point(4, 248)
        Me.btn_find_clusters.Name = "btn_find_clusters"
        Me.btn_find_clusters.Size = New System.Drawing.Size(271, 31)
        Me.btn_find_clusters.TabIndex = 507
        Me.btn_find_clusters.Text = "Detect Clusters"
        Me.btn_find_clusters.UseVisualStyleBackColor = False
        '
        'Results
        '
        Me.Results.AutoScroll = True
        Me.Results.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Results.Controls.Add(Me.Panel44)
        Me.Results.Location = New System.Drawing.Point(4, 22)
        Me.Results.Margin = New System.Windows.Forms.Padding(0)
        Me.Results.Name = "Results"
        Me.Results.Size = New System.Drawing.Size(304, 866)
        Me.Results.TabIndex = 18
        Me.Results.Text = "Results"
        '
        'Panel44
        '
        Me.Panel44.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel44.Controls.Add(Me.Label380)
        Me.Panel44.Controls.Add(Me.Label168)
        Me.Panel44.Controls.Add(Me.Label170)
        Me.Panel44.Controls.Add(Me.RES_NUDPhase)
        Me.Panel44.Controls.Add(Me.btn_actu_res)
        Me.Panel44.Controls.Add(Me.TW_Results)
        Me.Panel44.Controls.Add(Me.Label169)
        Me.Panel44.Location = New System.Drawing.Point(3, 3)
        Me.Panel44.Name = "Panel44"
        Me.Panel44.Size = New System.Drawing.Size(279, 804)
        Me.Panel44.TabIndex = 383
        '
        'Label380
        '
        Me.Label380.AutoSize = True
        Me.Label380.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label380.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label380.Location = New System.Drawing.Point(172, 38)
        Me.Label380.Name = "Label380"
        Me.Label380.Size = New System.Drawing.Size(50, 15)
        Me.Label380.TabIndex = 403
        Me.Label380.Text = "Refresh"
        Me.Label380.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label168
        '
        Me.Label168.AutoSize = True
        Me.Label168.BackColor = System.Drawing.Color.Transparent
        Me.Label168.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label168.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label168.Location = New System.Drawing.Point(11, 49)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(127, 15)
        Me.Label168.TabIndex = 401
        Me.Label168.Text = "(leave 0 for all phases)"
        '
        'Label170
        '
        Me.Label170.AutoSize = True
        Me.Label170.BackColor = System.Drawing.Color.Transparent
        Me.Label170.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label170.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label170.Location = New System.Drawing.Point(12, 29)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New System.Drawing.Size(42, 15)
        Me.Label170.TabIndex = 402
        Me.Label170.Text = "Phase:"
        '
        'RES_NUDPhase
        '
        Me.RES_NUDPhase.BackColor = System.Drawing.Color.DodgerBlue
        Me.RES_NUDPhase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.RES_NUDPhase.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.RES_NUDPhase.Location = New System.Drawing.Point(59, 26)
        Me.RES_NUDPhase.Name = "RES_NUDPhase"
        Me.RES_NUDPhase.Size = New System.Drawing.Size(40, 20)
        Me.RES_NUDPhase.TabIndex = 400
        Me.RES_NUDPhase.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btn_actu_res
        '
        Me.btn_actu_res.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_actu_res.BackgroundImage = My.Resources.Resources.spinner9_bleu
        Me.btn_actu_res.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_actu_res.FlatAppearance.BorderSize = 0
        Me.btn_actu_res.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_actu_res.Location = New System.Drawing.Point(228, 26)
        Me.btn_actu_res.Name = "btn_actu_res"
        Me.btn_actu_res.Size = New System.Drawing.Size(40, 40)
        Me.btn_actu_res.TabIndex = 123
        Me.btn_actu_res.UseVisualStyleBackColor = False
        '
        'TW_Results
        '
        Me.TW_Results.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.TW_Results.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TW_Results.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TW_Results.ForeColor = System.Drawing.Color.GreenYellow
        Me.TW_Results.LineColor = System.Drawing.Color.Honeydew
        Me.TW_Results.Location = New System.Drawing.Point(4, 74)
        Me.TW_Results.Name = "TW_Results"
        Me.TW_Results.Size = New System.Drawing.Size(270, 725)
        Me.TW_Results.TabIndex = 399
        '
        'Label169
        '
        Me.Label169.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label169.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label169.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label169.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label169.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label169.Location = New System.Drawing.Point(0, 0)
        Me.Label169.Name = "Label169"
        Me.Label169.Size = New System.Drawing.Size(279, 19)
        Me.Label169.TabIndex = 42
        Me.Label169.Text = "Results"
        '
        'Textures
        '
        Me.Textures.AutoScroll = True
        Me.Textures.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Textures.Controls.Add(Me.FlowLayoutPanel6)
        Me.Textures.Location = New System.Drawing.Point(4, 22)
        Me.Textures.Margin = New System.Windows.Forms.Padding(0)
        Me.Textures.Name = "Textures"
        Me.Textures.Size = New System.Drawing.Size(304, 866)
        Me.Textures.TabIndex = 19
        Me.Textures.Text = "Textures"
        '
        'FlowLayoutPanel6
        '
        Me.FlowLayoutPanel6.Controls.Add(Me.Panel_Texture_Options)
        Me.FlowLayoutPanel6.Controls.Add(Me.Panel_Textures)
        Me.FlowLayoutPanel6.Controls.Add(Me.Panel_Texture_Results)
        Me.FlowLayoutPanel6.Controls.Add(Me.Btn_Export_ODF)
        Me.FlowLayoutPanel6.Controls.Add(Me.Panel_Texture_Cmaps)
        Me.FlowLayoutPanel6.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel6.Name = "FlowLayoutPanel6"
        Me.FlowLayoutPanel6.Size = New System.Drawing.Size(285, 801)
        Me.FlowLayoutPanel6.TabIndex = 470
        '
        'Panel_Texture_Options
        '
        Me.Panel_Texture_Options.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Texture_Options.Controls.Add(Me.PictureBox2)
        Me.Panel_Texture_Options.Controls.Add(Me.lbl_triclinic)
        Me.Panel_Texture_Options.Controls.Add(Me.lbl_phasename_tex)
        Me.Panel_Texture_Options.Controls.Add(Me.NUD_Isotropic_part_texture)
        Me.Panel_Texture_Options.Controls.Add(Me.NUD_phase_tex_ebsd)
        Me.Panel_Texture_Options.Controls.Add(Me.CB_Sample_Sym_Texture)
        Me.Panel_Texture_Options.Controls.Add(Me.Label52)
        Me.Panel_Texture_Options.Controls.Add(Me.Label50)
        Me.Panel_Texture_Options.Controls.Add(Me.NUD_gauss_texture)
        Me.Panel_Texture_Options.Controls.Add(Me.NUD_box_texture)
        Me.Panel_Texture_Options.Controls.Add(Me.NUD_rang_pair_texture)
        Me.Panel_Texture_Options.Controls.Add(Me.Label54)
        Me.Panel_Texture_Options.Controls.Add(Me.Label55)
        Me.Panel_Texture_Options.Controls.Add(Me.CB_Method_texture)
        Me.Panel_Texture_Options.Controls.Add(Me.Label62)
        Me.Panel_Texture_Options.Controls.Add(Me.Label63)
        Me.Panel_Texture_Options.Controls.Add(Me.Label69)
        Me.Panel_Texture_Options.Controls.Add(Me.Label234)
        Me.Panel_Texture_Options.Controls.Add(Me.NUD_rang_impair_texture)
        Me.Panel_Texture_Options.Controls.Add(Me.Label_Texture_Options)
        Me.Panel_Texture_Options.Location = New System.Drawing.Point(3, 3)
        Me.Panel_Texture_Options.Name = "Panel_Texture_Options"
        Me.Panel_Texture_Options.Size = New System.Drawing.Size(279, 236)
        Me.Panel_Texture_Options.TabIndex = 400
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.BackgroundImage = CType(resources.GetObject("PictureBox2.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox2.Location = New System.Drawing.Point(10, 197)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(31, 36)
        Me.PictureBox2.TabIndex = 525
        Me.PictureBox2.TabStop = False
        '
        'lbl_triclinic
        '
        Me.lbl_triclinic.BackColor = System.Drawing.Color.Transparent
        Me.lbl_triclinic.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_triclinic.ForeColor = System.Drawing.Color.OrangeRed
        Me.lbl_triclinic.Location = New System.Drawing.Point(46, 198)
        Me.lbl_triclinic.Name = "lbl_triclinic"
        Me.lbl_triclinic.Size = New System.Drawing.Size(221, 34)
        Me.lbl_triclinic.TabIndex = 477
        Me.lbl_triclinic.Text = "Only the ""Direct Plot"" option is available for triclinic crystal symmetry"
        Me.lbl_triclinic.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_phasename_tex
        '
        Me.lbl_phasename_tex.AutoSize = True
        Me.lbl_phasename_tex.BackColor = System.Drawing.Color.Transparent
        Me.lbl_phasename_tex.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_phasename_tex.ForeColor = System.Drawing.Color.OrangeRed
        Me.lbl_phasename_tex.Location = New System.Drawing.Point(117, 26)
        Me.lbl_phasename_tex.Name = "lbl_phasename_tex"
        Me.lbl_phasename_tex.Size = New System.Drawing.Size(82, 15)
        Me.lbl_phasename_tex.TabIndex = 476
        Me.lbl_phasename_tex.Text = "Phase Name 1"
        Me.lbl_phasename_tex.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUD_Isotropic_part_texture
        '
        Me.NUD_Isotropic_part_texture.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Isotropic_part_texture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Isotropic_part_texture.DecimalPlaces = 2
        Me.NUD_Isotropic_part_texture.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Isotropic_part_texture.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Isotropic_part_texture.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_Isotropic_part_texture.Location = New System.Drawing.Point(135, 175)
        Me.NUD_Isotropic_part_texture.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Isotropic_part_texture.Name = "NUD_Isotropic_part_texture"
        Me.NUD_Isotropic_part_texture.Size = New System.Drawing.Size(53, 20)
        Me.NUD_Isotropic_part_texture.TabIndex = 141
        Me.NUD_Isotropic_part_texture.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_phase_tex_ebsd
        '
        Me.NUD_phase_tex_ebsd.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_phase_tex_ebsd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_phase_tex_ebsd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_phase_tex_ebsd.Location = New System.Drawing.Point(58, 24)
        Me.NUD_phase_tex_ebsd.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_phase_tex_ebsd.Name = "NUD_phase_tex_ebsd"
        Me.NUD_phase_tex_ebsd.Size = New System.Drawing.Size(53, 20)
        Me.NUD_phase_tex_ebsd.TabIndex = 89
        Me.NUD_phase_tex_ebsd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_phase_tex_ebsd.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CB_Sample_Sym_Texture
        '
        Me.CB_Sample_Sym_Texture.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_Sample_Sym_Texture.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_Sample_Sym_Texture.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Sample_Sym_Texture.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_Sample_Sym_Texture.FormattingEnabled = True
        Me.CB_Sample_Sym_Texture.Items.AddRange(New Object() {"Triclinic", "Monoclinic / X", "Monoclinic / Y", "Monoclinic / Z", "Orthorhombic", "Axisymmetric / Z"})
        Me.CB_Sample_Sym_Texture.Location = New System.Drawing.Point(135, 48)
        Me.CB_Sample_Sym_Texture.Name = "CB_Sample_Sym_Texture"
        Me.CB_Sample_Sym_Texture.Size = New System.Drawing.Size(119, 21)
        Me.CB_Sample_Sym_Texture.TabIndex = 136
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label52.Location = New System.Drawing.Point(21, 50)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(110, 15)
        Me.Label52.TabIndex = 123
        Me.Label52.Text = "Sample symmetry:"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label50.Location = New System.Drawing.Point(12, 26)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(42, 15)
        Me.Label50.TabIndex = 90
        Me.Label50.Text = "Phase:"
        '
        'NUD_gauss_texture
        '
        Me.NUD_gauss_texture.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_gauss_texture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_gauss_texture.DecimalPlaces = 1
        Me.NUD_gauss_texture.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_gauss_texture.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_gauss_texture.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_gauss_texture.Location = New System.Drawing.Point(135, 150)
        Me.NUD_gauss_texture.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_gauss_texture.Name = "NUD_gauss_texture"
        Me.NUD_gauss_texture.Size = New System.Drawing.Size(53, 20)
        Me.NUD_gauss_texture.TabIndex = 133
        Me.NUD_gauss_texture.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_gauss_texture.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'NUD_box_texture
        '
        Me.NUD_box_texture.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_box_texture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_box_texture.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_box_texture.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_box_texture.Location = New System.Drawing.Point(135, 100)
        Me.NUD_box_texture.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_box_texture.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_box_texture.Name = "NUD_box_texture"
        Me.NUD_box_texture.Size = New System.Drawing.Size(53, 20)
        Me.NUD_box_texture.TabIndex = 132
        Me.NUD_box_texture.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_box_texture.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NUD_rang_pair_texture
        '
        Me.NUD_rang_pair_texture.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_rang_pair_texture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_rang_pair_texture.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_rang_pair_texture.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_rang_pair_texture.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_rang_pair_texture.Location = New System.Drawing.Point(135, 125)
        Me.NUD_rang_pair_texture.Maximum = New Decimal(New Integer() {46, 0, 0, 0})
        Me.NUD_rang_pair_texture.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NUD_rang_pair_texture.Name = "NUD_rang_pair_texture"
        Me.NUD_rang_pair_texture.Size = New System.Drawing.Size(53, 20)
        Me.NUD_rang_pair_texture.TabIndex = 135
        Me.NUD_rang_pair_texture.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_rang_pair_texture.Value = New Decimal(New Integer() {22, 0, 0, 0})
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label54.Location = New System.Drawing.Point(13, 125)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(118, 15)
        Me.Label54.TabIndex = 126
        Me.Label54.Text = "Development EVEN:"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label55.Location = New System.Drawing.Point(14, 75)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(117, 15)
        Me.Label55.TabIndex = 125
        Me.Label55.Text = "Calculation Method:"
        '
        'CB_Method_texture
        '
        Me.CB_Method_texture.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_Method_texture.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_Method_texture.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Method_texture.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_Method_texture.FormattingEnabled = True
        Me.CB_Method_texture.Items.AddRange(New Object() {"Boxing + C-coefficients", "C-coefficients"})
        Me.CB_Method_texture.Location = New System.Drawing.Point(135, 74)
        Me.CB_Method_texture.Name = "CB_Method_texture"
        Me.CB_Method_texture.Size = New System.Drawing.Size(119, 21)
        Me.CB_Method_texture.TabIndex = 137
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label62.Location = New System.Drawing.Point(23, 150)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(108, 15)
        Me.Label62.TabIndex = 127
        Me.Label62.Text = "Gaussian width (°):"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label63.Location = New System.Drawing.Point(22, 100)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(109, 15)
        Me.Label63.TabIndex = 124
        Me.Label63.Text = "Boxes size (1 - 15°):"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label69.Location = New System.Drawing.Point(46, 175)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(85, 15)
        Me.Label69.TabIndex = 129
        Me.Label69.Text = "Isotropic Part:"
        '
        'Label234
        '
        Me.Label234.AutoSize = True
        Me.Label234.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label234.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label234.Location = New System.Drawing.Point(206, 107)
        Me.Label234.Name = "Label234"
        Me.Label234.Size = New System.Drawing.Size(35, 15)
        Me.Label234.TabIndex = 128
        Me.Label234.Text = "ODD:"
        '
        'NUD_rang_impair_texture
        '
        Me.NUD_rang_impair_texture.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_rang_impair_texture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_rang_impair_texture.Enabled = False
        Me.NUD_rang_impair_texture.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_rang_impair_texture.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_rang_impair_texture.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_rang_impair_texture.Location = New System.Drawing.Point(201, 125)
        Me.NUD_rang_impair_texture.Maximum = New Decimal(New Integer() {45, 0, 0, 0})
        Me.NUD_rang_impair_texture.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_rang_impair_texture.Name = "NUD_rang_impair_texture"
        Me.NUD_rang_impair_texture.Size = New System.Drawing.Size(53, 20)
        Me.NUD_rang_impair_texture.TabIndex = 131
        Me.NUD_rang_impair_texture.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_rang_impair_texture.Value = New Decimal(New Integer() {21, 0, 0, 0})
        '
        'Label_Texture_Options
        '
        Me.Label_Texture_Options.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_Texture_Options.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_Texture_Options.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_Texture_Options.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Texture_Options.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_Texture_Options.Location = New System.Drawing.Point(0, 0)
        Me.Label_Texture_Options.Name = "Label_Texture_Options"
        Me.Label_Texture_Options.Size = New System.Drawing.Size(279, 19)
        Me.Label_Texture_Options.TabIndex = 42
        Me.Label_Texture_Options.Text = "Textures Options"
        '
        'Panel_Textures
        '
        Me.Panel_Textures.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Textures.Controls.Add(Me.Label_Texture_Plot_Textures)
        Me.Panel_Textures.Controls.Add(Me.btn_Sections)
        Me.Panel_Textures.Controls.Add(Me.btn_IPFs)
        Me.Panel_Textures.Controls.Add(Me.btn_PolFig)
        Me.Panel_Textures.Controls.Add(Me.Label174)
        Me.Panel_Textures.Controls.Add(Me.btn_compo)
        Me.Panel_Textures.Controls.Add(Me.Label172)
        Me.Panel_Textures.Controls.Add(Me.Label166)
        Me.Panel_Textures.Controls.Add(Me.Label171)
        Me.Panel_Textures.Location = New System.Drawing.Point(3, 245)
        Me.Panel_Textures.Name = "Panel_Textures"
        Me.Panel_Textures.Size = New System.Drawing.Size(279, 238)
        Me.Panel_Textures.TabIndex = 401
        '
        'Label_Texture_Plot_Textures
        '
        Me.Label_Texture_Plot_Textures.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_Texture_Plot_Textures.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_Texture_Plot_Textures.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_Texture_Plot_Textures.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Texture_Plot_Textures.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_Texture_Plot_Textures.Location = New System.Drawing.Point(0, 0)
        Me.Label_Texture_Plot_Textures.Name = "Label_Texture_Plot_Textures"
        Me.Label_Texture_Plot_Textures.Size = New System.Drawing.Size(279, 19)
        Me.Label_Texture_Plot_Textures.TabIndex = 42
        Me.Label_Texture_Plot_Textures.Text = "Textures"
        '
        'btn_Sections
        '
        Me.btn_Sections.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_Sections.BackgroundImage = My.Resources.Resources._0jtex_odf
        Me.btn_Sections.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_Sections.FlatAppearance.BorderSize = 0
        Me.btn_Sections.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_Sections.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_Sections.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Sections.Location = New System.Drawing.Point(46, 27)
        Me.btn_Sections.Name = "btn_Sections"
        Me.btn_Sections.Size = New System.Drawing.Size(65, 65)
        Me.btn_Sections.TabIndex = 29
        Me.btn_Sections.UseVisualStyleBackColor = False
        '
        'btn_IPFs
        '
        Me.btn_IPFs.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_IPFs.BackgroundImage = My.Resources.Resources._0jtex_ipf
        Me.btn_IPFs.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_IPFs.FlatAppearance.BorderSize = 0
        Me.btn_IPFs.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_IPFs.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_IPFs.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_IPFs.Location = New System.Drawing.Point(163, 129)
        Me.btn_IPFs.Name = "btn_IPFs"
        Me.btn_IPFs.Size = New System.Drawing.Size(65, 65)
        Me.btn_IPFs.TabIndex = 25
        Me.btn_IPFs.UseVisualStyleBackColor = False
        '
        'btn_PolFig
        '
        Me.btn_PolFig.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_PolFig.BackgroundImage = My.Resources.Resources._0jtex_pf
        Me.btn_PolFig.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_PolFig.FlatAppearance.BorderSize = 0
        Me.btn_PolFig.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_PolFig.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_PolFig.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_PolFig.Location = New System.Drawing.Point(163, 27)
        Me.btn_PolFig.Name = "btn_PolFig"
        Me.btn_PolFig.Size = New System.Drawing.Size(65, 65)
        Me.btn_PolFig.TabIndex = 27
        Me.btn_PolFig.UseVisualStyleBackColor = False
        '
        'Label174
        '
        Me.Label174.AutoSize = True
        Me.Label174.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label174.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label174.Location = New System.Drawing.Point(30, 200)
        Me.Label174.Name = "Label174"
        Me.Label174.Size = New System.Drawing.Size(97, 19)
        Me.Label174.TabIndex = 23
        Me.Label174.Text = "Components"
        '
        'btn_compo
        '
        Me.btn_compo.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_compo.BackgroundImage = My.Resources.Resources._0jtex_comp
        Me.btn_compo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_compo.FlatAppearance.BorderSize = 0
        Me.btn_compo.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_compo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_compo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_compo.Location = New System.Drawing.Point(46, 129)
        Me.btn_compo.Name = "btn_compo"
        Me.btn_compo.Size = New System.Drawing.Size(65, 65)
        Me.btn_compo.TabIndex = 26
        Me.btn_compo.UseVisualStyleBackColor = False
        '
        'Label172
        '
        Me.Label172.AutoSize = True
        Me.Label172.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label172.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label172.Location = New System.Drawing.Point(171, 200)
        Me.Label172.Name = "Label172"
        Me.Label172.Size = New System.Drawing.Size(48, 19)
        Me.Label172.TabIndex = 20
        Me.Label172.Text = "I. P. F."
        '
        'Label166
        '
        Me.Label166.AutoSize = True
        Me.Label166.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label166.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label166.Location = New System.Drawing.Point(149, 99)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(92, 19)
        Me.Label166.TabIndex = 21
        Me.Label166.Text = "Pole Figures"
        '
        'Label171
        '
        Me.Label171.AutoSize = True
        Me.Label171.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label171.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label171.Location = New System.Drawing.Point(45, 99)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(66, 19)
        Me.Label171.TabIndex = 18
        Me.Label171.Text = "Sections"
        '
        'Panel_Texture_Results
        '
        Me.Panel_Texture_Results.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Texture_Results.Controls.Add(Me.label_Texture_Results)
        Me.Panel_Texture_Results.Controls.Add(Me.Lbl__CLMN_Phase)
        Me.Panel_Texture_Results.Controls.Add(Me.Lbl_Fdeg_Max)
        Me.Panel_Texture_Results.Controls.Add(Me.Lbl_Fdeg_Min)
        Me.Panel_Texture_Results.Controls.Add(Me.lbl_Texture_Index)
        Me.Panel_Texture_Results.Location = New System.Drawing.Point(3, 489)
        Me.Panel_Texture_Results.Name = "Panel_Texture_Results"
        Me.Panel_Texture_Results.Size = New System.Drawing.Size(279, 115)
        Me.Panel_Texture_Results.TabIndex = 470
        '
        'label_Texture_Results
        '
        Me.label_Texture_Results.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.label_Texture_Results.Dock = System.Windows.Forms.DockStyle.Top
        Me.label_Texture_Results.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.label_Texture_Results.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label_Texture_Results.ForeColor = System.Drawing.Color.GreenYellow
        Me.label_Texture_Results.Location = New System.Drawing.Point(0, 0)
        Me.label_Texture_Results.Name = "label_Texture_Results"
        Me.label_Texture_Results.Size = New System.Drawing.Size(279, 19)
        Me.label_Texture_Results.TabIndex = 42
        Me.label_Texture_Results.Text = "Textures Results"
        '
        'Lbl__CLMN_Phase
        '
        Me.Lbl__CLMN_Phase.AutoSize = True
        Me.Lbl__CLMN_Phase.BackColor = System.Drawing.Color.Transparent
        Me.Lbl__CLMN_Phase.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Lbl__CLMN_Phase.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl__CLMN_Phase.Location = New System.Drawing.Point(11, 30)
        Me.Lbl__CLMN_Phase.Name = "Lbl__CLMN_Phase"
        Me.Lbl__CLMN_Phase.Size = New System.Drawing.Size(48, 15)
        Me.Lbl__CLMN_Phase.TabIndex = 477
        Me.Lbl__CLMN_Phase.Text = "Phase: -"
        '
        'Lbl_Fdeg_Max
        '
        Me.Lbl_Fdeg_Max.AutoSize = True
        Me.Lbl_Fdeg_Max.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Fdeg_Max.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Lbl_Fdeg_Max.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_Fdeg_Max.Location = New System.Drawing.Point(11, 68)
        Me.Lbl_Fdeg_Max.Name = "Lbl_Fdeg_Max"
        Me.Lbl_Fdeg_Max.Size = New System.Drawing.Size(124, 15)
        Me.Lbl_Fdeg_Max.TabIndex = 470
        Me.Lbl_Fdeg_Max.Text = "Maximum Intensity: -"
        '
        'Lbl_Fdeg_Min
        '
        Me.Lbl_Fdeg_Min.AutoSize = True
        Me.Lbl_Fdeg_Min.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Fdeg_Min.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Lbl_Fdeg_Min.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_Fdeg_Min.Location = New System.Drawing.Point(11, 87)
        Me.Lbl_Fdeg_Min.Name = "Lbl_Fdeg_Min"
        Me.Lbl_Fdeg_Min.Size = New System.Drawing.Size(121, 15)
        Me.Lbl_Fdeg_Min.TabIndex = 471
        Me.Lbl_Fdeg_Min.Text = "Minimum Intensity: -"
        '
        'lbl_Texture_Index
        '
        Me.lbl_Texture_Index.AutoSize = True
        Me.lbl_Texture_Index.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Texture_Index.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.lbl_Texture_Index.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_Texture_Index.Location = New System.Drawing.Point(11, 49)
        Me.lbl_Texture_Index.Name = "lbl_Texture_Index"
        Me.lbl_Texture_Index.Size = New System.Drawing.Size(89, 15)
        Me.lbl_Texture_Index.TabIndex = 473
        Me.lbl_Texture_Index.Text = "Texture Index:"
        '
        'Btn_Export_ODF
        '
        Me.Btn_Export_ODF.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Export_ODF.FlatAppearance.BorderSize = 0
        Me.Btn_Export_ODF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Export_ODF.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Export_ODF.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Export_ODF.Location = New System.Drawing.Point(3, 610)
        Me.Btn_Export_ODF.Name = "Btn_Export_ODF"
        Me.Btn_Export_ODF.Size = New System.Drawing.Size(279, 27)
        Me.Btn_Export_ODF.TabIndex = 468
        Me.Btn_Export_ODF.Text = "Export ODF"
        Me.Btn_Export_ODF.UseVisualStyleBackColor = False
        '
        'Panel_Texture_Cmaps
        '
        Me.Panel_Texture_Cmaps.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Texture_Cmaps.Controls.Add(Me.btn_Cmaps_colorbar)
        Me.Panel_Texture_Cmaps.Controls.Add(Me.Label3)
        Me.Panel_Texture_Cmaps.Controls.Add(Me.btn_C_map)
        Me.Panel_Texture_Cmaps.Controls.Add(Me.CB_Cmap_plot_map)
        Me.Panel_Texture_Cmaps.Controls.Add(Me.label_Texture_Cmaps)
        Me.Panel_Texture_Cmaps.Location = New System.Drawing.Point(3, 643)
        Me.Panel_Texture_Cmaps.Name = "Panel_Texture_Cmaps"
        Me.Panel_Texture_Cmaps.Size = New System.Drawing.Size(279, 156)
        Me.Panel_Texture_Cmaps.TabIndex = 469
        '
        'btn_Cmaps_colorbar
        '
        Me.btn_Cmaps_colorbar.Location = New System.Drawing.Point(101, 115)
        Me.btn_Cmaps_colorbar.Name = "btn_Cmaps_colorbar"
        Me.btn_Cmaps_colorbar.Size = New System.Drawing.Size(135, 19)
        Me.btn_Cmaps_colorbar.TabIndex = 150
        Me.btn_Cmaps_colorbar.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label3.Location = New System.Drawing.Point(7, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(229, 88)
        Me.Label3.TabIndex = 128
        Me.Label3.Text = "The C-Coefficients are calculated for each pixel of the map. C_maps.txt file will" &
    " be created in your working directory. The rank of development is limited to 10."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_C_map
        '
        Me.btn_C_map.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_C_map.BackgroundImage = My.Resources.Resources.play3_ghost
        Me.btn_C_map.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_C_map.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_C_map.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_C_map.FlatAppearance.BorderSize = 0
        Me.btn_C_map.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_C_map.Location = New System.Drawing.Point(255, 19)
        Me.btn_C_map.Name = "btn_C_map"
        Me.btn_C_map.Size = New System.Drawing.Size(24, 137)
        Me.btn_C_map.TabIndex = 127
        Me.btn_C_map.UseVisualStyleBackColor = False
        '
        'CB_Cmap_plot_map
        '
        Me.CB_Cmap_plot_map.AutoSize = True
        Me.CB_Cmap_plot_map.BackColor = System.Drawing.Color.Transparent
        Me.CB_Cmap_plot_map.Checked = True
        Me.CB_Cmap_plot_map.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Cmap_plot_map.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Cmap_plot_map.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Cmap_plot_map.Location = New System.Drawing.Point(14, 115)
        Me.CB_Cmap_plot_map.Name = "CB_Cmap_plot_map"
        Me.CB_Cmap_plot_map.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_Cmap_plot_map.Size = New System.Drawing.Size(80, 19)
        Me.CB_Cmap_plot_map.TabIndex = 125
        Me.CB_Cmap_plot_map.Text = "Plot maps"
        Me.CB_Cmap_plot_map.UseVisualStyleBackColor = False
        '
        'label_Texture_Cmaps
        '
        Me.label_Texture_Cmaps.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.label_Texture_Cmaps.Dock = System.Windows.Forms.DockStyle.Top
        Me.label_Texture_Cmaps.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.label_Texture_Cmaps.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label_Texture_Cmaps.ForeColor = System.Drawing.Color.GreenYellow
        Me.label_Texture_Cmaps.Location = New System.Drawing.Point(0, 0)
        Me.label_Texture_Cmaps.Name = "label_Texture_Cmaps"
        Me.label_Texture_Cmaps.Size = New System.Drawing.Size(279, 19)
        Me.label_Texture_Cmaps.TabIndex = 42
        Me.label_Texture_Cmaps.Text = "C-Coeff Maps"
        '
        'Partitioning
        '
        Me.Partitioning.AutoScroll = True
        Me.Partitioning.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
    End Sub

End Class
