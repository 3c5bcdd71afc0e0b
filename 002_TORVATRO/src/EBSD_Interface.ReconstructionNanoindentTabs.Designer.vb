Partial Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne pas la modifier à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart22()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EBSD_Interface))
        '
        'btn_GRec_grdetect
        '
        Me.btn_GRec_grdetect.Location = New System.Drawing.Point(255, 19)
        Me.btn_GRec_grdetect.Name = "btn_GRec_grdetect"
        Me.btn_GRec_grdetect.Size = New System.Drawing.Size(24, 161)
        Me.btn_GRec_grdetect.TabIndex = 122
        Me.btn_GRec_grdetect.UseVisualStyleBackColor = False
        '
        'Label307
        '
        Me.Label307.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label307.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label307.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label307.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label307.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label307.Location = New System.Drawing.Point(0, 0)
        Me.Label307.Name = "Label307"
        Me.Label307.Size = New System.Drawing.Size(279, 19)
        Me.Label307.TabIndex = 42
        Me.Label307.Text = "2 - Parent Grains Detection"
        '
        'Panel90
        '
        Me.Panel90.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel90.Controls.Add(Me.btn_variants)
        Me.Panel90.Controls.Add(Me.Label310)
        Me.Panel90.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel90.Location = New System.Drawing.Point(3, 257)
        Me.Panel90.Name = "Panel90"
        Me.Panel90.Size = New System.Drawing.Size(279, 120)
        Me.Panel90.TabIndex = 411
        '
        'btn_variants
        '
        Me.btn_variants.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_variants.BackgroundImage = CType(resources.GetObject("btn_variants.BackgroundImage"), System.Drawing.Image)
        Me.btn_variants.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_variants.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_variants.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_variants.FlatAppearance.BorderSize = 0
        Me.btn_variants.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_variants.Location = New System.Drawing.Point(255, 19)
        Me.btn_variants.Name = "btn_variants"
        Me.btn_variants.Size = New System.Drawing.Size(24, 101)
        Me.btn_variants.TabIndex = 122
        Me.btn_variants.UseVisualStyleBackColor = False
        '
        'Label310
        '
        Me.Label310.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label310.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label310.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label310.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label310.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label310.Location = New System.Drawing.Point(0, 0)
        Me.Label310.Name = "Label310"
        Me.Label310.Size = New System.Drawing.Size(279, 19)
        Me.Label310.TabIndex = 42
        Me.Label310.Text = "2 - Variants certain"
        '
        'Panel95
        '
        Me.Panel95.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel95.Controls.Add(Me.Button21)
        Me.Panel95.Controls.Add(Me.Label323)
        Me.Panel95.Location = New System.Drawing.Point(3, 383)
        Me.Panel95.Name = "Panel95"
        Me.Panel95.Size = New System.Drawing.Size(279, 114)
        Me.Panel95.TabIndex = 320
        '
        'Button21
        '
        Me.Button21.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button21.BackgroundImage = CType(resources.GetObject("Button21.BackgroundImage"), System.Drawing.Image)
        Me.Button21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button21.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button21.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.Button21.FlatAppearance.BorderSize = 0
        Me.Button21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button21.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button21.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button21.Location = New System.Drawing.Point(255, 19)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(24, 95)
        Me.Button21.TabIndex = 154
        Me.Button21.UseVisualStyleBackColor = False
        '
        'Label323
        '
        Me.Label323.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label323.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label323.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label323.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label323.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label323.Location = New System.Drawing.Point(0, 0)
        Me.Label323.Name = "Label323"
        Me.Label323.Size = New System.Drawing.Size(279, 19)
        Me.Label323.TabIndex = 42
        Me.Label323.Text = "Exclude Boundaries"
        '
        'Panel92
        '
        Me.Panel92.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel92.Controls.Add(Me.Button18)
        Me.Panel92.Controls.Add(Me.Label316)
        Me.Panel92.Location = New System.Drawing.Point(3, 503)
        Me.Panel92.Name = "Panel92"
        Me.Panel92.Size = New System.Drawing.Size(279, 91)
        Me.Panel92.TabIndex = 383
        '
        'Button18
        '
        Me.Button18.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button18.BackgroundImage = CType(resources.GetObject("Button18.BackgroundImage"), System.Drawing.Image)
        Me.Button18.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button18.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button18.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.Button18.FlatAppearance.BorderSize = 0
        Me.Button18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button18.Location = New System.Drawing.Point(255, 19)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(24, 72)
        Me.Button18.TabIndex = 122
        Me.Button18.UseVisualStyleBackColor = False
        '
        'Label316
        '
        Me.Label316.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label316.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label316.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label316.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label316.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label316.Location = New System.Drawing.Point(0, 0)
        Me.Label316.Name = "Label316"
        Me.Label316.Size = New System.Drawing.Size(279, 19)
        Me.Label316.TabIndex = 42
        Me.Label316.Text = "Grain Boundaries Completion"
        '
        'NanoIndentation
        '
        Me.NanoIndentation.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NanoIndentation.Controls.Add(Me.FlowLayoutPanel11)
        Me.NanoIndentation.Location = New System.Drawing.Point(4, 22)
        Me.NanoIndentation.Name = "NanoIndentation"
        Me.NanoIndentation.Size = New System.Drawing.Size(304, 866)
        Me.NanoIndentation.TabIndex = 26
        Me.NanoIndentation.Text = "NanoIndentation"
        '
        'FlowLayoutPanel11
        '
        Me.FlowLayoutPanel11.Controls.Add(Me.Panel_NANO_MyData)
        Me.FlowLayoutPanel11.Controls.Add(Me.Panel_NANO_IndentationZone)
        Me.FlowLayoutPanel11.Controls.Add(Me.Panel_NANO_Grains)
        Me.FlowLayoutPanel11.Controls.Add(Me.Panel_NANO_Export)
        Me.FlowLayoutPanel11.Controls.Add(Me.Panel_NANO_DisplayLayer)
        Me.FlowLayoutPanel11.Controls.Add(Me.Panel_NANO_Graph)
        Me.FlowLayoutPanel11.Location = New System.Drawing.Point(3, 4)
        Me.FlowLayoutPanel11.Name = "FlowLayoutPanel11"
        Me.FlowLayoutPanel11.Size = New System.Drawing.Size(283, 1102)
        Me.FlowLayoutPanel11.TabIndex = 456
        '
        'Panel_NANO_MyData
        '
        Me.Panel_NANO_MyData.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_NANO_MyData.Controls.Add(Me.Label321)
        Me.Panel_NANO_MyData.Controls.Add(Me.combo_machine_type)
        Me.Panel_NANO_MyData.Controls.Add(Me.NUD_Nano_StepX)
        Me.Panel_NANO_MyData.Controls.Add(Me.NUD_Nano_StepY)
        Me.Panel_NANO_MyData.Controls.Add(Me.NUD_Nano_NbPtY)
        Me.Panel_NANO_MyData.Controls.Add(Me.NUD_Nano_NbPtX)
        Me.Panel_NANO_MyData.Controls.Add(Me.lbl_stepX)
        Me.Panel_NANO_MyData.Controls.Add(Me.Label308)
        Me.Panel_NANO_MyData.Controls.Add(Me.Label306)
        Me.Panel_NANO_MyData.Controls.Add(Me.Label329)
        Me.Panel_NANO_MyData.Controls.Add(Me.btn_nano_loaddata)
        Me.Panel_NANO_MyData.Controls.Add(Me.lbl_NANO_MyData)
        Me.Panel_NANO_MyData.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_NANO_MyData.Location = New System.Drawing.Point(3, 3)
        Me.Panel_NANO_MyData.Name = "Panel_NANO_MyData"
        Me.Panel_NANO_MyData.Size = New System.Drawing.Size(279, 155)
        Me.Panel_NANO_MyData.TabIndex = 414
        '
        'Label321
        '
        Me.Label321.AutoSize = True
        Me.Label321.BackColor = System.Drawing.Color.Transparent
        Me.Label321.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label321.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label321.Location = New System.Drawing.Point(3, 33)
        Me.Label321.Name = "Label321"
        Me.Label321.Size = New System.Drawing.Size(47, 15)
        Me.Label321.TabIndex = 423
        Me.Label321.Text = "Device:"
        '
        'combo_machine_type
        '
        Me.combo_machine_type.BackColor = System.Drawing.Color.DodgerBlue
        Me.combo_machine_type.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.combo_machine_type.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo_machine_type.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.combo_machine_type.FormattingEnabled = True
        Me.combo_machine_type.Items.AddRange(New Object() {"OXFORD | FT-NMT04 In-Situ SEM", "---------", "Contact us to add new device:", "contact@software.example"})
        Me.combo_machine_type.Location = New System.Drawing.Point(50, 31)
        Me.combo_machine_type.Name = "combo_machine_type"
        Me.combo_machine_type.Size = New System.Drawing.Size(226, 21)
        Me.combo_machine_type.TabIndex = 424
        '
        'NUD_Nano_StepX
        '
        Me.NUD_Nano_StepX.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Nano_StepX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Nano_StepX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Nano_StepX.Location = New System.Drawing.Point(216, 102)
        Me.NUD_Nano_StepX.Maximum = New Decimal(New Integer() {15000000, 0, 0, 0})
        Me.NUD_Nano_StepX.Name = "NUD_Nano_StepX"
        Me.NUD_Nano_StepX.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Nano_StepX.TabIndex = 422
        Me.NUD_Nano_StepX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Nano_StepX.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_Nano_StepY
        '
        Me.NUD_Nano_StepY.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Nano_StepY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Nano_StepY.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Nano_StepY.Location = New System.Drawing.Point(216, 129)
        Me.NUD_Nano_StepY.Maximum = New Decimal(New Integer() {15000000, 0, 0, 0})
        Me.NUD_Nano_StepY.Name = "NUD_Nano_StepY"
        Me.NUD_Nano_StepY.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Nano_StepY.TabIndex = 422
        Me.NUD_Nano_StepY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Nano_StepY.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_Nano_NbPtY
        '
        Me.NUD_Nano_NbPtY.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Nano_NbPtY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Nano_NbPtY.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Nano_NbPtY.Location = New System.Drawing.Point(68, 128)
        Me.NUD_Nano_NbPtY.Maximum = New Decimal(New Integer() {15000000, 0, 0, 0})
        Me.NUD_Nano_NbPtY.Name = "NUD_Nano_NbPtY"
        Me.NUD_Nano_NbPtY.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Nano_NbPtY.TabIndex = 422
        Me.NUD_Nano_NbPtY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Nano_NbPtY.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_Nano_NbPtX
        '
        Me.NUD_Nano_NbPtX.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Nano_NbPtX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Nano_NbPtX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Nano_NbPtX.Location = New System.Drawing.Point(68, 102)
        Me.NUD_Nano_NbPtX.Maximum = New Decimal(New Integer() {15000000, 0, 0, 0})
        Me.NUD_Nano_NbPtX.Name = "NUD_Nano_NbPtX"
        Me.NUD_Nano_NbPtX.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Nano_NbPtX.TabIndex = 422
        Me.NUD_Nano_NbPtX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Nano_NbPtX.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'lbl_stepX
        '
        Me.lbl_stepX.AutoSize = True
        Me.lbl_stepX.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_stepX.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_stepX.Location = New System.Drawing.Point(140, 104)
        Me.lbl_stepX.Name = "lbl_stepX"
        Me.lbl_stepX.Size = New System.Drawing.Size(77, 15)
        Me.lbl_stepX.TabIndex = 420
        Me.lbl_stepX.Text = "Step X [µm]:"
        '
        'Label308
        '
        Me.Label308.AutoSize = True
        Me.Label308.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label308.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label308.Location = New System.Drawing.Point(140, 131)
        Me.Label308.Name = "Label308"
        Me.Label308.Size = New System.Drawing.Size(77, 15)
        Me.Label308.TabIndex = 420
        Me.Label308.Text = "Step Y [µm]:"
        '
        'Label306
        '
        Me.Label306.AutoSize = True
        Me.Label306.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label306.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label306.Location = New System.Drawing.Point(14, 130)
        Me.Label306.Name = "Label306"
        Me.Label306.Size = New System.Drawing.Size(51, 15)
        Me.Label306.TabIndex = 420
        Me.Label306.Text = "Nb pt Y:"
        '
        'Label329
        '
        Me.Label329.AutoSize = True
        Me.Label329.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label329.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label329.Location = New System.Drawing.Point(14, 105)
        Me.Label329.Name = "Label329"
        Me.Label329.Size = New System.Drawing.Size(51, 15)
        Me.Label329.TabIndex = 420
        Me.Label329.Text = "Nb pt X:"
        '
        'btn_nano_loaddata
        '
        Me.btn_nano_loaddata.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_nano_loaddata.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_nano_loaddata.FlatAppearance.BorderSize = 0
        Me.btn_nano_loaddata.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_nano_loaddata.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_nano_loaddata.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_nano_loaddata.Location = New System.Drawing.Point(4, 60)
        Me.btn_nano_loaddata.Name = "btn_nano_loaddata"
        Me.btn_nano_loaddata.Size = New System.Drawing.Size(272, 33)
        Me.btn_nano_loaddata.TabIndex = 415
        Me.btn_nano_loaddata.Text = "Select Indentation Files Folder"
        Me.btn_nano_loaddata.UseVisualStyleBackColor = False
        '
        'lbl_NANO_MyData
        '
        Me.lbl_NANO_MyData.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lbl_NANO_MyData.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_NANO_MyData.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_NANO_MyData.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_NANO_MyData.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_NANO_MyData.Location = New System.Drawing.Point(0, 0)
        Me.lbl_NANO_MyData.Name = "lbl_NANO_MyData"
        Me.lbl_NANO_MyData.Size = New System.Drawing.Size(279, 19)
        Me.lbl_NANO_MyData.TabIndex = 42
        Me.lbl_NANO_MyData.Text = "1 - My Data"
        '
        'Panel_NANO_IndentationZone
        '
        Me.Panel_NANO_IndentationZone.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_NANO_IndentationZone.Controls.Add(Me.lbl_nano_line_thick_grid)
        Me.Panel_NANO_IndentationZone.Controls.Add(Me.NUD_nano_line_thick_grid)
        Me.Panel_NANO_IndentationZone.Controls.Add(Me.Label362)
        Me.Panel_NANO_IndentationZone.Controls.Add(Me.Button2)
        Me.Panel_NANO_IndentationZone.Controls.Add(Me.Label363)
        Me.Panel_NANO_IndentationZone.Controls.Add(Me.Label357)
        Me.Panel_NANO_IndentationZone.Controls.Add(Me.Label359)
        Me.Panel_NANO_IndentationZone.Controls.Add(Me.Label349)
        Me.Panel_NANO_IndentationZone.Controls.Add(Me.Label350)
        Me.Panel_NANO_IndentationZone.Controls.Add(Me.Label347)
        Me.Panel_NANO_IndentationZone.Controls.Add(Me.Label348)
        Me.Panel_NANO_IndentationZone.Controls.Add(Me.NUD_interp_H)
        Me.Panel_NANO_IndentationZone.Controls.Add(Me.Label346)
        Me.Panel_NANO_IndentationZone.Controls.Add(Me.NUD_interp_V)
        Me.Panel_NANO_IndentationZone.Controls.Add(Me.Label344)
        Me.Panel_NANO_IndentationZone.Controls.Add(Me.lbl_NANO_IndentationZone)
        Me.Panel_NANO_IndentationZone.Controls.Add(Me.NUD_pt1_Y)
        Me.Panel_NANO_IndentationZone.Controls.Add(Me.NUD_pt3_X)
        Me.Panel_NANO_IndentationZone.Controls.Add(Me.Label330)
        Me.Panel_NANO_IndentationZone.Controls.Add(Me.NUD_pt3_Y)
        Me.Panel_NANO_IndentationZone.Controls.Add(Me.Label338)
        Me.Panel_NANO_IndentationZone.Controls.Add(Me.Label332)
        Me.Panel_NANO_IndentationZone.Controls.Add(Me.NUD_pt4_Y)
        Me.Panel_NANO_IndentationZone.Controls.Add(Me.Label337)
        Me.Panel_NANO_IndentationZone.Controls.Add(Me.Label331)
        Me.Panel_NANO_IndentationZone.Controls.Add(Me.NUD_pt2_X)
        Me.Panel_NANO_IndentationZone.Controls.Add(Me.Label339)
        Me.Panel_NANO_IndentationZone.Controls.Add(Me.NUD_pt1_X)
        Me.Panel_NANO_IndentationZone.Controls.Add(Me.NUD_pt4_X)
        Me.Panel_NANO_IndentationZone.Controls.Add(Me.NUD_pt2_Y)
        Me.Panel_NANO_IndentationZone.Enabled = False
        Me.Panel_NANO_IndentationZone.Location = New System.Drawing.Point(3, 164)
        Me.Panel_NANO_IndentationZone.Name = "Panel_NANO_IndentationZone"
        Me.Panel_NANO_IndentationZone.Size = New System.Drawing.Size(279, 245)
        Me.Panel_NANO_IndentationZone.TabIndex = 417
        '
        'lbl_nano_line_thick_grid
        '
        Me.lbl_nano_line_thick_grid.AutoSize = True
        Me.lbl_nano_line_thick_grid.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_nano_line_thick_grid.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_nano_line_thick_grid.Location = New System.Drawing.Point(47, 215)
        Me.lbl_nano_line_thick_grid.Name = "lbl_nano_line_thick_grid"
        Me.lbl_nano_line_thick_grid.Size = New System.Drawing.Size(115, 15)
        Me.lbl_nano_line_thick_grid.TabIndex = 469
        Me.lbl_nano_line_thick_grid.Text = "Grid Line Thickness:"
        '
        'NUD_nano_line_thick_grid
        '
        Me.NUD_nano_line_thick_grid.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_nano_line_thick_grid.DecimalPlaces = 1
        Me.NUD_nano_line_thick_grid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_nano_line_thick_grid.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_nano_line_thick_grid.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_nano_line_thick_grid.Location = New System.Drawing.Point(168, 214)
        Me.NUD_nano_line_thick_grid.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_nano_line_thick_grid.Name = "NUD_nano_line_thick_grid"
        Me.NUD_nano_line_thick_grid.Size = New System.Drawing.Size(70, 20)
        Me.NUD_nano_line_thick_grid.TabIndex = 468
        Me.NUD_nano_line_thick_grid.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_nano_line_thick_grid.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label362
        '
        Me.Label362.AutoSize = True
        Me.Label362.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label362.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label362.Location = New System.Drawing.Point(51, 186)
        Me.Label362.Name = "Label362"
        Me.Label362.Size = New System.Drawing.Size(14, 15)
        Me.Label362.TabIndex = 466
        Me.Label362.Text = "X"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button2.BackgroundImage = My.Resources.Resources.pencil2_ghostwhite2
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button2.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Location = New System.Drawing.Point(255, 19)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(24, 226)
        Me.Button2.TabIndex = 122
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Label363
        '
        Me.Label363.AutoSize = True
        Me.Label363.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label363.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label363.Location = New System.Drawing.Point(151, 186)
        Me.Label363.Name = "Label363"
        Me.Label363.Size = New System.Drawing.Size(14, 15)
        Me.Label363.TabIndex = 467
        Me.Label363.Text = "Y"
        '
        'Label357
        '
        Me.Label357.AutoSize = True
        Me.Label357.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label357.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label357.Location = New System.Drawing.Point(51, 132)
        Me.Label357.Name = "Label357"
        Me.Label357.Size = New System.Drawing.Size(14, 15)
        Me.Label357.TabIndex = 464
        Me.Label357.Text = "X"
        '
        'Label359
        '
        Me.Label359.AutoSize = True
        Me.Label359.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label359.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label359.Location = New System.Drawing.Point(151, 132)
        Me.Label359.Name = "Label359"
        Me.Label359.Size = New System.Drawing.Size(14, 15)
        Me.Label359.TabIndex = 465
        Me.Label359.Text = "Y"
        '
        'Label349
        '
        Me.Label349.AutoSize = True
        Me.Label349.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label349.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label349.Location = New System.Drawing.Point(51, 106)
        Me.Label349.Name = "Label349"
        Me.Label349.Size = New System.Drawing.Size(14, 15)
        Me.Label349.TabIndex = 462
        Me.Label349.Text = "X"
        '
        'Label350
        '
        Me.Label350.AutoSize = True
        Me.Label350.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label350.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label350.Location = New System.Drawing.Point(151, 106)
        Me.Label350.Name = "Label350"
        Me.Label350.Size = New System.Drawing.Size(14, 15)
        Me.Label350.TabIndex = 463
        Me.Label350.Text = "Y"
        '
        'Label347
        '
        Me.Label347.AutoSize = True
        Me.Label347.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label347.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label347.Location = New System.Drawing.Point(51, 80)
        Me.Label347.Name = "Label347"
        Me.Label347.Size = New System.Drawing.Size(14, 15)
        Me.Label347.TabIndex = 460
        Me.Label347.Text = "X"
        '
        'Label348
        '
        Me.Label348.AutoSize = True
        Me.Label348.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label348.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label348.Location = New System.Drawing.Point(151, 80)
        Me.Label348.Name = "Label348"
        Me.Label348.Size = New System.Drawing.Size(14, 15)
        Me.Label348.TabIndex = 461
        Me.Label348.Text = "Y"
        '
        'NUD_interp_H
        '
        Me.NUD_interp_H.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_interp_H.DecimalPlaces = 3
        Me.NUD_interp_H.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_interp_H.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_interp_H.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_interp_H.Location = New System.Drawing.Point(168, 183)
        Me.NUD_interp_H.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_interp_H.Name = "NUD_interp_H"
        Me.NUD_interp_H.Size = New System.Drawing.Size(70, 20)
        Me.NUD_interp_H.TabIndex = 459
        Me.NUD_interp_H.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_interp_H.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label346
        '
        Me.Label346.AutoSize = True
        Me.Label346.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label346.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label346.Location = New System.Drawing.Point(10, 157)
        Me.Label346.Name = "Label346"
        Me.Label346.Size = New System.Drawing.Size(201, 18)
        Me.Label346.TabIndex = 425
        Me.Label346.Text = "Select the spacing expoonents"
        '
        'NUD_interp_V
        '
        Me.NUD_interp_V.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_interp_V.DecimalPlaces = 3
        Me.NUD_interp_V.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_interp_V.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_interp_V.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_interp_V.Location = New System.Drawing.Point(71, 183)
        Me.NUD_interp_V.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_interp_V.Name = "NUD_interp_V"
        Me.NUD_interp_V.Size = New System.Drawing.Size(70, 20)
        Me.NUD_interp_V.TabIndex = 458
        Me.NUD_interp_V.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_interp_V.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label344
        '
        Me.Label344.AutoSize = True
        Me.Label344.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label344.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label344.Location = New System.Drawing.Point(10, 25)
        Me.Label344.Name = "Label344"
        Me.Label344.Size = New System.Drawing.Size(154, 18)
        Me.Label344.TabIndex = 424
        Me.Label344.Text = "Select the bounds [µm]"
        '
        'lbl_NANO_IndentationZone
        '
        Me.lbl_NANO_IndentationZone.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lbl_NANO_IndentationZone.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_NANO_IndentationZone.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_NANO_IndentationZone.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_NANO_IndentationZone.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_NANO_IndentationZone.Location = New System.Drawing.Point(0, 0)
        Me.lbl_NANO_IndentationZone.Name = "lbl_NANO_IndentationZone"
        Me.lbl_NANO_IndentationZone.Size = New System.Drawing.Size(279, 19)
        Me.lbl_NANO_IndentationZone.TabIndex = 42
        Me.lbl_NANO_IndentationZone.Text = "2 - Indentations Zone"
        '
        'NUD_pt1_Y
        '
        Me.NUD_pt1_Y.BackColor = System.Drawing.Color.GreenYellow
        Me.NUD_pt1_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pt1_Y.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pt1_Y.Location = New System.Drawing.Point(168, 51)
        Me.NUD_pt1_Y.Maximum = New Decimal(New Integer() {15000000, 0, 0, 0})
        Me.NUD_pt1_Y.Name = "NUD_pt1_Y"
        Me.NUD_pt1_Y.Size = New System.Drawing.Size(70, 20)
        Me.NUD_pt1_Y.TabIndex = 421
        Me.NUD_pt1_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pt1_Y.Value = New Decimal(New Integer() {31, 0, 0, 0})
        '
        'NUD_pt3_X
        '
        Me.NUD_pt3_X.BackColor = System.Drawing.Color.Yellow
        Me.NUD_pt3_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pt3_X.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pt3_X.Location = New System.Drawing.Point(71, 103)
        Me.NUD_pt3_X.Maximum = New Decimal(New Integer() {15000000, 0, 0, 0})
        Me.NUD_pt3_X.Name = "NUD_pt3_X"
        Me.NUD_pt3_X.Size = New System.Drawing.Size(70, 20)
        Me.NUD_pt3_X.TabIndex = 423
        Me.NUD_pt3_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pt3_X.Value = New Decimal(New Integer() {71, 0, 0, 0})
        '
        'Label330
        '
        Me.Label330.AutoSize = True
        Me.Label330.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label330.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label330.Location = New System.Drawing.Point(20, 54)
        Me.Label330.Name = "Label330"
        Me.Label330.Size = New System.Drawing.Size(30, 15)
        Me.Label330.TabIndex = 420
        Me.Label330.Text = "Pt 1:"
        '
        'NUD_pt3_Y
        '
        Me.NUD_pt3_Y.BackColor = System.Drawing.Color.Yellow
        Me.NUD_pt3_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pt3_Y.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pt3_Y.Location = New System.Drawing.Point(168, 103)
        Me.NUD_pt3_Y.Maximum = New Decimal(New Integer() {15000000, 0, 0, 0})
        Me.NUD_pt3_Y.Name = "NUD_pt3_Y"
        Me.NUD_pt3_Y.Size = New System.Drawing.Size(70, 20)
        Me.NUD_pt3_Y.TabIndex = 423
        Me.NUD_pt3_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pt3_Y.Value = New Decimal(New Integer() {504, 0, 0, 0})
        '
        'Label338
        '
        Me.Label338.AutoSize = True
        Me.Label338.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label338.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label338.Location = New System.Drawing.Point(19, 80)
        Me.Label338.Name = "Label338"
        Me.Label338.Size = New System.Drawing.Size(31, 15)
        Me.Label338.TabIndex = 420
        Me.Label338.Text = "Pt 2:"
        '
        'Label332
        '
        Me.Label332.AutoSize = True
        Me.Label332.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label332.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label332.Location = New System.Drawing.Point(19, 106)
        Me.Label332.Name = "Label332"
        Me.Label332.Size = New System.Drawing.Size(31, 15)
        Me.Label332.TabIndex = 420
        Me.Label332.Text = "Pt 3:"
        '
        'NUD_pt4_Y
        '
        Me.NUD_pt4_Y.BackColor = System.Drawing.Color.OrangeRed
        Me.NUD_pt4_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pt4_Y.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pt4_Y.Location = New System.Drawing.Point(168, 129)
        Me.NUD_pt4_Y.Maximum = New Decimal(New Integer() {15000000, 0, 0, 0})
        Me.NUD_pt4_Y.Name = "NUD_pt4_Y"
        Me.NUD_pt4_Y.Size = New System.Drawing.Size(70, 20)
        Me.NUD_pt4_Y.TabIndex = 421
        Me.NUD_pt4_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pt4_Y.Value = New Decimal(New Integer() {490, 0, 0, 0})
        '
        'Label337
        '
        Me.Label337.AutoSize = True
        Me.Label337.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label337.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label337.Location = New System.Drawing.Point(18, 132)
        Me.Label337.Name = "Label337"
        Me.Label337.Size = New System.Drawing.Size(32, 15)
        Me.Label337.TabIndex = 420
        Me.Label337.Text = "Pt 4:"
        '
        'Label331
        '
        Me.Label331.AutoSize = True
        Me.Label331.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label331.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label331.Location = New System.Drawing.Point(51, 54)
        Me.Label331.Name = "Label331"
        Me.Label331.Size = New System.Drawing.Size(14, 15)
        Me.Label331.TabIndex = 418
        Me.Label331.Text = "X"
        '
        'NUD_pt2_X
        '
        Me.NUD_pt2_X.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pt2_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pt2_X.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pt2_X.Location = New System.Drawing.Point(71, 77)
        Me.NUD_pt2_X.Maximum = New Decimal(New Integer() {15000000, 0, 0, 0})
        Me.NUD_pt2_X.Name = "NUD_pt2_X"
        Me.NUD_pt2_X.Size = New System.Drawing.Size(70, 20)
        Me.NUD_pt2_X.TabIndex = 422
        Me.NUD_pt2_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pt2_X.Value = New Decimal(New Integer() {923, 0, 0, 0})
        '
        'Label339
        '
        Me.Label339.AutoSize = True
        Me.Label339.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label339.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label339.Location = New System.Drawing.Point(151, 54)
        Me.Label339.Name = "Label339"
        Me.Label339.Size = New System.Drawing.Size(14, 15)
        Me.Label339.TabIndex = 418
        Me.Label339.Text = "Y"
        '
        'NUD_pt1_X
        '
        Me.NUD_pt1_X.BackColor = System.Drawing.Color.GreenYellow
        Me.NUD_pt1_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pt1_X.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pt1_X.Location = New System.Drawing.Point(71, 51)
        Me.NUD_pt1_X.Maximum = New Decimal(New Integer() {15000000, 0, 0, 0})
        Me.NUD_pt1_X.Name = "NUD_pt1_X"
        Me.NUD_pt1_X.Size = New System.Drawing.Size(70, 20)
        Me.NUD_pt1_X.TabIndex = 416
        Me.NUD_pt1_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pt1_X.Value = New Decimal(New Integer() {52, 0, 0, 0})
        '
        'NUD_pt4_X
        '
        Me.NUD_pt4_X.BackColor = System.Drawing.Color.OrangeRed
        Me.NUD_pt4_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pt4_X.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pt4_X.Location = New System.Drawing.Point(71, 129)
        Me.NUD_pt4_X.Maximum = New Decimal(New Integer() {15000000, 0, 0, 0})
        Me.NUD_pt4_X.Name = "NUD_pt4_X"
        Me.NUD_pt4_X.Size = New System.Drawing.Size(70, 20)
        Me.NUD_pt4_X.TabIndex = 416
        Me.NUD_pt4_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pt4_X.Value = New Decimal(New Integer() {955, 0, 0, 0})
        '
        'NUD_pt2_Y
        '
        Me.NUD_pt2_Y.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pt2_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pt2_Y.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pt2_Y.Location = New System.Drawing.Point(168, 77)
        Me.NUD_pt2_Y.Maximum = New Decimal(New Integer() {15000000, 0, 0, 0})
        Me.NUD_pt2_Y.Name = "NUD_pt2_Y"
        Me.NUD_pt2_Y.Size = New System.Drawing.Size(70, 20)
        Me.NUD_pt2_Y.TabIndex = 422
        Me.NUD_pt2_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pt2_Y.Value = New Decimal(New Integer() {45, 0, 0, 0})
        '
        'Panel_NANO_Grains
        '
        Me.Panel_NANO_Grains.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_NANO_Grains.Controls.Add(Me.Label311)
        Me.Panel_NANO_Grains.Controls.Add(Me.btn_associate_to_grains)
        Me.Panel_NANO_Grains.Controls.Add(Me.lbl_NANO_Grains)
        Me.Panel_NANO_Grains.Enabled = False
        Me.Panel_NANO_Grains.Location = New System.Drawing.Point(3, 415)
        Me.Panel_NANO_Grains.Name = "Panel_NANO_Grains"
        Me.Panel_NANO_Grains.Size = New System.Drawing.Size(279, 41)
        Me.Panel_NANO_Grains.TabIndex = 413
        '
        'Label311
        '
        Me.Label311.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label311.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label311.Location = New System.Drawing.Point(11, 27)
        Me.Label311.Name = "Label311"
        Me.Label311.Size = New System.Drawing.Size(211, 37)
        Me.Label311.TabIndex = 426
        Me.Label311.Text = "Detect Grains and the distances to the nearest GB"
        '
        'btn_associate_to_grains
        '
        Me.btn_associate_to_grains.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_associate_to_grains.BackgroundImage = CType(resources.GetObject("btn_associate_to_grains.BackgroundImage"), System.Drawing.Image)
        Me.btn_associate_to_grains.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_associate_to_grains.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_associate_to_grains.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_associate_to_grains.FlatAppearance.BorderSize = 0
        Me.btn_associate_to_grains.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_associate_to_grains.Location = New System.Drawing.Point(255, 19)
        Me.btn_associate_to_grains.Name = "btn_associate_to_grains"
        Me.btn_associate_to_grains.Size = New System.Drawing.Size(24, 22)
        Me.btn_associate_to_grains.TabIndex = 122
        Me.btn_associate_to_grains.UseVisualStyleBackColor = False
        '
        'lbl_NANO_Grains
        '
        Me.lbl_NANO_Grains.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lbl_NANO_Grains.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_NANO_Grains.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_NANO_Grains.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_NANO_Grains.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_NANO_Grains.Location = New System.Drawing.Point(0, 0)
        Me.lbl_NANO_Grains.Name = "lbl_NANO_Grains"
        Me.lbl_NANO_Grains.Size = New System.Drawing.Size(279, 19)
        Me.lbl_NANO_Grains.TabIndex = 42
        Me.lbl_NANO_Grains.Text = "3 - Associate Grains to Indents"
        '
        'Panel_NANO_Export
        '
        Me.Panel_NANO_Export.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_NANO_Export.Controls.Add(Me.Label342)
        Me.Panel_NANO_Export.Controls.Add(Me.btn_export_nano)
        Me.Panel_NANO_Export.Controls.Add(Me.lbl_NANO_Export)
        Me.Panel_NANO_Export.Controls.Add(Me.btn_interpolate)
        Me.Panel_NANO_Export.Enabled = False
        Me.Panel_NANO_Export.Location = New System.Drawing.Point(3, 462)
        Me.Panel_NANO_Export.Name = "Panel_NANO_Export"
        Me.Panel_NANO_Export.Size = New System.Drawing.Size(279, 46)
        Me.Panel_NANO_Export.TabIndex = 418
        '
        'Label342
        '
        Me.Label342.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label342.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label342.Location = New System.Drawing.Point(12, 28)
        Me.Label342.Name = "Label342"
        Me.Label342.Size = New System.Drawing.Size(211, 37)
        Me.Label342.TabIndex = 427
        Me.Label342.Text = "Export file with Orientations, Grains, GB distances..."
        '
        'btn_export_nano
        '
        Me.btn_export_nano.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_export_nano.BackgroundImage = My.Resources.Resources.play3_ghost
        Me.btn_export_nano.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_export_nano.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_export_nano.FlatAppearance.BorderSize = 0
        Me.btn_export_nano.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_export_nano.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_export_nano.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_export_nano.Location = New System.Drawing.Point(255, 19)
        Me.btn_export_nano.Name = "btn_export_nano"
        Me.btn_export_nano.Size = New System.Drawing.Size(24, 27)
        Me.btn_export_nano.TabIndex = 417
        Me.btn_export_nano.UseVisualStyleBackColor = False
        '
        'lbl_NANO_Export
        '
        Me.lbl_NANO_Export.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lbl_NANO_Export.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_NANO_Export.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_NANO_Export.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_NANO_Export.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_NANO_Export.Location = New System.Drawing.Point(0, 0)
        Me.lbl_NANO_Export.Name = "lbl_NANO_Export"
        Me.lbl_NANO_Export.Size = New System.Drawing.Size(279, 19)
        Me.lbl_NANO_Export.TabIndex = 42
        Me.lbl_NANO_Export.Text = "4 - Export Data"
        '
        'btn_interpolate
        '
        Me.btn_interpolate.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_interpolate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_interpolate.FlatAppearance.BorderSize = 0
        Me.btn_interpolate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_interpolate.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_interpolate.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_interpolate.Location = New System.Drawing.Point(224, 31)
        Me.btn_interpolate.Name = "btn_interpolate"
        Me.btn_interpolate.Size = New System.Drawing.Size(25, 33)
        Me.btn_interpolate.TabIndex = 417
        Me.btn_interpolate.Text = "interpolate"
        Me.btn_interpolate.UseVisualStyleBackColor = False
        Me.btn_interpolate.Visible = False
        '
        'Panel_NANO_DisplayLayer
        '
        Me.Panel_NANO_DisplayLayer.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_NANO_DisplayLayer.Controls.Add(Me.Label364)
        Me.Panel_NANO_DisplayLayer.Controls.Add(Me.RB_nano_Pickup_Hmax)
        Me.Panel_NANO_DisplayLayer.Controls.Add(Me.RB_nano_Pickup_Fmax)
        Me.Panel_NANO_DisplayLayer.Controls.Add(Me.Label345)
        Me.Panel_NANO_DisplayLayer.Controls.Add(Me.Label343)
        Me.Panel_NANO_DisplayLayer.Controls.Add(Me.NUD_nano_Trans)
        Me.Panel_NANO_DisplayLayer.Controls.Add(Me.NUD_nano_point_size)
        Me.Panel_NANO_DisplayLayer.Controls.Add(Me.btn_nano_layer_display)
        Me.Panel_NANO_DisplayLayer.Controls.Add(Me.Label365)
        Me.Panel_NANO_DisplayLayer.Controls.Add(Me.TB_nano_minval)
        Me.Panel_NANO_DisplayLayer.Controls.Add(Me.TB_nano_maxval)
        Me.Panel_NANO_DisplayLayer.Controls.Add(Me.Label314)
        Me.Panel_NANO_DisplayLayer.Controls.Add(Me.Combo_nano_quantities)
        Me.Panel_NANO_DisplayLayer.Controls.Add(Me.lbl_NANO_DisplayLayer)
        Me.Panel_NANO_DisplayLayer.Controls.Add(Me.btn_nano_colorbar)
        Me.Panel_NANO_DisplayLayer.Controls.Add(Me.Label340)
        Me.Panel_NANO_DisplayLayer.Enabled = False
        Me.Panel_NANO_DisplayLayer.Location = New System.Drawing.Point(3, 514)
        Me.Panel_NANO_DisplayLayer.Name = "Panel_NANO_DisplayLayer"
        Me.Panel_NANO_DisplayLayer.Size = New System.Drawing.Size(279, 200)
        Me.Panel_NANO_DisplayLayer.TabIndex = 416
        '
        'Label364
        '
        Me.Label364.AutoSize = True
        Me.Label364.BackColor = System.Drawing.Color.Transparent
        Me.Label364.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label364.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label364.Location = New System.Drawing.Point(8, 62)
        Me.Label364.Name = "Label364"
        Me.Label364.Size = New System.Drawing.Size(100, 15)
        Me.Label364.TabIndex = 474
        Me.Label364.Text = "Pick up values at:"
        '
        'RB_nano_Pickup_Hmax
        '
        Me.RB_nano_Pickup_Hmax.AutoSize = True
        Me.RB_nano_Pickup_Hmax.Checked = True
        Me.RB_nano_Pickup_Hmax.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_nano_Pickup_Hmax.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_nano_Pickup_Hmax.Location = New System.Drawing.Point(113, 60)
        Me.RB_nano_Pickup_Hmax.Name = "RB_nano_Pickup_Hmax"
        Me.RB_nano_Pickup_Hmax.Size = New System.Drawing.Size(57, 19)
        Me.RB_nano_Pickup_Hmax.TabIndex = 473
        Me.RB_nano_Pickup_Hmax.TabStop = True
        Me.RB_nano_Pickup_Hmax.Text = "Hmax"
        Me.RB_nano_Pickup_Hmax.UseVisualStyleBackColor = True
        '
        'RB_nano_Pickup_Fmax
        '
        Me.RB_nano_Pickup_Fmax.AutoSize = True
        Me.RB_nano_Pickup_Fmax.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_nano_Pickup_Fmax.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_nano_Pickup_Fmax.Location = New System.Drawing.Point(174, 60)
        Me.RB_nano_Pickup_Fmax.Name = "RB_nano_Pickup_Fmax"
        Me.RB_nano_Pickup_Fmax.Size = New System.Drawing.Size(55, 19)
        Me.RB_nano_Pickup_Fmax.TabIndex = 472
        Me.RB_nano_Pickup_Fmax.Text = "Fmax"
        Me.RB_nano_Pickup_Fmax.UseVisualStyleBackColor = True
        '
        'Label345
        '
        Me.Label345.AutoSize = True
        Me.Label345.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label345.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label345.Location = New System.Drawing.Point(59, 168)
        Me.Label345.Name = "Label345"
        Me.Label345.Size = New System.Drawing.Size(103, 15)
        Me.Label345.TabIndex = 471
        Me.Label345.Text = "Transparency [%]:"
        '
        'Label343
        '
        Me.Label343.AutoSize = True
        Me.Label343.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label343.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label343.Location = New System.Drawing.Point(97, 143)
        Me.Label343.Name = "Label343"
        Me.Label343.Size = New System.Drawing.Size(65, 15)
        Me.Label343.TabIndex = 471
        Me.Label343.Text = "Point Size:"
        '
        'NUD_nano_Trans
        '
        Me.NUD_nano_Trans.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_nano_Trans.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_nano_Trans.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_nano_Trans.Location = New System.Drawing.Point(168, 167)
        Me.NUD_nano_Trans.Name = "NUD_nano_Trans"
        Me.NUD_nano_Trans.Size = New System.Drawing.Size(70, 20)
        Me.NUD_nano_Trans.TabIndex = 470
        Me.NUD_nano_Trans.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_nano_point_size
        '
        Me.NUD_nano_point_size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_nano_point_size.DecimalPlaces = 1
        Me.NUD_nano_point_size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_nano_point_size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_nano_point_size.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_nano_point_size.Location = New System.Drawing.Point(168, 141)
        Me.NUD_nano_point_size.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_nano_point_size.Name = "NUD_nano_point_size"
        Me.NUD_nano_point_size.Size = New System.Drawing.Size(70, 20)
        Me.NUD_nano_point_size.TabIndex = 470
        Me.NUD_nano_point_size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_nano_point_size.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btn_nano_layer_display
        '
        Me.btn_nano_layer_display.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_nano_layer_display.BackgroundImage = CType(resources.GetObject("btn_nano_layer_display.BackgroundImage"), System.Drawing.Image)
        Me.btn_nano_layer_display.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_nano_layer_display.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_nano_layer_display.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_nano_layer_display.FlatAppearance.BorderSize = 0
        Me.btn_nano_layer_display.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_nano_layer_display.Location = New System.Drawing.Point(255, 19)
        Me.btn_nano_layer_display.Name = "btn_nano_layer_display"
        Me.btn_nano_layer_display.Size = New System.Drawing.Size(24, 181)
        Me.btn_nano_layer_display.TabIndex = 424
        Me.btn_nano_layer_display.UseVisualStyleBackColor = False
        '
        'Label365
        '
        Me.Label365.AutoSize = True
        Me.Label365.BackColor = System.Drawing.Color.Transparent
        Me.Label365.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label365.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label365.Location = New System.Drawing.Point(22, 93)
        Me.Label365.Name = "Label365"
        Me.Label365.Size = New System.Drawing.Size(58, 15)
        Me.Label365.TabIndex = 423
        Me.Label365.Text = "Min/max:"
        '
        'TB_nano_minval
        '
        Me.TB_nano_minval.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_nano_minval.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_nano_minval.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_nano_minval.Location = New System.Drawing.Point(82, 90)
        Me.TB_nano_minval.Name = "TB_nano_minval"
        Me.TB_nano_minval.Size = New System.Drawing.Size(75, 20)
        Me.TB_nano_minval.TabIndex = 421
        Me.TB_nano_minval.Text = "2.55e16"
        Me.TB_nano_minval.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_nano_maxval
        '
        Me.TB_nano_maxval.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_nano_maxval.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_nano_maxval.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_nano_maxval.Location = New System.Drawing.Point(163, 90)
        Me.TB_nano_maxval.Name = "TB_nano_maxval"
        Me.TB_nano_maxval.Size = New System.Drawing.Size(75, 20)
        Me.TB_nano_maxval.TabIndex = 422
        Me.TB_nano_maxval.Text = "2.55e16"
        Me.TB_nano_maxval.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label314
        '
        Me.Label314.AutoSize = True
        Me.Label314.BackColor = System.Drawing.Color.Transparent
        Me.Label314.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label314.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label314.Location = New System.Drawing.Point(12, 32)
        Me.Label314.Name = "Label314"
        Me.Label314.Size = New System.Drawing.Size(67, 15)
        Me.Label314.TabIndex = 417
        Me.Label314.Text = "Quantities:"
        '
        'Combo_nano_quantities
        '
        Me.Combo_nano_quantities.BackColor = System.Drawing.Color.DodgerBlue
        Me.Combo_nano_quantities.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Combo_nano_quantities.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo_nano_quantities.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Combo_nano_quantities.FormattingEnabled = True
        Me.Combo_nano_quantities.Location = New System.Drawing.Point(82, 29)
        Me.Combo_nano_quantities.Name = "Combo_nano_quantities"
        Me.Combo_nano_quantities.Size = New System.Drawing.Size(156, 21)
        Me.Combo_nano_quantities.TabIndex = 418
        '
        'lbl_NANO_DisplayLayer
        '
        Me.lbl_NANO_DisplayLayer.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lbl_NANO_DisplayLayer.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_NANO_DisplayLayer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_NANO_DisplayLayer.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_NANO_DisplayLayer.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_NANO_DisplayLayer.Location = New System.Drawing.Point(0, 0)
        Me.lbl_NANO_DisplayLayer.Name = "lbl_NANO_DisplayLayer"
        Me.lbl_NANO_DisplayLayer.Size = New System.Drawing.Size(279, 19)
        Me.lbl_NANO_DisplayLayer.TabIndex = 42
        Me.lbl_NANO_DisplayLayer.Text = "Display Layer"
        '
        'btn_nano_colorbar
        '
        Me.btn_nano_colorbar.Location = New System.Drawing.Point(82, 116)
        Me.btn_nano_colorbar.Name = "btn_nano_colorbar"
        Me.btn_nano_colorbar.Size = New System.Drawing.Size(156, 19)
        Me.btn_nano_colorbar.TabIndex = 416
        Me.btn_nano_colorbar.UseVisualStyleBackColor = True
        '
        'Label340
        '
        Me.Label340.AutoSize = True
        Me.Label340.BackColor = System.Drawing.Color.Transparent
        Me.Label340.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label340.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label340.Location = New System.Drawing.Point(11, 118)
        Me.Label340.Name = "Label340"
        Me.Label340.Size = New System.Drawing.Size(69, 15)
        Me.Label340.TabIndex = 415
        Me.Label340.Text = "Colorbar aij"
        '
        'Panel_NANO_Graph
        '
        Me.Panel_NANO_Graph.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_NANO_Graph.Controls.Add(Me.lbl_NANO_Graph)
        Me.Panel_NANO_Graph.Controls.Add(Me.Chart_Nano_Quantity)
    End Sub

End Class
