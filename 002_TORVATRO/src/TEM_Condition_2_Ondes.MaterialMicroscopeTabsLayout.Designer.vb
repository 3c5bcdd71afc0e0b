Partial Class TEM_Condition_2_Ondes
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        '
        'NUD_Text_size
        '
        NUD_Text_size.Minimum = New Decimal(New Integer() {8, 0, 0, 0})
        NUD_Text_size.Name = "NUD_Text_size"
        NUD_Text_size.Size = New System.Drawing.Size(55, 20)
        NUD_Text_size.TabIndex = 325
        NUD_Text_size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_Text_size.Value = New Decimal(New Integer() {9, 0, 0, 0})
        '
        'NUD_zone_trans
        '
        NUD_zone_trans.BackColor = System.Drawing.Color.DodgerBlue
        NUD_zone_trans.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        NUD_zone_trans.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_zone_trans.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_zone_trans.Location = New System.Drawing.Point(184, 32)
        NUD_zone_trans.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        NUD_zone_trans.Name = "NUD_zone_trans"
        NUD_zone_trans.Size = New System.Drawing.Size(55, 20)
        NUD_zone_trans.TabIndex = 325
        NUD_zone_trans.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_zone_trans.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'Label18
        '
        Label18.AutoSize = True
        Label18.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Label18.ForeColor = System.Drawing.Color.DodgerBlue
        Label18.Location = New System.Drawing.Point(116, 60)
        Label18.Name = "Label18"
        Label18.Size = New System.Drawing.Size(63, 17)
        Label18.TabIndex = 324
        Label18.Text = "Text Size:"
        '
        'Label14
        '
        Label14.AutoSize = True
        Label14.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Label14.ForeColor = System.Drawing.Color.DodgerBlue
        Label14.Location = New System.Drawing.Point(24, 34)
        Label14.Name = "Label14"
        Label14.Size = New System.Drawing.Size(155, 17)
        Label14.TabIndex = 324
        Label14.Text = "Zones Transparency (%):"
        '
        'Label_Options_Pole_Figure
        '
        Label_Options_Pole_Figure.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Label_Options_Pole_Figure.Dock = System.Windows.Forms.DockStyle.Top
        Label_Options_Pole_Figure.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label_Options_Pole_Figure.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label_Options_Pole_Figure.ForeColor = System.Drawing.Color.GreenYellow
        Label_Options_Pole_Figure.Location = New System.Drawing.Point(0, 0)
        Label_Options_Pole_Figure.Name = "Label_Options_Pole_Figure"
        Label_Options_Pole_Figure.Size = New System.Drawing.Size(363, 19)
        Label_Options_Pole_Figure.TabIndex = 42
        Label_Options_Pole_Figure.Text = "Pole Figure Options"
        Label_Options_Pole_Figure.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUD_zone_line_thick
        '
        NUD_zone_line_thick.BackColor = System.Drawing.Color.DodgerBlue
        NUD_zone_line_thick.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        NUD_zone_line_thick.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_zone_line_thick.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_zone_line_thick.Location = New System.Drawing.Point(179, 466)
        NUD_zone_line_thick.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        NUD_zone_line_thick.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        NUD_zone_line_thick.Name = "NUD_zone_line_thick"
        NUD_zone_line_thick.Size = New System.Drawing.Size(55, 20)
        NUD_zone_line_thick.TabIndex = 325
        NUD_zone_line_thick.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_zone_line_thick.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NUD_taille_wulf
        '
        NUD_taille_wulf.BackColor = System.Drawing.Color.DodgerBlue
        NUD_taille_wulf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        NUD_taille_wulf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_taille_wulf.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_taille_wulf.Location = New System.Drawing.Point(179, 488)
        NUD_taille_wulf.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        NUD_taille_wulf.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        NUD_taille_wulf.Name = "NUD_taille_wulf"
        NUD_taille_wulf.Size = New System.Drawing.Size(55, 20)
        NUD_taille_wulf.TabIndex = 325
        NUD_taille_wulf.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_taille_wulf.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label4
        '
        Label4.AutoSize = True
        Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Label4.Location = New System.Drawing.Point(44, 468)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(129, 15)
        Label4.TabIndex = 324
        Label4.Text = "Zones Line Thickness:"
        '
        'Label23
        '
        Label23.AutoSize = True
        Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label23.ForeColor = System.Drawing.Color.DodgerBlue
        Label23.Location = New System.Drawing.Point(85, 490)
        Label23.Name = "Label23"
        Label23.Size = New System.Drawing.Size(92, 15)
        Label23.TabIndex = 324
        Label23.Text = "Line Thickness:"
        '
        'Label51
        '
        Label51.AutoSize = True
        Label51.BackColor = System.Drawing.Color.Transparent
        Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label51.ForeColor = System.Drawing.Color.DodgerBlue
        Label51.Location = New System.Drawing.Point(7, 543)
        Label51.Name = "Label51"
        Label51.Size = New System.Drawing.Size(133, 15)
        Label51.TabIndex = 321
        Label51.Text = "Wulff Net Rotation Axis:"
        '
        'TB_Wulfax1
        '
        TB_Wulfax1.BackColor = System.Drawing.Color.DodgerBlue
        TB_Wulfax1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TB_Wulfax1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_Wulfax1.Location = New System.Drawing.Point(143, 541)
        TB_Wulfax1.Name = "TB_Wulfax1"
        TB_Wulfax1.Size = New System.Drawing.Size(34, 20)
        TB_Wulfax1.TabIndex = 320
        TB_Wulfax1.Text = "0"
        TB_Wulfax1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label50
        '
        Label50.AutoSize = True
        Label50.BackColor = System.Drawing.Color.Transparent
        Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label50.ForeColor = System.Drawing.Color.DodgerBlue
        Label50.Location = New System.Drawing.Point(19, 516)
        Label50.Name = "Label50"
        Label50.Size = New System.Drawing.Size(158, 15)
        Label50.TabIndex = 323
        Label50.Text = "Wulff Net Rotation Angle (°):"
        '
        'TB_Wulfax2
        '
        TB_Wulfax2.BackColor = System.Drawing.Color.DodgerBlue
        TB_Wulfax2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TB_Wulfax2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_Wulfax2.Location = New System.Drawing.Point(181, 541)
        TB_Wulfax2.Name = "TB_Wulfax2"
        TB_Wulfax2.Size = New System.Drawing.Size(34, 20)
        TB_Wulfax2.TabIndex = 319
        TB_Wulfax2.Text = "1"
        TB_Wulfax2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Wulfrot
        '
        TB_Wulfrot.BackColor = System.Drawing.Color.DodgerBlue
        TB_Wulfrot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TB_Wulfrot.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_Wulfrot.Location = New System.Drawing.Point(179, 514)
        TB_Wulfrot.Name = "TB_Wulfrot"
        TB_Wulfrot.Size = New System.Drawing.Size(55, 20)
        TB_Wulfrot.TabIndex = 322
        TB_Wulfrot.Text = "90"
        TB_Wulfrot.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Wulfax3
        '
        TB_Wulfax3.BackColor = System.Drawing.Color.DodgerBlue
        TB_Wulfax3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TB_Wulfax3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        TB_Wulfax3.Location = New System.Drawing.Point(219, 541)
        TB_Wulfax3.Name = "TB_Wulfax3"
        TB_Wulfax3.Size = New System.Drawing.Size(34, 20)
        TB_Wulfax3.TabIndex = 318
        TB_Wulfax3.Text = "0"
        TB_Wulfax3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label43
        '
        Label43.AutoSize = True
        Label43.Font = New System.Drawing.Font("Candara", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label43.ForeColor = System.Drawing.Color.OrangeRed
        Label43.Location = New System.Drawing.Point(14, 361)
        Label43.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label43.Name = "Label43"
        Label43.Size = New System.Drawing.Size(78, 29)
        Label43.TabIndex = 624
        Label43.Text = "Alpha:"
        '
        'lbl_TILT_REEL
        '
        lbl_TILT_REEL.Font = New System.Drawing.Font("Candara", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lbl_TILT_REEL.ForeColor = System.Drawing.Color.OrangeRed
        lbl_TILT_REEL.Location = New System.Drawing.Point(94, 361)
        lbl_TILT_REEL.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        lbl_TILT_REEL.Name = "lbl_TILT_REEL"
        lbl_TILT_REEL.Size = New System.Drawing.Size(102, 29)
        lbl_TILT_REEL.TabIndex = 623
        lbl_TILT_REEL.Text = "-"
        '
        'Label48
        '
        Label48.AutoSize = True
        Label48.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label48.ForeColor = System.Drawing.Color.DodgerBlue
        Label48.Location = New System.Drawing.Point(135, 349)
        Label48.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label48.Name = "Label48"
        Label48.Size = New System.Drawing.Size(70, 19)
        Label48.TabIndex = 628
        Label48.Text = "Plane(s):"
        '
        'NUD_seuil_2_ondes
        '
        NUD_seuil_2_ondes.BackColor = System.Drawing.Color.DodgerBlue
        NUD_seuil_2_ondes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        NUD_seuil_2_ondes.DecimalPlaces = 1
        NUD_seuil_2_ondes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_seuil_2_ondes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_seuil_2_ondes.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        NUD_seuil_2_ondes.Location = New System.Drawing.Point(260, 39)
        NUD_seuil_2_ondes.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        NUD_seuil_2_ondes.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        NUD_seuil_2_ondes.Name = "NUD_seuil_2_ondes"
        NUD_seuil_2_ondes.Size = New System.Drawing.Size(55, 20)
        NUD_seuil_2_ondes.TabIndex = 627
        NUD_seuil_2_ondes.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_seuil_2_ondes.Value = New Decimal(New Integer() {15, 0, 0, 65536})
        '
        'Label45
        '
        Label45.AutoSize = True
        Label45.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Label45.ForeColor = System.Drawing.Color.DodgerBlue
        Label45.Location = New System.Drawing.Point(35, 41)
        Label45.Name = "Label45"
        Label45.Size = New System.Drawing.Size(217, 17)
        Label45.TabIndex = 626
        Label45.Text = "Angle Threshold for Conditions (°):"
        '
        'CB_Band
        '
        CB_Band.AutoSize = True
        CB_Band.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        CB_Band.ForeColor = System.Drawing.Color.DodgerBlue
        CB_Band.Location = New System.Drawing.Point(10, 117)
        CB_Band.Name = "CB_Band"
        CB_Band.Size = New System.Drawing.Size(145, 21)
        CB_Band.TabIndex = 633
        CB_Band.Text = "Show Band Centers"
        CB_Band.UseVisualStyleBackColor = True
        '
        'Label52
        '
        Label52.AutoSize = True
        Label52.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Label52.ForeColor = System.Drawing.Color.DodgerBlue
        Label52.Location = New System.Drawing.Point(147, 31)
        Label52.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label52.Name = "Label52"
        Label52.Size = New System.Drawing.Size(149, 17)
        Label52.TabIndex = 630
        Label52.Text = "Band Transparency (%):"
        '
        'CB_band_width
        '
        CB_band_width.AutoSize = True
        CB_band_width.BackColor = System.Drawing.Color.Transparent
        CB_band_width.Checked = True
        CB_band_width.CheckState = System.Windows.Forms.CheckState.Checked
        CB_band_width.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        CB_band_width.ForeColor = System.Drawing.Color.DodgerBlue
        CB_band_width.Location = New System.Drawing.Point(10, 30)
        CB_band_width.Name = "CB_band_width"
        CB_band_width.Size = New System.Drawing.Size(136, 21)
        CB_band_width.TabIndex = 632
        CB_band_width.Text = "Show Band Width"
        CB_band_width.UseVisualStyleBackColor = False
        '
        'NUD_band_transparency
        '
        NUD_band_transparency.BackColor = System.Drawing.Color.DodgerBlue
        NUD_band_transparency.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_band_transparency.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_band_transparency.Location = New System.Drawing.Point(300, 30)
        NUD_band_transparency.Name = "NUD_band_transparency"
        NUD_band_transparency.Size = New System.Drawing.Size(57, 20)
        NUD_band_transparency.TabIndex = 631
        NUD_band_transparency.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_band_transparency.Value = New Decimal(New Integer() {75, 0, 0, 0})
        '
        'Panel_kikuchi
        '
        Panel_kikuchi.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Panel_kikuchi.Controls.Add(lbl_instructions_kiku)
        Panel_kikuchi.Controls.Add(PB_KIKU)
        Panel_kikuchi.Controls.Add(Label53)
        Panel_kikuchi.Location = New System.Drawing.Point(562, 366)
        Panel_kikuchi.Name = "Panel_kikuchi"
        Panel_kikuchi.Size = New System.Drawing.Size(550, 569)
        Panel_kikuchi.TabIndex = 634
        '
        'lbl_instructions_kiku
        '
        lbl_instructions_kiku.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        lbl_instructions_kiku.AutoSize = True
        lbl_instructions_kiku.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        lbl_instructions_kiku.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lbl_instructions_kiku.ForeColor = System.Drawing.Color.GhostWhite
        lbl_instructions_kiku.Location = New System.Drawing.Point(117, -1)
        lbl_instructions_kiku.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        lbl_instructions_kiku.Name = "lbl_instructions_kiku"
        lbl_instructions_kiku.Size = New System.Drawing.Size(363, 17)
        lbl_instructions_kiku.TabIndex = 622
        lbl_instructions_kiku.Text = "--> Select a zone axis to get the needed sample holder rotations"
        lbl_instructions_kiku.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        lbl_instructions_kiku.Visible = False
        '
        'PB_KIKU
        '
        PB_KIKU.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        PB_KIKU.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        PB_KIKU.Dock = System.Windows.Forms.DockStyle.Fill
        PB_KIKU.Location = New System.Drawing.Point(0, 19)
        PB_KIKU.Name = "PB_KIKU"
        PB_KIKU.Size = New System.Drawing.Size(550, 550)
        PB_KIKU.TabIndex = 621
        PB_KIKU.TabStop = False
        '
        'Label53
        '
        Label53.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Label53.Dock = System.Windows.Forms.DockStyle.Top
        Label53.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label53.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label53.ForeColor = System.Drawing.Color.GreenYellow
        Label53.Location = New System.Drawing.Point(0, 0)
        Label53.Name = "Label53"
        Label53.Size = New System.Drawing.Size(550, 19)
        Label53.TabIndex = 109
        Label53.Text = "Kikuchi Pattern"
        Label53.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RB_Stereo
        '
        RB_Stereo.AutoSize = True
        RB_Stereo.ForeColor = System.Drawing.Color.GhostWhite
        RB_Stereo.Location = New System.Drawing.Point(132, 333)
        RB_Stereo.Name = "RB_Stereo"
        RB_Stereo.Size = New System.Drawing.Size(91, 17)
        RB_Stereo.TabIndex = 651
        RB_Stereo.Text = "Stereographic"
        RB_Stereo.UseVisualStyleBackColor = True
        '
        'RB_Gnomo
        '
        RB_Gnomo.AutoSize = True
        RB_Gnomo.ForeColor = System.Drawing.Color.GhostWhite
        RB_Gnomo.Location = New System.Drawing.Point(289, 333)
        RB_Gnomo.Name = "RB_Gnomo"
        RB_Gnomo.Size = New System.Drawing.Size(73, 17)
        RB_Gnomo.TabIndex = 650
        RB_Gnomo.Text = "Gnomonic"
        RB_Gnomo.UseVisualStyleBackColor = True
        '
        'RB_Hesse
        '
        RB_Hesse.AutoSize = True
        RB_Hesse.Checked = True
        RB_Hesse.ForeColor = System.Drawing.Color.GhostWhite
        RB_Hesse.Location = New System.Drawing.Point(228, 333)
        RB_Hesse.Name = "RB_Hesse"
        RB_Hesse.Size = New System.Drawing.Size(55, 17)
        RB_Hesse.TabIndex = 649
        RB_Hesse.TabStop = True
        RB_Hesse.Text = "Hesse"
        RB_Hesse.UseVisualStyleBackColor = True
        '
        'CB_polycrystal
        '
        CB_polycrystal.AutoSize = True
        CB_polycrystal.BackColor = System.Drawing.Color.Transparent
        CB_polycrystal.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        CB_polycrystal.ForeColor = System.Drawing.Color.DodgerBlue
        CB_polycrystal.Location = New System.Drawing.Point(39, 35)
        CB_polycrystal.Name = "CB_polycrystal"
        CB_polycrystal.Size = New System.Drawing.Size(199, 21)
        CB_polycrystal.TabIndex = 633
        CB_polycrystal.Text = "Diffraction Rings (Polycristal)"
        CB_polycrystal.UseVisualStyleBackColor = False
        '
        'RB_TWO_BEAMS
        '
        RB_TWO_BEAMS.AutoSize = True
        RB_TWO_BEAMS.Checked = True
        RB_TWO_BEAMS.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold)
        RB_TWO_BEAMS.ForeColor = System.Drawing.Color.GreenYellow
        RB_TWO_BEAMS.Location = New System.Drawing.Point(314, 6)
        RB_TWO_BEAMS.Name = "RB_TWO_BEAMS"
        RB_TWO_BEAMS.Size = New System.Drawing.Size(206, 27)
        RB_TWO_BEAMS.TabIndex = 573
        RB_TWO_BEAMS.TabStop = True
        RB_TWO_BEAMS.Text = "Two-Beams Condition"
        RB_TWO_BEAMS.UseVisualStyleBackColor = True
        '
        'RB_ZONES_AXIS
        '
        RB_ZONES_AXIS.AutoSize = True
        RB_ZONES_AXIS.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold)
        RB_ZONES_AXIS.ForeColor = System.Drawing.Color.DarkOliveGreen
        RB_ZONES_AXIS.Location = New System.Drawing.Point(526, 6)
        RB_ZONES_AXIS.Name = "RB_ZONES_AXIS"
        RB_ZONES_AXIS.Size = New System.Drawing.Size(206, 27)
        RB_ZONES_AXIS.TabIndex = 573
        RB_ZONES_AXIS.Text = "Zone Axis Orientation"
        RB_ZONES_AXIS.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Panel3.Controls.Add(Combo_magnification)
        Panel3.Controls.Add(RB_Stereo)
        Panel3.Controls.Add(btn_add_to_list)
        Panel3.Controls.Add(Label77)
        Panel3.Controls.Add(NUD_H)
        Panel3.Controls.Add(Panel_Options_Conditions)
        Panel3.Controls.Add(Label10)
        Panel3.Controls.Add(RB_Gnomo)
        Panel3.Controls.Add(NUD_K)
        Panel3.Controls.Add(RB_Hesse)
        Panel3.Controls.Add(Label64)
        Panel3.Controls.Add(Label11)
        Panel3.Controls.Add(NUD_Exposure_Time)
        Panel3.Controls.Add(lbl_4ind)
        Panel3.Controls.Add(TreeView_affichage)
        Panel3.Controls.Add(NUD_fact_struct_limit)
        Panel3.Controls.Add(Label48)
        Panel3.Controls.Add(NUD_L)
        Panel3.Controls.Add(Label37)
        Panel3.Controls.Add(lbl_hkil)
        Panel3.Controls.Add(Calculer)
        Panel3.Controls.Add(NUD_Beam_Magnification)
        Panel3.Controls.Add(Label12)
        Panel3.Controls.Add(Label8)
        Panel3.Controls.Add(NUD_Camera_Lens_mm)
        Panel3.Controls.Add(Label62)
        Panel3.Controls.Add(Panel48)
        Panel3.Controls.Add(NUD_ga)
        Panel3.Controls.Add(Label9)
        Panel3.Controls.Add(Label66)
        Panel3.Controls.Add(NUD_be)
        Panel3.Controls.Add(NUD_step_Angle)
        Panel3.Controls.Add(NUD_zone_line_thick)
        Panel3.Controls.Add(NUD_cc)
        Panel3.Controls.Add(Label69)
        Panel3.Controls.Add(NUD_Beam_Lens_Excitation_A)
        Panel3.Controls.Add(NUD_bb)
        Panel3.Controls.Add(NUD_al)
        Panel3.Controls.Add(NUD_aa)
        Panel3.Controls.Add(Label4)
        Panel3.Controls.Add(Label43)
        Panel3.Controls.Add(Label2)
        Panel3.Controls.Add(NUD_taille_wulf)
        Panel3.Controls.Add(lbl_sym)
        Panel3.Controls.Add(Label16)
        Panel3.Controls.Add(Label13)
        Panel3.Controls.Add(lbl_TILT_REEL)
        Panel3.Controls.Add(TB_Wulfax3)
        Panel3.Controls.Add(Label17)
        Panel3.Controls.Add(Label28)
        Panel3.Controls.Add(Label23)
        Panel3.Controls.Add(TB_Wulfrot)
        Panel3.Controls.Add(Label51)
        Panel3.Controls.Add(TB_Wulfax1)
        Panel3.Controls.Add(TB_Wulfax2)
        Panel3.Controls.Add(Label22)
        Panel3.Controls.Add(Label50)
        Panel3.Location = New System.Drawing.Point(1689, 6)
        Panel3.Name = "Panel3"
        Panel3.Size = New System.Drawing.Size(410, 800)
        Panel3.TabIndex = 635
        Panel3.Visible = False
        '
        'Panel_Options_Conditions
        '
        Panel_Options_Conditions.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Panel_Options_Conditions.Controls.Add(Label_Options_Conditions)
        Panel_Options_Conditions.Location = New System.Drawing.Point(22, 186)
        Panel_Options_Conditions.Name = "Panel_Options_Conditions"
        Panel_Options_Conditions.Size = New System.Drawing.Size(236, 86)
        Panel_Options_Conditions.TabIndex = 645
        '
        'Label_Options_Conditions
        '
        Label_Options_Conditions.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Label_Options_Conditions.Dock = System.Windows.Forms.DockStyle.Top
        Label_Options_Conditions.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label_Options_Conditions.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label_Options_Conditions.ForeColor = System.Drawing.Color.GreenYellow
        Label_Options_Conditions.Location = New System.Drawing.Point(0, 0)
        Label_Options_Conditions.Name = "Label_Options_Conditions"
        Label_Options_Conditions.Size = New System.Drawing.Size(236, 19)
        Label_Options_Conditions.TabIndex = 109
        Label_Options_Conditions.Text = "Conditions"
        Label_Options_Conditions.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_Options_ZA_DIR
        '
        Panel_Options_ZA_DIR.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Panel_Options_ZA_DIR.Controls.Add(NUD_U)
        Panel_Options_ZA_DIR.Controls.Add(Label19)
        Panel_Options_ZA_DIR.Controls.Add(Label_Options_ZA_DIR)
        Panel_Options_ZA_DIR.Controls.Add(NUD_V)
        Panel_Options_ZA_DIR.Controls.Add(Label25)
        Panel_Options_ZA_DIR.Controls.Add(Label44)
        Panel_Options_ZA_DIR.Controls.Add(lbl_T)
        Panel_Options_ZA_DIR.Controls.Add(Label27)
        Panel_Options_ZA_DIR.Controls.Add(NUD_W)
        Panel_Options_ZA_DIR.Location = New System.Drawing.Point(322, 80)
        Panel_Options_ZA_DIR.Name = "Panel_Options_ZA_DIR"
        Panel_Options_ZA_DIR.Size = New System.Drawing.Size(333, 60)
        Panel_Options_ZA_DIR.TabIndex = 641
        '
        'Label_Options_ZA_DIR
        '
        Label_Options_ZA_DIR.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Label_Options_ZA_DIR.Dock = System.Windows.Forms.DockStyle.Top
        Label_Options_ZA_DIR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label_Options_ZA_DIR.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label_Options_ZA_DIR.ForeColor = System.Drawing.Color.GreenYellow
        Label_Options_ZA_DIR.Location = New System.Drawing.Point(0, 0)
        Label_Options_ZA_DIR.Name = "Label_Options_ZA_DIR"
        Label_Options_ZA_DIR.Size = New System.Drawing.Size(333, 19)
        Label_Options_ZA_DIR.TabIndex = 109
        Label_Options_ZA_DIR.Text = "Directions"
        Label_Options_ZA_DIR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_Spots
        '
        Panel_Spots.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Panel_Spots.Controls.Add(PB_Diff_Diag)
        Panel_Spots.Controls.Add(Label1)
        Panel_Spots.Location = New System.Drawing.Point(1118, 366)
        Panel_Spots.Name = "Panel_Spots"
        Panel_Spots.Size = New System.Drawing.Size(550, 569)
        Panel_Spots.TabIndex = 642
        '
        'PB_Diff_Diag
        '
        PB_Diff_Diag.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        PB_Diff_Diag.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        PB_Diff_Diag.Dock = System.Windows.Forms.DockStyle.Fill
        PB_Diff_Diag.Location = New System.Drawing.Point(0, 19)
        PB_Diff_Diag.Name = "PB_Diff_Diag"
        PB_Diff_Diag.Size = New System.Drawing.Size(550, 550)
        PB_Diff_Diag.TabIndex = 621
        PB_Diff_Diag.TabStop = False
        '
        'Label1
        '
        Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Label1.Dock = System.Windows.Forms.DockStyle.Top
        Label1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label1.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label1.ForeColor = System.Drawing.Color.GreenYellow
        Label1.Location = New System.Drawing.Point(0, 0)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(550, 19)
        Label1.TabIndex = 109
        Label1.Text = "Spot Diffraction Pattern (BETA)"
        Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlowLayoutPanel10
        '
        FlowLayoutPanel10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        FlowLayoutPanel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        FlowLayoutPanel10.Controls.Add(Btn_menu_Material)
        FlowLayoutPanel10.Controls.Add(Btn_menu_Microscope)
        FlowLayoutPanel10.Controls.Add(Btn_menu_Plotting)
        FlowLayoutPanel10.Controls.Add(Btn_menu_Indexation)
        FlowLayoutPanel10.Controls.Add(Btn_menu_Spots)
        FlowLayoutPanel10.ForeColor = System.Drawing.Color.DimGray
        FlowLayoutPanel10.Location = New System.Drawing.Point(6, 50)
        FlowLayoutPanel10.Name = "FlowLayoutPanel10"
        FlowLayoutPanel10.Size = New System.Drawing.Size(1108, 32)
        FlowLayoutPanel10.TabIndex = 643
        '
        'Btn_menu_Material
        '
        Btn_menu_Material.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Btn_menu_Material.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_menu_Material.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn_menu_Material.ForeColor = System.Drawing.Color.GreenYellow
        Btn_menu_Material.Location = New System.Drawing.Point(3, 3)
        Btn_menu_Material.Name = "Btn_menu_Material"
        Btn_menu_Material.Size = New System.Drawing.Size(155, 27)
        Btn_menu_Material.TabIndex = 0
        Btn_menu_Material.Text = "Material"
        Btn_menu_Material.UseVisualStyleBackColor = True
        '
        'Btn_menu_Microscope
        '
        Btn_menu_Microscope.FlatAppearance.BorderSize = 0
        Btn_menu_Microscope.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Btn_menu_Microscope.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_menu_Microscope.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Btn_menu_Microscope.ForeColor = System.Drawing.Color.DimGray
        Btn_menu_Microscope.Location = New System.Drawing.Point(164, 3)
        Btn_menu_Microscope.Name = "Btn_menu_Microscope"
        Btn_menu_Microscope.Size = New System.Drawing.Size(152, 27)
        Btn_menu_Microscope.TabIndex = 4
        Btn_menu_Microscope.Text = "Microscope"
        Btn_menu_Microscope.UseVisualStyleBackColor = True
        '
        'Btn_menu_Plotting
        '
        Btn_menu_Plotting.FlatAppearance.BorderSize = 0
        Btn_menu_Plotting.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Btn_menu_Plotting.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_menu_Plotting.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Btn_menu_Plotting.ForeColor = System.Drawing.Color.DimGray
        Btn_menu_Plotting.Location = New System.Drawing.Point(322, 3)
        Btn_menu_Plotting.Name = "Btn_menu_Plotting"
        Btn_menu_Plotting.Size = New System.Drawing.Size(152, 27)
        Btn_menu_Plotting.TabIndex = 5
        Btn_menu_Plotting.Text = "Plotting Options"
        Btn_menu_Plotting.UseVisualStyleBackColor = True
        '
        'Btn_menu_Indexation
        '
        Btn_menu_Indexation.FlatAppearance.BorderSize = 0
        Btn_menu_Indexation.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Btn_menu_Indexation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_menu_Indexation.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Btn_menu_Indexation.ForeColor = System.Drawing.Color.DimGray
        Btn_menu_Indexation.Location = New System.Drawing.Point(480, 3)
        Btn_menu_Indexation.Name = "Btn_menu_Indexation"
        Btn_menu_Indexation.Size = New System.Drawing.Size(152, 27)
        Btn_menu_Indexation.TabIndex = 6
        Btn_menu_Indexation.Text = "Indexation Kikuchi"
        Btn_menu_Indexation.UseVisualStyleBackColor = True
        '
        'Btn_menu_Spots
        '
        Btn_menu_Spots.FlatAppearance.BorderSize = 0
        Btn_menu_Spots.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Btn_menu_Spots.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_menu_Spots.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Btn_menu_Spots.ForeColor = System.Drawing.Color.DimGray
        Btn_menu_Spots.Location = New System.Drawing.Point(638, 3)
        Btn_menu_Spots.Name = "Btn_menu_Spots"
        Btn_menu_Spots.Size = New System.Drawing.Size(152, 27)
        Btn_menu_Spots.TabIndex = 7
        Btn_menu_Spots.Text = "Indexation Spots"
        Btn_menu_Spots.UseVisualStyleBackColor = True
        '
        'Tab_Control_2ONDDES
        '
        Tab_Control_2ONDDES.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Tab_Control_2ONDDES.Controls.Add(Tab_Material)
        Tab_Control_2ONDDES.Controls.Add(Tab_Microscope)
        Tab_Control_2ONDDES.Controls.Add(Tab_Plotting_Options)
        Tab_Control_2ONDDES.Controls.Add(Tab_Indexation)
        Tab_Control_2ONDDES.Controls.Add(Tab_Spots)
        Tab_Control_2ONDDES.Location = New System.Drawing.Point(-4, 74)
        Tab_Control_2ONDDES.Name = "Tab_Control_2ONDDES"
        Tab_Control_2ONDDES.SelectedIndex = 0
        Tab_Control_2ONDDES.Size = New System.Drawing.Size(1691, 885)
        Tab_Control_2ONDDES.TabIndex = 644
        '
        'Tab_Material
        '
        Tab_Material.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Tab_Material.Controls.Add(Panel_Sample)
        Tab_Material.Controls.Add(Panel_hexaconv)
        Tab_Material.Controls.Add(Panel2)
        Tab_Material.Controls.Add(Panel_Options_Reflectors)
        Tab_Material.Controls.Add(Panel_Options_ZA_DIR)
        Tab_Material.Controls.Add(Panel3)
        Tab_Material.Controls.Add(Panel_Options_Phases)
        Tab_Material.Location = New System.Drawing.Point(4, 22)
        Tab_Material.Name = "Tab_Material"
        Tab_Material.Padding = New System.Windows.Forms.Padding(3)
        Tab_Material.Size = New System.Drawing.Size(1683, 859)
        Tab_Material.TabIndex = 0
        Tab_Material.Text = "Material"
        '
        'Panel_Sample
        '
        Panel_Sample.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Panel_Sample.Controls.Add(NUD_Foil_Thickness)
        Panel_Sample.Controls.Add(Label74)
        Panel_Sample.Controls.Add(Label72)
        Panel_Sample.Location = New System.Drawing.Point(322, 212)
        Panel_Sample.Name = "Panel_Sample"
        Panel_Sample.Size = New System.Drawing.Size(333, 68)
        Panel_Sample.TabIndex = 644
        '
        'NUD_Foil_Thickness
        '
        NUD_Foil_Thickness.BackColor = System.Drawing.Color.DodgerBlue
        NUD_Foil_Thickness.DecimalPlaces = 1
        NUD_Foil_Thickness.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_Foil_Thickness.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_Foil_Thickness.Location = New System.Drawing.Point(163, 29)
        NUD_Foil_Thickness.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        NUD_Foil_Thickness.Name = "NUD_Foil_Thickness"
        NUD_Foil_Thickness.Size = New System.Drawing.Size(80, 20)
        NUD_Foil_Thickness.TabIndex = 113
        NUD_Foil_Thickness.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_Foil_Thickness.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label74
        '
        Label74.AutoSize = True
        Label74.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Label74.ForeColor = System.Drawing.Color.DodgerBlue
        Label74.Location = New System.Drawing.Point(30, 29)
        Label74.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label74.Name = "Label74"
        Label74.Size = New System.Drawing.Size(126, 17)
        Label74.TabIndex = 112
        Label74.Text = "Foil Thickness (nm):"
        '
        'Label72
        '
        Label72.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Label72.Dock = System.Windows.Forms.DockStyle.Top
        Label72.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label72.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label72.ForeColor = System.Drawing.Color.GreenYellow
        Label72.Location = New System.Drawing.Point(0, 0)
        Label72.Name = "Label72"
        Label72.Size = New System.Drawing.Size(333, 19)
        Label72.TabIndex = 109
        Label72.Text = "Sample"
        Label72.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_hexaconv
        '
        Panel_hexaconv.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Panel_hexaconv.Controls.Add(RB_Y_in_a)
        Panel_hexaconv.Controls.Add(Label7)
        Panel_hexaconv.Controls.Add(RB_X_in_a)
        Panel_hexaconv.Location = New System.Drawing.Point(322, 146)
        Panel_hexaconv.Name = "Panel_hexaconv"
        Panel_hexaconv.Size = New System.Drawing.Size(333, 60)
        Panel_hexaconv.TabIndex = 643
        '
        'Label7
        '
        Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Label7.Dock = System.Windows.Forms.DockStyle.Top
        Label7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label7.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label7.ForeColor = System.Drawing.Color.GreenYellow
        Label7.Location = New System.Drawing.Point(0, 0)
        Label7.Name = "Label7"
        Label7.Size = New System.Drawing.Size(333, 19)
        Label7.TabIndex = 109
        Label7.Text = "Hexagonal Convention"
        Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Panel2.Controls.Add(Label24)
        Panel2.Controls.Add(NUD_phi2)
        Panel2.Controls.Add(NUD_phi0)
        Panel2.Controls.Add(NUD_phi1)
        Panel2.Controls.Add(Label20)
        Panel2.Controls.Add(Label29)
        Panel2.Controls.Add(Label21)
        Panel2.Location = New System.Drawing.Point(322, 14)
        Panel2.Name = "Panel2"
        Panel2.Size = New System.Drawing.Size(333, 60)
        Panel2.TabIndex = 642
        '
        'Label24
        '
        Label24.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Label24.Dock = System.Windows.Forms.DockStyle.Top
        Label24.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label24.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label24.ForeColor = System.Drawing.Color.GreenYellow
        Label24.Location = New System.Drawing.Point(0, 0)
        Label24.Name = "Label24"
        Label24.Size = New System.Drawing.Size(333, 19)
        Label24.TabIndex = 109
        Label24.Text = "Crystal Orientation"
        Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Tab_Microscope
        '
        Tab_Microscope.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Tab_Microscope.Controls.Add(Panel10)
        Tab_Microscope.Controls.Add(Panel6)
        Tab_Microscope.Controls.Add(Panel_sample_holder)
        Tab_Microscope.Controls.Add(Panel_Options_Microscope)
        Tab_Microscope.Location = New System.Drawing.Point(4, 22)
        Tab_Microscope.Name = "Tab_Microscope"
        Tab_Microscope.Size = New System.Drawing.Size(1683, 859)
        Tab_Microscope.TabIndex = 2
        Tab_Microscope.Text = "Microscope"
        '
        'Panel10
        '
        Panel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Panel10.Controls.Add(Combo_TEM)
        Panel10.Controls.Add(Label76)
        Panel10.Controls.Add(Label79)
        Panel10.Location = New System.Drawing.Point(6, 14)
        Panel10.Name = "Panel10"
        Panel10.Size = New System.Drawing.Size(283, 62)
        Panel10.TabIndex = 603
        '
        'Combo_TEM
        '
        Combo_TEM.BackColor = System.Drawing.Color.DodgerBlue
        Combo_TEM.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Combo_TEM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Combo_TEM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Combo_TEM.FormattingEnabled = True
        Combo_TEM.Location = New System.Drawing.Point(75, 30)
        Combo_TEM.Name = "Combo_TEM"
        Combo_TEM.Size = New System.Drawing.Size(191, 21)
        Combo_TEM.TabIndex = 110
        '
        'Label76
        '
        Label76.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Label76.Dock = System.Windows.Forms.DockStyle.Top
        Label76.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label76.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label76.ForeColor = System.Drawing.Color.GreenYellow
        Label76.Location = New System.Drawing.Point(0, 0)
        Label76.Name = "Label76"
        Label76.Size = New System.Drawing.Size(283, 19)
        Label76.TabIndex = 109
        Label76.Text = "Microscope Selection"
        Label76.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label79
        '
        Label79.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label79.ForeColor = System.Drawing.Color.DodgerBlue
        Label79.Location = New System.Drawing.Point(12, 31)
        Label79.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label79.Name = "Label79"
        Label79.Size = New System.Drawing.Size(58, 18)
        Label79.TabIndex = 63
        Label79.Text = "My TEM:"
        Label79.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel6
        '
        Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Panel6.Controls.Add(Combo_tension_KV)
        Panel6.Controls.Add(Label75)
        Panel6.Controls.Add(Label71)
        Panel6.Controls.Add(Label73)
        Panel6.Controls.Add(NUD_Beam_TiltY_mrad)
        Panel6.Controls.Add(NUD_Beam_TiltX_mrad)
        Panel6.Controls.Add(NUD_Beam_Divergence_mrad)
        Panel6.Controls.Add(Label80)
        Panel6.Controls.Add(NUD_Beam_ShiftY_mrad)
        Panel6.Controls.Add(NUD_Beam_ShiftX_mrad)
        Panel6.Controls.Add(Label68)
        Panel6.Controls.Add(Label81)
        Panel6.Controls.Add(NUD_Beam_Convergence_mrad)
        Panel6.Controls.Add(Label67)
        Panel6.Controls.Add(NUD_tension_V)
        Panel6.Controls.Add(Label15)
        Panel6.Controls.Add(Label70)
        Panel6.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Panel6.Location = New System.Drawing.Point(295, 14)
        Panel6.Name = "Panel6"
        Panel6.Size = New System.Drawing.Size(285, 265)
        Panel6.TabIndex = 602
        '
        'Combo_tension_KV
        '
        Combo_tension_KV.BackColor = System.Drawing.Color.DodgerBlue
        Combo_tension_KV.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Combo_tension_KV.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Combo_tension_KV.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Combo_tension_KV.FormattingEnabled = True
        Combo_tension_KV.Location = New System.Drawing.Point(195, 33)
        Combo_tension_KV.Name = "Combo_tension_KV"
        Combo_tension_KV.Size = New System.Drawing.Size(80, 21)
        Combo_tension_KV.TabIndex = 648
        '
        'Label75
        '
        Label75.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label75.ForeColor = System.Drawing.Color.DodgerBlue
        Label75.Location = New System.Drawing.Point(109, 34)
        Label75.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label75.Name = "Label75"
        Label75.Size = New System.Drawing.Size(83, 18)
        Label75.TabIndex = 647
        Label75.Text = "Tension (KV):"
        Label75.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label71
        '
        Label71.AutoSize = True
        Label71.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label71.ForeColor = System.Drawing.Color.DodgerBlue
        Label71.Location = New System.Drawing.Point(16, 118)
        Label71.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label71.Name = "Label71"
        Label71.Size = New System.Drawing.Size(176, 15)
        Label71.TabIndex = 646
        Label71.Text = "Beam Divergence Angle (mrad):"
        Label71.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        ToolTip1.SetToolTip(Label71, "Spread of electron beam due to gun/emission")
        '
        'Label73
        '
        Label73.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Label73.Dock = System.Windows.Forms.DockStyle.Top
        Label73.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label73.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label73.ForeColor = System.Drawing.Color.GreenYellow
        Label73.Location = New System.Drawing.Point(0, 0)
        Label73.Name = "Label73"
        Label73.Size = New System.Drawing.Size(285, 19)
        Label73.TabIndex = 109
        Label73.Text = "Beam Specifications"
        Label73.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUD_Beam_TiltY_mrad
        '
        NUD_Beam_TiltY_mrad.BackColor = System.Drawing.Color.DodgerBlue
        NUD_Beam_TiltY_mrad.DecimalPlaces = 1
        NUD_Beam_TiltY_mrad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        NUD_Beam_TiltY_mrad.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_Beam_TiltY_mrad.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        NUD_Beam_TiltY_mrad.Location = New System.Drawing.Point(195, 169)
        NUD_Beam_TiltY_mrad.Maximum = New Decimal(New Integer() {360000, 0, 0, 0})
        NUD_Beam_TiltY_mrad.Minimum = New Decimal(New Integer() {360000, 0, 0, -2147483648})
        NUD_Beam_TiltY_mrad.Name = "NUD_Beam_TiltY_mrad"
        NUD_Beam_TiltY_mrad.Size = New System.Drawing.Size(80, 20)
        NUD_Beam_TiltY_mrad.TabIndex = 571
        NUD_Beam_TiltY_mrad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_Beam_TiltX_mrad
        '
        NUD_Beam_TiltX_mrad.BackColor = System.Drawing.Color.DodgerBlue
        NUD_Beam_TiltX_mrad.DecimalPlaces = 1
        NUD_Beam_TiltX_mrad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        NUD_Beam_TiltX_mrad.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_Beam_TiltX_mrad.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        NUD_Beam_TiltX_mrad.Location = New System.Drawing.Point(195, 142)
        NUD_Beam_TiltX_mrad.Maximum = New Decimal(New Integer() {360000, 0, 0, 0})
        NUD_Beam_TiltX_mrad.Minimum = New Decimal(New Integer() {360000, 0, 0, -2147483648})
        NUD_Beam_TiltX_mrad.Name = "NUD_Beam_TiltX_mrad"
        NUD_Beam_TiltX_mrad.Size = New System.Drawing.Size(80, 20)
        NUD_Beam_TiltX_mrad.TabIndex = 571
        NUD_Beam_TiltX_mrad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_Beam_Divergence_mrad
        '
        NUD_Beam_Divergence_mrad.BackColor = System.Drawing.Color.DodgerBlue
        NUD_Beam_Divergence_mrad.DecimalPlaces = 2
        NUD_Beam_Divergence_mrad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        NUD_Beam_Divergence_mrad.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_Beam_Divergence_mrad.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        NUD_Beam_Divergence_mrad.Location = New System.Drawing.Point(195, 115)
        NUD_Beam_Divergence_mrad.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        NUD_Beam_Divergence_mrad.Name = "NUD_Beam_Divergence_mrad"
        NUD_Beam_Divergence_mrad.Size = New System.Drawing.Size(80, 20)
        NUD_Beam_Divergence_mrad.TabIndex = 571
        NUD_Beam_Divergence_mrad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_Beam_Divergence_mrad.Value = New Decimal(New Integer() {2, 0, 0, 65536})
        '
        'Label80
        '
        Label80.AutoSize = True
        Label80.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label80.ForeColor = System.Drawing.Color.DodgerBlue
        Label80.Location = New System.Drawing.Point(83, 172)
        Label80.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label80.Name = "Label80"
        Label80.Size = New System.Drawing.Size(109, 15)
        Label80.TabIndex = 643
        Label80.Text = "Beam Tilt Y (mrad):"
        Label80.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NUD_Beam_ShiftY_mrad
        '
        NUD_Beam_ShiftY_mrad.BackColor = System.Drawing.Color.DodgerBlue
        NUD_Beam_ShiftY_mrad.DecimalPlaces = 1
        NUD_Beam_ShiftY_mrad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        NUD_Beam_ShiftY_mrad.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_Beam_ShiftY_mrad.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        NUD_Beam_ShiftY_mrad.Location = New System.Drawing.Point(195, 223)
        NUD_Beam_ShiftY_mrad.Maximum = New Decimal(New Integer() {360000, 0, 0, 0})
        NUD_Beam_ShiftY_mrad.Minimum = New Decimal(New Integer() {360000, 0, 0, -2147483648})
        NUD_Beam_ShiftY_mrad.Name = "NUD_Beam_ShiftY_mrad"
        NUD_Beam_ShiftY_mrad.Size = New System.Drawing.Size(80, 20)
        NUD_Beam_ShiftY_mrad.TabIndex = 571
        NUD_Beam_ShiftY_mrad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_Beam_ShiftY_mrad.Visible = False
        '
        'NUD_Beam_ShiftX_mrad
        '
        NUD_Beam_ShiftX_mrad.BackColor = System.Drawing.Color.DodgerBlue
        NUD_Beam_ShiftX_mrad.DecimalPlaces = 1
        NUD_Beam_ShiftX_mrad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        NUD_Beam_ShiftX_mrad.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_Beam_ShiftX_mrad.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        NUD_Beam_ShiftX_mrad.Location = New System.Drawing.Point(195, 196)
        NUD_Beam_ShiftX_mrad.Maximum = New Decimal(New Integer() {360000, 0, 0, 0})
        NUD_Beam_ShiftX_mrad.Minimum = New Decimal(New Integer() {360000, 0, 0, -2147483648})
        NUD_Beam_ShiftX_mrad.Name = "NUD_Beam_ShiftX_mrad"
        NUD_Beam_ShiftX_mrad.Size = New System.Drawing.Size(80, 20)
        NUD_Beam_ShiftX_mrad.TabIndex = 571
        NUD_Beam_ShiftX_mrad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_Beam_ShiftX_mrad.Visible = False
        '
        'Label68
        '
        Label68.AutoSize = True
        Label68.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label68.ForeColor = System.Drawing.Color.DodgerBlue
        Label68.Location = New System.Drawing.Point(83, 145)
        Label68.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label68.Name = "Label68"
        Label68.Size = New System.Drawing.Size(109, 15)
        Label68.TabIndex = 643
        Label68.Text = "Beam Tilt X (mrad):"
        Label68.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        ToolTip1.SetToolTip(Label68, "Angular tilt of beam relative to optical axis")
        '
        'Label81
        '
        Label81.AutoSize = True
        Label81.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label81.ForeColor = System.Drawing.Color.DodgerBlue
        Label81.Location = New System.Drawing.Point(75, 226)
        Label81.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Label81.Name = "Label81"
        Label81.Size = New System.Drawing.Size(117, 15)
        Label81.TabIndex = 643
        Label81.Text = "Beam Shift Y (mrad):"
        Label81.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Label81.Visible = False
        '
        'NUD_Beam_Convergence_mrad
        '
        NUD_Beam_Convergence_mrad.BackColor = System.Drawing.Color.DodgerBlue
        NUD_Beam_Convergence_mrad.DecimalPlaces = 2
        NUD_Beam_Convergence_mrad.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        NUD_Beam_Convergence_mrad.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_Beam_Convergence_mrad.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        NUD_Beam_Convergence_mrad.Location = New System.Drawing.Point(195, 88)
        NUD_Beam_Convergence_mrad.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        NUD_Beam_Convergence_mrad.Name = "NUD_Beam_Convergence_mrad"
        NUD_Beam_Convergence_mrad.Size = New System.Drawing.Size(80, 20)
        NUD_Beam_Convergence_mrad.TabIndex = 571
        NUD_Beam_Convergence_mrad.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_Beam_Convergence_mrad.Value = New Decimal(New Integer() {2, 0, 0, 65536})
        '
        'Label67
        '
        Label67.AutoSize = True
        Label67.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label67.ForeColor = System.Drawing.Color.DodgerBlue
        Label67.Location = New System.Drawing.Point(75, 199)
        Label67.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
    End Sub 'InitializeComponentPart4

End Class
