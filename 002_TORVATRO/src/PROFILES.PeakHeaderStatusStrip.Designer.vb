Partial Class PROFILES
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PROFILES))
        '
        'NUD_h_0
        '
        Me.NUD_h_0.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_h_0.Name = "NUD_h_0"
        Me.NUD_h_0.Size = New System.Drawing.Size(39, 20)
        Me.NUD_h_0.TabIndex = 311
        Me.NUD_h_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_k_0
        '
        Me.NUD_k_0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_k_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_k_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_k_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_k_0.Location = New System.Drawing.Point(214, 3)
        Me.NUD_k_0.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_k_0.Name = "NUD_k_0"
        Me.NUD_k_0.Size = New System.Drawing.Size(39, 20)
        Me.NUD_k_0.TabIndex = 311
        Me.NUD_k_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_l_0
        '
        Me.NUD_l_0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_l_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_l_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_l_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_l_0.Location = New System.Drawing.Point(259, 3)
        Me.NUD_l_0.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_l_0.Name = "NUD_l_0"
        Me.NUD_l_0.Size = New System.Drawing.Size(39, 20)
        Me.NUD_l_0.TabIndex = 311
        Me.NUD_l_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_Ph_0
        '
        Me.NUD_Ph_0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Ph_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Ph_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Ph_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Ph_0.Location = New System.Drawing.Point(304, 3)
        Me.NUD_Ph_0.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Ph_0.Name = "NUD_Ph_0"
        Me.NUD_Ph_0.Size = New System.Drawing.Size(34, 20)
        Me.NUD_Ph_0.TabIndex = 138
        Me.NUD_Ph_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_Zone_0
        '
        Me.NUD_Zone_0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Zone_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Zone_0.Enabled = False
        Me.NUD_Zone_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Zone_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Zone_0.Location = New System.Drawing.Point(344, 3)
        Me.NUD_Zone_0.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Zone_0.Name = "NUD_Zone_0"
        Me.NUD_Zone_0.Size = New System.Drawing.Size(34, 20)
        Me.NUD_Zone_0.TabIndex = 318
        Me.NUD_Zone_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_intens_0
        '
        Me.NUD_intens_0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_intens_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_intens_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_intens_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_intens_0.Location = New System.Drawing.Point(384, 3)
        Me.NUD_intens_0.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NUD_intens_0.Name = "NUD_intens_0"
        Me.NUD_intens_0.Size = New System.Drawing.Size(60, 20)
        Me.NUD_intens_0.TabIndex = 311
        Me.NUD_intens_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_FWHM_0
        '
        Me.NUD_FWHM_0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_FWHM_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_FWHM_0.DecimalPlaces = 2
        Me.NUD_FWHM_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_FWHM_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_FWHM_0.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_FWHM_0.Location = New System.Drawing.Point(450, 3)
        Me.NUD_FWHM_0.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_FWHM_0.Name = "NUD_FWHM_0"
        Me.NUD_FWHM_0.Size = New System.Drawing.Size(62, 20)
        Me.NUD_FWHM_0.TabIndex = 311
        Me.NUD_FWHM_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_FWHM_0.Value = New Decimal(New Integer() {2, 0, 0, 65536})
        '
        'Pan_4
        '
        Me.Pan_4.Controls.Add(Me.lbl_4)
        Me.Pan_4.Controls.Add(Me.btn_prof_5)
        Me.Pan_4.Controls.Add(Me.NUD_pic_sta_4)
        Me.Pan_4.Controls.Add(Me.NUD_pic_end_4)
        Me.Pan_4.Controls.Add(Me.NUD_h_4)
        Me.Pan_4.Controls.Add(Me.NUD_k_4)
        Me.Pan_4.Controls.Add(Me.NUD_l_4)
        Me.Pan_4.Controls.Add(Me.NUD_Ph_4)
        Me.Pan_4.Controls.Add(Me.NUD_Zone_4)
        Me.Pan_4.Controls.Add(Me.NUD_intens_4)
        Me.Pan_4.Controls.Add(Me.NUD_FWHM_4)
        Me.Pan_4.Location = New System.Drawing.Point(4, 162)
        Me.Pan_4.Name = "Pan_4"
        Me.Pan_4.Size = New System.Drawing.Size(515, 27)
        Me.Pan_4.TabIndex = 413
        '
        'lbl_4
        '
        Me.lbl_4.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_4.Location = New System.Drawing.Point(3, 0)
        Me.lbl_4.Name = "lbl_4"
        Me.lbl_4.Size = New System.Drawing.Size(22, 15)
        Me.lbl_4.TabIndex = 337
        Me.lbl_4.Text = "5:"
        '
        'btn_prof_5
        '
        Me.btn_prof_5.BackColor = System.Drawing.Color.Silver
        Me.btn_prof_5.FlatAppearance.BorderSize = 0
        Me.btn_prof_5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_prof_5.Location = New System.Drawing.Point(31, 3)
        Me.btn_prof_5.Name = "btn_prof_5"
        Me.btn_prof_5.Size = New System.Drawing.Size(10, 10)
        Me.btn_prof_5.TabIndex = 349
        Me.btn_prof_5.UseVisualStyleBackColor = False
        '
        'NUD_pic_sta_4
        '
        Me.NUD_pic_sta_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_4.DecimalPlaces = 1
        Me.NUD_pic_sta_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_4.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_pic_sta_4.Location = New System.Drawing.Point(47, 3)
        Me.NUD_pic_sta_4.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_pic_sta_4.Name = "NUD_pic_sta_4"
        Me.NUD_pic_sta_4.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_4.TabIndex = 311
        Me.NUD_pic_sta_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_sta_4.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'NUD_pic_end_4
        '
        Me.NUD_pic_end_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_4.DecimalPlaces = 1
        Me.NUD_pic_end_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_4.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_pic_end_4.Location = New System.Drawing.Point(108, 3)
        Me.NUD_pic_end_4.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_pic_end_4.Name = "NUD_pic_end_4"
        Me.NUD_pic_end_4.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_4.TabIndex = 311
        Me.NUD_pic_end_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_end_4.Value = New Decimal(New Integer() {55, 0, 0, 0})
        '
        'NUD_h_4
        '
        Me.NUD_h_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_h_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_h_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_h_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_h_4.Location = New System.Drawing.Point(169, 3)
        Me.NUD_h_4.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_h_4.Name = "NUD_h_4"
        Me.NUD_h_4.Size = New System.Drawing.Size(39, 20)
        Me.NUD_h_4.TabIndex = 311
        Me.NUD_h_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_k_4
        '
        Me.NUD_k_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_k_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_k_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_k_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_k_4.Location = New System.Drawing.Point(214, 3)
        Me.NUD_k_4.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_k_4.Name = "NUD_k_4"
        Me.NUD_k_4.Size = New System.Drawing.Size(39, 20)
        Me.NUD_k_4.TabIndex = 311
        Me.NUD_k_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_l_4
        '
        Me.NUD_l_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_l_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_l_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_l_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_l_4.Location = New System.Drawing.Point(259, 3)
        Me.NUD_l_4.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_l_4.Name = "NUD_l_4"
        Me.NUD_l_4.Size = New System.Drawing.Size(39, 20)
        Me.NUD_l_4.TabIndex = 311
        Me.NUD_l_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_Ph_4
        '
        Me.NUD_Ph_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Ph_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Ph_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Ph_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Ph_4.Location = New System.Drawing.Point(304, 3)
        Me.NUD_Ph_4.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Ph_4.Name = "NUD_Ph_4"
        Me.NUD_Ph_4.Size = New System.Drawing.Size(34, 20)
        Me.NUD_Ph_4.TabIndex = 138
        Me.NUD_Ph_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_Zone_4
        '
        Me.NUD_Zone_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Zone_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Zone_4.Enabled = False
        Me.NUD_Zone_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Zone_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Zone_4.Location = New System.Drawing.Point(344, 3)
        Me.NUD_Zone_4.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Zone_4.Name = "NUD_Zone_4"
        Me.NUD_Zone_4.Size = New System.Drawing.Size(34, 20)
        Me.NUD_Zone_4.TabIndex = 350
        Me.NUD_Zone_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_intens_4
        '
        Me.NUD_intens_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_intens_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_intens_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_intens_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_intens_4.Location = New System.Drawing.Point(384, 3)
        Me.NUD_intens_4.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NUD_intens_4.Name = "NUD_intens_4"
        Me.NUD_intens_4.Size = New System.Drawing.Size(60, 20)
        Me.NUD_intens_4.TabIndex = 311
        Me.NUD_intens_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_FWHM_4
        '
        Me.NUD_FWHM_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_FWHM_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_FWHM_4.DecimalPlaces = 2
        Me.NUD_FWHM_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_FWHM_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_FWHM_4.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_FWHM_4.Location = New System.Drawing.Point(450, 3)
        Me.NUD_FWHM_4.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_FWHM_4.Name = "NUD_FWHM_4"
        Me.NUD_FWHM_4.Size = New System.Drawing.Size(62, 20)
        Me.NUD_FWHM_4.TabIndex = 311
        Me.NUD_FWHM_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_FWHM_4.Value = New Decimal(New Integer() {2, 0, 0, 65536})
        '
        'Pan_3
        '
        Me.Pan_3.Controls.Add(Me.lbl_3)
        Me.Pan_3.Controls.Add(Me.btn_prof_4)
        Me.Pan_3.Controls.Add(Me.NUD_pic_sta_3)
        Me.Pan_3.Controls.Add(Me.NUD_pic_end_3)
        Me.Pan_3.Controls.Add(Me.NUD_h_3)
        Me.Pan_3.Controls.Add(Me.NUD_k_3)
        Me.Pan_3.Controls.Add(Me.NUD_l_3)
        Me.Pan_3.Controls.Add(Me.NUD_Ph_3)
        Me.Pan_3.Controls.Add(Me.NUD_Zone_3)
        Me.Pan_3.Controls.Add(Me.NUD_intens_3)
        Me.Pan_3.Controls.Add(Me.NUD_FWHM_3)
        Me.Pan_3.Location = New System.Drawing.Point(4, 133)
        Me.Pan_3.Name = "Pan_3"
        Me.Pan_3.Size = New System.Drawing.Size(515, 27)
        Me.Pan_3.TabIndex = 412
        '
        'lbl_3
        '
        Me.lbl_3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_3.Location = New System.Drawing.Point(3, 0)
        Me.lbl_3.Name = "lbl_3"
        Me.lbl_3.Size = New System.Drawing.Size(22, 15)
        Me.lbl_3.TabIndex = 331
        Me.lbl_3.Text = "4:"
        '
        'btn_prof_4
        '
        Me.btn_prof_4.BackColor = System.Drawing.Color.Silver
        Me.btn_prof_4.FlatAppearance.BorderSize = 0
        Me.btn_prof_4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_prof_4.Location = New System.Drawing.Point(31, 3)
        Me.btn_prof_4.Name = "btn_prof_4"
        Me.btn_prof_4.Size = New System.Drawing.Size(10, 10)
        Me.btn_prof_4.TabIndex = 345
        Me.btn_prof_4.UseVisualStyleBackColor = False
        '
        'NUD_pic_sta_3
        '
        Me.NUD_pic_sta_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_3.DecimalPlaces = 1
        Me.NUD_pic_sta_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_3.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_pic_sta_3.Location = New System.Drawing.Point(47, 3)
        Me.NUD_pic_sta_3.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_pic_sta_3.Name = "NUD_pic_sta_3"
        Me.NUD_pic_sta_3.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_3.TabIndex = 311
        Me.NUD_pic_sta_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_sta_3.Value = New Decimal(New Integer() {40, 0, 0, 0})
        '
        'NUD_pic_end_3
        '
        Me.NUD_pic_end_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_3.DecimalPlaces = 1
        Me.NUD_pic_end_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_3.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_pic_end_3.Location = New System.Drawing.Point(108, 3)
        Me.NUD_pic_end_3.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_pic_end_3.Name = "NUD_pic_end_3"
        Me.NUD_pic_end_3.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_3.TabIndex = 311
        Me.NUD_pic_end_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_end_3.Value = New Decimal(New Integer() {45, 0, 0, 0})
        '
        'NUD_h_3
        '
        Me.NUD_h_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_h_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_h_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_h_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_h_3.Location = New System.Drawing.Point(169, 3)
        Me.NUD_h_3.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_h_3.Name = "NUD_h_3"
        Me.NUD_h_3.Size = New System.Drawing.Size(39, 20)
        Me.NUD_h_3.TabIndex = 311
        Me.NUD_h_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_k_3
        '
        Me.NUD_k_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_k_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_k_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_k_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_k_3.Location = New System.Drawing.Point(214, 3)
        Me.NUD_k_3.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_k_3.Name = "NUD_k_3"
        Me.NUD_k_3.Size = New System.Drawing.Size(39, 20)
        Me.NUD_k_3.TabIndex = 311
        Me.NUD_k_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_l_3
        '
        Me.NUD_l_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_l_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_l_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_l_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_l_3.Location = New System.Drawing.Point(259, 3)
        Me.NUD_l_3.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_l_3.Name = "NUD_l_3"
        Me.NUD_l_3.Size = New System.Drawing.Size(39, 20)
        Me.NUD_l_3.TabIndex = 311
        Me.NUD_l_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_Ph_3
        '
        Me.NUD_Ph_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Ph_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Ph_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Ph_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Ph_3.Location = New System.Drawing.Point(304, 3)
        Me.NUD_Ph_3.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Ph_3.Name = "NUD_Ph_3"
        Me.NUD_Ph_3.Size = New System.Drawing.Size(34, 20)
        Me.NUD_Ph_3.TabIndex = 138
        Me.NUD_Ph_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_Zone_3
        '
        Me.NUD_Zone_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Zone_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Zone_3.Enabled = False
        Me.NUD_Zone_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Zone_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Zone_3.Location = New System.Drawing.Point(344, 3)
        Me.NUD_Zone_3.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Zone_3.Name = "NUD_Zone_3"
        Me.NUD_Zone_3.Size = New System.Drawing.Size(34, 20)
        Me.NUD_Zone_3.TabIndex = 346
        Me.NUD_Zone_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_intens_3
        '
        Me.NUD_intens_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_intens_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_intens_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_intens_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_intens_3.Location = New System.Drawing.Point(384, 3)
        Me.NUD_intens_3.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NUD_intens_3.Name = "NUD_intens_3"
        Me.NUD_intens_3.Size = New System.Drawing.Size(60, 20)
        Me.NUD_intens_3.TabIndex = 311
        Me.NUD_intens_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_FWHM_3
        '
        Me.NUD_FWHM_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_FWHM_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_FWHM_3.DecimalPlaces = 2
        Me.NUD_FWHM_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_FWHM_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_FWHM_3.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_FWHM_3.Location = New System.Drawing.Point(450, 3)
        Me.NUD_FWHM_3.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_FWHM_3.Name = "NUD_FWHM_3"
        Me.NUD_FWHM_3.Size = New System.Drawing.Size(62, 20)
        Me.NUD_FWHM_3.TabIndex = 311
        Me.NUD_FWHM_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_FWHM_3.Value = New Decimal(New Integer() {2, 0, 0, 65536})
        '
        'Pan_2
        '
        Me.Pan_2.Controls.Add(Me.lbl_2)
        Me.Pan_2.Controls.Add(Me.btn_prof_3)
        Me.Pan_2.Controls.Add(Me.NUD_pic_sta_2)
        Me.Pan_2.Controls.Add(Me.NUD_pic_end_2)
        Me.Pan_2.Controls.Add(Me.NUD_h_2)
        Me.Pan_2.Controls.Add(Me.NUD_k_2)
        Me.Pan_2.Controls.Add(Me.NUD_l_2)
        Me.Pan_2.Controls.Add(Me.NUD_Ph_2)
        Me.Pan_2.Controls.Add(Me.NUD_Zone_2)
        Me.Pan_2.Controls.Add(Me.NUD_intens_2)
        Me.Pan_2.Controls.Add(Me.NUD_FWHM_2)
        Me.Pan_2.Location = New System.Drawing.Point(4, 104)
        Me.Pan_2.Name = "Pan_2"
        Me.Pan_2.Size = New System.Drawing.Size(517, 27)
        Me.Pan_2.TabIndex = 411
        '
        'lbl_2
        '
        Me.lbl_2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_2.Location = New System.Drawing.Point(3, 0)
        Me.lbl_2.Name = "lbl_2"
        Me.lbl_2.Size = New System.Drawing.Size(22, 15)
        Me.lbl_2.TabIndex = 319
        Me.lbl_2.Text = "3:"
        '
        'btn_prof_3
        '
        Me.btn_prof_3.BackColor = System.Drawing.Color.Silver
        Me.btn_prof_3.FlatAppearance.BorderSize = 0
        Me.btn_prof_3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_prof_3.Location = New System.Drawing.Point(31, 3)
        Me.btn_prof_3.Name = "btn_prof_3"
        Me.btn_prof_3.Size = New System.Drawing.Size(10, 10)
        Me.btn_prof_3.TabIndex = 344
        Me.btn_prof_3.UseVisualStyleBackColor = False
        '
        'NUD_pic_sta_2
        '
        Me.NUD_pic_sta_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_2.DecimalPlaces = 1
        Me.NUD_pic_sta_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_2.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_pic_sta_2.Location = New System.Drawing.Point(47, 3)
        Me.NUD_pic_sta_2.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_pic_sta_2.Name = "NUD_pic_sta_2"
        Me.NUD_pic_sta_2.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_2.TabIndex = 311
        Me.NUD_pic_sta_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_sta_2.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'NUD_pic_end_2
        '
        Me.NUD_pic_end_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_2.DecimalPlaces = 1
        Me.NUD_pic_end_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_2.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_pic_end_2.Location = New System.Drawing.Point(108, 3)
        Me.NUD_pic_end_2.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_pic_end_2.Name = "NUD_pic_end_2"
        Me.NUD_pic_end_2.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_2.TabIndex = 311
        Me.NUD_pic_end_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_end_2.Value = New Decimal(New Integer() {35, 0, 0, 0})
        '
        'NUD_h_2
        '
        Me.NUD_h_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_h_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_h_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_h_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_h_2.Location = New System.Drawing.Point(169, 3)
        Me.NUD_h_2.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_h_2.Name = "NUD_h_2"
        Me.NUD_h_2.Size = New System.Drawing.Size(39, 20)
        Me.NUD_h_2.TabIndex = 311
        Me.NUD_h_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_k_2
        '
        Me.NUD_k_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_k_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_k_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_k_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_k_2.Location = New System.Drawing.Point(214, 3)
        Me.NUD_k_2.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_k_2.Name = "NUD_k_2"
        Me.NUD_k_2.Size = New System.Drawing.Size(39, 20)
        Me.NUD_k_2.TabIndex = 311
        Me.NUD_k_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_l_2
        '
        Me.NUD_l_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_l_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_l_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_l_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_l_2.Location = New System.Drawing.Point(259, 3)
        Me.NUD_l_2.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_l_2.Name = "NUD_l_2"
        Me.NUD_l_2.Size = New System.Drawing.Size(39, 20)
        Me.NUD_l_2.TabIndex = 311
        Me.NUD_l_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_Ph_2
        '
        Me.NUD_Ph_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Ph_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Ph_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Ph_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Ph_2.Location = New System.Drawing.Point(304, 3)
        Me.NUD_Ph_2.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Ph_2.Name = "NUD_Ph_2"
        Me.NUD_Ph_2.Size = New System.Drawing.Size(34, 20)
        Me.NUD_Ph_2.TabIndex = 138
        Me.NUD_Ph_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_Zone_2
        '
        Me.NUD_Zone_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Zone_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Zone_2.Enabled = False
        Me.NUD_Zone_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Zone_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Zone_2.Location = New System.Drawing.Point(344, 3)
        Me.NUD_Zone_2.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Zone_2.Name = "NUD_Zone_2"
        Me.NUD_Zone_2.Size = New System.Drawing.Size(34, 20)
        Me.NUD_Zone_2.TabIndex = 345
        Me.NUD_Zone_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_intens_2
        '
        Me.NUD_intens_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_intens_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_intens_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_intens_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_intens_2.Location = New System.Drawing.Point(384, 3)
        Me.NUD_intens_2.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NUD_intens_2.Name = "NUD_intens_2"
        Me.NUD_intens_2.Size = New System.Drawing.Size(60, 20)
        Me.NUD_intens_2.TabIndex = 311
        Me.NUD_intens_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_FWHM_2
        '
        Me.NUD_FWHM_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_FWHM_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_FWHM_2.DecimalPlaces = 2
        Me.NUD_FWHM_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_FWHM_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_FWHM_2.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_FWHM_2.Location = New System.Drawing.Point(450, 3)
        Me.NUD_FWHM_2.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_FWHM_2.Name = "NUD_FWHM_2"
        Me.NUD_FWHM_2.Size = New System.Drawing.Size(62, 20)
        Me.NUD_FWHM_2.TabIndex = 311
        Me.NUD_FWHM_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_FWHM_2.Value = New Decimal(New Integer() {2, 0, 0, 65536})
        '
        'Pan_1
        '
        Me.Pan_1.Controls.Add(Me.lbl_1)
        Me.Pan_1.Controls.Add(Me.btn_prof_2)
        Me.Pan_1.Controls.Add(Me.NUD_pic_sta_1)
        Me.Pan_1.Controls.Add(Me.NUD_pic_end_1)
        Me.Pan_1.Controls.Add(Me.NUD_h_1)
        Me.Pan_1.Controls.Add(Me.NUD_k_1)
        Me.Pan_1.Controls.Add(Me.NUD_l_1)
        Me.Pan_1.Controls.Add(Me.NUD_Ph_1)
        Me.Pan_1.Controls.Add(Me.NUD_Zone_1)
        Me.Pan_1.Controls.Add(Me.NUD_intens_1)
        Me.Pan_1.Controls.Add(Me.NUD_FWHM_1)
        Me.Pan_1.Location = New System.Drawing.Point(4, 75)
        Me.Pan_1.Name = "Pan_1"
        Me.Pan_1.Size = New System.Drawing.Size(517, 27)
        Me.Pan_1.TabIndex = 410
        '
        'lbl_1
        '
        Me.lbl_1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_1.Location = New System.Drawing.Point(3, 0)
        Me.lbl_1.Name = "lbl_1"
        Me.lbl_1.Size = New System.Drawing.Size(22, 15)
        Me.lbl_1.TabIndex = 313
        Me.lbl_1.Text = "2:"
        '
        'btn_prof_2
        '
        Me.btn_prof_2.BackColor = System.Drawing.Color.Silver
        Me.btn_prof_2.FlatAppearance.BorderSize = 0
        Me.btn_prof_2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_prof_2.Location = New System.Drawing.Point(31, 3)
        Me.btn_prof_2.Name = "btn_prof_2"
        Me.btn_prof_2.Size = New System.Drawing.Size(10, 12)
        Me.btn_prof_2.TabIndex = 320
        Me.btn_prof_2.UseVisualStyleBackColor = False
        '
        'NUD_pic_sta_1
        '
        Me.NUD_pic_sta_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_1.DecimalPlaces = 1
        Me.NUD_pic_sta_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_1.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_pic_sta_1.Location = New System.Drawing.Point(47, 3)
        Me.NUD_pic_sta_1.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_pic_sta_1.Name = "NUD_pic_sta_1"
        Me.NUD_pic_sta_1.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_1.TabIndex = 311
        Me.NUD_pic_sta_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_sta_1.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'NUD_pic_end_1
        '
        Me.NUD_pic_end_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_1.DecimalPlaces = 1
        Me.NUD_pic_end_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_1.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_pic_end_1.Location = New System.Drawing.Point(108, 3)
        Me.NUD_pic_end_1.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_pic_end_1.Name = "NUD_pic_end_1"
        Me.NUD_pic_end_1.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_1.TabIndex = 311
        Me.NUD_pic_end_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_end_1.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'NUD_h_1
        '
        Me.NUD_h_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_h_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_h_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_h_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_h_1.Location = New System.Drawing.Point(169, 3)
        Me.NUD_h_1.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_h_1.Name = "NUD_h_1"
        Me.NUD_h_1.Size = New System.Drawing.Size(39, 20)
        Me.NUD_h_1.TabIndex = 311
        Me.NUD_h_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_k_1
        '
        Me.NUD_k_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_k_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_k_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_k_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_k_1.Location = New System.Drawing.Point(214, 3)
        Me.NUD_k_1.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_k_1.Name = "NUD_k_1"
        Me.NUD_k_1.Size = New System.Drawing.Size(39, 20)
        Me.NUD_k_1.TabIndex = 311
        Me.NUD_k_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_l_1
        '
        Me.NUD_l_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_l_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_l_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_l_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_l_1.Location = New System.Drawing.Point(259, 3)
        Me.NUD_l_1.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_l_1.Name = "NUD_l_1"
        Me.NUD_l_1.Size = New System.Drawing.Size(39, 20)
        Me.NUD_l_1.TabIndex = 311
        Me.NUD_l_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_Ph_1
        '
        Me.NUD_Ph_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Ph_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Ph_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Ph_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Ph_1.Location = New System.Drawing.Point(304, 3)
        Me.NUD_Ph_1.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Ph_1.Name = "NUD_Ph_1"
        Me.NUD_Ph_1.Size = New System.Drawing.Size(34, 20)
        Me.NUD_Ph_1.TabIndex = 138
        Me.NUD_Ph_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_Zone_1
        '
        Me.NUD_Zone_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Zone_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Zone_1.Enabled = False
        Me.NUD_Zone_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Zone_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Zone_1.Location = New System.Drawing.Point(344, 3)
        Me.NUD_Zone_1.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Zone_1.Name = "NUD_Zone_1"
        Me.NUD_Zone_1.Size = New System.Drawing.Size(34, 20)
        Me.NUD_Zone_1.TabIndex = 321
        Me.NUD_Zone_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_intens_1
        '
        Me.NUD_intens_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_intens_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_intens_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_intens_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_intens_1.Location = New System.Drawing.Point(384, 3)
        Me.NUD_intens_1.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NUD_intens_1.Name = "NUD_intens_1"
        Me.NUD_intens_1.Size = New System.Drawing.Size(60, 20)
        Me.NUD_intens_1.TabIndex = 311
        Me.NUD_intens_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_FWHM_1
        '
        Me.NUD_FWHM_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_FWHM_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_FWHM_1.DecimalPlaces = 2
        Me.NUD_FWHM_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_FWHM_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_FWHM_1.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_FWHM_1.Location = New System.Drawing.Point(450, 3)
        Me.NUD_FWHM_1.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_FWHM_1.Name = "NUD_FWHM_1"
        Me.NUD_FWHM_1.Size = New System.Drawing.Size(62, 20)
        Me.NUD_FWHM_1.TabIndex = 311
        Me.NUD_FWHM_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_FWHM_1.Value = New Decimal(New Integer() {2, 0, 0, 65536})
        '
        'Label303
        '
        Me.Label303.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label303.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label303.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label303.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label303.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label303.Location = New System.Drawing.Point(0, 0)
        Me.Label303.Name = "Label303"
        Me.Label303.Size = New System.Drawing.Size(519, 19)
        Me.Label303.TabIndex = 380
        Me.Label303.Text = "Peaks"
        Me.Label303.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel77
        '
        Me.Panel77.Controls.Add(Me.Label349)
        Me.Panel77.Controls.Add(Me.Label298)
        Me.Panel77.Controls.Add(Me.Label299)
        Me.Panel77.Controls.Add(Me.Label300)
        Me.Panel77.Controls.Add(Me.Lbl_PROF_FWHM)
        Me.Panel77.Controls.Add(Me.Lbl_PROF_Intens)
        Me.Panel77.Controls.Add(Me.lbl_h)
        Me.Panel77.Controls.Add(Me.lbl_2q_0)
        Me.Panel77.Location = New System.Drawing.Point(9, 21)
        Me.Panel77.Name = "Panel77"
        Me.Panel77.Size = New System.Drawing.Size(512, 25)
        Me.Panel77.TabIndex = 379
        '
        'Label349
        '
        Me.Label349.AutoSize = True
        Me.Label349.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label349.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label349.Location = New System.Drawing.Point(338, 6)
        Me.Label349.Name = "Label349"
        Me.Label349.Size = New System.Drawing.Size(35, 15)
        Me.Label349.TabIndex = 323
        Me.Label349.Text = "Zone"
        '
        'Label298
        '
        Me.Label298.AutoSize = True
        Me.Label298.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label298.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label298.Location = New System.Drawing.Point(266, 5)
        Me.Label298.Name = "Label298"
        Me.Label298.Size = New System.Drawing.Size(10, 15)
        Me.Label298.TabIndex = 319
        Me.Label298.Text = "l"
        '
        'Label299
        '
        Me.Label299.AutoSize = True
        Me.Label299.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label299.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label299.Location = New System.Drawing.Point(222, 5)
        Me.Label299.Name = "Label299"
        Me.Label299.Size = New System.Drawing.Size(13, 15)
        Me.Label299.TabIndex = 320
        Me.Label299.Text = "k"
        '
        'Label300
        '
        Me.Label300.AutoSize = True
        Me.Label300.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label300.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label300.Location = New System.Drawing.Point(303, 5)
        Me.Label300.Name = "Label300"
        Me.Label300.Size = New System.Drawing.Size(24, 15)
        Me.Label300.TabIndex = 321
        Me.Label300.Text = "Ph."
        '
        'Lbl_PROF_FWHM
        '
        Me.Lbl_PROF_FWHM.AutoSize = True
        Me.Lbl_PROF_FWHM.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_PROF_FWHM.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_PROF_FWHM.Location = New System.Drawing.Point(448, 6)
        Me.Lbl_PROF_FWHM.Name = "Lbl_PROF_FWHM"
        Me.Lbl_PROF_FWHM.Size = New System.Drawing.Size(44, 15)
        Me.Lbl_PROF_FWHM.TabIndex = 322
        Me.Lbl_PROF_FWHM.Text = "FWHM"
        '
        'Lbl_PROF_Intens
        '
        Me.Lbl_PROF_Intens.AutoSize = True
        Me.Lbl_PROF_Intens.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_PROF_Intens.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_PROF_Intens.Location = New System.Drawing.Point(381, 5)
        Me.Lbl_PROF_Intens.Name = "Lbl_PROF_Intens"
        Me.Lbl_PROF_Intens.Size = New System.Drawing.Size(56, 15)
        Me.Lbl_PROF_Intens.TabIndex = 317
        Me.Lbl_PROF_Intens.Text = "Intensity"
        '
        'lbl_h
        '
        Me.lbl_h.AutoSize = True
        Me.lbl_h.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_h.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_h.Location = New System.Drawing.Point(176, 5)
        Me.lbl_h.Name = "lbl_h"
        Me.lbl_h.Size = New System.Drawing.Size(14, 15)
        Me.lbl_h.TabIndex = 318
        Me.lbl_h.Text = "h"
        '
        'lbl_2q_0
        '
        Me.lbl_2q_0.AutoSize = True
        Me.lbl_2q_0.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_2q_0.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_2q_0.Location = New System.Drawing.Point(81, 4)
        Me.lbl_2q_0.Name = "lbl_2q_0"
        Me.lbl_2q_0.Size = New System.Drawing.Size(41, 16)
        Me.lbl_2q_0.TabIndex = 316
        Me.lbl_2q_0.Text = "< 2q <"
        '
        'NUD_ecart
        '
        Me.NUD_ecart.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_ecart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_ecart.DecimalPlaces = 1
        Me.NUD_ecart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_ecart.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_ecart.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_ecart.Location = New System.Drawing.Point(91, 56)
        Me.NUD_ecart.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_ecart.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_ecart.Name = "NUD_ecart"
        Me.NUD_ecart.Size = New System.Drawing.Size(68, 20)
        Me.NUD_ecart.TabIndex = 376
        Me.NUD_ecart.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_ecart.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label297
        '
        Me.Label297.AutoSize = True
        Me.Label297.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label297.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label297.Location = New System.Drawing.Point(35, 32)
        Me.Label297.Name = "Label297"
        Me.Label297.Size = New System.Drawing.Size(51, 15)
        Me.Label297.TabIndex = 375
        Me.Label297.Text = "# Peaks:"
        '
        'Label296
        '
        Me.Label296.AutoSize = True
        Me.Label296.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label296.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label296.Location = New System.Drawing.Point(6, 58)
        Me.Label296.Name = "Label296"
        Me.Label296.Size = New System.Drawing.Size(80, 15)
        Me.Label296.TabIndex = 374
        Me.Label296.Text = "Tolerance (°):"
        '
        'NUD_prof_nbpeak
        '
        Me.NUD_prof_nbpeak.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_prof_nbpeak.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_prof_nbpeak.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_prof_nbpeak.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_prof_nbpeak.Location = New System.Drawing.Point(91, 29)
        Me.NUD_prof_nbpeak.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_prof_nbpeak.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_prof_nbpeak.Name = "NUD_prof_nbpeak"
        Me.NUD_prof_nbpeak.Size = New System.Drawing.Size(68, 20)
        Me.NUD_prof_nbpeak.TabIndex = 377
        Me.NUD_prof_nbpeak.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_prof_nbpeak.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btn_help_youtube
        '
        Me.btn_help_youtube.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_help_youtube.BackColor = System.Drawing.Color.Transparent
        Me.btn_help_youtube.BackgroundImage = CType(resources.GetObject("btn_help_youtube.BackgroundImage"), System.Drawing.Image)
        Me.btn_help_youtube.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_help_youtube.FlatAppearance.BorderSize = 0
        Me.btn_help_youtube.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_help_youtube.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_help_youtube.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_help_youtube.Location = New System.Drawing.Point(1507, 9)
        Me.btn_help_youtube.Name = "btn_help_youtube"
        Me.btn_help_youtube.Size = New System.Drawing.Size(20, 20)
        Me.btn_help_youtube.TabIndex = 426
        Me.ToolTip1.SetToolTip(Me.btn_help_youtube, "Profile Area Integration")
        Me.btn_help_youtube.UseVisualStyleBackColor = False
        '
        'btn_help_youtube2
        '
        Me.btn_help_youtube2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_help_youtube2.BackColor = System.Drawing.Color.Transparent
        Me.btn_help_youtube2.BackgroundImage = CType(resources.GetObject("btn_help_youtube2.BackgroundImage"), System.Drawing.Image)
        Me.btn_help_youtube2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_help_youtube2.FlatAppearance.BorderSize = 0
        Me.btn_help_youtube2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_help_youtube2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_help_youtube2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_help_youtube2.Location = New System.Drawing.Point(1480, 9)
        Me.btn_help_youtube2.Name = "btn_help_youtube2"
        Me.btn_help_youtube2.Size = New System.Drawing.Size(20, 20)
        Me.btn_help_youtube2.TabIndex = 427
        Me.ToolTip1.SetToolTip(Me.btn_help_youtube2, "XRD to CRM")
        Me.btn_help_youtube2.UseVisualStyleBackColor = False
        '
        'StatusStripDataFile
        '
        Me.StatusStripDataFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(58, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.StatusStripDataFile.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStripDataFile.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusFileName, Me.ToolStripStatusNbPix, Me.ToolStripStatusNbPhase, Me.ToolStripStatusStepX, Me.ToolStripStatusMapSize, Me.ToolStripStatusPhase, Me.ToolStripStatusMAD, Me.ToolStripStatusBC, Me.ToolStripStatusBS, Me.ToolStripStatusMousePos, Me.ToolStriplocalvaluecurrentmap, Me.ToolStripStatusEuler, Me.Statuslabel, Me.ToolStripStatusLabel1})
        Me.StatusStripDataFile.Location = New System.Drawing.Point(0, 896)
        Me.StatusStripDataFile.Name = "StatusStripDataFile"
        Me.StatusStripDataFile.Size = New System.Drawing.Size(1554, 23)
        Me.StatusStripDataFile.TabIndex = 424
        Me.StatusStripDataFile.Text = "38; 46; 54"
        '
        'ToolStripStatusFileName
        '
        Me.ToolStripStatusFileName.AutoToolTip = True
        Me.ToolStripStatusFileName.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusFileName.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusFileName.ForeColor = System.Drawing.Color.GhostWhite
        Me.ToolStripStatusFileName.Name = "ToolStripStatusFileName"
        Me.ToolStripStatusFileName.Size = New System.Drawing.Size(0, 18)
        Me.ToolStripStatusFileName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusFileName.ToolTipText = "File Name, 25 first characters"
        '
        'ToolStripStatusNbPix
        '
        Me.ToolStripStatusNbPix.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusNbPix.ForeColor = System.Drawing.Color.GhostWhite
        Me.ToolStripStatusNbPix.Name = "ToolStripStatusNbPix"
        Me.ToolStripStatusNbPix.Size = New System.Drawing.Size(10, 18)
        Me.ToolStripStatusNbPix.Text = " "
        Me.ToolStripStatusNbPix.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusNbPix.ToolTipText = "Number of points in the map"
        '
        'ToolStripStatusNbPhase
        '
        Me.ToolStripStatusNbPhase.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusNbPhase.ForeColor = System.Drawing.Color.GhostWhite
        Me.ToolStripStatusNbPhase.Name = "ToolStripStatusNbPhase"
        Me.ToolStripStatusNbPhase.Size = New System.Drawing.Size(10, 18)
        Me.ToolStripStatusNbPhase.Text = " "
        Me.ToolStripStatusNbPhase.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusNbPhase.ToolTipText = "Number of phases"
        '
        'ToolStripStatusStepX
        '
        Me.ToolStripStatusStepX.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusStepX.ForeColor = System.Drawing.Color.GhostWhite
        Me.ToolStripStatusStepX.Name = "ToolStripStatusStepX"
        Me.ToolStripStatusStepX.Size = New System.Drawing.Size(10, 18)
        Me.ToolStripStatusStepX.Text = " "
        Me.ToolStripStatusStepX.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusStepX.ToolTipText = "Step sizes"
        '
        'ToolStripStatusMapSize
        '
        Me.ToolStripStatusMapSize.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusMapSize.ForeColor = System.Drawing.Color.GhostWhite
        Me.ToolStripStatusMapSize.Name = "ToolStripStatusMapSize"
        Me.ToolStripStatusMapSize.Size = New System.Drawing.Size(10, 18)
        Me.ToolStripStatusMapSize.Text = " "
        Me.ToolStripStatusMapSize.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusMapSize.ToolTipText = "Map size"
        '
        'ToolStripStatusPhase
        '
        Me.ToolStripStatusPhase.AutoSize = False
        Me.ToolStripStatusPhase.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusPhase.ForeColor = System.Drawing.Color.GhostWhite
        Me.ToolStripStatusPhase.Name = "ToolStripStatusPhase"
    End Sub

End Class
