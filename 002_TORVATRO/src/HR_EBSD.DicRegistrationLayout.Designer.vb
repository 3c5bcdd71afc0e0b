Partial Class HR_EBSD
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel_TAB_DIC_IG.Size = New System.Drawing.Size(300, 165)
        Me.Panel_TAB_DIC_IG.TabIndex = 421
        '
        'FlowPanel_TAB_DIC_IG
        '
        Me.FlowPanel_TAB_DIC_IG.Controls.Add(Me.Panel_TAB_DIC_IGCC_Options)
        Me.FlowPanel_TAB_DIC_IG.Location = New System.Drawing.Point(3, 52)
        Me.FlowPanel_TAB_DIC_IG.Name = "FlowPanel_TAB_DIC_IG"
        Me.FlowPanel_TAB_DIC_IG.Size = New System.Drawing.Size(292, 116)
        Me.FlowPanel_TAB_DIC_IG.TabIndex = 521
        '
        'Panel_TAB_DIC_IGCC_Options
        '
        Me.Panel_TAB_DIC_IGCC_Options.Controls.Add(Me.Lbl_TAB_DIC_IGCC_MinSize)
        Me.Panel_TAB_DIC_IGCC_Options.Controls.Add(Me.Btn_TAB_DIC_IGCC_Adv)
        Me.Panel_TAB_DIC_IGCC_Options.Controls.Add(Me.NUD_TAB_DIC_IGCC_Size)
        Me.Panel_TAB_DIC_IGCC_Options.Controls.Add(Me.CBox_TAB_DIC_IGCC_HomoInit)
        Me.Panel_TAB_DIC_IGCC_Options.Controls.Add(Me.Label76)
        Me.Panel_TAB_DIC_IGCC_Options.Controls.Add(Me.Label187)
        Me.Panel_TAB_DIC_IGCC_Options.Controls.Add(Me.Label78)
        Me.Panel_TAB_DIC_IGCC_Options.Location = New System.Drawing.Point(3, 3)
        Me.Panel_TAB_DIC_IGCC_Options.Name = "Panel_TAB_DIC_IGCC_Options"
        Me.Panel_TAB_DIC_IGCC_Options.Size = New System.Drawing.Size(286, 104)
        Me.Panel_TAB_DIC_IGCC_Options.TabIndex = 291
        '
        'Lbl_TAB_DIC_IGCC_MinSize
        '
        Me.Lbl_TAB_DIC_IGCC_MinSize.AutoSize = True
        Me.Lbl_TAB_DIC_IGCC_MinSize.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_DIC_IGCC_MinSize.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_DIC_IGCC_MinSize.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_TAB_DIC_IGCC_MinSize.Location = New System.Drawing.Point(7, 83)
        Me.Lbl_TAB_DIC_IGCC_MinSize.Name = "Lbl_TAB_DIC_IGCC_MinSize"
        Me.Lbl_TAB_DIC_IGCC_MinSize.Size = New System.Drawing.Size(224, 15)
        Me.Lbl_TAB_DIC_IGCC_MinSize.TabIndex = 521
        Me.Lbl_TAB_DIC_IGCC_MinSize.Text = "Subset will be resize if < AAAAxAAAA px."
        '
        'NUD_TAB_DIC_IGCC_Size
        '
        Me.NUD_TAB_DIC_IGCC_Size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_DIC_IGCC_Size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_DIC_IGCC_Size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_DIC_IGCC_Size.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_TAB_DIC_IGCC_Size.Location = New System.Drawing.Point(156, 58)
        Me.NUD_TAB_DIC_IGCC_Size.Maximum = New Decimal(New Integer() {60000, 0, 0, 0})
        Me.NUD_TAB_DIC_IGCC_Size.Minimum = New Decimal(New Integer() {64, 0, 0, 0})
        Me.NUD_TAB_DIC_IGCC_Size.Name = "NUD_TAB_DIC_IGCC_Size"
        Me.NUD_TAB_DIC_IGCC_Size.Size = New System.Drawing.Size(79, 20)
        Me.NUD_TAB_DIC_IGCC_Size.TabIndex = 520
        Me.NUD_TAB_DIC_IGCC_Size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_DIC_IGCC_Size.Value = New Decimal(New Integer() {512, 0, 0, 0})
        '
        'CBox_TAB_DIC_IGCC_HomoInit
        '
        Me.CBox_TAB_DIC_IGCC_HomoInit.AutoCompleteCustomSource.AddRange(New String() {"Partial. (6 param.)", "Complete (8 param.)"})
        Me.CBox_TAB_DIC_IGCC_HomoInit.BackColor = System.Drawing.Color.DodgerBlue
        Me.CBox_TAB_DIC_IGCC_HomoInit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBox_TAB_DIC_IGCC_HomoInit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBox_TAB_DIC_IGCC_HomoInit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBox_TAB_DIC_IGCC_HomoInit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CBox_TAB_DIC_IGCC_HomoInit.FormattingEnabled = True
        Me.CBox_TAB_DIC_IGCC_HomoInit.Items.AddRange(New Object() {"Partial (6 parameters)", "Complete (8 parameters)"})
        Me.CBox_TAB_DIC_IGCC_HomoInit.Location = New System.Drawing.Point(156, 27)
        Me.CBox_TAB_DIC_IGCC_HomoInit.Name = "CBox_TAB_DIC_IGCC_HomoInit"
        Me.CBox_TAB_DIC_IGCC_HomoInit.Size = New System.Drawing.Size(127, 21)
        Me.CBox_TAB_DIC_IGCC_HomoInit.TabIndex = 292
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.BackColor = System.Drawing.Color.Transparent
        Me.Label76.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label76.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label76.Location = New System.Drawing.Point(7, 31)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(145, 15)
        Me.Label76.TabIndex = 293
        Me.Label76.Text = "Homography Initialisation"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label187
        '
        Me.Label187.AutoSize = True
        Me.Label187.BackColor = System.Drawing.Color.Transparent
        Me.Label187.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label187.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label187.Location = New System.Drawing.Point(87, 61)
        Me.Label187.Name = "Label187"
        Me.Label187.Size = New System.Drawing.Size(65, 15)
        Me.Label187.TabIndex = 514
        Me.Label187.Text = "Subset Size"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.BackColor = System.Drawing.Color.Transparent
        Me.Label78.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label78.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label78.Location = New System.Drawing.Point(6, 6)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(132, 15)
        Me.Label78.TabIndex = 287
        Me.Label78.Text = "Cross-correlation Based"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button6
        '
        Me.Button6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button6.BackColor = System.Drawing.Color.Transparent
        Me.Button6.BackgroundImage = My.Resources.Resources.help_21439
        Me.Button6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button6.FlatAppearance.BorderSize = 0
        Me.Button6.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button6.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Location = New System.Drawing.Point(275, 2)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(17, 17)
        Me.Button6.TabIndex = 520
        Me.Button6.UseVisualStyleBackColor = False
        Me.Button6.Visible = False
        '
        'Lbl_Panel_TAB_DIC_IG
        '
        Me.Lbl_Panel_TAB_DIC_IG.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_Panel_TAB_DIC_IG.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_Panel_TAB_DIC_IG.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Panel_TAB_DIC_IG.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Panel_TAB_DIC_IG.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Panel_TAB_DIC_IG.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_Panel_TAB_DIC_IG.Name = "Lbl_Panel_TAB_DIC_IG"
        Me.Lbl_Panel_TAB_DIC_IG.Size = New System.Drawing.Size(300, 19)
        Me.Lbl_Panel_TAB_DIC_IG.TabIndex = 42
        Me.Lbl_Panel_TAB_DIC_IG.Text = "Initial Guess"
        Me.Lbl_Panel_TAB_DIC_IG.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CBox_TAB_DIC_IG_Method
        '
        Me.CBox_TAB_DIC_IG_Method.BackColor = System.Drawing.Color.DodgerBlue
        Me.CBox_TAB_DIC_IG_Method.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBox_TAB_DIC_IG_Method.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBox_TAB_DIC_IG_Method.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBox_TAB_DIC_IG_Method.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CBox_TAB_DIC_IG_Method.FormattingEnabled = True
        Me.CBox_TAB_DIC_IG_Method.Items.AddRange(New Object() {"None", "From Indexing", "FMT-CC & FT-CC", "FT-CC"})
        Me.CBox_TAB_DIC_IG_Method.Location = New System.Drawing.Point(74, 25)
        Me.CBox_TAB_DIC_IG_Method.Name = "CBox_TAB_DIC_IG_Method"
        Me.CBox_TAB_DIC_IG_Method.Size = New System.Drawing.Size(214, 21)
        Me.CBox_TAB_DIC_IG_Method.TabIndex = 126
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.BackColor = System.Drawing.Color.Transparent
        Me.Label120.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label120.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label120.Location = New System.Drawing.Point(6, 28)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(50, 15)
        Me.Label120.TabIndex = 125
        Me.Label120.Text = "Strategy"
        '
        'Panel_TAB_DIC_SR
        '
        Me.Panel_TAB_DIC_SR.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_TAB_DIC_SR.Controls.Add(Me.Label130)
        Me.Panel_TAB_DIC_SR.Controls.Add(Me.Label124)
        Me.Panel_TAB_DIC_SR.Controls.Add(Me.Label112)
        Me.Panel_TAB_DIC_SR.Controls.Add(Me.Panel_TAB_DIC_SR_Options)
        Me.Panel_TAB_DIC_SR.Controls.Add(Me.NUD_TAB_DIC_SR_X0_Y)
        Me.Panel_TAB_DIC_SR.Controls.Add(Me.Button5)
        Me.Panel_TAB_DIC_SR.Controls.Add(Me.Label186)
        Me.Panel_TAB_DIC_SR.Controls.Add(Me.NUD_TAB_DIC_SR_X0_X)
        Me.Panel_TAB_DIC_SR.Controls.Add(Me.Label29)
        Me.Panel_TAB_DIC_SR.Controls.Add(Me.CBox_TAB_DIC_SR_Interp)
        Me.Panel_TAB_DIC_SR.Controls.Add(Me.CBox_TAB_DIC_SR_Algo)
        Me.Panel_TAB_DIC_SR.Controls.Add(Me.Label119)
        Me.Panel_TAB_DIC_SR.Controls.Add(Me.Lbl_Panel_TAB_DIC_SR)
        Me.Panel_TAB_DIC_SR.Location = New System.Drawing.Point(3, 174)
        Me.Panel_TAB_DIC_SR.Name = "Panel_TAB_DIC_SR"
        Me.Panel_TAB_DIC_SR.Size = New System.Drawing.Size(300, 215)
        Me.Panel_TAB_DIC_SR.TabIndex = 422
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.BackColor = System.Drawing.Color.Transparent
        Me.Label130.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label130.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label130.Location = New System.Drawing.Point(217, 29)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(14, 15)
        Me.Label130.TabIndex = 545
        Me.Label130.Text = "Y"
        Me.Label130.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.BackColor = System.Drawing.Color.Transparent
        Me.Label124.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label124.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label124.Location = New System.Drawing.Point(144, 29)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(14, 15)
        Me.Label124.TabIndex = 544
        Me.Label124.Text = "X"
        Me.Label124.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.BackColor = System.Drawing.Color.Transparent
        Me.Label112.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label112.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label112.Location = New System.Drawing.Point(165, 50)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(111, 15)
        Me.Label112.TabIndex = 543
        Me.Label112.Text = "(Also subset centre)"
        '
        'Panel_TAB_DIC_SR_Options
        '
        Me.Panel_TAB_DIC_SR_Options.BackColor = System.Drawing.Color.Transparent
        Me.Panel_TAB_DIC_SR_Options.Controls.Add(Me.Label33)
        Me.Panel_TAB_DIC_SR_Options.Controls.Add(Me.Label34)
        Me.Panel_TAB_DIC_SR_Options.Controls.Add(Me.NUD_TAB_DIC_SR_Donut_Rint)
        Me.Panel_TAB_DIC_SR_Options.Controls.Add(Me.Label31)
        Me.Panel_TAB_DIC_SR_Options.Controls.Add(Me.NUD_TAB_DIC_SR_Donut_Rext)
        Me.Panel_TAB_DIC_SR_Options.Controls.Add(Me.Label32)
        Me.Panel_TAB_DIC_SR_Options.Controls.Add(Me.RB_TAB_DIC_SR_Donut)
        Me.Panel_TAB_DIC_SR_Options.Controls.Add(Me.CBox_TAB_DIC_SR_GradMethod)
        Me.Panel_TAB_DIC_SR_Options.Controls.Add(Me.Label30)
        Me.Panel_TAB_DIC_SR_Options.Controls.Add(Me.CBox_TAB_DIC_SR_ErrorFct)
        Me.Panel_TAB_DIC_SR_Options.Controls.Add(Me.Label89)
        Me.Panel_TAB_DIC_SR_Options.Controls.Add(Me.Label28)
        Me.Panel_TAB_DIC_SR_Options.Controls.Add(Me.Label109)
        Me.Panel_TAB_DIC_SR_Options.Controls.Add(Me.Label111)
        Me.Panel_TAB_DIC_SR_Options.Controls.Add(Me.NUD_TAB_DIC_SR_ConvCrit)
        Me.Panel_TAB_DIC_SR_Options.Controls.Add(Me.NUD_TAB_DIC_SR_NbItMaxi)
        Me.Panel_TAB_DIC_SR_Options.Controls.Add(Me.RB_TAB_DIC_SR_Rectangle)
        Me.Panel_TAB_DIC_SR_Options.Controls.Add(Me.RB_TAB_DIC_SR_Ellipse)
        Me.Panel_TAB_DIC_SR_Options.Controls.Add(Me.NUD_TAB_DIC_SR_Ellipse_H)
        Me.Panel_TAB_DIC_SR_Options.Controls.Add(Me.CB_TAB_DIC_SR_ExcludeMask)
        Me.Panel_TAB_DIC_SR_Options.Controls.Add(Me.NUD_TAB_DIC_SR_Ellipse_W)
        Me.Panel_TAB_DIC_SR_Options.Controls.Add(Me.NUD_TAB_DIC_SR_Rect_H)
        Me.Panel_TAB_DIC_SR_Options.Controls.Add(Me.NUD_TAB_DIC_SR_Rect_W)
        Me.Panel_TAB_DIC_SR_Options.Controls.Add(Me.Label192)
        Me.Panel_TAB_DIC_SR_Options.Controls.Add(Me.Label193)
        Me.Panel_TAB_DIC_SR_Options.Location = New System.Drawing.Point(4, 128)
        Me.Panel_TAB_DIC_SR_Options.Name = "Panel_TAB_DIC_SR_Options"
        Me.Panel_TAB_DIC_SR_Options.Size = New System.Drawing.Size(293, 233)
        Me.Panel_TAB_DIC_SR_Options.TabIndex = 542
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label33.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label33.Location = New System.Drawing.Point(203, 182)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(16, 15)
        Me.Label33.TabIndex = 540
        Me.Label33.Text = "H"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label34.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label34.Location = New System.Drawing.Point(91, 182)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(18, 15)
        Me.Label34.TabIndex = 539
        Me.Label34.Text = "W"
        '
        'NUD_TAB_DIC_SR_Donut_Rint
        '
        Me.NUD_TAB_DIC_SR_Donut_Rint.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_DIC_SR_Donut_Rint.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_DIC_SR_Donut_Rint.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_DIC_SR_Donut_Rint.Location = New System.Drawing.Point(221, 207)
        Me.NUD_TAB_DIC_SR_Donut_Rint.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.NUD_TAB_DIC_SR_Donut_Rint.Name = "NUD_TAB_DIC_SR_Donut_Rint"
        Me.NUD_TAB_DIC_SR_Donut_Rint.Size = New System.Drawing.Size(66, 20)
        Me.NUD_TAB_DIC_SR_Donut_Rint.TabIndex = 535
        Me.NUD_TAB_DIC_SR_Donut_Rint.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_DIC_SR_Donut_Rint.Value = New Decimal(New Integer() {64, 0, 0, 0})
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label31.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label31.Location = New System.Drawing.Point(188, 210)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(31, 15)
        Me.Label31.TabIndex = 537
        Me.Label31.Text = "R int"
        '
        'NUD_TAB_DIC_SR_Donut_Rext
        '
        Me.NUD_TAB_DIC_SR_Donut_Rext.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_DIC_SR_Donut_Rext.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_DIC_SR_Donut_Rext.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_DIC_SR_Donut_Rext.Location = New System.Drawing.Point(112, 207)
        Me.NUD_TAB_DIC_SR_Donut_Rext.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.NUD_TAB_DIC_SR_Donut_Rext.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_TAB_DIC_SR_Donut_Rext.Name = "NUD_TAB_DIC_SR_Donut_Rext"
        Me.NUD_TAB_DIC_SR_Donut_Rext.Size = New System.Drawing.Size(66, 20)
        Me.NUD_TAB_DIC_SR_Donut_Rext.TabIndex = 536
        Me.NUD_TAB_DIC_SR_Donut_Rext.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_DIC_SR_Donut_Rext.Value = New Decimal(New Integer() {64, 0, 0, 0})
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label32.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label32.Location = New System.Drawing.Point(78, 210)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(33, 15)
        Me.Label32.TabIndex = 538
        Me.Label32.Text = "R ext"
        '
        'RB_TAB_DIC_SR_Donut
        '
        Me.RB_TAB_DIC_SR_Donut.AutoSize = True
        Me.RB_TAB_DIC_SR_Donut.BackColor = System.Drawing.Color.Transparent
        Me.RB_TAB_DIC_SR_Donut.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_TAB_DIC_SR_Donut.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_TAB_DIC_SR_Donut.Location = New System.Drawing.Point(12, 208)
        Me.RB_TAB_DIC_SR_Donut.Name = "RB_TAB_DIC_SR_Donut"
        Me.RB_TAB_DIC_SR_Donut.Size = New System.Drawing.Size(58, 19)
        Me.RB_TAB_DIC_SR_Donut.TabIndex = 534
        Me.RB_TAB_DIC_SR_Donut.Text = "Donut"
        Me.RB_TAB_DIC_SR_Donut.UseVisualStyleBackColor = False
        '
        'CBox_TAB_DIC_SR_GradMethod
        '
        Me.CBox_TAB_DIC_SR_GradMethod.BackColor = System.Drawing.Color.DodgerBlue
        Me.CBox_TAB_DIC_SR_GradMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBox_TAB_DIC_SR_GradMethod.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBox_TAB_DIC_SR_GradMethod.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBox_TAB_DIC_SR_GradMethod.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CBox_TAB_DIC_SR_GradMethod.FormattingEnabled = True
        Me.CBox_TAB_DIC_SR_GradMethod.Items.AddRange(New Object() {"Mask by Pan et al. 2009", "Scharr", "Sobel", "Central difference", "B-Splines Coefficients"})
        Me.CBox_TAB_DIC_SR_GradMethod.Location = New System.Drawing.Point(136, 62)
        Me.CBox_TAB_DIC_SR_GradMethod.Name = "CBox_TAB_DIC_SR_GradMethod"
        Me.CBox_TAB_DIC_SR_GradMethod.Size = New System.Drawing.Size(148, 21)
        Me.CBox_TAB_DIC_SR_GradMethod.TabIndex = 533
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label30.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label30.Location = New System.Drawing.Point(27, 65)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(105, 15)
        Me.Label30.TabIndex = 532
        Me.Label30.Text = "Intensity Gradients"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CBox_TAB_DIC_SR_ErrorFct
        '
        Me.CBox_TAB_DIC_SR_ErrorFct.BackColor = System.Drawing.Color.DodgerBlue
        Me.CBox_TAB_DIC_SR_ErrorFct.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBox_TAB_DIC_SR_ErrorFct.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBox_TAB_DIC_SR_ErrorFct.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBox_TAB_DIC_SR_ErrorFct.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CBox_TAB_DIC_SR_ErrorFct.FormattingEnabled = True
        Me.CBox_TAB_DIC_SR_ErrorFct.Items.AddRange(New Object() {"None", "Lorentzian", "Charbonnier"})
        Me.CBox_TAB_DIC_SR_ErrorFct.Location = New System.Drawing.Point(136, 92)
        Me.CBox_TAB_DIC_SR_ErrorFct.Name = "CBox_TAB_DIC_SR_ErrorFct"
        Me.CBox_TAB_DIC_SR_ErrorFct.Size = New System.Drawing.Size(148, 21)
        Me.CBox_TAB_DIC_SR_ErrorFct.TabIndex = 134
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.BackColor = System.Drawing.Color.Transparent
        Me.Label89.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label89.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label89.Location = New System.Drawing.Point(12, 95)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(122, 15)
        Me.Label89.TabIndex = 133
        Me.Label89.Text = "Robust Error Function"
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label28.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label28.Location = New System.Drawing.Point(203, 154)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(16, 15)
        Me.Label28.TabIndex = 530
        Me.Label28.Text = "H"
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.BackColor = System.Drawing.Color.Transparent
        Me.Label109.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label109.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label109.Location = New System.Drawing.Point(8, 36)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(126, 15)
        Me.Label109.TabIndex = 125
        Me.Label109.Text = "Convergence Criterion"
        Me.Label109.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.BackColor = System.Drawing.Color.Transparent
        Me.Label111.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label111.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label111.Location = New System.Drawing.Point(7, 7)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(127, 15)
        Me.Label111.TabIndex = 125
        Me.Label111.Text = "Max. Iteration Number"
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NUD_TAB_DIC_SR_ConvCrit
        '
        Me.NUD_TAB_DIC_SR_ConvCrit.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_DIC_SR_ConvCrit.DecimalPlaces = 6
        Me.NUD_TAB_DIC_SR_ConvCrit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_DIC_SR_ConvCrit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_DIC_SR_ConvCrit.Increment = New Decimal(New Integer() {1, 0, 0, 262144})
        Me.NUD_TAB_DIC_SR_ConvCrit.Location = New System.Drawing.Point(136, 33)
        Me.NUD_TAB_DIC_SR_ConvCrit.Minimum = New Decimal(New Integer() {1, 0, 0, 458752})
        Me.NUD_TAB_DIC_SR_ConvCrit.Name = "NUD_TAB_DIC_SR_ConvCrit"
        Me.NUD_TAB_DIC_SR_ConvCrit.Size = New System.Drawing.Size(91, 20)
        Me.NUD_TAB_DIC_SR_ConvCrit.TabIndex = 16
        Me.NUD_TAB_DIC_SR_ConvCrit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_DIC_SR_ConvCrit.Value = New Decimal(New Integer() {1, 0, 0, 196608})
        '
        'NUD_TAB_DIC_SR_NbItMaxi
        '
        Me.NUD_TAB_DIC_SR_NbItMaxi.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_DIC_SR_NbItMaxi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_DIC_SR_NbItMaxi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_DIC_SR_NbItMaxi.Location = New System.Drawing.Point(136, 4)
        Me.NUD_TAB_DIC_SR_NbItMaxi.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.NUD_TAB_DIC_SR_NbItMaxi.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_TAB_DIC_SR_NbItMaxi.Name = "NUD_TAB_DIC_SR_NbItMaxi"
        Me.NUD_TAB_DIC_SR_NbItMaxi.Size = New System.Drawing.Size(91, 20)
        Me.NUD_TAB_DIC_SR_NbItMaxi.TabIndex = 16
        Me.NUD_TAB_DIC_SR_NbItMaxi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_DIC_SR_NbItMaxi.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'RB_TAB_DIC_SR_Rectangle
        '
        Me.RB_TAB_DIC_SR_Rectangle.AutoSize = True
        Me.RB_TAB_DIC_SR_Rectangle.BackColor = System.Drawing.Color.Transparent
        Me.RB_TAB_DIC_SR_Rectangle.Checked = True
        Me.RB_TAB_DIC_SR_Rectangle.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_TAB_DIC_SR_Rectangle.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_TAB_DIC_SR_Rectangle.Location = New System.Drawing.Point(12, 152)
        Me.RB_TAB_DIC_SR_Rectangle.Name = "RB_TAB_DIC_SR_Rectangle"
        Me.RB_TAB_DIC_SR_Rectangle.Size = New System.Drawing.Size(77, 19)
        Me.RB_TAB_DIC_SR_Rectangle.TabIndex = 529
        Me.RB_TAB_DIC_SR_Rectangle.TabStop = True
        Me.RB_TAB_DIC_SR_Rectangle.Text = "Rectangle"
        Me.RB_TAB_DIC_SR_Rectangle.UseVisualStyleBackColor = False
        '
        'RB_TAB_DIC_SR_Ellipse
        '
        Me.RB_TAB_DIC_SR_Ellipse.AutoSize = True
        Me.RB_TAB_DIC_SR_Ellipse.BackColor = System.Drawing.Color.Transparent
        Me.RB_TAB_DIC_SR_Ellipse.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_TAB_DIC_SR_Ellipse.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_TAB_DIC_SR_Ellipse.Location = New System.Drawing.Point(12, 180)
        Me.RB_TAB_DIC_SR_Ellipse.Name = "RB_TAB_DIC_SR_Ellipse"
        Me.RB_TAB_DIC_SR_Ellipse.Size = New System.Drawing.Size(58, 19)
        Me.RB_TAB_DIC_SR_Ellipse.TabIndex = 528
        Me.RB_TAB_DIC_SR_Ellipse.Text = "Ellipse"
        Me.RB_TAB_DIC_SR_Ellipse.UseVisualStyleBackColor = False
        '
        'NUD_TAB_DIC_SR_Ellipse_H
        '
        Me.NUD_TAB_DIC_SR_Ellipse_H.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_DIC_SR_Ellipse_H.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_DIC_SR_Ellipse_H.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_DIC_SR_Ellipse_H.Location = New System.Drawing.Point(221, 179)
        Me.NUD_TAB_DIC_SR_Ellipse_H.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.NUD_TAB_DIC_SR_Ellipse_H.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_TAB_DIC_SR_Ellipse_H.Name = "NUD_TAB_DIC_SR_Ellipse_H"
        Me.NUD_TAB_DIC_SR_Ellipse_H.Size = New System.Drawing.Size(66, 20)
        Me.NUD_TAB_DIC_SR_Ellipse_H.TabIndex = 524
        Me.NUD_TAB_DIC_SR_Ellipse_H.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_DIC_SR_Ellipse_H.Value = New Decimal(New Integer() {64, 0, 0, 0})
        '
        'CB_TAB_DIC_SR_ExcludeMask
        '
        Me.CB_TAB_DIC_SR_ExcludeMask.AutoSize = True
        Me.CB_TAB_DIC_SR_ExcludeMask.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_DIC_SR_ExcludeMask.Checked = True
        Me.CB_TAB_DIC_SR_ExcludeMask.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_TAB_DIC_SR_ExcludeMask.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CB_TAB_DIC_SR_ExcludeMask.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_DIC_SR_ExcludeMask.Location = New System.Drawing.Point(136, 126)
        Me.CB_TAB_DIC_SR_ExcludeMask.Name = "CB_TAB_DIC_SR_ExcludeMask"
        Me.CB_TAB_DIC_SR_ExcludeMask.Size = New System.Drawing.Size(118, 19)
        Me.CB_TAB_DIC_SR_ExcludeMask.TabIndex = 523
        Me.CB_TAB_DIC_SR_ExcludeMask.Text = "Exclude the mask"
        Me.CB_TAB_DIC_SR_ExcludeMask.UseVisualStyleBackColor = False
        '
        'NUD_TAB_DIC_SR_Ellipse_W
        '
        Me.NUD_TAB_DIC_SR_Ellipse_W.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_DIC_SR_Ellipse_W.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_DIC_SR_Ellipse_W.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_DIC_SR_Ellipse_W.Location = New System.Drawing.Point(112, 179)
        Me.NUD_TAB_DIC_SR_Ellipse_W.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.NUD_TAB_DIC_SR_Ellipse_W.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_TAB_DIC_SR_Ellipse_W.Name = "NUD_TAB_DIC_SR_Ellipse_W"
        Me.NUD_TAB_DIC_SR_Ellipse_W.Size = New System.Drawing.Size(66, 20)
        Me.NUD_TAB_DIC_SR_Ellipse_W.TabIndex = 525
        Me.NUD_TAB_DIC_SR_Ellipse_W.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_DIC_SR_Ellipse_W.Value = New Decimal(New Integer() {64, 0, 0, 0})
        '
        'NUD_TAB_DIC_SR_Rect_H
        '
        Me.NUD_TAB_DIC_SR_Rect_H.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_DIC_SR_Rect_H.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_DIC_SR_Rect_H.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_DIC_SR_Rect_H.Location = New System.Drawing.Point(222, 151)
        Me.NUD_TAB_DIC_SR_Rect_H.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.NUD_TAB_DIC_SR_Rect_H.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_TAB_DIC_SR_Rect_H.Name = "NUD_TAB_DIC_SR_Rect_H"
        Me.NUD_TAB_DIC_SR_Rect_H.Size = New System.Drawing.Size(64, 20)
        Me.NUD_TAB_DIC_SR_Rect_H.TabIndex = 522
        Me.NUD_TAB_DIC_SR_Rect_H.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_DIC_SR_Rect_H.Value = New Decimal(New Integer() {64, 0, 0, 0})
        '
        'NUD_TAB_DIC_SR_Rect_W
        '
        Me.NUD_TAB_DIC_SR_Rect_W.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_DIC_SR_Rect_W.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_DIC_SR_Rect_W.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_DIC_SR_Rect_W.Location = New System.Drawing.Point(112, 151)
        Me.NUD_TAB_DIC_SR_Rect_W.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.NUD_TAB_DIC_SR_Rect_W.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_TAB_DIC_SR_Rect_W.Name = "NUD_TAB_DIC_SR_Rect_W"
        Me.NUD_TAB_DIC_SR_Rect_W.Size = New System.Drawing.Size(66, 20)
        Me.NUD_TAB_DIC_SR_Rect_W.TabIndex = 519
        Me.NUD_TAB_DIC_SR_Rect_W.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_DIC_SR_Rect_W.Value = New Decimal(New Integer() {64, 0, 0, 0})
        '
        'Label192
        '
        Me.Label192.AutoSize = True
        Me.Label192.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label192.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label192.Location = New System.Drawing.Point(6, 128)
        Me.Label192.Name = "Label192"
        Me.Label192.Size = New System.Drawing.Size(97, 15)
        Me.Label192.TabIndex = 520
        Me.Label192.Text = "Subset Definition"
        '
        'Label193
        '
        Me.Label193.AutoSize = True
        Me.Label193.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label193.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label193.Location = New System.Drawing.Point(91, 154)
        Me.Label193.Name = "Label193"
        Me.Label193.Size = New System.Drawing.Size(18, 15)
        Me.Label193.TabIndex = 521
        Me.Label193.Text = "W"
        '
        'NUD_TAB_DIC_SR_X0_Y
        '
        Me.NUD_TAB_DIC_SR_X0_Y.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_DIC_SR_X0_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_DIC_SR_X0_Y.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_DIC_SR_X0_Y.Location = New System.Drawing.Point(232, 26)
        Me.NUD_TAB_DIC_SR_X0_Y.Maximum = New Decimal(New Integer() {60000, 0, 0, 0})
        Me.NUD_TAB_DIC_SR_X0_Y.Name = "NUD_TAB_DIC_SR_X0_Y"
        Me.NUD_TAB_DIC_SR_X0_Y.Size = New System.Drawing.Size(55, 20)
        Me.NUD_TAB_DIC_SR_X0_Y.TabIndex = 519
        Me.NUD_TAB_DIC_SR_X0_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_DIC_SR_X0_Y.Value = New Decimal(New Integer() {512, 0, 0, 0})
        '
        'Button5
        '
        Me.Button5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button5.BackColor = System.Drawing.Color.Transparent
        Me.Button5.BackgroundImage = My.Resources.Resources.help_21439
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Location = New System.Drawing.Point(275, 2)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(17, 17)
        Me.Button5.TabIndex = 541
        Me.Button5.UseVisualStyleBackColor = False
        Me.Button5.Visible = False
        '
        'Label186
        '
        Me.Label186.AutoSize = True
        Me.Label186.BackColor = System.Drawing.Color.Transparent
        Me.Label186.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label186.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label186.Location = New System.Drawing.Point(2, 29)
        Me.Label186.Name = "Label186"
        Me.Label186.Size = New System.Drawing.Size(132, 15)
        Me.Label186.TabIndex = 516
        Me.Label186.Text = "Homography Centre X0"
        '
        'NUD_TAB_DIC_SR_X0_X
        '
        Me.NUD_TAB_DIC_SR_X0_X.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_DIC_SR_X0_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_DIC_SR_X0_X.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_DIC_SR_X0_X.Location = New System.Drawing.Point(161, 26)
        Me.NUD_TAB_DIC_SR_X0_X.Maximum = New Decimal(New Integer() {60000, 0, 0, 0})
        Me.NUD_TAB_DIC_SR_X0_X.Name = "NUD_TAB_DIC_SR_X0_X"
        Me.NUD_TAB_DIC_SR_X0_X.Size = New System.Drawing.Size(55, 20)
        Me.NUD_TAB_DIC_SR_X0_X.TabIndex = 515
        Me.NUD_TAB_DIC_SR_X0_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_DIC_SR_X0_X.Value = New Decimal(New Integer() {622, 0, 0, 0})
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label29.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label29.Location = New System.Drawing.Point(12, 75)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(120, 15)
        Me.Label29.TabIndex = 531
        Me.Label29.Text = "Interpolation Scheme"
        '
        'CBox_TAB_DIC_SR_Interp
        '
        Me.CBox_TAB_DIC_SR_Interp.BackColor = System.Drawing.Color.DodgerBlue
        Me.CBox_TAB_DIC_SR_Interp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBox_TAB_DIC_SR_Interp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBox_TAB_DIC_SR_Interp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBox_TAB_DIC_SR_Interp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CBox_TAB_DIC_SR_Interp.FormattingEnabled = True
        Me.CBox_TAB_DIC_SR_Interp.Items.AddRange(New Object() {"Bicubic", "Biquintic B-Spline", "Bilinear 3 points", "Bilinear 4 points"})
        Me.CBox_TAB_DIC_SR_Interp.Location = New System.Drawing.Point(140, 72)
        Me.CBox_TAB_DIC_SR_Interp.Name = "CBox_TAB_DIC_SR_Interp"
        Me.CBox_TAB_DIC_SR_Interp.Size = New System.Drawing.Size(148, 21)
        Me.CBox_TAB_DIC_SR_Interp.TabIndex = 130
        '
        'CBox_TAB_DIC_SR_Algo
        '
        Me.CBox_TAB_DIC_SR_Algo.BackColor = System.Drawing.Color.DodgerBlue
        Me.CBox_TAB_DIC_SR_Algo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBox_TAB_DIC_SR_Algo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBox_TAB_DIC_SR_Algo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBox_TAB_DIC_SR_Algo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CBox_TAB_DIC_SR_Algo.FormattingEnabled = True
        Me.CBox_TAB_DIC_SR_Algo.Items.AddRange(New Object() {"IC-GN", "None"})
        Me.CBox_TAB_DIC_SR_Algo.Location = New System.Drawing.Point(140, 102)
        Me.CBox_TAB_DIC_SR_Algo.Name = "CBox_TAB_DIC_SR_Algo"
        Me.CBox_TAB_DIC_SR_Algo.Size = New System.Drawing.Size(148, 21)
        Me.CBox_TAB_DIC_SR_Algo.TabIndex = 131
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.BackColor = System.Drawing.Color.Transparent
        Me.Label119.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label119.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label119.Location = New System.Drawing.Point(73, 105)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(61, 15)
        Me.Label119.TabIndex = 125
        Me.Label119.Text = "Algorithm"
        '
        'Lbl_Panel_TAB_DIC_SR
        '
        Me.Lbl_Panel_TAB_DIC_SR.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_Panel_TAB_DIC_SR.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_Panel_TAB_DIC_SR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Panel_TAB_DIC_SR.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Panel_TAB_DIC_SR.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Panel_TAB_DIC_SR.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_Panel_TAB_DIC_SR.Name = "Lbl_Panel_TAB_DIC_SR"
        Me.Lbl_Panel_TAB_DIC_SR.Size = New System.Drawing.Size(300, 19)
        Me.Lbl_Panel_TAB_DIC_SR.TabIndex = 42
        Me.Lbl_Panel_TAB_DIC_SR.Text = "Subpixel Registration"
        Me.Lbl_Panel_TAB_DIC_SR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_TAB_DIC_OptDist
        '
        Me.Panel_TAB_DIC_OptDist.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_TAB_DIC_OptDist.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_TAB_DIC_OptDist.Controls.Add(Me.FlowPanel_TAB_DIC_OptDist)
        Me.Panel_TAB_DIC_OptDist.Controls.Add(Me.Label79)
        Me.Panel_TAB_DIC_OptDist.Controls.Add(Me.CBox_TAB_DIC_OptDist_Model)
        Me.Panel_TAB_DIC_OptDist.Controls.Add(Me.Lbl_Panel_TAB_DIC_OptDist)
        Me.Panel_TAB_DIC_OptDist.Location = New System.Drawing.Point(3, 395)
        Me.Panel_TAB_DIC_OptDist.Name = "Panel_TAB_DIC_OptDist"
        Me.Panel_TAB_DIC_OptDist.Size = New System.Drawing.Size(300, 280)
        Me.Panel_TAB_DIC_OptDist.TabIndex = 423
        '
        'FlowPanel_TAB_DIC_OptDist
        '
        Me.FlowPanel_TAB_DIC_OptDist.Controls.Add(Me.Panel1)
        Me.FlowPanel_TAB_DIC_OptDist.Controls.Add(Me.Panel_TAB_DIC_OptDist_BC)
        Me.FlowPanel_TAB_DIC_OptDist.Controls.Add(Me.Panel_TAB_DIC_OptDist_PlotFact)
        Me.FlowPanel_TAB_DIC_OptDist.Location = New System.Drawing.Point(1, 51)
        Me.FlowPanel_TAB_DIC_OptDist.Name = "FlowPanel_TAB_DIC_OptDist"
        Me.FlowPanel_TAB_DIC_OptDist.Size = New System.Drawing.Size(296, 221)
        Me.FlowPanel_TAB_DIC_OptDist.TabIndex = 425
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label20)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.NUD_TAB_DIC_OptDist_Xopt_Y)
        Me.Panel1.Controls.Add(Me.NUD_TAB_DIC_OptDist_Xopt_X)
        Me.Panel1.Controls.Add(Me.Label141)
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(285, 25)
        Me.Panel1.TabIndex = 538
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label20.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label20.Location = New System.Drawing.Point(96, 6)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(14, 15)
        Me.Label20.TabIndex = 432
        Me.Label20.Text = "X"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.Location = New System.Drawing.Point(193, 6)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(14, 15)
        Me.Label12.TabIndex = 431
        Me.Label12.Text = "Y"
        '
        'NUD_TAB_DIC_OptDist_Xopt_Y
        '
        Me.NUD_TAB_DIC_OptDist_Xopt_Y.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_DIC_OptDist_Xopt_Y.DecimalPlaces = 2
        Me.NUD_TAB_DIC_OptDist_Xopt_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_DIC_OptDist_Xopt_Y.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_DIC_OptDist_Xopt_Y.Location = New System.Drawing.Point(208, 3)
        Me.NUD_TAB_DIC_OptDist_Xopt_Y.Maximum = New Decimal(New Integer() {10240, 0, 0, 0})
        Me.NUD_TAB_DIC_OptDist_Xopt_Y.Name = "NUD_TAB_DIC_OptDist_Xopt_Y"
        Me.NUD_TAB_DIC_OptDist_Xopt_Y.Size = New System.Drawing.Size(75, 20)
        Me.NUD_TAB_DIC_OptDist_Xopt_Y.TabIndex = 430
        Me.NUD_TAB_DIC_OptDist_Xopt_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_TAB_DIC_OptDist_Xopt_X
        '
        Me.NUD_TAB_DIC_OptDist_Xopt_X.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_DIC_OptDist_Xopt_X.DecimalPlaces = 2
        Me.NUD_TAB_DIC_OptDist_Xopt_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_DIC_OptDist_Xopt_X.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_DIC_OptDist_Xopt_X.Location = New System.Drawing.Point(111, 3)
        Me.NUD_TAB_DIC_OptDist_Xopt_X.Maximum = New Decimal(New Integer() {10240, 0, 0, 0})
        Me.NUD_TAB_DIC_OptDist_Xopt_X.Name = "NUD_TAB_DIC_OptDist_Xopt_X"
        Me.NUD_TAB_DIC_OptDist_Xopt_X.Size = New System.Drawing.Size(75, 20)
        Me.NUD_TAB_DIC_OptDist_Xopt_X.TabIndex = 428
        Me.NUD_TAB_DIC_OptDist_Xopt_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label141
        '
        Me.Label141.AutoSize = True
        Me.Label141.BackColor = System.Drawing.Color.Transparent
        Me.Label141.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label141.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label141.Location = New System.Drawing.Point(1, 6)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(83, 15)
        Me.Label141.TabIndex = 429
        Me.Label141.Text = "Optical Centre"
        '
        'Panel_TAB_DIC_OptDist_BC
        '
        Me.Panel_TAB_DIC_OptDist_BC.Controls.Add(Me.Label180)
        Me.Panel_TAB_DIC_OptDist_BC.Controls.Add(Me.Label179)
        Me.Panel_TAB_DIC_OptDist_BC.Controls.Add(Me.NUD_TAB_DIC_OptDist_BC_OrderTg)
        Me.Panel_TAB_DIC_OptDist_BC.Controls.Add(Me.DataGrid_TAB_DIC_OptDist_BC_Tg)
        Me.Panel_TAB_DIC_OptDist_BC.Controls.Add(Me.Label142)
        Me.Panel_TAB_DIC_OptDist_BC.Controls.Add(Me.NUD_TAB_DIC_OptDist_BC_OrderRd)
        Me.Panel_TAB_DIC_OptDist_BC.Controls.Add(Me.Label80)
        Me.Panel_TAB_DIC_OptDist_BC.Controls.Add(Me.DataGrid_TAB_DIC_OptDist_BC_Rd)
        Me.Panel_TAB_DIC_OptDist_BC.Location = New System.Drawing.Point(3, 34)
        Me.Panel_TAB_DIC_OptDist_BC.Name = "Panel_TAB_DIC_OptDist_BC"
        Me.Panel_TAB_DIC_OptDist_BC.Size = New System.Drawing.Size(285, 150)
        Me.Panel_TAB_DIC_OptDist_BC.TabIndex = 424
        '
        'Label180
        '
        Me.Label180.AutoSize = True
        Me.Label180.BackColor = System.Drawing.Color.Transparent
        Me.Label180.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label180.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label180.Location = New System.Drawing.Point(164, 84)
        Me.Label180.Name = "Label180"
        Me.Label180.Size = New System.Drawing.Size(40, 15)
        Me.Label180.TabIndex = 423
        Me.Label180.Text = " Order"
        '
        'Label179
        '
        Me.Label179.AutoSize = True
        Me.Label179.BackColor = System.Drawing.Color.Transparent
        Me.Label179.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label179.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label179.Location = New System.Drawing.Point(164, 6)
        Me.Label179.Name = "Label179"
        Me.Label179.Size = New System.Drawing.Size(40, 15)
        Me.Label179.TabIndex = 422
        Me.Label179.Text = " Order"
        '
        'NUD_TAB_DIC_OptDist_BC_OrderTg
        '
        Me.NUD_TAB_DIC_OptDist_BC_OrderTg.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_DIC_OptDist_BC_OrderTg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_DIC_OptDist_BC_OrderTg.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_DIC_OptDist_BC_OrderTg.Location = New System.Drawing.Point(208, 81)
        Me.NUD_TAB_DIC_OptDist_BC_OrderTg.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_TAB_DIC_OptDist_BC_OrderTg.Name = "NUD_TAB_DIC_OptDist_BC_OrderTg"
        Me.NUD_TAB_DIC_OptDist_BC_OrderTg.Size = New System.Drawing.Size(56, 20)
        Me.NUD_TAB_DIC_OptDist_BC_OrderTg.TabIndex = 420
        Me.NUD_TAB_DIC_OptDist_BC_OrderTg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DataGrid_TAB_DIC_OptDist_BC_Tg
        '
        Me.DataGrid_TAB_DIC_OptDist_BC_Tg.AllowUserToAddRows = False
        Me.DataGrid_TAB_DIC_OptDist_BC_Tg.AllowUserToDeleteRows = False
        Me.DataGrid_TAB_DIC_OptDist_BC_Tg.AllowUserToResizeColumns = False
        Me.DataGrid_TAB_DIC_OptDist_BC_Tg.AllowUserToResizeRows = False
        Me.DataGrid_TAB_DIC_OptDist_BC_Tg.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.DataGrid_TAB_DIC_OptDist_BC_Tg.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGrid_TAB_DIC_OptDist_BC_Tg.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGrid_TAB_DIC_OptDist_BC_Tg.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGrid_TAB_DIC_OptDist_BC_Tg.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.DataGrid_TAB_DIC_OptDist_BC_Tg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGrid_TAB_DIC_OptDist_BC_Tg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn9})
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGrid_TAB_DIC_OptDist_BC_Tg.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGrid_TAB_DIC_OptDist_BC_Tg.EnableHeadersVisualStyles = False
        Me.DataGrid_TAB_DIC_OptDist_BC_Tg.GridColor = System.Drawing.Color.White
        Me.DataGrid_TAB_DIC_OptDist_BC_Tg.Location = New System.Drawing.Point(47, 104)
        Me.DataGrid_TAB_DIC_OptDist_BC_Tg.Name = "DataGrid_TAB_DIC_OptDist_BC_Tg"
        Me.DataGrid_TAB_DIC_OptDist_BC_Tg.RowHeadersVisible = False
        Me.DataGrid_TAB_DIC_OptDist_BC_Tg.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGrid_TAB_DIC_OptDist_BC_Tg.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.DataGrid_TAB_DIC_OptDist_BC_Tg.Size = New System.Drawing.Size(232, 50)
        Me.DataGrid_TAB_DIC_OptDist_BC_Tg.TabIndex = 419
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "#1"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Width = 50
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "#2"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Width = 50
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "#3"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.Width = 50
        '
        'Label142
        '
        Me.Label142.AutoSize = True
        Me.Label142.BackColor = System.Drawing.Color.Transparent
        Me.Label142.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label142.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label142.Location = New System.Drawing.Point(23, 84)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(135, 15)
        Me.Label142.TabIndex = 421
        Me.Label142.Text = "Tangential Dist. Coeff. Pi"
        '
        'NUD_TAB_DIC_OptDist_BC_OrderRd
        '
        Me.NUD_TAB_DIC_OptDist_BC_OrderRd.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_DIC_OptDist_BC_OrderRd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_DIC_OptDist_BC_OrderRd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_DIC_OptDist_BC_OrderRd.Location = New System.Drawing.Point(208, 3)
        Me.NUD_TAB_DIC_OptDist_BC_OrderRd.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_TAB_DIC_OptDist_BC_OrderRd.Name = "NUD_TAB_DIC_OptDist_BC_OrderRd"
        Me.NUD_TAB_DIC_OptDist_BC_OrderRd.Size = New System.Drawing.Size(56, 20)
    End Sub

End Class
