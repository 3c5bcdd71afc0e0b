Partial Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EBSD_Interface))
        Me.ToolStripBtnInfoGrain.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnInfoGrain.Margin = New System.Windows.Forms.Padding(0, 8, 0, 5)
        Me.ToolStripBtnInfoGrain.Name = "ToolStripBtnInfoGrain"
        Me.ToolStripBtnInfoGrain.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtnInfoGrain.Text = ChrW(&HF031)
        Me.ToolStripBtnInfoGrain.ToolTipText = "Show Grain Info"
        '
        'ToolStripBtnNeigh
        '
        Me.ToolStripBtnNeigh.AutoSize = False
        Me.ToolStripBtnNeigh.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnNeigh.BackgroundImage = CType(resources.GetObject("ToolStripBtnNeigh.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripBtnNeigh.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtnNeigh.CheckOnClick = True
        Me.ToolStripBtnNeigh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtnNeigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtnNeigh.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtnNeigh.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnNeigh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnNeigh.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtnNeigh.Name = "ToolStripBtnNeigh"
        Me.ToolStripBtnNeigh.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtnNeigh.Text = ChrW(&HF031)
        Me.ToolStripBtnNeigh.ToolTipText = "Show Grain Neighbors"
        '
        'ToolStripButton_TALLAZA
        '
        Me.ToolStripButton_TALLAZA.AutoSize = False
        Me.ToolStripButton_TALLAZA.CheckOnClick = True
        Me.ToolStripButton_TALLAZA.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_TALLAZA.Image = My.Resources.Resources.les_tallaza
        Me.ToolStripButton_TALLAZA.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_TALLAZA.Name = "ToolStripButton_TALLAZA"
        Me.ToolStripButton_TALLAZA.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripButton_TALLAZA.Text = "ToolStripButton1"
        '
        'ToolStripBtnEllipse
        '
        Me.ToolStripBtnEllipse.AutoSize = False
        Me.ToolStripBtnEllipse.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnEllipse.BackgroundImage = CType(resources.GetObject("ToolStripBtnEllipse.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripBtnEllipse.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtnEllipse.CheckOnClick = True
        Me.ToolStripBtnEllipse.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtnEllipse.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtnEllipse.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtnEllipse.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnEllipse.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnEllipse.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtnEllipse.Name = "ToolStripBtnEllipse"
        Me.ToolStripBtnEllipse.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtnEllipse.Text = ChrW(&HF031)
        Me.ToolStripBtnEllipse.ToolTipText = "Show Grain Shapes"
        Me.ToolStripBtnEllipse.Visible = False
        '
        'ToolStripButton_GRnumber
        '
        Me.ToolStripButton_GRnumber.AutoSize = False
        Me.ToolStripButton_GRnumber.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButton_GRnumber.BackgroundImage = CType(resources.GetObject("ToolStripButton_GRnumber.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripButton_GRnumber.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripButton_GRnumber.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_GRnumber.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_GRnumber.Name = "ToolStripButton_GRnumber"
        Me.ToolStripButton_GRnumber.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripButton_GRnumber.Text = "ToolStripButton1"
        Me.ToolStripButton_GRnumber.ToolTipText = "Show Grains ID"
        '
        'OpenFileDialogGND
        '
        Me.OpenFileDialogGND.FileName = "OpenFileDialog2"
        '
        'OpenFileDialogKikuchi
        '
        Me.OpenFileDialogKikuchi.FileName = "OpenFileDialog2"
        '
        'OpenFileDialogDCL
        '
        Me.OpenFileDialogDCL.FileName = "OpenFileDialog3"
        '
        'StatusStripDataFile
        '
        Me.StatusStripDataFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.StatusStripDataFile.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStripDataFile.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStripDataFile.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusMapSize, Me.ToolStripStatusPhase, Me.ToolStripStatusMAD, Me.ToolStripStatusBC, Me.ToolStripStatusBS, Me.ToolStripStatusMousePos, Me.ToolStripStatusEuler, Me.ToolStriplocalvaluecurrentmap})
        Me.StatusStripDataFile.Location = New System.Drawing.Point(0, 894)
        Me.StatusStripDataFile.Name = "StatusStripDataFile"
        Me.StatusStripDataFile.Size = New System.Drawing.Size(1445, 22)
        Me.StatusStripDataFile.TabIndex = 441
        Me.StatusStripDataFile.Text = "38; 46; 54"
        Me.StatusStripDataFile.Visible = False
        '
        'ToolStripStatusMapSize
        '
        Me.ToolStripStatusMapSize.AutoSize = False
        Me.ToolStripStatusMapSize.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusMapSize.ForeColor = System.Drawing.Color.GhostWhite
        Me.ToolStripStatusMapSize.Name = "ToolStripStatusMapSize"
        Me.ToolStripStatusMapSize.Size = New System.Drawing.Size(220, 17)
        Me.ToolStripStatusMapSize.Text = " "
        Me.ToolStripStatusMapSize.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusMapSize.ToolTipText = "Map size"
        '
        'ToolStripStatusPhase
        '
        Me.ToolStripStatusPhase.AutoSize = False
        Me.ToolStripStatusPhase.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusPhase.ForeColor = System.Drawing.Color.GhostWhite
        Me.ToolStripStatusPhase.Name = "ToolStripStatusPhase"
        Me.ToolStripStatusPhase.Size = New System.Drawing.Size(82, 17)
        Me.ToolStripStatusPhase.Text = " "
        Me.ToolStripStatusPhase.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusPhase.ToolTipText = "Point phase"
        '
        'ToolStripStatusMAD
        '
        Me.ToolStripStatusMAD.AutoSize = False
        Me.ToolStripStatusMAD.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusMAD.ForeColor = System.Drawing.Color.GhostWhite
        Me.ToolStripStatusMAD.Name = "ToolStripStatusMAD"
        Me.ToolStripStatusMAD.Size = New System.Drawing.Size(75, 17)
        Me.ToolStripStatusMAD.Text = " "
        Me.ToolStripStatusMAD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusMAD.ToolTipText = "Point MAD"
        '
        'ToolStripStatusBC
        '
        Me.ToolStripStatusBC.AutoSize = False
        Me.ToolStripStatusBC.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusBC.ForeColor = System.Drawing.Color.GhostWhite
        Me.ToolStripStatusBC.Name = "ToolStripStatusBC"
        Me.ToolStripStatusBC.Size = New System.Drawing.Size(60, 17)
        Me.ToolStripStatusBC.Text = " "
        Me.ToolStripStatusBC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusBC.ToolTipText = "Point band contrast"
        '
        'ToolStripStatusBS
        '
        Me.ToolStripStatusBS.AutoSize = False
        Me.ToolStripStatusBS.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusBS.ForeColor = System.Drawing.Color.GhostWhite
        Me.ToolStripStatusBS.Name = "ToolStripStatusBS"
        Me.ToolStripStatusBS.Size = New System.Drawing.Size(60, 17)
        Me.ToolStripStatusBS.Text = " "
        Me.ToolStripStatusBS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusBS.ToolTipText = "Point band slope"
        '
        'ToolStripStatusMousePos
        '
        Me.ToolStripStatusMousePos.AutoSize = False
        Me.ToolStripStatusMousePos.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusMousePos.ForeColor = System.Drawing.Color.GhostWhite
        Me.ToolStripStatusMousePos.Name = "ToolStripStatusMousePos"
        Me.ToolStripStatusMousePos.Size = New System.Drawing.Size(400, 17)
        Me.ToolStripStatusMousePos.Text = " "
        Me.ToolStripStatusMousePos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusMousePos.ToolTipText = "Point position"
        '
        'ToolStripStatusEuler
        '
        Me.ToolStripStatusEuler.AutoSize = False
        Me.ToolStripStatusEuler.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusEuler.ForeColor = System.Drawing.Color.GhostWhite
        Me.ToolStripStatusEuler.Name = "ToolStripStatusEuler"
        Me.ToolStripStatusEuler.Size = New System.Drawing.Size(180, 17)
        Me.ToolStripStatusEuler.Text = " "
        Me.ToolStripStatusEuler.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusEuler.ToolTipText = "Point crystallographic orientation"
        '
        'ToolStriplocalvaluecurrentmap
        '
        Me.ToolStriplocalvaluecurrentmap.AutoSize = False
        Me.ToolStriplocalvaluecurrentmap.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStriplocalvaluecurrentmap.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStriplocalvaluecurrentmap.Name = "ToolStriplocalvaluecurrentmap"
        Me.ToolStriplocalvaluecurrentmap.Size = New System.Drawing.Size(300, 17)
        Me.ToolStriplocalvaluecurrentmap.Text = " "
        Me.ToolStriplocalvaluecurrentmap.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'ContextMenuStrip_colorcode
        '
        Me.ContextMenuStrip_colorcode.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip_colorcode.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CopyforWhiteBackgroundToolStripMenuItem, Me.CopyforDarkBackgroundToolStripMenuItem})
        Me.ContextMenuStrip_colorcode.Name = "ContextMenuStrip_colorcode"
        Me.ContextMenuStrip_colorcode.Size = New System.Drawing.Size(224, 48)
        '
        'CopyforWhiteBackgroundToolStripMenuItem
        '
        Me.CopyforWhiteBackgroundToolStripMenuItem.Name = "CopyforWhiteBackgroundToolStripMenuItem"
        Me.CopyforWhiteBackgroundToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.CopyforWhiteBackgroundToolStripMenuItem.Text = "Save (for white background)"
        '
        'CopyforDarkBackgroundToolStripMenuItem
        '
        Me.CopyforDarkBackgroundToolStripMenuItem.Name = "CopyforDarkBackgroundToolStripMenuItem"
        Me.CopyforDarkBackgroundToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.CopyforDarkBackgroundToolStripMenuItem.Text = "Save (for dark background)"
        '
        'btn_more_explanations
        '
        Me.btn_more_explanations.BackColor = System.Drawing.Color.Transparent
        Me.btn_more_explanations.BackgroundImage = CType(resources.GetObject("btn_more_explanations.BackgroundImage"), System.Drawing.Image)
        Me.btn_more_explanations.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_more_explanations.FlatAppearance.BorderSize = 0
        Me.btn_more_explanations.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_more_explanations.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_more_explanations.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_more_explanations.Location = New System.Drawing.Point(8, 9)
        Me.btn_more_explanations.Name = "btn_more_explanations"
        Me.btn_more_explanations.Size = New System.Drawing.Size(15, 15)
        Me.btn_more_explanations.TabIndex = 446
        Me.ToolTip1.SetToolTip(Me.btn_more_explanations, "More explanations")
        Me.btn_more_explanations.UseVisualStyleBackColor = False
        '
        'btn_redraw_grainmaps
        '
        Me.btn_redraw_grainmaps.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw_grainmaps.BackgroundImage = CType(resources.GetObject("btn_redraw_grainmaps.BackgroundImage"), System.Drawing.Image)
        Me.btn_redraw_grainmaps.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_redraw_grainmaps.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_redraw_grainmaps.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw_grainmaps.FlatAppearance.BorderSize = 0
        Me.btn_redraw_grainmaps.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_redraw_grainmaps.Location = New System.Drawing.Point(255, 19)
        Me.btn_redraw_grainmaps.Name = "btn_redraw_grainmaps"
        Me.btn_redraw_grainmaps.Size = New System.Drawing.Size(24, 40)
        Me.btn_redraw_grainmaps.TabIndex = 152
        Me.ToolTip1.SetToolTip(Me.btn_redraw_grainmaps, "Redraw")
        Me.btn_redraw_grainmaps.UseVisualStyleBackColor = False
        '
        'btn_Internal
        '
        Me.btn_Internal.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Internal.BackgroundImage = CType(resources.GetObject("btn_Internal.BackgroundImage"), System.Drawing.Image)
        Me.btn_Internal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_Internal.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_Internal.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_Internal.FlatAppearance.BorderSize = 0
        Me.btn_Internal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Internal.Location = New System.Drawing.Point(255, 19)
        Me.btn_Internal.Name = "btn_Internal"
        Me.btn_Internal.Size = New System.Drawing.Size(24, 401)
        Me.btn_Internal.TabIndex = 122
        Me.ToolTip1.SetToolTip(Me.btn_Internal, "Calculate Grain Internal Disorientation")
        Me.btn_Internal.UseVisualStyleBackColor = False
        '
        'btn_redraw_grint
        '
        Me.btn_redraw_grint.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw_grint.BackgroundImage = CType(resources.GetObject("btn_redraw_grint.BackgroundImage"), System.Drawing.Image)
        Me.btn_redraw_grint.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_redraw_grint.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_redraw_grint.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw_grint.FlatAppearance.BorderSize = 0
        Me.btn_redraw_grint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_redraw_grint.Location = New System.Drawing.Point(255, 19)
        Me.btn_redraw_grint.Name = "btn_redraw_grint"
        Me.btn_redraw_grint.Size = New System.Drawing.Size(24, 183)
        Me.btn_redraw_grint.TabIndex = 476
        Me.ToolTip1.SetToolTip(Me.btn_redraw_grint, "Redraw")
        Me.btn_redraw_grint.UseVisualStyleBackColor = False
        '
        'btn_gnd
        '
        Me.btn_gnd.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_gnd.BackgroundImage = CType(resources.GetObject("btn_gnd.BackgroundImage"), System.Drawing.Image)
        Me.btn_gnd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_gnd.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_gnd.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_gnd.FlatAppearance.BorderSize = 0
        Me.btn_gnd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_gnd.Location = New System.Drawing.Point(255, 19)
        Me.btn_gnd.Name = "btn_gnd"
        Me.btn_gnd.Size = New System.Drawing.Size(24, 224)
        Me.btn_gnd.TabIndex = 122
        Me.ToolTip1.SetToolTip(Me.btn_gnd, "Calculate GND")
        Me.btn_gnd.UseVisualStyleBackColor = False
        '
        'btn_redraw_GND
        '
        Me.btn_redraw_GND.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw_GND.BackgroundImage = CType(resources.GetObject("btn_redraw_GND.BackgroundImage"), System.Drawing.Image)
        Me.btn_redraw_GND.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_redraw_GND.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_redraw_GND.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw_GND.FlatAppearance.BorderSize = 0
        Me.btn_redraw_GND.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_redraw_GND.Location = New System.Drawing.Point(255, 19)
        Me.btn_redraw_GND.Name = "btn_redraw_GND"
        Me.btn_redraw_GND.Size = New System.Drawing.Size(24, 199)
        Me.btn_redraw_GND.TabIndex = 150
        Me.ToolTip1.SetToolTip(Me.btn_redraw_GND, "Redraw")
        Me.btn_redraw_GND.UseVisualStyleBackColor = False
        '
        'btn_WBV
        '
        Me.btn_WBV.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_WBV.BackgroundImage = CType(resources.GetObject("btn_WBV.BackgroundImage"), System.Drawing.Image)
        Me.btn_WBV.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_WBV.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_WBV.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_WBV.FlatAppearance.BorderSize = 0
        Me.btn_WBV.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_WBV.Location = New System.Drawing.Point(255, 19)
        Me.btn_WBV.Name = "btn_WBV"
        Me.btn_WBV.Size = New System.Drawing.Size(24, 316)
        Me.btn_WBV.TabIndex = 165
        Me.ToolTip1.SetToolTip(Me.btn_WBV, "Calculate GND")
        Me.btn_WBV.UseVisualStyleBackColor = False
        '
        'btn_operators
        '
        Me.btn_operators.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_operators.BackgroundImage = CType(resources.GetObject("btn_operators.BackgroundImage"), System.Drawing.Image)
        Me.btn_operators.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_operators.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_operators.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_operators.FlatAppearance.BorderSize = 0
        Me.btn_operators.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_operators.Location = New System.Drawing.Point(255, 19)
        Me.btn_operators.Name = "btn_operators"
        Me.btn_operators.Size = New System.Drawing.Size(24, 196)
        Me.btn_operators.TabIndex = 125
        Me.ToolTip1.SetToolTip(Me.btn_operators, "Calculate GND")
        Me.btn_operators.UseVisualStyleBackColor = False
        '
        'btn_gradient_redraw
        '
        Me.btn_gradient_redraw.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_gradient_redraw.BackgroundImage = CType(resources.GetObject("btn_gradient_redraw.BackgroundImage"), System.Drawing.Image)
        Me.btn_gradient_redraw.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_gradient_redraw.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_gradient_redraw.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_gradient_redraw.FlatAppearance.BorderSize = 0
        Me.btn_gradient_redraw.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_gradient_redraw.Location = New System.Drawing.Point(255, 19)
        Me.btn_gradient_redraw.Name = "btn_gradient_redraw"
        Me.btn_gradient_redraw.Size = New System.Drawing.Size(24, 203)
        Me.btn_gradient_redraw.TabIndex = 467
        Me.ToolTip1.SetToolTip(Me.btn_gradient_redraw, "Redraw")
        Me.btn_gradient_redraw.UseVisualStyleBackColor = False
        '
        'btn_pat_maps
        '
        Me.btn_pat_maps.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_pat_maps.BackgroundImage = CType(resources.GetObject("btn_pat_maps.BackgroundImage"), System.Drawing.Image)
        Me.btn_pat_maps.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_pat_maps.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_pat_maps.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_pat_maps.FlatAppearance.BorderSize = 0
        Me.btn_pat_maps.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_pat_maps.Location = New System.Drawing.Point(255, 19)
        Me.btn_pat_maps.Name = "btn_pat_maps"
        Me.btn_pat_maps.Size = New System.Drawing.Size(24, 340)
        Me.btn_pat_maps.TabIndex = 123
        Me.ToolTip1.SetToolTip(Me.btn_pat_maps, "Calculate Grain Internal Disorientation")
        Me.btn_pat_maps.UseVisualStyleBackColor = False
        '
        'btn_add_carto
        '
        Me.btn_add_carto.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_add_carto.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_add_carto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_add_carto.FlatAppearance.BorderSize = 0
        Me.btn_add_carto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_add_carto.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_add_carto.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_add_carto.Location = New System.Drawing.Point(0, 23)
        Me.btn_add_carto.Name = "btn_add_carto"
        Me.btn_add_carto.Size = New System.Drawing.Size(50, 80)
        Me.btn_add_carto.TabIndex = 130
        Me.btn_add_carto.Text = "Load Image"
        Me.btn_add_carto.UseVisualStyleBackColor = False
        '
        'Panel_superimposed_image
        '
        Me.Panel_superimposed_image.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_superimposed_image.Controls.Add(Me.PB_bkg_image)
        Me.Panel_superimposed_image.Controls.Add(Me.CB_add_bkg_image)
        Me.Panel_superimposed_image.Controls.Add(Me.btn_add_carto)
        Me.Panel_superimposed_image.Controls.Add(Me.Label192)
        Me.Panel_superimposed_image.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_superimposed_image.Location = New System.Drawing.Point(1221, 756)
        Me.Panel_superimposed_image.Name = "Panel_superimposed_image"
        Me.Panel_superimposed_image.Size = New System.Drawing.Size(216, 132)
        Me.Panel_superimposed_image.TabIndex = 444
        '
        'PB_bkg_image
        '
        Me.PB_bkg_image.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PB_bkg_image.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_bkg_image.Location = New System.Drawing.Point(54, 23)
        Me.PB_bkg_image.Name = "PB_bkg_image"
        Me.PB_bkg_image.Size = New System.Drawing.Size(162, 80)
        Me.PB_bkg_image.TabIndex = 133
        Me.PB_bkg_image.TabStop = False
        '
        'CB_add_bkg_image
        '
        Me.CB_add_bkg_image.AutoSize = True
        Me.CB_add_bkg_image.BackColor = System.Drawing.Color.Transparent
        Me.CB_add_bkg_image.Enabled = False
        Me.CB_add_bkg_image.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_add_bkg_image.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_add_bkg_image.Location = New System.Drawing.Point(4, 108)
        Me.CB_add_bkg_image.Name = "CB_add_bkg_image"
        Me.CB_add_bkg_image.Size = New System.Drawing.Size(168, 19)
        Me.CB_add_bkg_image.TabIndex = 132
        Me.CB_add_bkg_image.Text = "Add image to background"
        Me.CB_add_bkg_image.UseVisualStyleBackColor = False
        '
        'Label192
        '
        Me.Label192.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label192.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label192.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label192.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label192.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label192.Location = New System.Drawing.Point(0, 0)
        Me.Label192.Name = "Label192"
        Me.Label192.Size = New System.Drawing.Size(216, 19)
        Me.Label192.TabIndex = 42
        Me.Label192.Text = "Superimposed Image"
        Me.Label192.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_commentaire_map
        '
        Me.lbl_commentaire_map.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_commentaire_map.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_commentaire_map.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_commentaire_map.Location = New System.Drawing.Point(33, 32)
        Me.lbl_commentaire_map.Name = "lbl_commentaire_map"
        Me.lbl_commentaire_map.Size = New System.Drawing.Size(939, 16)
        Me.lbl_commentaire_map.TabIndex = 448
        Me.lbl_commentaire_map.Text = resources.GetString("lbl_commentaire_map.Text")
        '
        'Tab_Control_EBSD
        '
        Me.Tab_Control_EBSD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Tab_Control_EBSD.Controls.Add(Me.My_Data)
        Me.Tab_Control_EBSD.Controls.Add(Me.Phases)
        Me.Tab_Control_EBSD.Controls.Add(Me.Local_Info)
        Me.Tab_Control_EBSD.Controls.Add(Me.Corrections)
        Me.Tab_Control_EBSD.Controls.Add(Me.Orientations)
        Me.Tab_Control_EBSD.Controls.Add(Me.Boundaries)
        Me.Tab_Control_EBSD.Controls.Add(Me.Bound_Adv)
        Me.Tab_Control_EBSD.Controls.Add(Me.CSL_OR)
        Me.Tab_Control_EBSD.Controls.Add(Me.Interceps)
        Me.Tab_Control_EBSD.Controls.Add(Me.Grains)
        Me.Tab_Control_EBSD.Controls.Add(Me.Grains_Int)
        Me.Tab_Control_EBSD.Controls.Add(Me.GND)
        Me.Tab_Control_EBSD.Controls.Add(Me.Cells_Traces)
        Me.Tab_Control_EBSD.Controls.Add(Me.Miscellaneous)
        Me.Tab_Control_EBSD.Controls.Add(Me.Simulations)
        Me.Tab_Control_EBSD.Controls.Add(Me.Operators)
        Me.Tab_Control_EBSD.Controls.Add(Me.Patterns)
        Me.Tab_Control_EBSD.Controls.Add(Me.Statistics)
        Me.Tab_Control_EBSD.Controls.Add(Me.Results)
        Me.Tab_Control_EBSD.Controls.Add(Me.Textures)
        Me.Tab_Control_EBSD.Controls.Add(Me.Partitioning)
        Me.Tab_Control_EBSD.Controls.Add(Me.Tools)
        Me.Tab_Control_EBSD.Controls.Add(Me.Options)
        Me.Tab_Control_EBSD.Controls.Add(Me.Data_Base)
        Me.Tab_Control_EBSD.Controls.Add(Me.Save_Exports)
        Me.Tab_Control_EBSD.Controls.Add(Me.Reconstruction)
        Me.Tab_Control_EBSD.Controls.Add(Me.NanoIndentation)
        Me.Tab_Control_EBSD.ItemSize = New System.Drawing.Size(15, 18)
        Me.Tab_Control_EBSD.Location = New System.Drawing.Point(137, 1)
        Me.Tab_Control_EBSD.Margin = New System.Windows.Forms.Padding(0)
        Me.Tab_Control_EBSD.Name = "Tab_Control_EBSD"
        Me.Tab_Control_EBSD.SelectedIndex = 0
        Me.Tab_Control_EBSD.Size = New System.Drawing.Size(312, 892)
        Me.Tab_Control_EBSD.TabIndex = 545
        '
        'My_Data
        '
        Me.My_Data.AutoScroll = True
        Me.My_Data.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.My_Data.Controls.Add(Me.Panel1)
        Me.My_Data.Controls.Add(Me.Panel45)
        Me.My_Data.Controls.Add(Me.Panel29)
        Me.My_Data.Controls.Add(Me.Panel_Texture_Rotate_Data)
        Me.My_Data.Controls.Add(Me.Panel_Texture_Hexa_Conv)
        Me.My_Data.Location = New System.Drawing.Point(4, 22)
        Me.My_Data.Margin = New System.Windows.Forms.Padding(0)
        Me.My_Data.Name = "My_Data"
        Me.My_Data.Size = New System.Drawing.Size(304, 866)
        Me.My_Data.TabIndex = 0
        Me.My_Data.Text = "My Data"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.Label256)
        Me.Panel1.Controls.Add(Me.btn_6_XD_YB_ZR)
        Me.Panel1.Controls.Add(Me.btn_4_XH_YG_ZS)
        Me.Panel1.Controls.Add(Me.btn_8_XG_YH_ZR)
        Me.Panel1.Controls.Add(Me.btn_3_XD_YH_ZS)
        Me.Panel1.Controls.Add(Me.btn_5_XB_YG_ZR)
        Me.Panel1.Controls.Add(Me.btn_1_XG_YB_ZS)
        Me.Panel1.Controls.Add(Me.btn_2_XB_YD_ZS)
        Me.Panel1.Controls.Add(Me.btn_7_XH_YD_ZR)
        Me.Panel1.Location = New System.Drawing.Point(3, 233)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(279, 134)
        Me.Panel1.TabIndex = 413
        '
        'Label256
        '
        Me.Label256.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label256.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label256.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label256.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label256.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label256.Location = New System.Drawing.Point(0, 0)
        Me.Label256.Name = "Label256"
        Me.Label256.Size = New System.Drawing.Size(279, 19)
        Me.Label256.TabIndex = 42
        Me.Label256.Text = "Map Reference System"
        '
        'btn_6_XD_YB_ZR
        '
        Me.btn_6_XD_YB_ZR.BackColor = System.Drawing.Color.Transparent
        Me.btn_6_XD_YB_ZR.BackgroundImage = My.Resources.Resources._1_XD_YB_ZR_BLEU
        Me.btn_6_XD_YB_ZR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_6_XD_YB_ZR.FlatAppearance.BorderSize = 0
        Me.btn_6_XD_YB_ZR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_6_XD_YB_ZR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_6_XD_YB_ZR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_6_XD_YB_ZR.Location = New System.Drawing.Point(83, 80)
        Me.btn_6_XD_YB_ZR.Name = "btn_6_XD_YB_ZR"
        Me.btn_6_XD_YB_ZR.Size = New System.Drawing.Size(40, 40)
        Me.btn_6_XD_YB_ZR.TabIndex = 0
        Me.btn_6_XD_YB_ZR.UseVisualStyleBackColor = False
        '
        'btn_4_XH_YG_ZS
        '
        Me.btn_4_XH_YG_ZS.BackColor = System.Drawing.Color.Transparent
        Me.btn_4_XH_YG_ZS.BackgroundImage = My.Resources.Resources._8_XH_YG_ZS_BLEU
        Me.btn_4_XH_YG_ZS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_4_XH_YG_ZS.FlatAppearance.BorderSize = 0
        Me.btn_4_XH_YG_ZS.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_4_XH_YG_ZS.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_4_XH_YG_ZS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_4_XH_YG_ZS.Location = New System.Drawing.Point(203, 29)
        Me.btn_4_XH_YG_ZS.Name = "btn_4_XH_YG_ZS"
        Me.btn_4_XH_YG_ZS.Size = New System.Drawing.Size(40, 40)
        Me.btn_4_XH_YG_ZS.TabIndex = 0
        Me.btn_4_XH_YG_ZS.UseVisualStyleBackColor = False
        '
        'btn_8_XG_YH_ZR
        '
        Me.btn_8_XG_YH_ZR.BackColor = System.Drawing.Color.Transparent
        Me.btn_8_XG_YH_ZR.BackgroundImage = My.Resources.Resources._4_XG_YH_ZR_BLEU
        Me.btn_8_XG_YH_ZR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_8_XG_YH_ZR.FlatAppearance.BorderSize = 0
        Me.btn_8_XG_YH_ZR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_8_XG_YH_ZR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_8_XG_YH_ZR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_8_XG_YH_ZR.Location = New System.Drawing.Point(203, 80)
        Me.btn_8_XG_YH_ZR.Name = "btn_8_XG_YH_ZR"
        Me.btn_8_XG_YH_ZR.Size = New System.Drawing.Size(40, 40)
        Me.btn_8_XG_YH_ZR.TabIndex = 0
        Me.btn_8_XG_YH_ZR.UseVisualStyleBackColor = False
        '
        'btn_3_XD_YH_ZS
        '
        Me.btn_3_XD_YH_ZS.BackColor = System.Drawing.Color.Transparent
        Me.btn_3_XD_YH_ZS.BackgroundImage = My.Resources.Resources._7_XD_YH_ZS_BLEU
        Me.btn_3_XD_YH_ZS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_3_XD_YH_ZS.FlatAppearance.BorderSize = 0
        Me.btn_3_XD_YH_ZS.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_3_XD_YH_ZS.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_3_XD_YH_ZS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_3_XD_YH_ZS.Location = New System.Drawing.Point(143, 29)
        Me.btn_3_XD_YH_ZS.Name = "btn_3_XD_YH_ZS"
        Me.btn_3_XD_YH_ZS.Size = New System.Drawing.Size(40, 40)
        Me.btn_3_XD_YH_ZS.TabIndex = 0
        Me.btn_3_XD_YH_ZS.UseVisualStyleBackColor = False
        '
        'btn_5_XB_YG_ZR
        '
        Me.btn_5_XB_YG_ZR.BackColor = System.Drawing.Color.Transparent
        Me.btn_5_XB_YG_ZR.BackgroundImage = My.Resources.Resources._2_XB_YD_ZR_BLEU
        Me.btn_5_XB_YG_ZR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_5_XB_YG_ZR.FlatAppearance.BorderSize = 0
        Me.btn_5_XB_YG_ZR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_5_XB_YG_ZR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_5_XB_YG_ZR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_5_XB_YG_ZR.Location = New System.Drawing.Point(23, 80)
        Me.btn_5_XB_YG_ZR.Name = "btn_5_XB_YG_ZR"
        Me.btn_5_XB_YG_ZR.Size = New System.Drawing.Size(40, 40)
        Me.btn_5_XB_YG_ZR.TabIndex = 0
        Me.btn_5_XB_YG_ZR.UseVisualStyleBackColor = False
        '
        'btn_1_XG_YB_ZS
        '
        Me.btn_1_XG_YB_ZS.BackColor = System.Drawing.Color.Transparent
        Me.btn_1_XG_YB_ZS.BackgroundImage = My.Resources.Resources._6_XG_YB_ZS_VERT
        Me.btn_1_XG_YB_ZS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_1_XG_YB_ZS.FlatAppearance.BorderSize = 0
        Me.btn_1_XG_YB_ZS.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_1_XG_YB_ZS.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_1_XG_YB_ZS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_1_XG_YB_ZS.Location = New System.Drawing.Point(23, 29)
        Me.btn_1_XG_YB_ZS.Name = "btn_1_XG_YB_ZS"
        Me.btn_1_XG_YB_ZS.Size = New System.Drawing.Size(40, 40)
        Me.btn_1_XG_YB_ZS.TabIndex = 0
        Me.btn_1_XG_YB_ZS.UseVisualStyleBackColor = False
        '
        'btn_2_XB_YD_ZS
        '
        Me.btn_2_XB_YD_ZS.BackColor = System.Drawing.Color.Transparent
        Me.btn_2_XB_YD_ZS.BackgroundImage = My.Resources.Resources._5_XB_YD_ZS_BLEU
        Me.btn_2_XB_YD_ZS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_2_XB_YD_ZS.FlatAppearance.BorderSize = 0
        Me.btn_2_XB_YD_ZS.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_2_XB_YD_ZS.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_2_XB_YD_ZS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_2_XB_YD_ZS.Location = New System.Drawing.Point(83, 29)
        Me.btn_2_XB_YD_ZS.Name = "btn_2_XB_YD_ZS"
        Me.btn_2_XB_YD_ZS.Size = New System.Drawing.Size(40, 40)
        Me.btn_2_XB_YD_ZS.TabIndex = 0
        Me.btn_2_XB_YD_ZS.UseVisualStyleBackColor = False
        '
        'btn_7_XH_YD_ZR
        '
        Me.btn_7_XH_YD_ZR.BackColor = System.Drawing.Color.Transparent
        Me.btn_7_XH_YD_ZR.BackgroundImage = My.Resources.Resources._3_XH_YD_ZR_BLEU
        Me.btn_7_XH_YD_ZR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_7_XH_YD_ZR.FlatAppearance.BorderSize = 0
        Me.btn_7_XH_YD_ZR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_7_XH_YD_ZR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_7_XH_YD_ZR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_7_XH_YD_ZR.Location = New System.Drawing.Point(143, 80)
        Me.btn_7_XH_YD_ZR.Name = "btn_7_XH_YD_ZR"
        Me.btn_7_XH_YD_ZR.Size = New System.Drawing.Size(40, 40)
        Me.btn_7_XH_YD_ZR.TabIndex = 0
        Me.btn_7_XH_YD_ZR.UseVisualStyleBackColor = False
        '
        'Panel45
        '
        Me.Panel45.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel45.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel45.Controls.Add(Me.Label13)
        Me.Panel45.Controls.Add(Me.TreeView_data_info)
        Me.Panel45.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel45.Location = New System.Drawing.Point(3, 3)
        Me.Panel45.Name = "Panel45"
        Me.Panel45.Size = New System.Drawing.Size(279, 228)
        Me.Panel45.TabIndex = 412
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label13.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label13.Location = New System.Drawing.Point(0, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(279, 19)
        Me.Label13.TabIndex = 42
        Me.Label13.Text = "Data Information"
        '
        'TreeView_data_info
        '
        Me.TreeView_data_info.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.TreeView_data_info.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView_data_info.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView_data_info.ForeColor = System.Drawing.Color.GhostWhite
        Me.TreeView_data_info.LineColor = System.Drawing.Color.Honeydew
        Me.TreeView_data_info.Location = New System.Drawing.Point(4, 25)
        Me.TreeView_data_info.Name = "TreeView_data_info"
        Me.TreeView_data_info.Size = New System.Drawing.Size(272, 200)
        Me.TreeView_data_info.TabIndex = 400
        '
        'Panel29
        '
        Me.Panel29.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel29.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel29.Controls.Add(Me.TB_dataset_name_rotZ)
        Me.Panel29.Controls.Add(Me.Label366)
        Me.Panel29.Controls.Add(Me.btn_map_z_rotation_angle)
        Me.Panel29.Controls.Add(Me.Label12)
        Me.Panel29.Controls.Add(Me.NUD_map_z_rotation_angle)
        Me.Panel29.Controls.Add(Me.Label14)
        Me.Panel29.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel29.Location = New System.Drawing.Point(3, 778)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(279, 83)
        Me.Panel29.TabIndex = 387
        '
        'TB_dataset_name_rotZ
        '
        Me.TB_dataset_name_rotZ.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_dataset_name_rotZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_dataset_name_rotZ.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_dataset_name_rotZ.Location = New System.Drawing.Point(132, 56)
        Me.TB_dataset_name_rotZ.Name = "TB_dataset_name_rotZ"
        Me.TB_dataset_name_rotZ.Size = New System.Drawing.Size(117, 20)
        Me.TB_dataset_name_rotZ.TabIndex = 153
        Me.TB_dataset_name_rotZ.Text = "Z-Rotated"
        Me.TB_dataset_name_rotZ.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label366
        '
        Me.Label366.AutoSize = True
        Me.Label366.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label366.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label366.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label366.Location = New System.Drawing.Point(3, 59)
        Me.Label366.Name = "Label366"
        Me.Label366.Size = New System.Drawing.Size(128, 15)
        Me.Label366.TabIndex = 152
        Me.Label366.Text = "Output Dataset Name"
        '
        'btn_map_z_rotation_angle
        '
        Me.btn_map_z_rotation_angle.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_map_z_rotation_angle.BackgroundImage = CType(resources.GetObject("btn_map_z_rotation_angle.BackgroundImage"), System.Drawing.Image)
        Me.btn_map_z_rotation_angle.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_map_z_rotation_angle.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_map_z_rotation_angle.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_map_z_rotation_angle.FlatAppearance.BorderSize = 0
        Me.btn_map_z_rotation_angle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_map_z_rotation_angle.Location = New System.Drawing.Point(255, 19)
        Me.btn_map_z_rotation_angle.Name = "btn_map_z_rotation_angle"
        Me.btn_map_z_rotation_angle.Size = New System.Drawing.Size(24, 64)
        Me.btn_map_z_rotation_angle.TabIndex = 122
        Me.btn_map_z_rotation_angle.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label12.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label12.Location = New System.Drawing.Point(0, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(279, 19)
        Me.Label12.TabIndex = 42
        Me.Label12.Text = "Map Z-rotation"
        '
        'NUD_map_z_rotation_angle
        '
        Me.NUD_map_z_rotation_angle.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_map_z_rotation_angle.DecimalPlaces = 1
        Me.NUD_map_z_rotation_angle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_map_z_rotation_angle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_map_z_rotation_angle.Location = New System.Drawing.Point(153, 27)
        Me.NUD_map_z_rotation_angle.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_map_z_rotation_angle.Minimum = New Decimal(New Integer() {180, 0, 0, -2147483648})
        Me.NUD_map_z_rotation_angle.Name = "NUD_map_z_rotation_angle"
        Me.NUD_map_z_rotation_angle.Size = New System.Drawing.Size(60, 20)
        Me.NUD_map_z_rotation_angle.TabIndex = 130
        Me.NUD_map_z_rotation_angle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_map_z_rotation_angle.Value = New Decimal(New Integer() {45, 0, 0, 0})
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label14.Location = New System.Drawing.Point(40, 29)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(107, 15)
        Me.Label14.TabIndex = 131
        Me.Label14.Text = "Rotation angle (°):"
        '
        'Panel_Texture_Rotate_Data
        '
        Me.Panel_Texture_Rotate_Data.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Texture_Rotate_Data.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel_Texture_Rotate_Data.Controls.Add(Me.TB_dataset_name_rotdata)
        Me.Panel_Texture_Rotate_Data.Controls.Add(Me.Label367)
        Me.Panel_Texture_Rotate_Data.Controls.Add(Me.Label8)
        Me.Panel_Texture_Rotate_Data.Controls.Add(Me.PictureBox_Rotation)
        Me.Panel_Texture_Rotate_Data.Controls.Add(Me.Lbl_Z_Phi2_ebsd)
        Me.Panel_Texture_Rotate_Data.Controls.Add(Me.Lbl_Y_Phi0_ebsd)
        Me.Panel_Texture_Rotate_Data.Controls.Add(Me.NUD_CLMN_Rot_Axe_Z_ebsd)
        Me.Panel_Texture_Rotate_Data.Controls.Add(Me.NUD_CLMN_Rot_Axe_Y_ebsd)
        Me.Panel_Texture_Rotate_Data.Controls.Add(Me.NUD_CLMN_Rot_Axe_X_ebsd)
        Me.Panel_Texture_Rotate_Data.Controls.Add(Me.NUD_CLMN_Rot_Angle_ebsd)
        Me.Panel_Texture_Rotate_Data.Controls.Add(Me.Lbl_Rot_Axis_Angle_ebsd)
        Me.Panel_Texture_Rotate_Data.Controls.Add(Me.Lbl_X_Phi1_ebsd)
        Me.Panel_Texture_Rotate_Data.Controls.Add(Me.Rb_Euler_Angle_ebsd)
        Me.Panel_Texture_Rotate_Data.Controls.Add(Me.Rb_Axis_Angle_ebsd)
        Me.Panel_Texture_Rotate_Data.Controls.Add(Me.btn_rot_data)
        Me.Panel_Texture_Rotate_Data.Controls.Add(Me.CB_create_atmROT)
        Me.Panel_Texture_Rotate_Data.Controls.Add(Me.Label_Texture_Rotate_Data)
        Me.Panel_Texture_Rotate_Data.Location = New System.Drawing.Point(3, 455)
        Me.Panel_Texture_Rotate_Data.Name = "Panel_Texture_Rotate_Data"
        Me.Panel_Texture_Rotate_Data.Size = New System.Drawing.Size(279, 317)
        Me.Panel_Texture_Rotate_Data.TabIndex = 383
        '
        'TB_dataset_name_rotdata
        '
        Me.TB_dataset_name_rotdata.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_dataset_name_rotdata.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_dataset_name_rotdata.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_dataset_name_rotdata.Location = New System.Drawing.Point(132, 290)
        Me.TB_dataset_name_rotdata.Name = "TB_dataset_name_rotdata"
        Me.TB_dataset_name_rotdata.Size = New System.Drawing.Size(117, 20)
        Me.TB_dataset_name_rotdata.TabIndex = 155
        Me.TB_dataset_name_rotdata.Text = "Data-Rotated"
        Me.TB_dataset_name_rotdata.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label367
        '
        Me.Label367.AutoSize = True
        Me.Label367.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label367.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label367.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label367.Location = New System.Drawing.Point(3, 293)
        Me.Label367.Name = "Label367"
        Me.Label367.Size = New System.Drawing.Size(128, 15)
        Me.Label367.TabIndex = 154
        Me.Label367.Text = "Output Dataset Name"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Location = New System.Drawing.Point(25, 178)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(63, 44)
        Me.Label8.TabIndex = 152
        Me.Label8.Text = "Rotation Preview"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PictureBox_Rotation
        '
        Me.PictureBox_Rotation.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox_Rotation.Location = New System.Drawing.Point(94, 147)
        Me.PictureBox_Rotation.Name = "PictureBox_Rotation"
        Me.PictureBox_Rotation.Size = New System.Drawing.Size(120, 120)
        Me.PictureBox_Rotation.TabIndex = 151
        Me.PictureBox_Rotation.TabStop = False
        '
        'Lbl_Z_Phi2_ebsd
        '
        Me.Lbl_Z_Phi2_ebsd.AutoSize = True
        Me.Lbl_Z_Phi2_ebsd.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Z_Phi2_ebsd.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Z_Phi2_ebsd.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Z_Phi2_ebsd.Location = New System.Drawing.Point(29, 100)
        Me.Lbl_Z_Phi2_ebsd.Name = "Lbl_Z_Phi2_ebsd"
        Me.Lbl_Z_Phi2_ebsd.Size = New System.Drawing.Size(113, 15)
        Me.Lbl_Z_Phi2_ebsd.TabIndex = 150
        Me.Lbl_Z_Phi2_ebsd.Text = "Sample Rot. Axis Z:"
        Me.Lbl_Z_Phi2_ebsd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_Y_Phi0_ebsd
        '
        Me.Lbl_Y_Phi0_ebsd.AutoSize = True
        Me.Lbl_Y_Phi0_ebsd.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Y_Phi0_ebsd.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Y_Phi0_ebsd.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Y_Phi0_ebsd.Location = New System.Drawing.Point(29, 76)
        Me.Lbl_Y_Phi0_ebsd.Name = "Lbl_Y_Phi0_ebsd"
        Me.Lbl_Y_Phi0_ebsd.Size = New System.Drawing.Size(113, 15)
        Me.Lbl_Y_Phi0_ebsd.TabIndex = 149
        Me.Lbl_Y_Phi0_ebsd.Text = "Sample Rot. Axis Y:"
        Me.Lbl_Y_Phi0_ebsd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NUD_CLMN_Rot_Axe_Z_ebsd
        '
        Me.NUD_CLMN_Rot_Axe_Z_ebsd.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_CLMN_Rot_Axe_Z_ebsd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_CLMN_Rot_Axe_Z_ebsd.DecimalPlaces = 3
        Me.NUD_CLMN_Rot_Axe_Z_ebsd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_CLMN_Rot_Axe_Z_ebsd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_CLMN_Rot_Axe_Z_ebsd.Location = New System.Drawing.Point(147, 97)
        Me.NUD_CLMN_Rot_Axe_Z_ebsd.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_CLMN_Rot_Axe_Z_ebsd.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_CLMN_Rot_Axe_Z_ebsd.Name = "NUD_CLMN_Rot_Axe_Z_ebsd"
        Me.NUD_CLMN_Rot_Axe_Z_ebsd.Size = New System.Drawing.Size(72, 20)
        Me.NUD_CLMN_Rot_Axe_Z_ebsd.TabIndex = 148
        Me.NUD_CLMN_Rot_Axe_Z_ebsd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_CLMN_Rot_Axe_Z_ebsd.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_CLMN_Rot_Axe_Y_ebsd
        '
        Me.NUD_CLMN_Rot_Axe_Y_ebsd.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_CLMN_Rot_Axe_Y_ebsd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_CLMN_Rot_Axe_Y_ebsd.DecimalPlaces = 3
        Me.NUD_CLMN_Rot_Axe_Y_ebsd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_CLMN_Rot_Axe_Y_ebsd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_CLMN_Rot_Axe_Y_ebsd.Location = New System.Drawing.Point(147, 73)
        Me.NUD_CLMN_Rot_Axe_Y_ebsd.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_CLMN_Rot_Axe_Y_ebsd.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_CLMN_Rot_Axe_Y_ebsd.Name = "NUD_CLMN_Rot_Axe_Y_ebsd"
        Me.NUD_CLMN_Rot_Axe_Y_ebsd.Size = New System.Drawing.Size(72, 20)
        Me.NUD_CLMN_Rot_Axe_Y_ebsd.TabIndex = 147
        Me.NUD_CLMN_Rot_Axe_Y_ebsd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_CLMN_Rot_Axe_X_ebsd
        '
        Me.NUD_CLMN_Rot_Axe_X_ebsd.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_CLMN_Rot_Axe_X_ebsd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_CLMN_Rot_Axe_X_ebsd.DecimalPlaces = 3
        Me.NUD_CLMN_Rot_Axe_X_ebsd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_CLMN_Rot_Axe_X_ebsd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_CLMN_Rot_Axe_X_ebsd.Location = New System.Drawing.Point(147, 49)
        Me.NUD_CLMN_Rot_Axe_X_ebsd.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_CLMN_Rot_Axe_X_ebsd.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_CLMN_Rot_Axe_X_ebsd.Name = "NUD_CLMN_Rot_Axe_X_ebsd"
        Me.NUD_CLMN_Rot_Axe_X_ebsd.Size = New System.Drawing.Size(72, 20)
        Me.NUD_CLMN_Rot_Axe_X_ebsd.TabIndex = 146
        Me.NUD_CLMN_Rot_Axe_X_ebsd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_CLMN_Rot_Angle_ebsd
        '
        Me.NUD_CLMN_Rot_Angle_ebsd.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_CLMN_Rot_Angle_ebsd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_CLMN_Rot_Angle_ebsd.DecimalPlaces = 1
        Me.NUD_CLMN_Rot_Angle_ebsd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_CLMN_Rot_Angle_ebsd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_CLMN_Rot_Angle_ebsd.Location = New System.Drawing.Point(147, 121)
        Me.NUD_CLMN_Rot_Angle_ebsd.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        Me.NUD_CLMN_Rot_Angle_ebsd.Minimum = New Decimal(New Integer() {3600, 0, 0, -2147483648})
        Me.NUD_CLMN_Rot_Angle_ebsd.Name = "NUD_CLMN_Rot_Angle_ebsd"
        Me.NUD_CLMN_Rot_Angle_ebsd.Size = New System.Drawing.Size(72, 20)
        Me.NUD_CLMN_Rot_Angle_ebsd.TabIndex = 145
        Me.NUD_CLMN_Rot_Angle_ebsd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Lbl_Rot_Axis_Angle_ebsd
        '
        Me.Lbl_Rot_Axis_Angle_ebsd.AutoSize = True
        Me.Lbl_Rot_Axis_Angle_ebsd.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Rot_Axis_Angle_ebsd.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rot_Axis_Angle_ebsd.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Rot_Axis_Angle_ebsd.Location = New System.Drawing.Point(33, 123)
        Me.Lbl_Rot_Axis_Angle_ebsd.Name = "Lbl_Rot_Axis_Angle_ebsd"
        Me.Lbl_Rot_Axis_Angle_ebsd.Size = New System.Drawing.Size(109, 15)
        Me.Lbl_Rot_Axis_Angle_ebsd.TabIndex = 144
        Me.Lbl_Rot_Axis_Angle_ebsd.Text = "Rotation Angle (°):"
        Me.Lbl_Rot_Axis_Angle_ebsd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_X_Phi1_ebsd
        '
        Me.Lbl_X_Phi1_ebsd.AutoSize = True
        Me.Lbl_X_Phi1_ebsd.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_X_Phi1_ebsd.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_X_Phi1_ebsd.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_X_Phi1_ebsd.Location = New System.Drawing.Point(29, 52)
        Me.Lbl_X_Phi1_ebsd.Name = "Lbl_X_Phi1_ebsd"
        Me.Lbl_X_Phi1_ebsd.Size = New System.Drawing.Size(113, 15)
        Me.Lbl_X_Phi1_ebsd.TabIndex = 143
        Me.Lbl_X_Phi1_ebsd.Text = "Sample Rot. Axis X:"
        Me.Lbl_X_Phi1_ebsd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Rb_Euler_Angle_ebsd
        '
        Me.Rb_Euler_Angle_ebsd.AutoSize = True
        Me.Rb_Euler_Angle_ebsd.BackColor = System.Drawing.Color.Transparent
        Me.Rb_Euler_Angle_ebsd.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rb_Euler_Angle_ebsd.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Rb_Euler_Angle_ebsd.Location = New System.Drawing.Point(132, 25)
        Me.Rb_Euler_Angle_ebsd.Name = "Rb_Euler_Angle_ebsd"
        Me.Rb_Euler_Angle_ebsd.Size = New System.Drawing.Size(92, 19)
        Me.Rb_Euler_Angle_ebsd.TabIndex = 142
        Me.Rb_Euler_Angle_ebsd.Text = "Euler angles"
        Me.Rb_Euler_Angle_ebsd.UseVisualStyleBackColor = False
        '
        'Rb_Axis_Angle_ebsd
        '
        Me.Rb_Axis_Angle_ebsd.AutoSize = True
        Me.Rb_Axis_Angle_ebsd.BackColor = System.Drawing.Color.Transparent
        Me.Rb_Axis_Angle_ebsd.Checked = True
        Me.Rb_Axis_Angle_ebsd.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rb_Axis_Angle_ebsd.ForeColor = System.Drawing.Color.GreenYellow
        Me.Rb_Axis_Angle_ebsd.Location = New System.Drawing.Point(26, 25)
        Me.Rb_Axis_Angle_ebsd.Name = "Rb_Axis_Angle_ebsd"
        Me.Rb_Axis_Angle_ebsd.Size = New System.Drawing.Size(89, 19)
        Me.Rb_Axis_Angle_ebsd.TabIndex = 141
        Me.Rb_Axis_Angle_ebsd.TabStop = True
        Me.Rb_Axis_Angle_ebsd.Text = "Axis - Angle"
        Me.Rb_Axis_Angle_ebsd.UseVisualStyleBackColor = False
        '
        'btn_rot_data
        '
        Me.btn_rot_data.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_rot_data.BackgroundImage = CType(resources.GetObject("btn_rot_data.BackgroundImage"), System.Drawing.Image)
        Me.btn_rot_data.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_rot_data.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_rot_data.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
    End Sub
End Class
