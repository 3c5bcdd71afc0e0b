Partial Class Jalrotec
    Inherits System.Windows.Forms.Form

    'NOTE: la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart9()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Jalrotec))
        Me.Label101.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label101.Location = New System.Drawing.Point(3, 0)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(22, 15)
        Me.Label101.TabIndex = 336
        '
        'Pan_7
        '
        Me.Pan_7.Location = New System.Drawing.Point(4, 235)
        Me.Pan_7.Name = "Pan_7"
        Me.Pan_7.Size = New System.Drawing.Size(293, 27)
        Me.Pan_7.TabIndex = 410
        '
        'NUD_FWHM_7
        '
        Me.NUD_FWHM_7.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_FWHM_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_FWHM_7.DecimalPlaces = 2
        Me.NUD_FWHM_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_FWHM_7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_FWHM_7.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_FWHM_7.Location = New System.Drawing.Point(230, 3)
        Me.NUD_FWHM_7.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_FWHM_7.Name = "NUD_FWHM_7"
        Me.NUD_FWHM_7.Size = New System.Drawing.Size(55, 20)
        Me.NUD_FWHM_7.TabIndex = 311
        Me.NUD_FWHM_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_FWHM_7.Value = New Decimal(New Integer() {22, 0, 0, 65536})
        '
        'NUD_intens_7
        '
        Me.NUD_intens_7.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_intens_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_intens_7.DecimalPlaces = 2
        Me.NUD_intens_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_intens_7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_intens_7.Location = New System.Drawing.Point(169, 3)
        Me.NUD_intens_7.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NUD_intens_7.Name = "NUD_intens_7"
        Me.NUD_intens_7.Size = New System.Drawing.Size(55, 20)
        Me.NUD_intens_7.TabIndex = 311
        Me.NUD_intens_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_pic_end_7
        '
        Me.NUD_pic_end_7.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_7.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_end_7.Location = New System.Drawing.Point(108, 3)
        Me.NUD_pic_end_7.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_end_7.Name = "NUD_pic_end_7"
        Me.NUD_pic_end_7.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_7.TabIndex = 311
        Me.NUD_pic_end_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_end_7.Value = New Decimal(New Integer() {85, 0, 0, 0})
        '
        'NUD_pic_sta_7
        '
        Me.NUD_pic_sta_7.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_7.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_sta_7.Location = New System.Drawing.Point(47, 3)
        Me.NUD_pic_sta_7.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_sta_7.Name = "NUD_pic_sta_7"
        Me.NUD_pic_sta_7.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_7.TabIndex = 311
        Me.NUD_pic_sta_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_sta_7.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'btn_prof_8
        '
        Me.btn_prof_8.BackColor = System.Drawing.Color.Silver
        Me.btn_prof_8.FlatAppearance.BorderSize = 0
        Me.btn_prof_8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_prof_8.Location = New System.Drawing.Point(31, 3)
        Me.btn_prof_8.Name = "btn_prof_8"
        Me.btn_prof_8.Size = New System.Drawing.Size(10, 19)
        Me.btn_prof_8.TabIndex = 340
        Me.btn_prof_8.UseVisualStyleBackColor = False
        '
        'Label100
        '
        Me.Label100.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label100.Location = New System.Drawing.Point(3, 0)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(22, 15)
        Me.Label100.TabIndex = 335
        '
        'Pan_8
        '
        Me.Pan_8.Location = New System.Drawing.Point(3, 264)
        Me.Pan_8.Name = "Pan_8"
        Me.Pan_8.Size = New System.Drawing.Size(293, 27)
        Me.Pan_8.TabIndex = 415
        '
        'NUD_FWHM_8
        '
        Me.NUD_FWHM_8.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_FWHM_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_FWHM_8.DecimalPlaces = 2
        Me.NUD_FWHM_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_FWHM_8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_FWHM_8.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_FWHM_8.Location = New System.Drawing.Point(230, 3)
        Me.NUD_FWHM_8.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_FWHM_8.Name = "NUD_FWHM_8"
        Me.NUD_FWHM_8.Size = New System.Drawing.Size(55, 20)
        Me.NUD_FWHM_8.TabIndex = 311
        Me.NUD_FWHM_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_FWHM_8.Value = New Decimal(New Integer() {22, 0, 0, 65536})
        '
        'NUD_intens_8
        '
        Me.NUD_intens_8.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_intens_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_intens_8.DecimalPlaces = 2
        Me.NUD_intens_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_intens_8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_intens_8.Location = New System.Drawing.Point(169, 3)
        Me.NUD_intens_8.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NUD_intens_8.Name = "NUD_intens_8"
        Me.NUD_intens_8.Size = New System.Drawing.Size(55, 20)
        Me.NUD_intens_8.TabIndex = 311
        Me.NUD_intens_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_pic_end_8
        '
        Me.NUD_pic_end_8.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_8.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_end_8.Location = New System.Drawing.Point(108, 3)
        Me.NUD_pic_end_8.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_end_8.Name = "NUD_pic_end_8"
        Me.NUD_pic_end_8.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_8.TabIndex = 311
        Me.NUD_pic_end_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_end_8.Value = New Decimal(New Integer() {85, 0, 0, 0})
        '
        'NUD_pic_sta_8
        '
        Me.NUD_pic_sta_8.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_8.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_sta_8.Location = New System.Drawing.Point(47, 3)
        Me.NUD_pic_sta_8.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_sta_8.Name = "NUD_pic_sta_8"
        Me.NUD_pic_sta_8.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_8.TabIndex = 311
        Me.NUD_pic_sta_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_sta_8.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'btn_prof_9
        '
        Me.btn_prof_9.BackColor = System.Drawing.Color.Silver
        Me.btn_prof_9.FlatAppearance.BorderSize = 0
        Me.btn_prof_9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_prof_9.Location = New System.Drawing.Point(31, 3)
        Me.btn_prof_9.Name = "btn_prof_9"
        Me.btn_prof_9.Size = New System.Drawing.Size(10, 19)
        Me.btn_prof_9.TabIndex = 340
        Me.btn_prof_9.UseVisualStyleBackColor = False
        '
        'Label98
        '
        Me.Label98.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label98.Location = New System.Drawing.Point(3, 0)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(22, 15)
        Me.Label98.TabIndex = 335
        '
        'Pan_9
        '
        Me.Pan_9.Location = New System.Drawing.Point(3, 293)
        Me.Pan_9.Name = "Pan_9"
        Me.Pan_9.Size = New System.Drawing.Size(293, 27)
        Me.Pan_9.TabIndex = 416
        '
        'NUD_FWHM_9
        '
        Me.NUD_FWHM_9.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_FWHM_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_FWHM_9.DecimalPlaces = 2
        Me.NUD_FWHM_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_FWHM_9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_FWHM_9.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_FWHM_9.Location = New System.Drawing.Point(230, 3)
        Me.NUD_FWHM_9.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_FWHM_9.Name = "NUD_FWHM_9"
        Me.NUD_FWHM_9.Size = New System.Drawing.Size(55, 20)
        Me.NUD_FWHM_9.TabIndex = 311
        Me.NUD_FWHM_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_FWHM_9.Value = New Decimal(New Integer() {22, 0, 0, 65536})
        '
        'NUD_intens_9
        '
        Me.NUD_intens_9.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_intens_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_intens_9.DecimalPlaces = 2
        Me.NUD_intens_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_intens_9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_intens_9.Location = New System.Drawing.Point(169, 3)
        Me.NUD_intens_9.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NUD_intens_9.Name = "NUD_intens_9"
        Me.NUD_intens_9.Size = New System.Drawing.Size(55, 20)
        Me.NUD_intens_9.TabIndex = 311
        Me.NUD_intens_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_pic_end_9
        '
        Me.NUD_pic_end_9.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_9.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_end_9.Location = New System.Drawing.Point(108, 3)
        Me.NUD_pic_end_9.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_end_9.Name = "NUD_pic_end_9"
        Me.NUD_pic_end_9.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_9.TabIndex = 311
        Me.NUD_pic_end_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_end_9.Value = New Decimal(New Integer() {85, 0, 0, 0})
        '
        'NUD_pic_sta_9
        '
        Me.NUD_pic_sta_9.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_9.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_sta_9.Location = New System.Drawing.Point(47, 3)
        Me.NUD_pic_sta_9.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_sta_9.Name = "NUD_pic_sta_9"
        Me.NUD_pic_sta_9.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_9.TabIndex = 311
        Me.NUD_pic_sta_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_sta_9.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'btn_prof_10
        '
        Me.btn_prof_10.BackColor = System.Drawing.Color.Silver
        Me.btn_prof_10.FlatAppearance.BorderSize = 0
        Me.btn_prof_10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_prof_10.Location = New System.Drawing.Point(31, 3)
        Me.btn_prof_10.Name = "btn_prof_10"
        Me.btn_prof_10.Size = New System.Drawing.Size(10, 19)
        Me.btn_prof_10.TabIndex = 340
        Me.btn_prof_10.UseVisualStyleBackColor = False
        '
        'Label97
        '
        Me.Label97.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label97.Location = New System.Drawing.Point(3, 0)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(22, 15)
        Me.Label97.TabIndex = 335
        '
        'Pan_10
        '
        Me.Pan_10.Location = New System.Drawing.Point(3, 321)
        Me.Pan_10.Name = "Pan_10"
        Me.Pan_10.Size = New System.Drawing.Size(293, 27)
        Me.Pan_10.TabIndex = 417
        '
        'NUD_FWHM_10
        '
        Me.NUD_FWHM_10.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_FWHM_10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_FWHM_10.DecimalPlaces = 2
        Me.NUD_FWHM_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_FWHM_10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_FWHM_10.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_FWHM_10.Location = New System.Drawing.Point(230, 3)
        Me.NUD_FWHM_10.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_FWHM_10.Name = "NUD_FWHM_10"
        Me.NUD_FWHM_10.Size = New System.Drawing.Size(55, 20)
        Me.NUD_FWHM_10.TabIndex = 311
        Me.NUD_FWHM_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_FWHM_10.Value = New Decimal(New Integer() {22, 0, 0, 65536})
        '
        'NUD_intens_10
        '
        Me.NUD_intens_10.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_intens_10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_intens_10.DecimalPlaces = 2
        Me.NUD_intens_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_intens_10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_intens_10.Location = New System.Drawing.Point(169, 3)
        Me.NUD_intens_10.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NUD_intens_10.Name = "NUD_intens_10"
        Me.NUD_intens_10.Size = New System.Drawing.Size(55, 20)
        Me.NUD_intens_10.TabIndex = 311
        Me.NUD_intens_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_pic_end_10
        '
        Me.NUD_pic_end_10.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_10.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_end_10.Location = New System.Drawing.Point(108, 3)
        Me.NUD_pic_end_10.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_end_10.Name = "NUD_pic_end_10"
        Me.NUD_pic_end_10.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_10.TabIndex = 311
        Me.NUD_pic_end_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_end_10.Value = New Decimal(New Integer() {85, 0, 0, 0})
        '
        'NUD_pic_sta_10
        '
        Me.NUD_pic_sta_10.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_10.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_sta_10.Location = New System.Drawing.Point(47, 3)
        Me.NUD_pic_sta_10.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_sta_10.Name = "NUD_pic_sta_10"
        Me.NUD_pic_sta_10.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_10.TabIndex = 311
        Me.NUD_pic_sta_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_sta_10.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'btn_prof_11
        '
        Me.btn_prof_11.BackColor = System.Drawing.Color.Silver
        Me.btn_prof_11.FlatAppearance.BorderSize = 0
        Me.btn_prof_11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_prof_11.Location = New System.Drawing.Point(31, 3)
        Me.btn_prof_11.Name = "btn_prof_11"
        Me.btn_prof_11.Size = New System.Drawing.Size(10, 19)
        Me.btn_prof_11.TabIndex = 340
        Me.btn_prof_11.UseVisualStyleBackColor = False
        '
        'Label96
        '
        Me.Label96.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label96.Location = New System.Drawing.Point(3, 0)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(22, 15)
        Me.Label96.TabIndex = 335
        '
        'Pan_11
        '
        Me.Pan_11.Location = New System.Drawing.Point(3, 350)
        Me.Pan_11.Name = "Pan_11"
        Me.Pan_11.Size = New System.Drawing.Size(293, 27)
        Me.Pan_11.TabIndex = 418
        '
        'NUD_FWHM_11
        '
        Me.NUD_FWHM_11.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_FWHM_11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_FWHM_11.DecimalPlaces = 2
        Me.NUD_FWHM_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_FWHM_11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_FWHM_11.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_FWHM_11.Location = New System.Drawing.Point(230, 3)
        Me.NUD_FWHM_11.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_FWHM_11.Name = "NUD_FWHM_11"
        Me.NUD_FWHM_11.Size = New System.Drawing.Size(55, 20)
        Me.NUD_FWHM_11.TabIndex = 311
        Me.NUD_FWHM_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_FWHM_11.Value = New Decimal(New Integer() {22, 0, 0, 65536})
        '
        'NUD_intens_11
        '
        Me.NUD_intens_11.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_intens_11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_intens_11.DecimalPlaces = 2
        Me.NUD_intens_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_intens_11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_intens_11.Location = New System.Drawing.Point(169, 3)
        Me.NUD_intens_11.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NUD_intens_11.Name = "NUD_intens_11"
        Me.NUD_intens_11.Size = New System.Drawing.Size(55, 20)
        Me.NUD_intens_11.TabIndex = 311
        Me.NUD_intens_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_pic_end_11
        '
        Me.NUD_pic_end_11.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_11.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_end_11.Location = New System.Drawing.Point(108, 3)
        Me.NUD_pic_end_11.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_end_11.Name = "NUD_pic_end_11"
        Me.NUD_pic_end_11.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_11.TabIndex = 311
        Me.NUD_pic_end_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_end_11.Value = New Decimal(New Integer() {85, 0, 0, 0})
        '
        'NUD_pic_sta_11
        '
        Me.NUD_pic_sta_11.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_11.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_sta_11.Location = New System.Drawing.Point(47, 3)
        Me.NUD_pic_sta_11.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_sta_11.Name = "NUD_pic_sta_11"
        Me.NUD_pic_sta_11.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_11.TabIndex = 311
        Me.NUD_pic_sta_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_sta_11.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'btn_prof_12
        '
        Me.btn_prof_12.BackColor = System.Drawing.Color.Silver
        Me.btn_prof_12.FlatAppearance.BorderSize = 0
        Me.btn_prof_12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_prof_12.Location = New System.Drawing.Point(31, 3)
        Me.btn_prof_12.Name = "btn_prof_12"
        Me.btn_prof_12.Size = New System.Drawing.Size(10, 19)
        Me.btn_prof_12.TabIndex = 340
        Me.btn_prof_12.UseVisualStyleBackColor = False
        '
        'Label91
        '
        Me.Label91.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label91.Location = New System.Drawing.Point(3, 0)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(22, 15)
        Me.Label91.TabIndex = 335
        '
        'Pan_13
        '
        Me.Pan_13.Location = New System.Drawing.Point(3, 407)
        Me.Pan_13.Name = "Pan_13"
        Me.Pan_13.Size = New System.Drawing.Size(293, 27)
        Me.Pan_13.TabIndex = 419
        '
        'NUD_FWHM_13
        '
        Me.NUD_FWHM_13.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_FWHM_13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_FWHM_13.DecimalPlaces = 2
        Me.NUD_FWHM_13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_FWHM_13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_FWHM_13.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_FWHM_13.Location = New System.Drawing.Point(230, 3)
        Me.NUD_FWHM_13.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_FWHM_13.Name = "NUD_FWHM_13"
        Me.NUD_FWHM_13.Size = New System.Drawing.Size(55, 20)
        Me.NUD_FWHM_13.TabIndex = 311
        Me.NUD_FWHM_13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_FWHM_13.Value = New Decimal(New Integer() {22, 0, 0, 65536})
        '
        'NUD_intens_13
        '
        Me.NUD_intens_13.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_intens_13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_intens_13.DecimalPlaces = 2
        Me.NUD_intens_13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_intens_13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_intens_13.Location = New System.Drawing.Point(169, 3)
        Me.NUD_intens_13.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NUD_intens_13.Name = "NUD_intens_13"
        Me.NUD_intens_13.Size = New System.Drawing.Size(55, 20)
        Me.NUD_intens_13.TabIndex = 311
        Me.NUD_intens_13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_pic_end_13
        '
        Me.NUD_pic_end_13.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_13.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_end_13.Location = New System.Drawing.Point(108, 3)
        Me.NUD_pic_end_13.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_end_13.Name = "NUD_pic_end_13"
        Me.NUD_pic_end_13.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_13.TabIndex = 311
        Me.NUD_pic_end_13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_end_13.Value = New Decimal(New Integer() {85, 0, 0, 0})
        '
        'NUD_pic_sta_13
        '
        Me.NUD_pic_sta_13.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_13.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_sta_13.Location = New System.Drawing.Point(47, 3)
        Me.NUD_pic_sta_13.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_sta_13.Name = "NUD_pic_sta_13"
        Me.NUD_pic_sta_13.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_13.TabIndex = 311
        Me.NUD_pic_sta_13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_sta_13.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'btn_prof_14
        '
        Me.btn_prof_14.BackColor = System.Drawing.Color.Silver
        Me.btn_prof_14.FlatAppearance.BorderSize = 0
        Me.btn_prof_14.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_prof_14.Location = New System.Drawing.Point(31, 3)
        Me.btn_prof_14.Name = "btn_prof_14"
        Me.btn_prof_14.Size = New System.Drawing.Size(10, 19)
        Me.btn_prof_14.TabIndex = 340
        Me.btn_prof_14.UseVisualStyleBackColor = False
        '
        'lbl_13
        '
        Me.lbl_13.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_13.Location = New System.Drawing.Point(3, 0)
        Me.lbl_13.Name = "lbl_13"
        Me.lbl_13.Size = New System.Drawing.Size(22, 15)
        Me.lbl_13.TabIndex = 335
        '
        'Pan_12
        '
        Me.Pan_12.Location = New System.Drawing.Point(3, 378)
        Me.Pan_12.Name = "Pan_12"
        Me.Pan_12.Size = New System.Drawing.Size(293, 27)
        Me.Pan_12.TabIndex = 420
        '
        'NUD_FWHM_12
        '
        Me.NUD_FWHM_12.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_FWHM_12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_FWHM_12.DecimalPlaces = 2
        Me.NUD_FWHM_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_FWHM_12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_FWHM_12.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_FWHM_12.Location = New System.Drawing.Point(230, 3)
        Me.NUD_FWHM_12.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_FWHM_12.Name = "NUD_FWHM_12"
        Me.NUD_FWHM_12.Size = New System.Drawing.Size(55, 20)
        Me.NUD_FWHM_12.TabIndex = 311
        Me.NUD_FWHM_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_FWHM_12.Value = New Decimal(New Integer() {22, 0, 0, 65536})
        '
        'NUD_intens_12
        '
        Me.NUD_intens_12.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_intens_12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_intens_12.DecimalPlaces = 2
        Me.NUD_intens_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_intens_12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_intens_12.Location = New System.Drawing.Point(169, 3)
        Me.NUD_intens_12.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NUD_intens_12.Name = "NUD_intens_12"
        Me.NUD_intens_12.Size = New System.Drawing.Size(55, 20)
        Me.NUD_intens_12.TabIndex = 311
        Me.NUD_intens_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_pic_end_12
        '
        Me.NUD_pic_end_12.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_12.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_end_12.Location = New System.Drawing.Point(108, 3)
        Me.NUD_pic_end_12.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_end_12.Name = "NUD_pic_end_12"
        Me.NUD_pic_end_12.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_12.TabIndex = 311
        Me.NUD_pic_end_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_end_12.Value = New Decimal(New Integer() {85, 0, 0, 0})
        '
        'NUD_pic_sta_12
        '
        Me.NUD_pic_sta_12.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_12.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_sta_12.Location = New System.Drawing.Point(47, 3)
        Me.NUD_pic_sta_12.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_sta_12.Name = "NUD_pic_sta_12"
        Me.NUD_pic_sta_12.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_12.TabIndex = 311
        Me.NUD_pic_sta_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_sta_12.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'btn_prof_13
        '
        Me.btn_prof_13.BackColor = System.Drawing.Color.Silver
        Me.btn_prof_13.FlatAppearance.BorderSize = 0
        Me.btn_prof_13.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_prof_13.Location = New System.Drawing.Point(31, 3)
        Me.btn_prof_13.Name = "btn_prof_13"
        Me.btn_prof_13.Size = New System.Drawing.Size(10, 19)
        Me.btn_prof_13.TabIndex = 340
        Me.btn_prof_13.UseVisualStyleBackColor = False
        '
        'Label90
        '
        Me.Label90.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label90.Location = New System.Drawing.Point(3, 0)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(22, 15)
        Me.Label90.TabIndex = 335
        '
        'Pan_14
        '
        Me.Pan_14.Location = New System.Drawing.Point(3, 436)
        Me.Pan_14.Name = "Pan_14"
        Me.Pan_14.Size = New System.Drawing.Size(293, 27)
        Me.Pan_14.TabIndex = 461
        '
        'NUD_FWHM_14
        '
        Me.NUD_FWHM_14.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_FWHM_14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_FWHM_14.DecimalPlaces = 2
        Me.NUD_FWHM_14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_FWHM_14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_FWHM_14.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_FWHM_14.Location = New System.Drawing.Point(230, 3)
        Me.NUD_FWHM_14.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_FWHM_14.Name = "NUD_FWHM_14"
        Me.NUD_FWHM_14.Size = New System.Drawing.Size(55, 20)
        Me.NUD_FWHM_14.TabIndex = 311
        Me.NUD_FWHM_14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_FWHM_14.Value = New Decimal(New Integer() {22, 0, 0, 65536})
        '
        'NUD_intens_14
        '
        Me.NUD_intens_14.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_intens_14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_intens_14.DecimalPlaces = 2
        Me.NUD_intens_14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_intens_14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_intens_14.Location = New System.Drawing.Point(169, 3)
        Me.NUD_intens_14.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NUD_intens_14.Name = "NUD_intens_14"
        Me.NUD_intens_14.Size = New System.Drawing.Size(55, 20)
        Me.NUD_intens_14.TabIndex = 311
        Me.NUD_intens_14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_pic_end_14
        '
        Me.NUD_pic_end_14.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_14.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_end_14.Location = New System.Drawing.Point(108, 3)
        Me.NUD_pic_end_14.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_end_14.Name = "NUD_pic_end_14"
        Me.NUD_pic_end_14.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_14.TabIndex = 311
        Me.NUD_pic_end_14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_end_14.Value = New Decimal(New Integer() {85, 0, 0, 0})
        '
        'NUD_pic_sta_14
        '
        Me.NUD_pic_sta_14.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_14.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_sta_14.Location = New System.Drawing.Point(47, 3)
        Me.NUD_pic_sta_14.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_sta_14.Name = "NUD_pic_sta_14"
        Me.NUD_pic_sta_14.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_14.TabIndex = 311
        Me.NUD_pic_sta_14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_sta_14.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'btn_prof_15
        '
        Me.btn_prof_15.BackColor = System.Drawing.Color.Silver
        Me.btn_prof_15.FlatAppearance.BorderSize = 0
        Me.btn_prof_15.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_prof_15.Location = New System.Drawing.Point(31, 3)
        Me.btn_prof_15.Name = "btn_prof_15"
        Me.btn_prof_15.Size = New System.Drawing.Size(10, 19)
        Me.btn_prof_15.TabIndex = 340
        Me.btn_prof_15.UseVisualStyleBackColor = False
        '
        'lbl_14
        '
        Me.lbl_14.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_14.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_14.Location = New System.Drawing.Point(3, 0)
        Me.lbl_14.Name = "lbl_14"
        Me.lbl_14.Size = New System.Drawing.Size(22, 15)
        Me.lbl_14.TabIndex = 335
        '
        'Pan_15
        '
        Me.Pan_15.Location = New System.Drawing.Point(3, 465)
        Me.Pan_15.Name = "Pan_15"
        Me.Pan_15.Size = New System.Drawing.Size(293, 27)
        Me.Pan_15.TabIndex = 462
        '
        'NUD_FWHM_15
        '
        Me.NUD_FWHM_15.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_FWHM_15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_FWHM_15.DecimalPlaces = 2
        Me.NUD_FWHM_15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_FWHM_15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_FWHM_15.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_FWHM_15.Location = New System.Drawing.Point(230, 3)
        Me.NUD_FWHM_15.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_FWHM_15.Name = "NUD_FWHM_15"
        Me.NUD_FWHM_15.Size = New System.Drawing.Size(55, 20)
        Me.NUD_FWHM_15.TabIndex = 311
        Me.NUD_FWHM_15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_FWHM_15.Value = New Decimal(New Integer() {22, 0, 0, 65536})
        '
        'NUD_intens_15
        '
        Me.NUD_intens_15.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_intens_15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_intens_15.DecimalPlaces = 2
        Me.NUD_intens_15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_intens_15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_intens_15.Location = New System.Drawing.Point(169, 3)
        Me.NUD_intens_15.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NUD_intens_15.Name = "NUD_intens_15"
        Me.NUD_intens_15.Size = New System.Drawing.Size(55, 20)
        Me.NUD_intens_15.TabIndex = 311
        Me.NUD_intens_15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_pic_end_15
        '
        Me.NUD_pic_end_15.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_15.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_end_15.Location = New System.Drawing.Point(108, 3)
        Me.NUD_pic_end_15.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_end_15.Name = "NUD_pic_end_15"
        Me.NUD_pic_end_15.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_15.TabIndex = 311
        Me.NUD_pic_end_15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_end_15.Value = New Decimal(New Integer() {85, 0, 0, 0})
        '
        'NUD_pic_sta_15
        '
        Me.NUD_pic_sta_15.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_15.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_sta_15.Location = New System.Drawing.Point(47, 3)
        Me.NUD_pic_sta_15.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_sta_15.Name = "NUD_pic_sta_15"
        Me.NUD_pic_sta_15.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_15.TabIndex = 311
        Me.NUD_pic_sta_15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_sta_15.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'btn_prof_16
        '
        Me.btn_prof_16.BackColor = System.Drawing.Color.Silver
        Me.btn_prof_16.FlatAppearance.BorderSize = 0
        Me.btn_prof_16.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_prof_16.Location = New System.Drawing.Point(31, 3)
        Me.btn_prof_16.Name = "btn_prof_16"
        Me.btn_prof_16.Size = New System.Drawing.Size(10, 19)
        Me.btn_prof_16.TabIndex = 340
        Me.btn_prof_16.UseVisualStyleBackColor = False
        '
        'lbl_15
        '
        Me.lbl_15.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_15.Location = New System.Drawing.Point(3, 0)
        Me.lbl_15.Name = "lbl_15"
        Me.lbl_15.Size = New System.Drawing.Size(22, 15)
        Me.lbl_15.TabIndex = 335
        '
        'Btn_Map_Peak
        '
        Me.Btn_Map_Peak.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Map_Peak.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Map_Peak.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Map_Peak.FlatAppearance.BorderSize = 0
        Me.Btn_Map_Peak.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Map_Peak.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Map_Peak.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Map_Peak.Location = New System.Drawing.Point(155, 81)
        Me.Btn_Map_Peak.Name = "Btn_Map_Peak"
        Me.Btn_Map_Peak.Size = New System.Drawing.Size(148, 30)
        Me.Btn_Map_Peak.TabIndex = 460
        Me.Btn_Map_Peak.Text = "Draw Maps"
        Me.Btn_Map_Peak.UseVisualStyleBackColor = False
        '
        'ChB_Find_Peak_Deriv_1
        '
        Me.ChB_Find_Peak_Deriv_1.AutoSize = True
        Me.ChB_Find_Peak_Deriv_1.BackColor = System.Drawing.Color.Transparent
        Me.ChB_Find_Peak_Deriv_1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChB_Find_Peak_Deriv_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ChB_Find_Peak_Deriv_1.Location = New System.Drawing.Point(67, 52)
        Me.ChB_Find_Peak_Deriv_1.Name = "ChB_Find_Peak_Deriv_1"
        Me.ChB_Find_Peak_Deriv_1.Size = New System.Drawing.Size(108, 19)
        Me.ChB_Find_Peak_Deriv_1.TabIndex = 461
        Me.ChB_Find_Peak_Deriv_1.Text = "First derivative"
        Me.ChB_Find_Peak_Deriv_1.UseVisualStyleBackColor = False
        '
        'ChB_Find_Peak_Deriv_2
        '
        Me.ChB_Find_Peak_Deriv_2.AutoSize = True
        Me.ChB_Find_Peak_Deriv_2.BackColor = System.Drawing.Color.Transparent
        Me.ChB_Find_Peak_Deriv_2.Checked = True
        Me.ChB_Find_Peak_Deriv_2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChB_Find_Peak_Deriv_2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChB_Find_Peak_Deriv_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ChB_Find_Peak_Deriv_2.Location = New System.Drawing.Point(181, 52)
        Me.ChB_Find_Peak_Deriv_2.Name = "ChB_Find_Peak_Deriv_2"
        Me.ChB_Find_Peak_Deriv_2.Size = New System.Drawing.Size(125, 19)
        Me.ChB_Find_Peak_Deriv_2.TabIndex = 462
        Me.ChB_Find_Peak_Deriv_2.Text = "Second derivative"
        Me.ChB_Find_Peak_Deriv_2.UseVisualStyleBackColor = False
        '
        'Label89
        '
        Me.Label89.BackColor = System.Drawing.Color.Transparent
        Me.Label89.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label89.Location = New System.Drawing.Point(9, 50)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(52, 21)
        Me.Label89.TabIndex = 463
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_Curve_Color
        '
        Me.Btn_Curve_Color.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Curve_Color.AutoSize = True
        Me.Btn_Curve_Color.Location = New System.Drawing.Point(91, 29)
        Me.Btn_Curve_Color.Name = "Btn_Curve_Color"
        Me.Btn_Curve_Color.Size = New System.Drawing.Size(40, 15)
        Me.Btn_Curve_Color.TabIndex = 438
        Me.Btn_Curve_Color.UseVisualStyleBackColor = True
        '
        'ChkB_Show_Sum
        '
        Me.ChkB_Show_Sum.AutoSize = True
        Me.ChkB_Show_Sum.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.ChkB_Show_Sum.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ChkB_Show_Sum.Location = New System.Drawing.Point(104, 54)
        Me.ChkB_Show_Sum.Name = "ChkB_Show_Sum"
        Me.ChkB_Show_Sum.Size = New System.Drawing.Size(85, 19)
        Me.ChkB_Show_Sum.TabIndex = 442
        Me.ChkB_Show_Sum.Text = "Show Sum"
        Me.ChkB_Show_Sum.UseVisualStyleBackColor = True
        '
        'Label88
        '
        Me.Label88.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label88.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label88.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label88.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label88.Location = New System.Drawing.Point(0, 0)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(306, 19)
        Me.Label88.TabIndex = 42
        Me.Label88.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Curve_Color
        '
        Me.Lbl_Curve_Color.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbl_Curve_Color.AutoSize = True
        Me.Lbl_Curve_Color.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Lbl_Curve_Color.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Curve_Color.Location = New System.Drawing.Point(10, 29)
        Me.Lbl_Curve_Color.Name = "Lbl_Curve_Color"
        Me.Lbl_Curve_Color.Size = New System.Drawing.Size(78, 15)
        Me.Lbl_Curve_Color.TabIndex = 439
        '
        'ChkB_X_Inverse
        '
        Me.ChkB_X_Inverse.AutoSize = True
        Me.ChkB_X_Inverse.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.ChkB_X_Inverse.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ChkB_X_Inverse.Location = New System.Drawing.Point(104, 80)
        Me.ChkB_X_Inverse.Name = "ChkB_X_Inverse"
        Me.ChkB_X_Inverse.Size = New System.Drawing.Size(77, 19)
        Me.ChkB_X_Inverse.TabIndex = 441
        Me.ChkB_X_Inverse.Text = "Resiudals"
        Me.ChkB_X_Inverse.UseVisualStyleBackColor = True
        '
        'Btn_Prof_Plot_Option
        '
        Me.Btn_Prof_Plot_Option.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Prof_Plot_Option.BackgroundImage = CType(resources.GetObject("Btn_Prof_Plot_Option.BackgroundImage"), System.Drawing.Image)
        Me.Btn_Prof_Plot_Option.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Prof_Plot_Option.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btn_Prof_Plot_Option.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Prof_Plot_Option.FlatAppearance.BorderSize = 0
        Me.Btn_Prof_Plot_Option.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Prof_Plot_Option.Location = New System.Drawing.Point(282, 19)
        Me.Btn_Prof_Plot_Option.Name = "Btn_Prof_Plot_Option"
        Me.Btn_Prof_Plot_Option.Size = New System.Drawing.Size(24, 266)
        Me.Btn_Prof_Plot_Option.TabIndex = 122
        Me.Btn_Prof_Plot_Option.UseVisualStyleBackColor = False
        '
        'ChkB_Set_Max_Y
        '
        Me.ChkB_Set_Max_Y.AutoSize = True
        Me.ChkB_Set_Max_Y.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.ChkB_Set_Max_Y.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ChkB_Set_Max_Y.Location = New System.Drawing.Point(6, 54)
        Me.ChkB_Set_Max_Y.Name = "ChkB_Set_Max_Y"
        Me.ChkB_Set_Max_Y.Size = New System.Drawing.Size(96, 19)
        Me.ChkB_Set_Max_Y.TabIndex = 443
        Me.ChkB_Set_Max_Y.Text = "Fixed Y scale"
        Me.ChkB_Set_Max_Y.UseVisualStyleBackColor = True
        '
        'Panel29
        '
        Me.Panel29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel29.Location = New System.Drawing.Point(6, 228)
        Me.Panel29.Name = "Panel29"
        Me.Panel29.Size = New System.Drawing.Size(272, 49)
        Me.Panel29.TabIndex = 446
        '
        'Lbl_Masq_bdf_Inf
        '
        Me.Lbl_Masq_bdf_Inf.AutoSize = True
        Me.Lbl_Masq_bdf_Inf.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Lbl_Masq_bdf_Inf.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Masq_bdf_Inf.Location = New System.Drawing.Point(7, 16)
        Me.Lbl_Masq_bdf_Inf.Name = "Lbl_Masq_bdf_Inf"
        Me.Lbl_Masq_bdf_Inf.Size = New System.Drawing.Size(71, 15)
        Me.Lbl_Masq_bdf_Inf.TabIndex = 430
        '
        'NuD_Masq_Draw_Inf
        '
        Me.NuD_Masq_Draw_Inf.AutoSize = True
        Me.NuD_Masq_Draw_Inf.BackColor = System.Drawing.Color.DodgerBlue
        Me.NuD_Masq_Draw_Inf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NuD_Masq_Draw_Inf.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NuD_Masq_Draw_Inf.Location = New System.Drawing.Point(81, 14)
        Me.NuD_Masq_Draw_Inf.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NuD_Masq_Draw_Inf.Name = "NuD_Masq_Draw_Inf"
        Me.NuD_Masq_Draw_Inf.Size = New System.Drawing.Size(72, 20)
        Me.NuD_Masq_Draw_Inf.TabIndex = 425
        Me.NuD_Masq_Draw_Inf.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NuD_Masq_Draw_Sup
        '
        Me.NuD_Masq_Draw_Sup.AutoSize = True
        Me.NuD_Masq_Draw_Sup.BackColor = System.Drawing.Color.DodgerBlue
        Me.NuD_Masq_Draw_Sup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NuD_Masq_Draw_Sup.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NuD_Masq_Draw_Sup.Location = New System.Drawing.Point(184, 14)
        Me.NuD_Masq_Draw_Sup.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NuD_Masq_Draw_Sup.Name = "NuD_Masq_Draw_Sup"
        Me.NuD_Masq_Draw_Sup.Size = New System.Drawing.Size(72, 20)
        Me.NuD_Masq_Draw_Sup.TabIndex = 443
        Me.NuD_Masq_Draw_Sup.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Lbl_Masq_bdf_Sup
        '
        Me.Lbl_Masq_bdf_Sup.AutoSize = True
        Me.Lbl_Masq_bdf_Sup.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Lbl_Masq_bdf_Sup.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Masq_bdf_Sup.Location = New System.Drawing.Point(160, 16)
        Me.Lbl_Masq_bdf_Sup.Name = "Lbl_Masq_bdf_Sup"
        Me.Lbl_Masq_bdf_Sup.Size = New System.Drawing.Size(22, 15)
        Me.Lbl_Masq_bdf_Sup.TabIndex = 440
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label87.Location = New System.Drawing.Point(16, 220)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(97, 15)
        Me.Label87.TabIndex = 445
        '
        'Panel28
        '
        Me.Panel28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel28.Location = New System.Drawing.Point(6, 118)
        Me.Panel28.Name = "Panel28"
        Me.Panel28.Size = New System.Drawing.Size(272, 97)
        Me.Panel28.TabIndex = 451
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label86.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label86.Location = New System.Drawing.Point(7, 13)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(51, 15)
        Me.Label86.TabIndex = 430
        '
        'ChkB_Plot_Deriv_First
        '
        Me.ChkB_Plot_Deriv_First.AutoSize = True
        Me.ChkB_Plot_Deriv_First.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.ChkB_Plot_Deriv_First.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ChkB_Plot_Deriv_First.Location = New System.Drawing.Point(16, 41)
        Me.ChkB_Plot_Deriv_First.Name = "ChkB_Plot_Deriv_First"
        Me.ChkB_Plot_Deriv_First.Size = New System.Drawing.Size(109, 19)
        Me.ChkB_Plot_Deriv_First.TabIndex = 447
        Me.ChkB_Plot_Deriv_First.Text = "First Derivative"
        Me.ChkB_Plot_Deriv_First.UseVisualStyleBackColor = True
        '
        'ChkB_Plot_Deriv_Secd
        '
        Me.ChkB_Plot_Deriv_Secd.AutoSize = True
        Me.ChkB_Plot_Deriv_Secd.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.ChkB_Plot_Deriv_Secd.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ChkB_Plot_Deriv_Secd.Location = New System.Drawing.Point(16, 66)
        Me.ChkB_Plot_Deriv_Secd.Name = "ChkB_Plot_Deriv_Secd"
        Me.ChkB_Plot_Deriv_Secd.Size = New System.Drawing.Size(115, 19)
        Me.ChkB_Plot_Deriv_Secd.TabIndex = 448
        Me.ChkB_Plot_Deriv_Secd.Text = "Secd. Derivative"
        Me.ChkB_Plot_Deriv_Secd.UseVisualStyleBackColor = True
        '
        'Btn_Deriv_Pos_Color
        '
        Me.Btn_Deriv_Pos_Color.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Deriv_Pos_Color.AutoSize = True
        Me.Btn_Deriv_Pos_Color.Location = New System.Drawing.Point(221, 43)
        Me.Btn_Deriv_Pos_Color.Name = "Btn_Deriv_Pos_Color"
        Me.Btn_Deriv_Pos_Color.Size = New System.Drawing.Size(40, 15)
        Me.Btn_Deriv_Pos_Color.TabIndex = 449
        Me.Btn_Deriv_Pos_Color.UseVisualStyleBackColor = True
        '
        'NUD_Deriv_Sav_Gol_Deg
        '
        Me.NUD_Deriv_Sav_Gol_Deg.AutoSize = True
        Me.NUD_Deriv_Sav_Gol_Deg.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Deriv_Sav_Gol_Deg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Deriv_Sav_Gol_Deg.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NUD_Deriv_Sav_Gol_Deg.Location = New System.Drawing.Point(62, 11)
        Me.NUD_Deriv_Sav_Gol_Deg.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_Deriv_Sav_Gol_Deg.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_Deriv_Sav_Gol_Deg.Name = "NUD_Deriv_Sav_Gol_Deg"
        Me.NUD_Deriv_Sav_Gol_Deg.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Deriv_Sav_Gol_Deg.TabIndex = 425
        Me.NUD_Deriv_Sav_Gol_Deg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Deriv_Sav_Gol_Deg.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Lbl_Deriv_Pos_Color
        '
        Me.Lbl_Deriv_Pos_Color.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbl_Deriv_Pos_Color.AutoSize = True
        Me.Lbl_Deriv_Pos_Color.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Lbl_Deriv_Pos_Color.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Deriv_Pos_Color.Location = New System.Drawing.Point(150, 43)
        Me.Lbl_Deriv_Pos_Color.Name = "Lbl_Deriv_Pos_Color"
        Me.Lbl_Deriv_Pos_Color.Size = New System.Drawing.Size(64, 15)
        Me.Lbl_Deriv_Pos_Color.TabIndex = 450
        '
        'NUD_Deriv_Sav_Gol_Size
        '
        Me.NUD_Deriv_Sav_Gol_Size.AutoSize = True
        Me.NUD_Deriv_Sav_Gol_Size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Deriv_Sav_Gol_Size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Deriv_Sav_Gol_Size.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NUD_Deriv_Sav_Gol_Size.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_Deriv_Sav_Gol_Size.Location = New System.Drawing.Point(191, 11)
        Me.NUD_Deriv_Sav_Gol_Size.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NUD_Deriv_Sav_Gol_Size.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_Deriv_Sav_Gol_Size.Name = "NUD_Deriv_Sav_Gol_Size"
        Me.NUD_Deriv_Sav_Gol_Size.Size = New System.Drawing.Size(72, 20)
        Me.NUD_Deriv_Sav_Gol_Size.TabIndex = 443
        Me.NUD_Deriv_Sav_Gol_Size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Deriv_Sav_Gol_Size.Value = New Decimal(New Integer() {9, 0, 0, 0})
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label85.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label85.Location = New System.Drawing.Point(156, 13)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(33, 15)
        Me.Label85.TabIndex = 440
        '
        'Btn_Deriv_Neg_Color
        '
        Me.Btn_Deriv_Neg_Color.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Deriv_Neg_Color.AutoSize = True
        Me.Btn_Deriv_Neg_Color.Location = New System.Drawing.Point(221, 68)
        Me.Btn_Deriv_Neg_Color.Name = "Btn_Deriv_Neg_Color"
        Me.Btn_Deriv_Neg_Color.Size = New System.Drawing.Size(40, 15)
        Me.Btn_Deriv_Neg_Color.TabIndex = 451
        Me.Btn_Deriv_Neg_Color.UseVisualStyleBackColor = True
        '
    End Sub

End Class
