Partial Class PROFILES
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PROFILES))
        Me.ToolStripStatusPhase.Size = New System.Drawing.Size(60, 18)
        Me.ToolStripStatusPhase.Text = " "
        Me.ToolStripStatusPhase.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusPhase.ToolTipText = "Point phase"
        Me.ToolStripStatusMAD.AutoSize = False
        Me.ToolStripStatusMAD.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusMAD.ForeColor = System.Drawing.Color.GhostWhite
        Me.ToolStripStatusMAD.Name = "ToolStripStatusMAD"
        Me.ToolStripStatusMAD.Size = New System.Drawing.Size(80, 18)
        Me.ToolStripStatusMAD.Text = " "
        Me.ToolStripStatusMAD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusMAD.ToolTipText = "Point MAD"
        Me.ToolStripStatusBC.AutoSize = False
        Me.ToolStripStatusBC.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusBC.ForeColor = System.Drawing.Color.GhostWhite
        Me.ToolStripStatusBC.Name = "ToolStripStatusBC"
        Me.ToolStripStatusBC.Size = New System.Drawing.Size(65, 18)
        Me.ToolStripStatusBC.Text = " "
        Me.ToolStripStatusBC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusBC.ToolTipText = "Point band contrast"
        Me.ToolStripStatusBS.AutoSize = False
        Me.ToolStripStatusBS.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusBS.ForeColor = System.Drawing.Color.GhostWhite
        Me.ToolStripStatusBS.Name = "ToolStripStatusBS"
        Me.ToolStripStatusBS.Size = New System.Drawing.Size(65, 18)
        Me.ToolStripStatusBS.Text = " "
        Me.ToolStripStatusBS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusBS.ToolTipText = "Point band slope"
        Me.ToolStripStatusMousePos.AutoSize = False
        Me.ToolStripStatusMousePos.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusMousePos.ForeColor = System.Drawing.Color.GhostWhite
        Me.ToolStripStatusMousePos.Name = "ToolStripStatusMousePos"
        Me.ToolStripStatusMousePos.Size = New System.Drawing.Size(125, 18)
        Me.ToolStripStatusMousePos.Text = " "
        Me.ToolStripStatusMousePos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusMousePos.ToolTipText = "Point position"
        Me.ToolStriplocalvaluecurrentmap.AutoSize = False
        Me.ToolStriplocalvaluecurrentmap.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStriplocalvaluecurrentmap.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ToolStriplocalvaluecurrentmap.Name = "ToolStriplocalvaluecurrentmap"
        Me.ToolStriplocalvaluecurrentmap.Size = New System.Drawing.Size(300, 18)
        Me.ToolStriplocalvaluecurrentmap.Text = " toto est un con"
        Me.ToolStripStatusEuler.AutoSize = False
        Me.ToolStripStatusEuler.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusEuler.ForeColor = System.Drawing.Color.GhostWhite
        Me.ToolStripStatusEuler.Name = "ToolStripStatusEuler"
        Me.ToolStripStatusEuler.Size = New System.Drawing.Size(105, 18)
        Me.ToolStripStatusEuler.Text = " "
        Me.ToolStripStatusEuler.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusEuler.ToolTipText = "point crystallographic orientation"
        Me.Statuslabel.AutoSize = False
        Me.Statuslabel.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Statuslabel.ForeColor = System.Drawing.SystemColors.Info
        Me.Statuslabel.Name = "Statuslabel"
        Me.Statuslabel.Size = New System.Drawing.Size(0, 18)
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(144, 18)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Visible = False
        Me.lbl_title.AutoSize = True
        Me.lbl_title.BackColor = System.Drawing.Color.Transparent
        Me.lbl_title.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_title.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_title.Location = New System.Drawing.Point(440, 8)
        Me.lbl_title.Name = "lbl_title"
        Me.lbl_title.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_title.Size = New System.Drawing.Size(105, 26)
        Me.lbl_title.TabIndex = 425
        Me.lbl_title.Text = "Label Title"
        Me.lbl_title.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_title.Visible = False
        Me.Export_TIFF.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Export_to_TIFF, Me.Export_all_to_TIFF})
        Me.Export_TIFF.Name = "Export_TIFF"
        Me.Export_TIFF.Size = New System.Drawing.Size(162, 48)
        Me.Export_TIFF.Text = "Export to TIFF"
        Me.Export_to_TIFF.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TIFF_16, Me.TIFF_32})
        Me.Export_to_TIFF.Name = "Export_to_TIFF"
        Me.Export_to_TIFF.Size = New System.Drawing.Size(161, 22)
        Me.Export_to_TIFF.Text = "Export to TIFF"
        Me.Export_to_TIFF.ToolTipText = "Export to TIFF"
        Me.TIFF_16.Name = "TIFF_16"
        Me.TIFF_16.Size = New System.Drawing.Size(133, 22)
        Me.TIFF_16.Text = "16 bits TIFF"
        Me.TIFF_32.Name = "TIFF_32"
        Me.TIFF_32.Size = New System.Drawing.Size(133, 22)
        Me.TIFF_32.Text = "32 bits TIFF"
        Me.Export_all_to_TIFF.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ALL_TIFF_16, Me.ALL_TIFF_32})
        Me.Export_all_to_TIFF.Name = "Export_all_to_TIFF"
        Me.Export_all_to_TIFF.Size = New System.Drawing.Size(161, 22)
        Me.Export_all_to_TIFF.Text = "Export all to TIFF"
        Me.ALL_TIFF_16.Name = "ALL_TIFF_16"
        Me.ALL_TIFF_16.Size = New System.Drawing.Size(133, 22)
        Me.ALL_TIFF_16.Text = "16 bits TIFF"
        Me.ALL_TIFF_32.Name = "ALL_TIFF_32"
        Me.ALL_TIFF_32.Size = New System.Drawing.Size(133, 22)
        Me.ALL_TIFF_32.Text = "32 bits TIFF"
        Me.FlowLayoutPanel4.Controls.Add(Me.Panel_PROF_Plot_General)
        Me.FlowLayoutPanel4.Controls.Add(Me.Panel_PROF_Plot_Ligne)
        Me.FlowLayoutPanel4.Controls.Add(Me.Panel_PROF_Plot_Scale)
        Me.FlowLayoutPanel4.Controls.Add(Me.Panel_Prof_Integration)
        Me.FlowLayoutPanel4.Location = New System.Drawing.Point(3, 4)
        Me.FlowLayoutPanel4.Name = "FlowLayoutPanel4"
        Me.FlowLayoutPanel4.Size = New System.Drawing.Size(285, 792)
        Me.FlowLayoutPanel4.TabIndex = 408
        Me.Panel_PROF_Plot_General.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_PROF_Plot_General.Controls.Add(Me.btn_3Dviewer)
        Me.Panel_PROF_Plot_General.Controls.Add(Me.Btn_Multi_Profile)
        Me.Panel_PROF_Plot_General.Controls.Add(Me.Lbl_PROF_Plot_General)
        Me.Panel_PROF_Plot_General.Location = New System.Drawing.Point(3, 3)
        Me.Panel_PROF_Plot_General.Name = "Panel_PROF_Plot_General"
        Me.Panel_PROF_Plot_General.Size = New System.Drawing.Size(280, 89)
        Me.Panel_PROF_Plot_General.TabIndex = 404
        Me.btn_3Dviewer.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_3Dviewer.FlatAppearance.BorderSize = 0
        Me.btn_3Dviewer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_3Dviewer.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_3Dviewer.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_3Dviewer.Location = New System.Drawing.Point(4, 60)
        Me.btn_3Dviewer.Name = "btn_3Dviewer"
        Me.btn_3Dviewer.Size = New System.Drawing.Size(273, 22)
        Me.btn_3Dviewer.TabIndex = 376
        Me.btn_3Dviewer.Text = "3D Viewer"
        Me.btn_3Dviewer.UseVisualStyleBackColor = False
        Me.Btn_Multi_Profile.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Multi_Profile.FlatAppearance.BorderSize = 0
        Me.Btn_Multi_Profile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Multi_Profile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Multi_Profile.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Multi_Profile.Location = New System.Drawing.Point(4, 31)
        Me.Btn_Multi_Profile.Name = "Btn_Multi_Profile"
        Me.Btn_Multi_Profile.Size = New System.Drawing.Size(273, 22)
        Me.Btn_Multi_Profile.TabIndex = 375
        Me.Btn_Multi_Profile.Text = "Multi profile"
        Me.Btn_Multi_Profile.UseVisualStyleBackColor = False
        Me.Lbl_PROF_Plot_General.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_PROF_Plot_General.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_PROF_Plot_General.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_PROF_Plot_General.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_PROF_Plot_General.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_PROF_Plot_General.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_PROF_Plot_General.Name = "Lbl_PROF_Plot_General"
        Me.Lbl_PROF_Plot_General.Size = New System.Drawing.Size(280, 19)
        Me.Lbl_PROF_Plot_General.TabIndex = 42
        Me.Lbl_PROF_Plot_General.Text = "General"
        Me.Lbl_PROF_Plot_General.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Panel_PROF_Plot_Ligne.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_PROF_Plot_Ligne.Controls.Add(Me.Lbl_PROF_Plot_Ligne)
        Me.Panel_PROF_Plot_Ligne.Controls.Add(Me.Btn_color_line)
        Me.Panel_PROF_Plot_Ligne.Controls.Add(Me.Label278)
        Me.Panel_PROF_Plot_Ligne.Controls.Add(Me.Label277)
        Me.Panel_PROF_Plot_Ligne.Controls.Add(Me.CB_charttype)
        Me.Panel_PROF_Plot_Ligne.Controls.Add(Me.Label274)
        Me.Panel_PROF_Plot_Ligne.Controls.Add(Me.NUD_linewidth)
        Me.Panel_PROF_Plot_Ligne.Controls.Add(Me.CB_markertype)
        Me.Panel_PROF_Plot_Ligne.Controls.Add(Me.Label276)
        Me.Panel_PROF_Plot_Ligne.Controls.Add(Me.NUD_markersize)
        Me.Panel_PROF_Plot_Ligne.Controls.Add(Me.Label275)
        Me.Panel_PROF_Plot_Ligne.Controls.Add(Me.Btn_color_Points)
        Me.Panel_PROF_Plot_Ligne.Controls.Add(Me.Label279)
        Me.Panel_PROF_Plot_Ligne.Location = New System.Drawing.Point(3, 98)
        Me.Panel_PROF_Plot_Ligne.Name = "Panel_PROF_Plot_Ligne"
        Me.Panel_PROF_Plot_Ligne.Size = New System.Drawing.Size(280, 143)
        Me.Panel_PROF_Plot_Ligne.TabIndex = 405
        Me.Lbl_PROF_Plot_Ligne.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_PROF_Plot_Ligne.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_PROF_Plot_Ligne.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_PROF_Plot_Ligne.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_PROF_Plot_Ligne.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_PROF_Plot_Ligne.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_PROF_Plot_Ligne.Name = "Lbl_PROF_Plot_Ligne"
        Me.Lbl_PROF_Plot_Ligne.Size = New System.Drawing.Size(280, 19)
        Me.Lbl_PROF_Plot_Ligne.TabIndex = 42
        Me.Lbl_PROF_Plot_Ligne.Text = "Chart Apparence"
        Me.Lbl_PROF_Plot_Ligne.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_color_line.BackColor = System.Drawing.Color.Black
        Me.Btn_color_line.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Btn_color_line.FlatAppearance.BorderSize = 0
        Me.Btn_color_line.Location = New System.Drawing.Point(215, 57)
        Me.Btn_color_line.Name = "Btn_color_line"
        Me.Btn_color_line.Size = New System.Drawing.Size(41, 20)
        Me.Btn_color_line.TabIndex = 325
        Me.Btn_color_line.UseVisualStyleBackColor = False
        Me.Label278.AutoSize = True
        Me.Label278.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label278.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label278.Location = New System.Drawing.Point(150, 59)
        Me.Label278.Name = "Label278"
        Me.Label278.Size = New System.Drawing.Size(65, 15)
        Me.Label278.TabIndex = 318
        Me.Label278.Text = "Line Color:"
        Me.Label277.AutoSize = True
        Me.Label277.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label277.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label277.Location = New System.Drawing.Point(23, 61)
        Me.Label277.Name = "Label277"
        Me.Label277.Size = New System.Drawing.Size(70, 15)
        Me.Label277.TabIndex = 319
        Me.Label277.Text = "Line Width:"
        Me.CB_charttype.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_charttype.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_charttype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_charttype.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_charttype.FormattingEnabled = True
        Me.CB_charttype.Items.AddRange(New Object() {"Histogram", "Histogram + Points", "Line", "Points", "Line + Points"})
        Me.CB_charttype.Location = New System.Drawing.Point(97, 31)
        Me.CB_charttype.Name = "CB_charttype"
        Me.CB_charttype.Size = New System.Drawing.Size(117, 21)
        Me.CB_charttype.TabIndex = 317
        Me.Label274.AutoSize = True
        Me.Label274.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label274.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label274.Location = New System.Drawing.Point(20, 33)
        Me.Label274.Name = "Label274"
        Me.Label274.Size = New System.Drawing.Size(69, 15)
        Me.Label274.TabIndex = 316
        Me.Label274.Text = "Chart Type:"
        Me.NUD_linewidth.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_linewidth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_linewidth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_linewidth.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_linewidth.Location = New System.Drawing.Point(97, 58)
        Me.NUD_linewidth.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NUD_linewidth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_linewidth.Name = "NUD_linewidth"
        Me.NUD_linewidth.Size = New System.Drawing.Size(43, 20)
        Me.NUD_linewidth.TabIndex = 323
        Me.NUD_linewidth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_linewidth.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.CB_markertype.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_markertype.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_markertype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_markertype.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_markertype.FormattingEnabled = True
        Me.CB_markertype.Items.AddRange(New Object() {"Circle", "Cross", "Triangle", "Square", "Star", "Diamond"})
        Me.CB_markertype.Location = New System.Drawing.Point(98, 85)
        Me.CB_markertype.Name = "CB_markertype"
        Me.CB_markertype.Size = New System.Drawing.Size(117, 21)
        Me.CB_markertype.TabIndex = 324
        Me.Label276.AutoSize = True
        Me.Label276.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label276.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label276.Location = New System.Drawing.Point(14, 87)
        Me.Label276.Name = "Label276"
        Me.Label276.Size = New System.Drawing.Size(79, 15)
        Me.Label276.TabIndex = 321
        Me.Label276.Text = "Marker Type:"
        Me.NUD_markersize.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_markersize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_markersize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_markersize.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_markersize.Location = New System.Drawing.Point(98, 114)
        Me.NUD_markersize.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NUD_markersize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_markersize.Name = "NUD_markersize"
        Me.NUD_markersize.Size = New System.Drawing.Size(43, 20)
        Me.NUD_markersize.TabIndex = 322
        Me.NUD_markersize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_markersize.Value = New Decimal(New Integer() {4, 0, 0, 0})
        Me.Label275.AutoSize = True
        Me.Label275.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label275.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label275.Location = New System.Drawing.Point(60, 116)
        Me.Label275.Name = "Label275"
        Me.Label275.Size = New System.Drawing.Size(33, 15)
        Me.Label275.TabIndex = 320
        Me.Label275.Text = "Size:"
        Me.Btn_color_Points.BackColor = System.Drawing.Color.Black
        Me.Btn_color_Points.FlatAppearance.BorderColor = System.Drawing.Color.GhostWhite
        Me.Btn_color_Points.FlatAppearance.BorderSize = 2
        Me.Btn_color_Points.Location = New System.Drawing.Point(215, 116)
        Me.Btn_color_Points.Name = "Btn_color_Points"
        Me.Btn_color_Points.Size = New System.Drawing.Size(41, 20)
        Me.Btn_color_Points.TabIndex = 327
        Me.Btn_color_Points.UseVisualStyleBackColor = False
        Me.Label279.AutoSize = True
        Me.Label279.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label279.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label279.Location = New System.Drawing.Point(176, 118)
        Me.Label279.Name = "Label279"
        Me.Label279.Size = New System.Drawing.Size(39, 15)
        Me.Label279.TabIndex = 326
        Me.Label279.Text = "Color:"
        Me.Panel_PROF_Plot_Scale.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_PROF_Plot_Scale.Controls.Add(Me.CB_Prof_Show_Lines)
        Me.Panel_PROF_Plot_Scale.Controls.Add(Me.CB_Prof_Show_Annotations)
        Me.Panel_PROF_Plot_Scale.Controls.Add(Me.CB_autoscale)
        Me.Panel_PROF_Plot_Scale.Controls.Add(Me.Label256)
        Me.Panel_PROF_Plot_Scale.Controls.Add(Me.CB_PROF_Smooth_Options)
        Me.Panel_PROF_Plot_Scale.Controls.Add(Me.CB_Prof_Show_Integration_limits)
        Me.Panel_PROF_Plot_Scale.Controls.Add(Me.Lbl_PROF_Plot_Scale)
        Me.Panel_PROF_Plot_Scale.Controls.Add(Me.RB_scale_lin)
        Me.Panel_PROF_Plot_Scale.Controls.Add(Me.RB_scale_log)
        Me.Panel_PROF_Plot_Scale.Controls.Add(Me.RB_scale_rac)
        Me.Panel_PROF_Plot_Scale.Location = New System.Drawing.Point(3, 247)
        Me.Panel_PROF_Plot_Scale.Name = "Panel_PROF_Plot_Scale"
        Me.Panel_PROF_Plot_Scale.Size = New System.Drawing.Size(280, 168)
        Me.Panel_PROF_Plot_Scale.TabIndex = 406
        Me.CB_Prof_Show_Lines.AutoSize = True
        Me.CB_Prof_Show_Lines.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.CB_Prof_Show_Lines.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Prof_Show_Lines.Location = New System.Drawing.Point(134, 51)
        Me.CB_Prof_Show_Lines.Name = "CB_Prof_Show_Lines"
        Me.CB_Prof_Show_Lines.Size = New System.Drawing.Size(85, 19)
        Me.CB_Prof_Show_Lines.TabIndex = 415
        Me.CB_Prof_Show_Lines.Text = "Show lines"
        Me.CB_Prof_Show_Lines.UseVisualStyleBackColor = True
        Me.CB_Prof_Show_Annotations.AutoSize = True
        Me.CB_Prof_Show_Annotations.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.CB_Prof_Show_Annotations.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Prof_Show_Annotations.Location = New System.Drawing.Point(134, 76)
        Me.CB_Prof_Show_Annotations.Name = "CB_Prof_Show_Annotations"
        Me.CB_Prof_Show_Annotations.Size = New System.Drawing.Size(93, 19)
        Me.CB_Prof_Show_Annotations.TabIndex = 414
        Me.CB_Prof_Show_Annotations.Text = "Annotations"
        Me.CB_Prof_Show_Annotations.UseVisualStyleBackColor = True
        Me.CB_autoscale.AutoSize = True
        Me.CB_autoscale.Checked = True
        Me.CB_autoscale.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_autoscale.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_autoscale.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_autoscale.Location = New System.Drawing.Point(134, 101)
        Me.CB_autoscale.Name = "CB_autoscale"
        Me.CB_autoscale.Size = New System.Drawing.Size(85, 19)
        Me.CB_autoscale.TabIndex = 315
        Me.CB_autoscale.Text = "Auto Scale"
        Me.CB_autoscale.UseVisualStyleBackColor = True
        Me.Label256.AutoSize = True
        Me.Label256.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label256.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label256.Location = New System.Drawing.Point(14, 130)
        Me.Label256.Name = "Label256"
        Me.Label256.Size = New System.Drawing.Size(115, 15)
        Me.Label256.TabIndex = 413
        Me.Label256.Text = "Smoothing options:"
        Me.CB_PROF_Smooth_Options.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_PROF_Smooth_Options.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_PROF_Smooth_Options.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_PROF_Smooth_Options.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_PROF_Smooth_Options.FormattingEnabled = True
        Me.CB_PROF_Smooth_Options.Items.AddRange(New Object() {"none", "deg : 2, pts : 5", "deg : 2, pts : 7", "deg : 2, pts : 9", "deg : 4, pts : 7", "deg : 4, pts : 9"})
        Me.CB_PROF_Smooth_Options.Location = New System.Drawing.Point(134, 128)
        Me.CB_PROF_Smooth_Options.Name = "CB_PROF_Smooth_Options"
        Me.CB_PROF_Smooth_Options.Size = New System.Drawing.Size(117, 21)
        Me.CB_PROF_Smooth_Options.TabIndex = 412
        Me.CB_Prof_Show_Integration_limits.AutoSize = True
        Me.CB_Prof_Show_Integration_limits.Checked = True
        Me.CB_Prof_Show_Integration_limits.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Prof_Show_Integration_limits.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.CB_Prof_Show_Integration_limits.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Prof_Show_Integration_limits.Location = New System.Drawing.Point(134, 27)
        Me.CB_Prof_Show_Integration_limits.Name = "CB_Prof_Show_Integration_limits"
        Me.CB_Prof_Show_Integration_limits.Size = New System.Drawing.Size(125, 19)
        Me.CB_Prof_Show_Integration_limits.TabIndex = 407
        Me.CB_Prof_Show_Integration_limits.Text = " Integration limits"
        Me.CB_Prof_Show_Integration_limits.UseVisualStyleBackColor = True
        Me.Lbl_PROF_Plot_Scale.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_PROF_Plot_Scale.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_PROF_Plot_Scale.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_PROF_Plot_Scale.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_PROF_Plot_Scale.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_PROF_Plot_Scale.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_PROF_Plot_Scale.Name = "Lbl_PROF_Plot_Scale"
        Me.Lbl_PROF_Plot_Scale.Size = New System.Drawing.Size(280, 19)
        Me.Lbl_PROF_Plot_Scale.TabIndex = 42
        Me.Lbl_PROF_Plot_Scale.Text = "Scales"
        Me.Lbl_PROF_Plot_Scale.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RB_scale_lin.AutoSize = True
        Me.RB_scale_lin.Checked = True
        Me.RB_scale_lin.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_scale_lin.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_scale_lin.Location = New System.Drawing.Point(27, 29)
        Me.RB_scale_lin.Name = "RB_scale_lin"
        Me.RB_scale_lin.Size = New System.Drawing.Size(59, 19)
        Me.RB_scale_lin.TabIndex = 330
        Me.RB_scale_lin.TabStop = True
        Me.RB_scale_lin.Text = "Linear"
        Me.RB_scale_lin.UseVisualStyleBackColor = True
        Me.RB_scale_log.AutoSize = True
        Me.RB_scale_log.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_scale_log.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_scale_log.Location = New System.Drawing.Point(27, 56)
        Me.RB_scale_log.Name = "RB_scale_log"
        Me.RB_scale_log.Size = New System.Drawing.Size(91, 19)
        Me.RB_scale_log.TabIndex = 329
        Me.RB_scale_log.Text = "Logarithmic"
        Me.RB_scale_log.UseVisualStyleBackColor = True
        Me.RB_scale_rac.AutoSize = True
        Me.RB_scale_rac.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_scale_rac.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_scale_rac.Location = New System.Drawing.Point(27, 84)
        Me.RB_scale_rac.Name = "RB_scale_rac"
        Me.RB_scale_rac.Size = New System.Drawing.Size(94, 19)
        Me.RB_scale_rac.TabIndex = 328
        Me.RB_scale_rac.Text = "Square Root"
        Me.RB_scale_rac.UseVisualStyleBackColor = True
        Me.Panel_Prof_Integration.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Prof_Integration.Controls.Add(Me.CB_Sum_BGD)
        Me.Panel_Prof_Integration.Controls.Add(Me.btn_prof_integration)
        Me.Panel_Prof_Integration.Controls.Add(Me.Label_Prof_Integration)
        Me.Panel_Prof_Integration.Controls.Add(Me.NUD_MaxVal)
        Me.Panel_Prof_Integration.Controls.Add(Me.NUD_MinVal)
        Me.Panel_Prof_Integration.Controls.Add(Me.Label250)
        Me.Panel_Prof_Integration.Controls.Add(Me.Label247)
        Me.Panel_Prof_Integration.Controls.Add(Me.CB_SUM)
        Me.Panel_Prof_Integration.Location = New System.Drawing.Point(3, 421)
        Me.Panel_Prof_Integration.Name = "Panel_Prof_Integration"
        Me.Panel_Prof_Integration.Size = New System.Drawing.Size(280, 119)
        Me.Panel_Prof_Integration.TabIndex = 403
        Me.CB_Sum_BGD.AutoSize = True
        Me.CB_Sum_BGD.Checked = True
        Me.CB_Sum_BGD.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Sum_BGD.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Sum_BGD.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Sum_BGD.Location = New System.Drawing.Point(146, 31)
        Me.CB_Sum_BGD.Name = "CB_Sum_BGD"
        Me.CB_Sum_BGD.Size = New System.Drawing.Size(50, 19)
        Me.CB_Sum_BGD.TabIndex = 311
        Me.CB_Sum_BGD.Text = "BGD"
        Me.CB_Sum_BGD.UseVisualStyleBackColor = True
        Me.btn_prof_integration.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_prof_integration.BackgroundImage = CType(resources.GetObject("btn_prof_integration.BackgroundImage"), System.Drawing.Image)
        Me.btn_prof_integration.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_prof_integration.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_prof_integration.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_prof_integration.FlatAppearance.BorderSize = 0
        Me.btn_prof_integration.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_prof_integration.Location = New System.Drawing.Point(256, 19)
        Me.btn_prof_integration.Name = "btn_prof_integration"
        Me.btn_prof_integration.Size = New System.Drawing.Size(24, 100)
        Me.btn_prof_integration.TabIndex = 122
        Me.btn_prof_integration.UseVisualStyleBackColor = False
        Me.Label_Prof_Integration.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_Prof_Integration.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_Prof_Integration.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_Prof_Integration.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Prof_Integration.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_Prof_Integration.Location = New System.Drawing.Point(0, 0)
        Me.Label_Prof_Integration.Name = "Label_Prof_Integration"
        Me.Label_Prof_Integration.Size = New System.Drawing.Size(280, 19)
        Me.Label_Prof_Integration.TabIndex = 42
        Me.Label_Prof_Integration.Text = "Integration"
        Me.Label_Prof_Integration.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.NUD_MaxVal.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MaxVal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_MaxVal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_MaxVal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MaxVal.Location = New System.Drawing.Point(153, 91)
        Me.NUD_MaxVal.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NUD_MaxVal.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_MaxVal.Name = "NUD_MaxVal"
        Me.NUD_MaxVal.Size = New System.Drawing.Size(68, 20)
        Me.NUD_MaxVal.TabIndex = 131
        Me.NUD_MaxVal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_MaxVal.Value = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_MinVal.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MinVal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_MinVal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_MinVal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MinVal.Location = New System.Drawing.Point(153, 60)
        Me.NUD_MinVal.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NUD_MinVal.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_MinVal.Name = "NUD_MinVal"
        Me.NUD_MinVal.Size = New System.Drawing.Size(68, 20)
        Me.NUD_MinVal.TabIndex = 131
        Me.NUD_MinVal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_MinVal.Value = New Decimal(New Integer() {10, 0, 0, 0})
        Me.Label250.AutoSize = True
        Me.Label250.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label250.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label250.Location = New System.Drawing.Point(73, 61)
        Me.Label250.Name = "Label250"
        Me.Label250.Size = New System.Drawing.Size(76, 15)
        Me.Label250.TabIndex = 130
        Me.Label250.Text = "Range Start:"
        Me.Label247.AutoSize = True
        Me.Label247.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label247.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label247.Location = New System.Drawing.Point(80, 92)
        Me.Label247.Name = "Label247"
        Me.Label247.Size = New System.Drawing.Size(69, 15)
        Me.Label247.TabIndex = 130
        Me.Label247.Text = "Range End:"
        Me.CB_SUM.AutoSize = True
        Me.CB_SUM.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_SUM.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_SUM.Location = New System.Drawing.Point(24, 31)
        Me.CB_SUM.Name = "CB_SUM"
        Me.CB_SUM.Size = New System.Drawing.Size(104, 19)
        Me.CB_SUM.TabIndex = 309
        Me.CB_SUM.Text = "Show Integral"
        Me.CB_SUM.UseVisualStyleBackColor = True
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel_Prof_ROI)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel_Prof_BKG)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel_Prof_K_alpha_2)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel_Prof_Lorentz)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel_Prof_Absorption)
        Me.FlowLayoutPanel2.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(3, 4)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(289, 792)
        Me.FlowLayoutPanel2.TabIndex = 406
        Me.Panel_Prof_ROI.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Prof_ROI.Controls.Add(Me.Label_Prof_ROI)
        Me.Panel_Prof_ROI.Location = New System.Drawing.Point(3, 3)
        Me.Panel_Prof_ROI.Name = "Panel_Prof_ROI"
        Me.Panel_Prof_ROI.Size = New System.Drawing.Size(280, 48)
        Me.Panel_Prof_ROI.TabIndex = 403
        Me.Panel_Prof_ROI.Visible = False
        Me.Label_Prof_ROI.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_Prof_ROI.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_Prof_ROI.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_Prof_ROI.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Prof_ROI.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_Prof_ROI.Location = New System.Drawing.Point(0, 0)
        Me.Label_Prof_ROI.Name = "Label_Prof_ROI"
        Me.Label_Prof_ROI.Size = New System.Drawing.Size(280, 19)
        Me.Label_Prof_ROI.TabIndex = 42
        Me.Label_Prof_ROI.Text = "Region of interest"
        Me.Label_Prof_ROI.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Panel_Prof_BKG.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Prof_BKG.Controls.Add(Me.Panel_PROF_Background_Coef)
        Me.Panel_Prof_BKG.Controls.Add(Me.CB_Change_Bkg_Coef)
        Me.Panel_Prof_BKG.Controls.Add(Me.Panel_prof_background)
        Me.Panel_Prof_BKG.Controls.Add(Me.Lbl_Prof_BKG)
        Me.Panel_Prof_BKG.Controls.Add(Me.CB_bgd)
        Me.Panel_Prof_BKG.Location = New System.Drawing.Point(3, 57)
        Me.Panel_Prof_BKG.Name = "Panel_Prof_BKG"
        Me.Panel_Prof_BKG.Size = New System.Drawing.Size(280, 517)
        Me.Panel_Prof_BKG.TabIndex = 404
        Me.Panel_PROF_Background_Coef.Controls.Add(Me.Pan_Bkg_Coef_6)
        Me.Panel_PROF_Background_Coef.Controls.Add(Me.Pan_Bkg_Coef_5)
        Me.Panel_PROF_Background_Coef.Controls.Add(Me.Btn_Bkd_Coef_Apply)
        Me.Panel_PROF_Background_Coef.Controls.Add(Me.Pan_Bkg_Coef_2)
        Me.Panel_PROF_Background_Coef.Controls.Add(Me.Pan_Bkg_Coef_1)
        Me.Panel_PROF_Background_Coef.Controls.Add(Me.Pan_Bkg_Coef_4)
        Me.Panel_PROF_Background_Coef.Controls.Add(Me.Pan_Bkg_Coef_3)
        Me.Panel_PROF_Background_Coef.Controls.Add(Me.Pan_Bkg_Coef_0)
        Me.Panel_PROF_Background_Coef.Enabled = False
        Me.Panel_PROF_Background_Coef.Location = New System.Drawing.Point(6, 310)
        Me.Panel_PROF_Background_Coef.Name = "Panel_PROF_Background_Coef"
        Me.Panel_PROF_Background_Coef.Size = New System.Drawing.Size(264, 203)
        Me.Panel_PROF_Background_Coef.TabIndex = 378
        Me.Pan_Bkg_Coef_6.Controls.Add(Me.Lbl_Bkg_Coef_6)
        Me.Pan_Bkg_Coef_6.Controls.Add(Me.NUD_Bkg_Coef_6)
        Me.Pan_Bkg_Coef_6.Location = New System.Drawing.Point(7, 177)
        Me.Pan_Bkg_Coef_6.Name = "Pan_Bkg_Coef_6"
        Me.Pan_Bkg_Coef_6.Size = New System.Drawing.Size(151, 25)
        Me.Pan_Bkg_Coef_6.TabIndex = 376
        Me.Lbl_Bkg_Coef_6.AutoSize = True
        Me.Lbl_Bkg_Coef_6.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Bkg_Coef_6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Bkg_Coef_6.Location = New System.Drawing.Point(3, 6)
        Me.Lbl_Bkg_Coef_6.Name = "Lbl_Bkg_Coef_6"
        Me.Lbl_Bkg_Coef_6.Size = New System.Drawing.Size(17, 15)
        Me.Lbl_Bkg_Coef_6.TabIndex = 337
        Me.Lbl_Bkg_Coef_6.Text = "6:"
        Me.NUD_Bkg_Coef_6.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Bkg_Coef_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Bkg_Coef_6.DecimalPlaces = 7
        Me.NUD_Bkg_Coef_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Bkg_Coef_6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Bkg_Coef_6.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_Bkg_Coef_6.Location = New System.Drawing.Point(115, 2)
        Me.NUD_Bkg_Coef_6.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.NUD_Bkg_Coef_6.Minimum = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        Me.NUD_Bkg_Coef_6.Name = "NUD_Bkg_Coef_6"
        Me.NUD_Bkg_Coef_6.Size = New System.Drawing.Size(28, 20)
        Me.NUD_Bkg_Coef_6.TabIndex = 311
        Me.NUD_Bkg_Coef_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Bkg_Coef_6.Visible = False
        Me.Pan_Bkg_Coef_5.Controls.Add(Me.Lbl_Bkg_Coef_5)
        Me.Pan_Bkg_Coef_5.Controls.Add(Me.NUD_Bkg_Coef_5)
        Me.Pan_Bkg_Coef_5.Location = New System.Drawing.Point(7, 149)
        Me.Pan_Bkg_Coef_5.Name = "Pan_Bkg_Coef_5"
        Me.Pan_Bkg_Coef_5.Size = New System.Drawing.Size(151, 25)
        Me.Pan_Bkg_Coef_5.TabIndex = 375
        Me.Lbl_Bkg_Coef_5.AutoSize = True
        Me.Lbl_Bkg_Coef_5.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Bkg_Coef_5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Bkg_Coef_5.Location = New System.Drawing.Point(3, 6)
        Me.Lbl_Bkg_Coef_5.Name = "Lbl_Bkg_Coef_5"
        Me.Lbl_Bkg_Coef_5.Size = New System.Drawing.Size(16, 15)
        Me.Lbl_Bkg_Coef_5.TabIndex = 337
        Me.Lbl_Bkg_Coef_5.Text = "5:"
        Me.NUD_Bkg_Coef_5.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Bkg_Coef_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Bkg_Coef_5.DecimalPlaces = 7
        Me.NUD_Bkg_Coef_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Bkg_Coef_5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Bkg_Coef_5.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_Bkg_Coef_5.Location = New System.Drawing.Point(114, 2)
        Me.NUD_Bkg_Coef_5.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.NUD_Bkg_Coef_5.Minimum = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        Me.NUD_Bkg_Coef_5.Name = "NUD_Bkg_Coef_5"
        Me.NUD_Bkg_Coef_5.Size = New System.Drawing.Size(29, 20)
        Me.NUD_Bkg_Coef_5.TabIndex = 311
        Me.NUD_Bkg_Coef_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Bkg_Coef_5.Visible = False
        Me.Btn_Bkd_Coef_Apply.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Bkd_Coef_Apply.FlatAppearance.BorderSize = 0
        Me.Btn_Bkd_Coef_Apply.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Bkd_Coef_Apply.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Bkd_Coef_Apply.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Bkd_Coef_Apply.Location = New System.Drawing.Point(168, 7)
        Me.Btn_Bkd_Coef_Apply.Name = "Btn_Bkd_Coef_Apply"
        Me.Btn_Bkd_Coef_Apply.Size = New System.Drawing.Size(87, 31)
        Me.Btn_Bkd_Coef_Apply.TabIndex = 374
        Me.Btn_Bkd_Coef_Apply.Text = "Set Coef."
        Me.Btn_Bkd_Coef_Apply.UseVisualStyleBackColor = False
        Me.Pan_Bkg_Coef_2.Controls.Add(Me.Lbl_Bkg_Coef_2)
        Me.Pan_Bkg_Coef_2.Controls.Add(Me.NUD_Bkg_Coef_2)
        Me.Pan_Bkg_Coef_2.Location = New System.Drawing.Point(7, 65)
        Me.Pan_Bkg_Coef_2.Name = "Pan_Bkg_Coef_2"
        Me.Pan_Bkg_Coef_2.Size = New System.Drawing.Size(151, 25)
        Me.Pan_Bkg_Coef_2.TabIndex = 371
        Me.Lbl_Bkg_Coef_2.AutoSize = True
        Me.Lbl_Bkg_Coef_2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Bkg_Coef_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Bkg_Coef_2.Location = New System.Drawing.Point(3, 6)
        Me.Lbl_Bkg_Coef_2.Name = "Lbl_Bkg_Coef_2"
        Me.Lbl_Bkg_Coef_2.Size = New System.Drawing.Size(16, 15)
        Me.Lbl_Bkg_Coef_2.TabIndex = 319
        Me.Lbl_Bkg_Coef_2.Text = "2:"
        Me.NUD_Bkg_Coef_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Bkg_Coef_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Bkg_Coef_2.DecimalPlaces = 7
        Me.NUD_Bkg_Coef_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Bkg_Coef_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Bkg_Coef_2.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_Bkg_Coef_2.Location = New System.Drawing.Point(114, 2)
        Me.NUD_Bkg_Coef_2.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.NUD_Bkg_Coef_2.Minimum = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        Me.NUD_Bkg_Coef_2.Name = "NUD_Bkg_Coef_2"
        Me.NUD_Bkg_Coef_2.Size = New System.Drawing.Size(29, 20)
        Me.NUD_Bkg_Coef_2.TabIndex = 311
        Me.NUD_Bkg_Coef_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Bkg_Coef_2.Visible = False
        Me.Pan_Bkg_Coef_1.Controls.Add(Me.Lbl_Bkg_Coef_1)
        Me.Pan_Bkg_Coef_1.Controls.Add(Me.NUD_Bkg_Coef_1)
        Me.Pan_Bkg_Coef_1.Location = New System.Drawing.Point(7, 37)
        Me.Pan_Bkg_Coef_1.Name = "Pan_Bkg_Coef_1"
        Me.Pan_Bkg_Coef_1.Size = New System.Drawing.Size(151, 25)
        Me.Pan_Bkg_Coef_1.TabIndex = 370
        Me.Lbl_Bkg_Coef_1.AutoSize = True
        Me.Lbl_Bkg_Coef_1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Bkg_Coef_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Bkg_Coef_1.Location = New System.Drawing.Point(3, 6)
        Me.Lbl_Bkg_Coef_1.Name = "Lbl_Bkg_Coef_1"
        Me.Lbl_Bkg_Coef_1.Size = New System.Drawing.Size(15, 15)
        Me.Lbl_Bkg_Coef_1.TabIndex = 313
        Me.Lbl_Bkg_Coef_1.Text = "1:"
        Me.NUD_Bkg_Coef_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Bkg_Coef_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Bkg_Coef_1.DecimalPlaces = 7
        Me.NUD_Bkg_Coef_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Bkg_Coef_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Bkg_Coef_1.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_Bkg_Coef_1.Location = New System.Drawing.Point(115, 2)
        Me.NUD_Bkg_Coef_1.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.NUD_Bkg_Coef_1.Minimum = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        Me.NUD_Bkg_Coef_1.Name = "NUD_Bkg_Coef_1"
        Me.NUD_Bkg_Coef_1.Size = New System.Drawing.Size(28, 20)
        Me.NUD_Bkg_Coef_1.TabIndex = 311
        Me.NUD_Bkg_Coef_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Bkg_Coef_1.Visible = False
        Me.Pan_Bkg_Coef_4.Controls.Add(Me.Lbl_Bkg_Coef_4)
        Me.Pan_Bkg_Coef_4.Controls.Add(Me.NUD_Bkg_Coef_4)
        Me.Pan_Bkg_Coef_4.Location = New System.Drawing.Point(7, 121)
        Me.Pan_Bkg_Coef_4.Name = "Pan_Bkg_Coef_4"
        Me.Pan_Bkg_Coef_4.Size = New System.Drawing.Size(151, 25)
        Me.Pan_Bkg_Coef_4.TabIndex = 373
        Me.Lbl_Bkg_Coef_4.AutoSize = True
        Me.Lbl_Bkg_Coef_4.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Bkg_Coef_4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Bkg_Coef_4.Location = New System.Drawing.Point(3, 6)
        Me.Lbl_Bkg_Coef_4.Name = "Lbl_Bkg_Coef_4"
        Me.Lbl_Bkg_Coef_4.Size = New System.Drawing.Size(17, 15)
        Me.Lbl_Bkg_Coef_4.TabIndex = 337
        Me.Lbl_Bkg_Coef_4.Text = "4:"
        Me.NUD_Bkg_Coef_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Bkg_Coef_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Bkg_Coef_4.DecimalPlaces = 7
        Me.NUD_Bkg_Coef_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Bkg_Coef_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Bkg_Coef_4.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_Bkg_Coef_4.Location = New System.Drawing.Point(114, 2)
        Me.NUD_Bkg_Coef_4.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.NUD_Bkg_Coef_4.Minimum = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        Me.NUD_Bkg_Coef_4.Name = "NUD_Bkg_Coef_4"
        Me.NUD_Bkg_Coef_4.Size = New System.Drawing.Size(29, 20)
        Me.NUD_Bkg_Coef_4.TabIndex = 311
        Me.NUD_Bkg_Coef_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Bkg_Coef_4.Visible = False
        Me.Pan_Bkg_Coef_3.Controls.Add(Me.Lbl_Bkg_Coef_3)
        Me.Pan_Bkg_Coef_3.Controls.Add(Me.NUD_Bkg_Coef_3)
        Me.Pan_Bkg_Coef_3.Location = New System.Drawing.Point(7, 93)
        Me.Pan_Bkg_Coef_3.Name = "Pan_Bkg_Coef_3"
        Me.Pan_Bkg_Coef_3.Size = New System.Drawing.Size(151, 25)
        Me.Pan_Bkg_Coef_3.TabIndex = 372
        Me.Lbl_Bkg_Coef_3.AutoSize = True
        Me.Lbl_Bkg_Coef_3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Bkg_Coef_3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Bkg_Coef_3.Location = New System.Drawing.Point(3, 6)
        Me.Lbl_Bkg_Coef_3.Name = "Lbl_Bkg_Coef_3"
        Me.Lbl_Bkg_Coef_3.Size = New System.Drawing.Size(16, 15)
        Me.Lbl_Bkg_Coef_3.TabIndex = 331
        Me.Lbl_Bkg_Coef_3.Text = "3:"
        Me.NUD_Bkg_Coef_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Bkg_Coef_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Bkg_Coef_3.DecimalPlaces = 7
        Me.NUD_Bkg_Coef_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Bkg_Coef_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Bkg_Coef_3.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_Bkg_Coef_3.Location = New System.Drawing.Point(114, 2)
        Me.NUD_Bkg_Coef_3.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.NUD_Bkg_Coef_3.Minimum = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        Me.NUD_Bkg_Coef_3.Name = "NUD_Bkg_Coef_3"
        Me.NUD_Bkg_Coef_3.Size = New System.Drawing.Size(29, 20)
        Me.NUD_Bkg_Coef_3.TabIndex = 311
        Me.NUD_Bkg_Coef_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Bkg_Coef_3.Visible = False
        Me.Pan_Bkg_Coef_0.Controls.Add(Me.Lbl_Bkg_Coef_0)
        Me.Pan_Bkg_Coef_0.Controls.Add(Me.NUD_Bkg_Coef_0)
        Me.Pan_Bkg_Coef_0.Location = New System.Drawing.Point(7, 9)
        Me.Pan_Bkg_Coef_0.Name = "Pan_Bkg_Coef_0"
        Me.Pan_Bkg_Coef_0.Size = New System.Drawing.Size(151, 25)
        Me.Pan_Bkg_Coef_0.TabIndex = 369
        Me.Lbl_Bkg_Coef_0.AutoSize = True
        Me.Lbl_Bkg_Coef_0.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Bkg_Coef_0.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Bkg_Coef_0.Location = New System.Drawing.Point(3, 6)
        Me.Lbl_Bkg_Coef_0.Name = "Lbl_Bkg_Coef_0"
        Me.Lbl_Bkg_Coef_0.Size = New System.Drawing.Size(17, 15)
        Me.Lbl_Bkg_Coef_0.TabIndex = 314
        Me.Lbl_Bkg_Coef_0.Text = "0:"
        Me.NUD_Bkg_Coef_0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Bkg_Coef_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Bkg_Coef_0.DecimalPlaces = 7
        Me.NUD_Bkg_Coef_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Bkg_Coef_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Bkg_Coef_0.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_Bkg_Coef_0.Location = New System.Drawing.Point(115, 2)
        Me.NUD_Bkg_Coef_0.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.NUD_Bkg_Coef_0.Minimum = New Decimal(New Integer() {10000000, 0, 0, -2147483648})
        Me.NUD_Bkg_Coef_0.Name = "NUD_Bkg_Coef_0"
        Me.NUD_Bkg_Coef_0.Size = New System.Drawing.Size(28, 20)
        Me.NUD_Bkg_Coef_0.TabIndex = 311
        Me.NUD_Bkg_Coef_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Bkg_Coef_0.Visible = False
        Me.CB_Change_Bkg_Coef.AutoSize = True
        Me.CB_Change_Bkg_Coef.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Change_Bkg_Coef.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Change_Bkg_Coef.Location = New System.Drawing.Point(11, 286)
        Me.CB_Change_Bkg_Coef.Name = "CB_Change_Bkg_Coef"
        Me.CB_Change_Bkg_Coef.Size = New System.Drawing.Size(157, 19)
        Me.CB_Change_Bkg_Coef.TabIndex = 377
        Me.CB_Change_Bkg_Coef.Text = "Show Background Coef."
        Me.CB_Change_Bkg_Coef.UseVisualStyleBackColor = True
        Me.Panel_prof_background.Controls.Add(Me.btn_fitbgd)
        Me.Panel_prof_background.Controls.Add(Me.Btn_Autobgd)
        Me.Panel_prof_background.Controls.Add(Me.Label260)
        Me.Panel_prof_background.Controls.Add(Me.pan_bg_2)
        Me.Panel_prof_background.Controls.Add(Me.Label261)
        Me.Panel_prof_background.Controls.Add(Me.pan_bg_1)
        Me.Panel_prof_background.Controls.Add(Me.pan_bg_4)
        Me.Panel_prof_background.Controls.Add(Me.pan_bg_3)
        Me.Panel_prof_background.Controls.Add(Me.NUD_degree)
        Me.Panel_prof_background.Controls.Add(Me.pan_bg_0)
        Me.Panel_prof_background.Controls.Add(Me.NUD_interval_bgd)
        Me.Panel_prof_background.Enabled = False
        Me.Panel_prof_background.Location = New System.Drawing.Point(6, 48)
        Me.Panel_prof_background.Name = "Panel_prof_background"
        Me.Panel_prof_background.Size = New System.Drawing.Size(264, 232)
        Me.Panel_prof_background.TabIndex = 376
        Me.btn_fitbgd.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_fitbgd.FlatAppearance.BorderSize = 0
        Me.btn_fitbgd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_fitbgd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_fitbgd.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_fitbgd.Location = New System.Drawing.Point(171, 192)
        Me.btn_fitbgd.Name = "btn_fitbgd"
        Me.btn_fitbgd.Size = New System.Drawing.Size(87, 31)
        Me.btn_fitbgd.TabIndex = 374

    End Sub

End Class
