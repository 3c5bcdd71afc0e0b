Partial Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart15()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EBSD_Interface))
        '
        'NUD_traces_phases
        '
        Me.NUD_traces_phases.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_traces_phases.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_traces_phases.Location = New System.Drawing.Point(128, 270)
        Me.NUD_traces_phases.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_traces_phases.Name = "NUD_traces_phases"
        Me.NUD_traces_phases.Size = New System.Drawing.Size(36, 20)
        Me.NUD_traces_phases.TabIndex = 511
        Me.NUD_traces_phases.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_traces_phases.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lbl_traces_phases
        '
        Me.lbl_traces_phases.AutoSize = True
        Me.lbl_traces_phases.BackColor = System.Drawing.Color.Transparent
        Me.lbl_traces_phases.Enabled = False
        Me.lbl_traces_phases.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_traces_phases.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_traces_phases.Location = New System.Drawing.Point(86, 272)
        Me.lbl_traces_phases.Name = "lbl_traces_phases"
        Me.lbl_traces_phases.Size = New System.Drawing.Size(42, 15)
        Me.lbl_traces_phases.TabIndex = 512
        Me.lbl_traces_phases.Text = "Phase:"
        '
        'Label149
        '
        Me.Label149.AutoSize = True
        Me.Label149.BackColor = System.Drawing.Color.Transparent
        Me.Label149.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label149.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label149.Location = New System.Drawing.Point(6, 163)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(80, 15)
        Me.Label149.TabIndex = 510
        Me.Label149.Text = "Transparency"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.BackColor = System.Drawing.Color.Transparent
        Me.Label72.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label72.Location = New System.Drawing.Point(9, 133)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(68, 15)
        Me.Label72.TabIndex = 510
        Me.Label72.Text = "Line Thick.:"
        '
        'NUD_traces_transparent
        '
        Me.NUD_traces_transparent.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_traces_transparent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_traces_transparent.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_traces_transparent.Location = New System.Drawing.Point(89, 160)
        Me.NUD_traces_transparent.Name = "NUD_traces_transparent"
        Me.NUD_traces_transparent.Size = New System.Drawing.Size(51, 20)
        Me.NUD_traces_transparent.TabIndex = 509
        Me.NUD_traces_transparent.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_traces_transparent.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'NUD_traces_thickness
        '
        Me.NUD_traces_thickness.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_traces_thickness.Enabled = False
        Me.NUD_traces_thickness.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_traces_thickness.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_traces_thickness.Location = New System.Drawing.Point(221, 132)
        Me.NUD_traces_thickness.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.NUD_traces_thickness.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_traces_thickness.Name = "NUD_traces_thickness"
        Me.NUD_traces_thickness.Size = New System.Drawing.Size(48, 20)
        Me.NUD_traces_thickness.TabIndex = 509
        Me.NUD_traces_thickness.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_traces_thickness.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'CB_Traces_Text
        '
        Me.CB_Traces_Text.AutoSize = True
        Me.CB_Traces_Text.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Traces_Text.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Traces_Text.Location = New System.Drawing.Point(181, 106)
        Me.CB_Traces_Text.Name = "CB_Traces_Text"
        Me.CB_Traces_Text.Size = New System.Drawing.Size(85, 19)
        Me.CB_Traces_Text.TabIndex = 508
        Me.CB_Traces_Text.Text = "Show Text"
        Me.CB_Traces_Text.UseVisualStyleBackColor = True
        '
        'btn_reset_selection_traces
        '
        Me.btn_reset_selection_traces.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_reset_selection_traces.FlatAppearance.BorderSize = 0
        Me.btn_reset_selection_traces.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_reset_selection_traces.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_reset_selection_traces.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_reset_selection_traces.Location = New System.Drawing.Point(10, 352)
        Me.btn_reset_selection_traces.Name = "btn_reset_selection_traces"
        Me.btn_reset_selection_traces.Size = New System.Drawing.Size(75, 48)
        Me.btn_reset_selection_traces.TabIndex = 507
        Me.btn_reset_selection_traces.Text = "Reset Selection"
        Me.btn_reset_selection_traces.UseVisualStyleBackColor = False
        '
        'CB_include_traces_Selection_in_export_map
        '
        Me.CB_include_traces_Selection_in_export_map.AutoSize = True
        Me.CB_include_traces_Selection_in_export_map.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_include_traces_Selection_in_export_map.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_include_traces_Selection_in_export_map.Location = New System.Drawing.Point(10, 326)
        Me.CB_include_traces_Selection_in_export_map.Name = "CB_include_traces_Selection_in_export_map"
        Me.CB_include_traces_Selection_in_export_map.Size = New System.Drawing.Size(246, 19)
        Me.CB_include_traces_Selection_in_export_map.TabIndex = 506
        Me.CB_include_traces_Selection_in_export_map.Text = "Include Traces Selection in Export Maps"
        Me.CB_include_traces_Selection_in_export_map.UseVisualStyleBackColor = True
        '
        'CB_include_traces_in_export_map
        '
        Me.CB_include_traces_in_export_map.AutoSize = True
        Me.CB_include_traces_in_export_map.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_include_traces_in_export_map.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_include_traces_in_export_map.Location = New System.Drawing.Point(10, 304)
        Me.CB_include_traces_in_export_map.Name = "CB_include_traces_in_export_map"
        Me.CB_include_traces_in_export_map.Size = New System.Drawing.Size(255, 19)
        Me.CB_include_traces_in_export_map.TabIndex = 505
        Me.CB_include_traces_in_export_map.Text = "Include Traces in all grains in Export Maps"
        Me.CB_include_traces_in_export_map.UseVisualStyleBackColor = True
        Me.CB_include_traces_in_export_map.Visible = False
        '
        'Label58
        '
        Me.Label58.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.Honeydew
        Me.Label58.Location = New System.Drawing.Point(92, 352)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(151, 48)
        Me.Label58.TabIndex = 504
        Me.Label58.Text = "To draw the traces on a selected grain or pixel, right click on the map"
        '
        'btn_all_traces_in_grains
        '
        Me.btn_all_traces_in_grains.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_all_traces_in_grains.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_all_traces_in_grains.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_all_traces_in_grains.FlatAppearance.BorderSize = 0
        Me.btn_all_traces_in_grains.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_all_traces_in_grains.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_all_traces_in_grains.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_all_traces_in_grains.Location = New System.Drawing.Point(9, 224)
        Me.btn_all_traces_in_grains.Name = "btn_all_traces_in_grains"
        Me.btn_all_traces_in_grains.Size = New System.Drawing.Size(265, 31)
        Me.btn_all_traces_in_grains.TabIndex = 482
        Me.btn_all_traces_in_grains.Text = "Draw Traces in all Grains"
        Me.btn_all_traces_in_grains.UseVisualStyleBackColor = False
        '
        'Label283
        '
        Me.Label283.AutoSize = True
        Me.Label283.BackColor = System.Drawing.Color.Transparent
        Me.Label283.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label283.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label283.Location = New System.Drawing.Point(9, 105)
        Me.Label283.Name = "Label283"
        Me.Label283.Size = New System.Drawing.Size(114, 15)
        Me.Label283.TabIndex = 480
        Me.Label283.Text = "Trace Indices Color:"
        '
        'Label282
        '
        Me.Label282.AutoSize = True
        Me.Label282.BackColor = System.Drawing.Color.Transparent
        Me.Label282.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label282.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label282.Location = New System.Drawing.Point(8, 79)
        Me.Label282.Name = "Label282"
        Me.Label282.Size = New System.Drawing.Size(103, 15)
        Me.Label282.TabIndex = 480
        Me.Label282.Text = "Trace Lines Color:"
        '
        'btn_trace_text_color
        '
        Me.btn_trace_text_color.BackColor = System.Drawing.Color.GhostWhite
        Me.btn_trace_text_color.Location = New System.Drawing.Point(128, 105)
        Me.btn_trace_text_color.Name = "btn_trace_text_color"
        Me.btn_trace_text_color.Size = New System.Drawing.Size(36, 16)
        Me.btn_trace_text_color.TabIndex = 481
        Me.btn_trace_text_color.UseVisualStyleBackColor = False
        '
        'btn_trace_color
        '
        Me.btn_trace_color.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_trace_color.Location = New System.Drawing.Point(115, 79)
        Me.btn_trace_color.Name = "btn_trace_color"
        Me.btn_trace_color.Size = New System.Drawing.Size(36, 16)
        Me.btn_trace_color.TabIndex = 481
        Me.btn_trace_color.UseVisualStyleBackColor = False
        '
        'Label388
        '
        Me.Label388.AutoSize = True
        Me.Label388.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label388.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label388.Location = New System.Drawing.Point(102, 194)
        Me.Label388.Name = "Label388"
        Me.Label388.Size = New System.Drawing.Size(102, 15)
        Me.Label388.TabIndex = 479
        Me.Label388.Text = "Write output File"
        Me.Label388.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_write_out_trace_plane
        '
        Me.btn_write_out_trace_plane.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_write_out_trace_plane.BackgroundImage = My.Resources.Resources.file_text2_bleu
        Me.btn_write_out_trace_plane.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_write_out_trace_plane.FlatAppearance.BorderSize = 0
        Me.btn_write_out_trace_plane.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_write_out_trace_plane.Location = New System.Drawing.Point(208, 184)
        Me.btn_write_out_trace_plane.Name = "btn_write_out_trace_plane"
        Me.btn_write_out_trace_plane.Size = New System.Drawing.Size(25, 31)
        Me.btn_write_out_trace_plane.TabIndex = 478
        Me.btn_write_out_trace_plane.UseVisualStyleBackColor = False
        '
        'Panel_custom_trace
        '
        Me.Panel_custom_trace.BackColor = System.Drawing.Color.Transparent
        Me.Panel_custom_trace.Controls.Add(Me.Label354)
        Me.Panel_custom_trace.Controls.Add(Me.Label355)
        Me.Panel_custom_trace.Controls.Add(Me.Label356)
        Me.Panel_custom_trace.Controls.Add(Me.Label351)
        Me.Panel_custom_trace.Controls.Add(Me.Label352)
        Me.Panel_custom_trace.Controls.Add(Me.Label353)
        Me.Panel_custom_trace.Controls.Add(Me.NUD_ggamma_1)
        Me.Panel_custom_trace.Controls.Add(Me.NUD_bbeta_1)
        Me.Panel_custom_trace.Controls.Add(Me.NUD_cc_1)
        Me.Panel_custom_trace.Controls.Add(Me.NUD_aalpha_1)
        Me.Panel_custom_trace.Controls.Add(Me.NUD_aa_1)
        Me.Panel_custom_trace.Controls.Add(Me.NUD_bb_1)
        Me.Panel_custom_trace.Enabled = False
        Me.Panel_custom_trace.Location = New System.Drawing.Point(143, 419)
        Me.Panel_custom_trace.Name = "Panel_custom_trace"
        Me.Panel_custom_trace.Size = New System.Drawing.Size(249, 61)
        Me.Panel_custom_trace.TabIndex = 477
        Me.Panel_custom_trace.Visible = False
        '
        'Label354
        '
        Me.Label354.AutoSize = True
        Me.Label354.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label354.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label354.Location = New System.Drawing.Point(170, 34)
        Me.Label354.Name = "Label354"
        Me.Label354.Size = New System.Drawing.Size(13, 16)
        Me.Label354.TabIndex = 476
        Me.Label354.Text = "g"
        '
        'Label355
        '
        Me.Label355.AutoSize = True
        Me.Label355.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label355.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label355.Location = New System.Drawing.Point(87, 37)
        Me.Label355.Name = "Label355"
        Me.Label355.Size = New System.Drawing.Size(15, 16)
        Me.Label355.TabIndex = 475
        Me.Label355.Text = "b"
        '
        'Label356
        '
        Me.Label356.AutoSize = True
        Me.Label356.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label356.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label356.Location = New System.Drawing.Point(4, 37)
        Me.Label356.Name = "Label356"
        Me.Label356.Size = New System.Drawing.Size(16, 16)
        Me.Label356.TabIndex = 474
        Me.Label356.Text = "a"
        '
        'Label351
        '
        Me.Label351.AutoSize = True
        Me.Label351.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label351.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label351.Location = New System.Drawing.Point(170, 8)
        Me.Label351.Name = "Label351"
        Me.Label351.Size = New System.Drawing.Size(14, 15)
        Me.Label351.TabIndex = 473
        Me.Label351.Text = "c"
        '
        'Label352
        '
        Me.Label352.AutoSize = True
        Me.Label352.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label352.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label352.Location = New System.Drawing.Point(87, 9)
        Me.Label352.Name = "Label352"
        Me.Label352.Size = New System.Drawing.Size(15, 15)
        Me.Label352.TabIndex = 472
        Me.Label352.Text = "b"
        '
        'Label353
        '
        Me.Label353.AutoSize = True
        Me.Label353.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label353.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label353.Location = New System.Drawing.Point(6, 10)
        Me.Label353.Name = "Label353"
        Me.Label353.Size = New System.Drawing.Size(15, 15)
        Me.Label353.TabIndex = 471
        Me.Label353.Text = "a"
        '
        'NUD_ggamma_1
        '
        Me.NUD_ggamma_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_ggamma_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_ggamma_1.DecimalPlaces = 1
        Me.NUD_ggamma_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_ggamma_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_ggamma_1.Location = New System.Drawing.Point(186, 34)
        Me.NUD_ggamma_1.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_ggamma_1.Name = "NUD_ggamma_1"
        Me.NUD_ggamma_1.Size = New System.Drawing.Size(55, 20)
        Me.NUD_ggamma_1.TabIndex = 434
        Me.NUD_ggamma_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_ggamma_1.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'NUD_bbeta_1
        '
        Me.NUD_bbeta_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_bbeta_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_bbeta_1.DecimalPlaces = 1
        Me.NUD_bbeta_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_bbeta_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_bbeta_1.Location = New System.Drawing.Point(106, 34)
        Me.NUD_bbeta_1.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_bbeta_1.Name = "NUD_bbeta_1"
        Me.NUD_bbeta_1.Size = New System.Drawing.Size(55, 20)
        Me.NUD_bbeta_1.TabIndex = 433
        Me.NUD_bbeta_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_bbeta_1.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'NUD_cc_1
        '
        Me.NUD_cc_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_cc_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_cc_1.DecimalPlaces = 3
        Me.NUD_cc_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_cc_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_cc_1.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_cc_1.Location = New System.Drawing.Point(186, 8)
        Me.NUD_cc_1.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_cc_1.Name = "NUD_cc_1"
        Me.NUD_cc_1.Size = New System.Drawing.Size(55, 20)
        Me.NUD_cc_1.TabIndex = 431
        Me.NUD_cc_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_cc_1.Value = New Decimal(New Integer() {405, 0, 0, 196608})
        '
        'NUD_aalpha_1
        '
        Me.NUD_aalpha_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_aalpha_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_aalpha_1.DecimalPlaces = 1
        Me.NUD_aalpha_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_aalpha_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_aalpha_1.Location = New System.Drawing.Point(26, 34)
        Me.NUD_aalpha_1.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_aalpha_1.Name = "NUD_aalpha_1"
        Me.NUD_aalpha_1.Size = New System.Drawing.Size(55, 20)
        Me.NUD_aalpha_1.TabIndex = 432
        Me.NUD_aalpha_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_aalpha_1.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'NUD_aa_1
        '
        Me.NUD_aa_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_aa_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_aa_1.DecimalPlaces = 3
        Me.NUD_aa_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_aa_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_aa_1.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_aa_1.Location = New System.Drawing.Point(26, 8)
        Me.NUD_aa_1.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_aa_1.Name = "NUD_aa_1"
        Me.NUD_aa_1.Size = New System.Drawing.Size(55, 20)
        Me.NUD_aa_1.TabIndex = 429
        Me.NUD_aa_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_aa_1.Value = New Decimal(New Integer() {405, 0, 0, 196608})
        '
        'NUD_bb_1
        '
        Me.NUD_bb_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_bb_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_bb_1.DecimalPlaces = 3
        Me.NUD_bb_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_bb_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_bb_1.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_bb_1.Location = New System.Drawing.Point(106, 8)
        Me.NUD_bb_1.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_bb_1.Name = "NUD_bb_1"
        Me.NUD_bb_1.Size = New System.Drawing.Size(55, 20)
        Me.NUD_bb_1.TabIndex = 430
        Me.NUD_bb_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_bb_1.Value = New Decimal(New Integer() {405, 0, 0, 196608})
        '
        'CB_FullFam
        '
        Me.CB_FullFam.AutoSize = True
        Me.CB_FullFam.Checked = True
        Me.CB_FullFam.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_FullFam.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_FullFam.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_FullFam.Location = New System.Drawing.Point(191, 50)
        Me.CB_FullFam.Name = "CB_FullFam"
        Me.CB_FullFam.Size = New System.Drawing.Size(83, 19)
        Me.CB_FullFam.TabIndex = 87
        Me.CB_FullFam.Text = "Full Family"
        Me.CB_FullFam.UseVisualStyleBackColor = True
        '
        'cb_trace_custom_phase
        '
        Me.cb_trace_custom_phase.AutoSize = True
        Me.cb_trace_custom_phase.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_trace_custom_phase.ForeColor = System.Drawing.Color.DodgerBlue
        Me.cb_trace_custom_phase.Location = New System.Drawing.Point(10, 419)
        Me.cb_trace_custom_phase.Name = "cb_trace_custom_phase"
        Me.cb_trace_custom_phase.Size = New System.Drawing.Size(127, 19)
        Me.cb_trace_custom_phase.TabIndex = 87
        Me.cb_trace_custom_phase.Text = "Custom symmetry"
        Me.cb_trace_custom_phase.UseVisualStyleBackColor = True
        Me.cb_trace_custom_phase.Visible = False
        '
        'CB_ShowTrace
        '
        Me.CB_ShowTrace.AutoSize = True
        Me.CB_ShowTrace.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_ShowTrace.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_ShowTrace.Location = New System.Drawing.Point(9, 26)
        Me.CB_ShowTrace.Name = "CB_ShowTrace"
        Me.CB_ShowTrace.Size = New System.Drawing.Size(245, 19)
        Me.CB_ShowTrace.TabIndex = 87
        Me.CB_ShowTrace.Text = "Show Trace On Map when mouse hover"
        Me.CB_ShowTrace.UseVisualStyleBackColor = True
        '
        'lbl_EBSD_trace
        '
        Me.lbl_EBSD_trace.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lbl_EBSD_trace.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_EBSD_trace.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_EBSD_trace.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_EBSD_trace.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_EBSD_trace.Location = New System.Drawing.Point(0, 0)
        Me.lbl_EBSD_trace.Name = "lbl_EBSD_trace"
        Me.lbl_EBSD_trace.Size = New System.Drawing.Size(279, 19)
        Me.lbl_EBSD_trace.TabIndex = 42
        Me.lbl_EBSD_trace.Text = "Plan Traces"
        '
        'Label91
        '
        Me.Label91.AutoSize = True
        Me.Label91.BackColor = System.Drawing.Color.Transparent
        Me.Label91.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label91.Location = New System.Drawing.Point(155, 79)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(49, 15)
        Me.Label91.TabIndex = 129
        Me.Label91.Text = "Length:"
        '
        'NUD_Tr_k
        '
        Me.NUD_Tr_k.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Tr_k.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Tr_k.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Tr_k.Location = New System.Drawing.Point(88, 48)
        Me.NUD_Tr_k.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Tr_k.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_Tr_k.Name = "NUD_Tr_k"
        Me.NUD_Tr_k.Size = New System.Drawing.Size(47, 20)
        Me.NUD_Tr_k.TabIndex = 128
        Me.NUD_Tr_k.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Tr_k.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_Tr_size
        '
        Me.NUD_Tr_size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Tr_size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Tr_size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Tr_size.Location = New System.Drawing.Point(207, 78)
        Me.NUD_Tr_size.Name = "NUD_Tr_size"
        Me.NUD_Tr_size.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Tr_size.TabIndex = 128
        Me.NUD_Tr_size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Tr_size.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_Tr_h
        '
        Me.NUD_Tr_h.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Tr_h.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Tr_h.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Tr_h.Location = New System.Drawing.Point(38, 48)
        Me.NUD_Tr_h.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Tr_h.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_Tr_h.Name = "NUD_Tr_h"
        Me.NUD_Tr_h.Size = New System.Drawing.Size(47, 20)
        Me.NUD_Tr_h.TabIndex = 128
        Me.NUD_Tr_h.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Tr_h.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.BackColor = System.Drawing.Color.Transparent
        Me.Label92.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label92.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label92.Location = New System.Drawing.Point(5, 50)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(32, 15)
        Me.Label92.TabIndex = 129
        Me.Label92.Text = "h k l:"
        '
        'NUD_Tr_l
        '
        Me.NUD_Tr_l.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Tr_l.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Tr_l.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Tr_l.Location = New System.Drawing.Point(138, 48)
        Me.NUD_Tr_l.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Tr_l.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_Tr_l.Name = "NUD_Tr_l"
        Me.NUD_Tr_l.Size = New System.Drawing.Size(47, 20)
        Me.NUD_Tr_l.TabIndex = 128
        Me.NUD_Tr_l.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Tr_l.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Panel_EBSD_cellule_size
        '
        Me.Panel_EBSD_cellule_size.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_EBSD_cellule_size.Controls.Add(Me.NUD_Cell_tol_angle)
        Me.Panel_EBSD_cellule_size.Controls.Add(Me.Label250)
        Me.Panel_EBSD_cellule_size.Controls.Add(Me.btn_cellule_size)
        Me.Panel_EBSD_cellule_size.Controls.Add(Me.lbl_EBSD_cellule_size)
        Me.Panel_EBSD_cellule_size.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_EBSD_cellule_size.Location = New System.Drawing.Point(3, 726)
        Me.Panel_EBSD_cellule_size.Name = "Panel_EBSD_cellule_size"
        Me.Panel_EBSD_cellule_size.Size = New System.Drawing.Size(279, 73)
        Me.Panel_EBSD_cellule_size.TabIndex = 383
        Me.Panel_EBSD_cellule_size.Visible = False
        '
        'NUD_Cell_tol_angle
        '
        Me.NUD_Cell_tol_angle.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Cell_tol_angle.DecimalPlaces = 1
        Me.NUD_Cell_tol_angle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Cell_tol_angle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Cell_tol_angle.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_Cell_tol_angle.Location = New System.Drawing.Point(173, 37)
        Me.NUD_Cell_tol_angle.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Cell_tol_angle.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_Cell_tol_angle.Name = "NUD_Cell_tol_angle"
        Me.NUD_Cell_tol_angle.Size = New System.Drawing.Size(65, 20)
        Me.NUD_Cell_tol_angle.TabIndex = 482
        Me.NUD_Cell_tol_angle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Cell_tol_angle.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label250
        '
        Me.Label250.AutoSize = True
        Me.Label250.BackColor = System.Drawing.Color.Transparent
        Me.Label250.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label250.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label250.Location = New System.Drawing.Point(9, 39)
        Me.Label250.Name = "Label250"
        Me.Label250.Size = New System.Drawing.Size(152, 15)
        Me.Label250.TabIndex = 481
        Me.Label250.Text = "Cell Tolerance Angle (°) >="
        '
        'btn_cellule_size
        '
        Me.btn_cellule_size.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_cellule_size.BackgroundImage = CType(resources.GetObject("btn_cellule_size.BackgroundImage"), System.Drawing.Image)
        Me.btn_cellule_size.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_cellule_size.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_cellule_size.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_cellule_size.FlatAppearance.BorderSize = 0
        Me.btn_cellule_size.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_cellule_size.Location = New System.Drawing.Point(255, 19)
        Me.btn_cellule_size.Name = "btn_cellule_size"
        Me.btn_cellule_size.Size = New System.Drawing.Size(24, 54)
        Me.btn_cellule_size.TabIndex = 480
        Me.btn_cellule_size.UseVisualStyleBackColor = False
        '
        'lbl_EBSD_cellule_size
        '
        Me.lbl_EBSD_cellule_size.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lbl_EBSD_cellule_size.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_EBSD_cellule_size.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_EBSD_cellule_size.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_EBSD_cellule_size.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_EBSD_cellule_size.Location = New System.Drawing.Point(0, 0)
        Me.lbl_EBSD_cellule_size.Name = "lbl_EBSD_cellule_size"
        Me.lbl_EBSD_cellule_size.Size = New System.Drawing.Size(279, 19)
        Me.lbl_EBSD_cellule_size.TabIndex = 42
        Me.lbl_EBSD_cellule_size.Text = "Cell Sizes"
        '
        'Miscellaneous
        '
        Me.Miscellaneous.AutoScroll = True
        Me.Miscellaneous.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Miscellaneous.Controls.Add(Me.Button7)
        Me.Miscellaneous.Controls.Add(Me.Panel39)
        Me.Miscellaneous.Controls.Add(Me.Panel17)
        Me.Miscellaneous.Controls.Add(Me.Panel68)
        Me.Miscellaneous.Controls.Add(Me.Panel_EBSD_GND_Disclin)
        Me.Miscellaneous.Location = New System.Drawing.Point(4, 22)
        Me.Miscellaneous.Margin = New System.Windows.Forms.Padding(0)
        Me.Miscellaneous.Name = "Miscellaneous"
        Me.Miscellaneous.Size = New System.Drawing.Size(304, 866)
        Me.Miscellaneous.TabIndex = 13
        Me.Miscellaneous.Text = "Miscellaneous"
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button7.FlatAppearance.BorderSize = 0
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button7.Location = New System.Drawing.Point(2, 781)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(270, 14)
        Me.Button7.TabIndex = 415
        Me.Button7.Text = "Save TORVATRO file"
        Me.Button7.UseVisualStyleBackColor = False
        Me.Button7.Visible = False
        '
        'Panel39
        '
        Me.Panel39.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel39.Controls.Add(Me.btn_schmid_fam)
        Me.Panel39.Controls.Add(Me.Label151)
        Me.Panel39.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel39.Location = New System.Drawing.Point(3, 3)
        Me.Panel39.Name = "Panel39"
        Me.Panel39.Size = New System.Drawing.Size(136, 95)
        Me.Panel39.TabIndex = 378
        '
        'btn_schmid_fam
        '
        Me.btn_schmid_fam.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_schmid_fam.BackgroundImage = My.Resources.Resources.list_numbered_bleu
        Me.btn_schmid_fam.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_schmid_fam.FlatAppearance.BorderSize = 0
        Me.btn_schmid_fam.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_schmid_fam.Location = New System.Drawing.Point(34, 24)
        Me.btn_schmid_fam.Name = "btn_schmid_fam"
        Me.btn_schmid_fam.Size = New System.Drawing.Size(60, 60)
        Me.btn_schmid_fam.TabIndex = 130
        Me.btn_schmid_fam.UseVisualStyleBackColor = False
        '
        'Label151
        '
        Me.Label151.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label151.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label151.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label151.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label151.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label151.Location = New System.Drawing.Point(0, 0)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(136, 19)
        Me.Label151.TabIndex = 42
        Me.Label151.Text = "Schmid Factor"
        '
        'Panel17
        '
        Me.Panel17.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel17.Controls.Add(Me.Label209)
        Me.Panel17.Controls.Add(Me.Panel60)
        Me.Panel17.Controls.Add(Me.Label208)
        Me.Panel17.Controls.Add(Me.Panel58)
        Me.Panel17.Controls.Add(Me.lbl_rx_fraction_surface)
        Me.Panel17.Controls.Add(Me.lbl_rx_fraction_grain)
        Me.Panel17.Controls.Add(Me.CB_RX_generate_split_torvatro_files)
        Me.Panel17.Controls.Add(Me.Label29)
        Me.Panel17.Controls.Add(Me.lbl_rx_fraction_surface_nonindex)
        Me.Panel17.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel17.Location = New System.Drawing.Point(3, 105)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(279, 350)
        Me.Panel17.TabIndex = 412
        '
        'Label209
        '
        Me.Label209.AutoSize = True
        Me.Label209.BackColor = System.Drawing.Color.Transparent
        Me.Label209.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label209.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label209.Location = New System.Drawing.Point(9, 159)
        Me.Label209.Name = "Label209"
        Me.Label209.Size = New System.Drawing.Size(131, 15)
        Me.Label209.TabIndex = 467
        Me.Label209.Text = "Based on GND contents"
        Me.Label209.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel60
        '
        Me.Panel60.BackColor = System.Drawing.Color.Transparent
        Me.Panel60.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel60.Controls.Add(Me.TB_DRX_GND)
        Me.Panel60.Controls.Add(Me.Label215)
        Me.Panel60.Controls.Add(Me.Label214)
        Me.Panel60.Controls.Add(Me.btn_RX_fraction_GND)
        Me.Panel60.Location = New System.Drawing.Point(5, 169)
        Me.Panel60.Name = "Panel60"
        Me.Panel60.Size = New System.Drawing.Size(274, 106)
        Me.Panel60.TabIndex = 468
        '
        'TB_DRX_GND
        '
        Me.TB_DRX_GND.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_DRX_GND.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_DRX_GND.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_DRX_GND.Location = New System.Drawing.Point(125, 9)
        Me.TB_DRX_GND.Name = "TB_DRX_GND"
        Me.TB_DRX_GND.Size = New System.Drawing.Size(112, 20)
        Me.TB_DRX_GND.TabIndex = 413
        Me.TB_DRX_GND.Text = "0.05"
        Me.TB_DRX_GND.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label215
        '
        Me.Label215.BackColor = System.Drawing.Color.Transparent
        Me.Label215.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label215.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label215.Location = New System.Drawing.Point(4, 32)
        Me.Label215.Name = "Label215"
        Me.Label215.Size = New System.Drawing.Size(229, 68)
        Me.Label215.TabIndex = 412
        Me.Label215.Text = "1 - Calculate the GND (Tab ""G.N.D"")" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2 - Plot the GND norm distrib" & _
    "ution < per grain > to set the threshold (tab ""Statistic"" -> ""ditribution"" button)"
        Me.Label215.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label214
        '
        Me.Label214.AutoSize = True
        Me.Label214.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label214.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label214.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label214.Location = New System.Drawing.Point(12, 11)
        Me.Label214.Name = "Label214"
        Me.Label214.Size = New System.Drawing.Size(103, 15)
        Me.Label214.TabIndex = 133
        Me.Label214.Text = "||GND|| threshold:"
        '
        'btn_RX_fraction_GND
        '
        Me.btn_RX_fraction_GND.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_RX_fraction_GND.BackgroundImage = CType(resources.GetObject("btn_RX_fraction_GND.BackgroundImage"), System.Drawing.Image)
        Me.btn_RX_fraction_GND.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_RX_fraction_GND.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_RX_fraction_GND.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_RX_fraction_GND.FlatAppearance.BorderSize = 0
        Me.btn_RX_fraction_GND.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_RX_fraction_GND.Location = New System.Drawing.Point(248, 0)
        Me.btn_RX_fraction_GND.Name = "btn_RX_fraction_GND"
        Me.btn_RX_fraction_GND.Size = New System.Drawing.Size(24, 104)
        Me.btn_RX_fraction_GND.TabIndex = 123
        Me.btn_RX_fraction_GND.UseVisualStyleBackColor = False
        '
        'Label208
        '
        Me.Label208.AutoSize = True
        Me.Label208.BackColor = System.Drawing.Color.Transparent
        Me.Label208.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label208.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label208.Location = New System.Drawing.Point(10, 21)
        Me.Label208.Name = "Label208"
        Me.Label208.Size = New System.Drawing.Size(139, 15)
        Me.Label208.TabIndex = 465
        Me.Label208.Text = "Based on disorientations"
        Me.Label208.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel58
        '
        Me.Panel58.BackColor = System.Drawing.Color.Transparent
        Me.Panel58.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel58.Controls.Add(Me.NUD_DRX_disor_threshold)
        Me.Panel58.Controls.Add(Me.Label31)
        Me.Panel58.Controls.Add(Me.NUD_DRX_disor_maximum)
        Me.Panel58.Controls.Add(Me.Label23)
        Me.Panel58.Controls.Add(Me.Label40)
        Me.Panel58.Controls.Add(Me.btn_RX_fraction)
        Me.Panel58.Location = New System.Drawing.Point(5, 31)
        Me.Panel58.Name = "Panel58"
        Me.Panel58.Size = New System.Drawing.Size(274, 124)
        Me.Panel58.TabIndex = 466
        '
        'NUD_DRX_disor_threshold
        '
        Me.NUD_DRX_disor_threshold.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_DRX_disor_threshold.DecimalPlaces = 2
        Me.NUD_DRX_disor_threshold.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_DRX_disor_threshold.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_DRX_disor_threshold.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_DRX_disor_threshold.Location = New System.Drawing.Point(124, 28)
        Me.NUD_DRX_disor_threshold.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_DRX_disor_threshold.Name = "NUD_DRX_disor_threshold"
        Me.NUD_DRX_disor_threshold.Size = New System.Drawing.Size(112, 20)
        Me.NUD_DRX_disor_threshold.TabIndex = 130
        Me.NUD_DRX_disor_threshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_DRX_disor_threshold.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label31.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label31.Location = New System.Drawing.Point(3, 8)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(226, 42)
        Me.Label31.TabIndex = 131
        Me.Label31.Text = "Average intragranular disorientation" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "threshold angle (°):"
        '
        'NUD_DRX_disor_maximum
        '
        Me.NUD_DRX_disor_maximum.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_DRX_disor_maximum.DecimalPlaces = 2
        Me.NUD_DRX_disor_maximum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_DRX_disor_maximum.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_DRX_disor_maximum.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_DRX_disor_maximum.Location = New System.Drawing.Point(124, 75)
        Me.NUD_DRX_disor_maximum.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_DRX_disor_maximum.Name = "NUD_DRX_disor_maximum"
        Me.NUD_DRX_disor_maximum.Size = New System.Drawing.Size(112, 20)
        Me.NUD_DRX_disor_maximum.TabIndex = 410
        Me.NUD_DRX_disor_maximum.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_DRX_disor_maximum.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label23.Location = New System.Drawing.Point(3, 102)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(223, 15)
        Me.Label23.TabIndex = 411
        Me.Label23.Text = "Both criteria have to be satisfied for RX"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label40
        '
        Me.Label40.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label40.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label40.Location = New System.Drawing.Point(3, 54)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(226, 42)
        Me.Label40.TabIndex = 409
        Me.Label40.Text = "Maximum intragranular disorientation" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "threshold angle (°):"
        '
        'btn_RX_fraction
        '
        Me.btn_RX_fraction.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_RX_fraction.BackgroundImage = CType(resources.GetObject("btn_RX_fraction.BackgroundImage"), System.Drawing.Image)
        Me.btn_RX_fraction.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_RX_fraction.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_RX_fraction.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_RX_fraction.FlatAppearance.BorderSize = 0
        Me.btn_RX_fraction.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_RX_fraction.Location = New System.Drawing.Point(248, 0)
        Me.btn_RX_fraction.Name = "btn_RX_fraction"
        Me.btn_RX_fraction.Size = New System.Drawing.Size(24, 122)
        Me.btn_RX_fraction.TabIndex = 122
        Me.btn_RX_fraction.UseVisualStyleBackColor = False
        '
        'lbl_rx_fraction_surface
        '
        Me.lbl_rx_fraction_surface.AutoSize = True
        Me.lbl_rx_fraction_surface.BackColor = System.Drawing.Color.Transparent
        Me.lbl_rx_fraction_surface.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_rx_fraction_surface.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_rx_fraction_surface.Location = New System.Drawing.Point(9, 303)
        Me.lbl_rx_fraction_surface.Name = "lbl_rx_fraction_surface"
        Me.lbl_rx_fraction_surface.Size = New System.Drawing.Size(119, 15)
        Me.lbl_rx_fraction_surface.TabIndex = 408
        Me.lbl_rx_fraction_surface.Text = "RX Surface Fraction: -"
        Me.lbl_rx_fraction_surface.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_rx_fraction_grain
        '
        Me.lbl_rx_fraction_grain.AutoSize = True
        Me.lbl_rx_fraction_grain.BackColor = System.Drawing.Color.Transparent
        Me.lbl_rx_fraction_grain.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_rx_fraction_grain.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_rx_fraction_grain.Location = New System.Drawing.Point(9, 283)
        Me.lbl_rx_fraction_grain.Name = "lbl_rx_fraction_grain"
        Me.lbl_rx_fraction_grain.Size = New System.Drawing.Size(154, 15)
        Me.lbl_rx_fraction_grain.TabIndex = 408
        Me.lbl_rx_fraction_grain.Text = "RX Grain Number Fraction: -"
        Me.lbl_rx_fraction_grain.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CB_RX_generate_split_torvatro_files
        '
        Me.CB_RX_generate_split_torvatro_files.AutoSize = True
        Me.CB_RX_generate_split_torvatro_files.BackColor = System.Drawing.Color.Transparent
        Me.CB_RX_generate_split_torvatro_files.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_RX_generate_split_torvatro_files.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_RX_generate_split_torvatro_files.Location = New System.Drawing.Point(11, 323)
        Me.CB_RX_generate_split_torvatro_files.Name = "CB_RX_generate_split_torvatro_files"
        Me.CB_RX_generate_split_torvatro_files.Size = New System.Drawing.Size(165, 19)
        Me.CB_RX_generate_split_torvatro_files.TabIndex = 407
        Me.CB_RX_generate_split_torvatro_files.Text = "Generate Split TORVATRO Files"
        Me.CB_RX_generate_split_torvatro_files.UseVisualStyleBackColor = False
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label29.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label29.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label29.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label29.Location = New System.Drawing.Point(0, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(279, 19)
        Me.Label29.TabIndex = 42
        Me.Label29.Text = "Recrystallization Fraction"
        '
        'lbl_rx_fraction_surface_nonindex
        '
        Me.lbl_rx_fraction_surface_nonindex.AutoSize = True
        Me.lbl_rx_fraction_surface_nonindex.BackColor = System.Drawing.Color.Transparent
        Me.lbl_rx_fraction_surface_nonindex.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_rx_fraction_surface_nonindex.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_rx_fraction_surface_nonindex.Location = New System.Drawing.Point(67, 278)
        Me.lbl_rx_fraction_surface_nonindex.Name = "lbl_rx_fraction_surface_nonindex"
        Me.lbl_rx_fraction_surface_nonindex.Size = New System.Drawing.Size(198, 15)
        Me.lbl_rx_fraction_surface_nonindex.TabIndex = 408
        Me.lbl_rx_fraction_surface_nonindex.Text = "RX Surface Fraction + non indexed: -"
        Me.lbl_rx_fraction_surface_nonindex.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_rx_fraction_surface_nonindex.Visible = False
        '
        'Panel68
        '
        Me.Panel68.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel68.Controls.Add(Me.btn_map_calculator)
        Me.Panel68.Controls.Add(Me.Label132)
        Me.Panel68.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel68.Location = New System.Drawing.Point(145, 3)
        Me.Panel68.Name = "Panel68"
        Me.Panel68.Size = New System.Drawing.Size(136, 95)
        Me.Panel68.TabIndex = 378
        '
        'btn_map_calculator
        '
        Me.btn_map_calculator.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_map_calculator.BackgroundImage = My.Resources.Resources.calculator_bleu
        Me.btn_map_calculator.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_map_calculator.FlatAppearance.BorderSize = 0
        Me.btn_map_calculator.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_map_calculator.Location = New System.Drawing.Point(34, 24)
        Me.btn_map_calculator.Name = "btn_map_calculator"
        Me.btn_map_calculator.Size = New System.Drawing.Size(60, 60)
        Me.btn_map_calculator.TabIndex = 130
        Me.btn_map_calculator.UseVisualStyleBackColor = False
        '
        'Label132
        '
        Me.Label132.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label132.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label132.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label132.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label132.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label132.Location = New System.Drawing.Point(0, 0)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(136, 19)
        Me.Label132.TabIndex = 42
        Me.Label132.Text = "Map Calculator"
        '
        'Panel_EBSD_GND_Disclin
        '
        Me.Panel_EBSD_GND_Disclin.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_EBSD_GND_Disclin.Controls.Add(Me.Panel_DCL_SCALE)
        Me.Panel_EBSD_GND_Disclin.Controls.Add(Me.NUD_SmoothLevelDCL)
        Me.Panel_EBSD_GND_Disclin.Controls.Add(Me.btn_colorbar_discli_norme)
        Me.Panel_EBSD_GND_Disclin.Controls.Add(Me.Label290)
        Me.Panel_EBSD_GND_Disclin.Controls.Add(Me.btn_colorbar_discli)
        Me.Panel_EBSD_GND_Disclin.Controls.Add(Me.Label88)
        Me.Panel_EBSD_GND_Disclin.Controls.Add(Me.CB_DCL_refstep)
        Me.Panel_EBSD_GND_Disclin.Controls.Add(Me.CB_DISCLI_GND)
        Me.Panel_EBSD_GND_Disclin.Controls.Add(Me.CB_phase_colorDCL)
        Me.Panel_EBSD_GND_Disclin.Controls.Add(Me.Label326)
        Me.Panel_EBSD_GND_Disclin.Controls.Add(Me.NUD_phase_colorDCL)
        Me.Panel_EBSD_GND_Disclin.Controls.Add(Me.CB_GB_DCL)
        Me.Panel_EBSD_GND_Disclin.Controls.Add(Me.CB_logscaleDCL)
        Me.Panel_EBSD_GND_Disclin.Controls.Add(Me.btn_ref_bf12)
        Me.Panel_EBSD_GND_Disclin.Controls.Add(Me.Label333)
        Me.Panel_EBSD_GND_Disclin.Controls.Add(Me.btn_phase_colorDCL)
        Me.Panel_EBSD_GND_Disclin.Controls.Add(Me.NUD_refstepDCL)
        Me.Panel_EBSD_GND_Disclin.Controls.Add(Me.NUD_MaxAngleDCL)
        Me.Panel_EBSD_GND_Disclin.Controls.Add(Me.NUD_MinAngleDCL)
        Me.Panel_EBSD_GND_Disclin.Controls.Add(Me.Label324)
        Me.Panel_EBSD_GND_Disclin.Controls.Add(Me.Btn_discli)
        Me.Panel_EBSD_GND_Disclin.Controls.Add(Me.label_EBSD_GND_Disclin)
        Me.Panel_EBSD_GND_Disclin.Controls.Add(Me.CB_DCL_custom_scale)
        Me.Panel_EBSD_GND_Disclin.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_EBSD_GND_Disclin.Location = New System.Drawing.Point(3, 461)
        Me.Panel_EBSD_GND_Disclin.Name = "Panel_EBSD_GND_Disclin"
        Me.Panel_EBSD_GND_Disclin.Size = New System.Drawing.Size(279, 338)
        Me.Panel_EBSD_GND_Disclin.TabIndex = 409
        '
        'Panel_DCL_SCALE
        '
        Me.Panel_DCL_SCALE.BackColor = System.Drawing.Color.Transparent
        Me.Panel_DCL_SCALE.Controls.Add(Me.TB_DCL_min_norm)
        Me.Panel_DCL_SCALE.Controls.Add(Me.TB_DCL_max_norm)
        Me.Panel_DCL_SCALE.Controls.Add(Me.TB_DCL_max_compo)
        Me.Panel_DCL_SCALE.Controls.Add(Me.TB_DCL_min_compo)
        Me.Panel_DCL_SCALE.Controls.Add(Me.Label284)
        Me.Panel_DCL_SCALE.Controls.Add(Me.Label285)
        Me.Panel_DCL_SCALE.Controls.Add(Me.Label286)
        Me.Panel_DCL_SCALE.Controls.Add(Me.Label289)
        Me.Panel_DCL_SCALE.Enabled = False
        Me.Panel_DCL_SCALE.Location = New System.Drawing.Point(7, 123)
        Me.Panel_DCL_SCALE.Name = "Panel_DCL_SCALE"
        Me.Panel_DCL_SCALE.Size = New System.Drawing.Size(236, 70)
        Me.Panel_DCL_SCALE.TabIndex = 476
        '
        'TB_DCL_min_norm
        '
        Me.TB_DCL_min_norm.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_DCL_min_norm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_DCL_min_norm.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_DCL_min_norm.Location = New System.Drawing.Point(69, 20)
        Me.TB_DCL_min_norm.Name = "TB_DCL_min_norm"
        Me.TB_DCL_min_norm.Size = New System.Drawing.Size(75, 20)
        Me.TB_DCL_min_norm.TabIndex = 472
        Me.TB_DCL_min_norm.Text = "2.55e16"
        Me.TB_DCL_min_norm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_DCL_max_norm
        '
        Me.TB_DCL_max_norm.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_DCL_max_norm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_DCL_max_norm.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_DCL_max_norm.Location = New System.Drawing.Point(150, 20)
    End Sub

End Class
