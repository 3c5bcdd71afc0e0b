Partial Class Raman_Form
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Me.NUD_pic_sta_12.Name = "NUD_pic_sta_12"
        Me.NUD_pic_sta_12.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_12.TabIndex = 311
        Me.NUD_pic_sta_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_pic_sta_12, "Lower limit of the peak.")
        Me.NUD_pic_sta_12.Value = New Decimal(New Integer() {80, 0, 0, 0})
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
        Me.ToolTip_Raman.SetToolTip(Me.NUD_pic_end_12, "Upper limit of the peak.")
        Me.NUD_pic_end_12.Value = New Decimal(New Integer() {85, 0, 0, 0})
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
        Me.ToolTip_Raman.SetToolTip(Me.NUD_intens_12, "Intensity of the peak.")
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
        Me.ToolTip_Raman.SetToolTip(Me.NUD_FWHM_12, "Half Width of the peak." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Not used for the moment")
        Me.NUD_FWHM_12.Value = New Decimal(New Integer() {22, 0, 0, 65536})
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
        Me.ToolTip_Raman.SetToolTip(Me.NUD_pic_sta_13, "Lower limit of the peak.")
        Me.NUD_pic_sta_13.Value = New Decimal(New Integer() {80, 0, 0, 0})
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
        Me.ToolTip_Raman.SetToolTip(Me.NUD_pic_end_13, "Upper limit of the peak.")
        Me.NUD_pic_end_13.Value = New Decimal(New Integer() {85, 0, 0, 0})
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
        Me.ToolTip_Raman.SetToolTip(Me.NUD_intens_13, "Intensity of the peak.")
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
        Me.ToolTip_Raman.SetToolTip(Me.NUD_FWHM_13, "Half Width of the peak." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Not used for the moment")
        Me.NUD_FWHM_13.Value = New Decimal(New Integer() {22, 0, 0, 65536})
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
        Me.ToolTip_Raman.SetToolTip(Me.NUD_pic_sta_11, "Lower limit of the peak.")
        Me.NUD_pic_sta_11.Value = New Decimal(New Integer() {80, 0, 0, 0})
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
        Me.ToolTip_Raman.SetToolTip(Me.NUD_pic_end_11, "Upper limit of the peak.")
        Me.NUD_pic_end_11.Value = New Decimal(New Integer() {85, 0, 0, 0})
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
        Me.ToolTip_Raman.SetToolTip(Me.NUD_intens_11, "Intensity of the peak.")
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
        Me.ToolTip_Raman.SetToolTip(Me.NUD_FWHM_11, "Half Width of the peak." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Not used for the moment")
        Me.NUD_FWHM_11.Value = New Decimal(New Integer() {22, 0, 0, 65536})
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
        Me.ToolTip_Raman.SetToolTip(Me.NUD_pic_sta_10, "Lower limit of the peak.")
        Me.NUD_pic_sta_10.Value = New Decimal(New Integer() {80, 0, 0, 0})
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
        Me.ToolTip_Raman.SetToolTip(Me.NUD_pic_end_10, "Upper limit of the peak.")
        Me.NUD_pic_end_10.Value = New Decimal(New Integer() {85, 0, 0, 0})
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
        Me.ToolTip_Raman.SetToolTip(Me.NUD_intens_10, "Intensity of the peak.")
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
        Me.ToolTip_Raman.SetToolTip(Me.NUD_FWHM_10, "Half Width of the peak." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Not used for the moment")
        Me.NUD_FWHM_10.Value = New Decimal(New Integer() {22, 0, 0, 65536})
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
        Me.ToolTip_Raman.SetToolTip(Me.NUD_pic_sta_9, "Lower limit of the peak.")
        Me.NUD_pic_sta_9.Value = New Decimal(New Integer() {80, 0, 0, 0})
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
        Me.ToolTip_Raman.SetToolTip(Me.NUD_pic_end_9, "Upper limit of the peak.")
        Me.NUD_pic_end_9.Value = New Decimal(New Integer() {85, 0, 0, 0})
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
        Me.ToolTip_Raman.SetToolTip(Me.NUD_intens_9, "Intensity of the peak.")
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
        Me.ToolTip_Raman.SetToolTip(Me.NUD_FWHM_9, "Half Width of the peak." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Not used for the moment")
        Me.NUD_FWHM_9.Value = New Decimal(New Integer() {22, 0, 0, 65536})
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
        Me.ToolTip_Raman.SetToolTip(Me.NUD_pic_sta_8, "Lower limit of the peak.")
        Me.NUD_pic_sta_8.Value = New Decimal(New Integer() {80, 0, 0, 0})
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
        Me.ToolTip_Raman.SetToolTip(Me.NUD_pic_end_8, "Upper limit of the peak.")
        Me.NUD_pic_end_8.Value = New Decimal(New Integer() {85, 0, 0, 0})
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
        Me.ToolTip_Raman.SetToolTip(Me.NUD_intens_8, "Intensity of the peak.")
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
        Me.ToolTip_Raman.SetToolTip(Me.NUD_FWHM_8, "Half Width of the peak." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Not used for the moment")
        Me.NUD_FWHM_8.Value = New Decimal(New Integer() {22, 0, 0, 65536})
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
        Me.ToolTip_Raman.SetToolTip(Me.NUD_pic_sta_7, "Lower limit of the peak.")
        Me.NUD_pic_sta_7.Value = New Decimal(New Integer() {80, 0, 0, 0})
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
        Me.ToolTip_Raman.SetToolTip(Me.NUD_pic_end_7, "Upper limit of the peak.")
        Me.NUD_pic_end_7.Value = New Decimal(New Integer() {85, 0, 0, 0})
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
        Me.ToolTip_Raman.SetToolTip(Me.NUD_intens_7, "Intensity of the peak.")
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
        Me.ToolTip_Raman.SetToolTip(Me.NUD_FWHM_7, "Half Width of the peak." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Not used for the moment")
        Me.NUD_FWHM_7.Value = New Decimal(New Integer() {22, 0, 0, 65536})
        '
        'NUD_pic_sta_6
        '
        Me.NUD_pic_sta_6.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_6.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_sta_6.Location = New System.Drawing.Point(47, 3)
        Me.NUD_pic_sta_6.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_sta_6.Name = "NUD_pic_sta_6"
        Me.NUD_pic_sta_6.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_6.TabIndex = 311
        Me.NUD_pic_sta_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_pic_sta_6, "Lower limit of the peak.")
        Me.NUD_pic_sta_6.Value = New Decimal(New Integer() {70, 0, 0, 0})
        '
        'NUD_pic_end_6
        '
        Me.NUD_pic_end_6.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_6.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_end_6.Location = New System.Drawing.Point(108, 3)
        Me.NUD_pic_end_6.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_end_6.Name = "NUD_pic_end_6"
        Me.NUD_pic_end_6.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_6.TabIndex = 311
        Me.NUD_pic_end_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_pic_end_6, "Upper limit of the peak.")
        Me.NUD_pic_end_6.Value = New Decimal(New Integer() {75, 0, 0, 0})
        '
        'NUD_intens_6
        '
        Me.NUD_intens_6.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_intens_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_intens_6.DecimalPlaces = 2
        Me.NUD_intens_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_intens_6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_intens_6.Location = New System.Drawing.Point(169, 3)
        Me.NUD_intens_6.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NUD_intens_6.Name = "NUD_intens_6"
        Me.NUD_intens_6.Size = New System.Drawing.Size(55, 20)
        Me.NUD_intens_6.TabIndex = 311
        Me.NUD_intens_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_intens_6, "Intensity of the peak.")
        '
        'NUD_FWHM_6
        '
        Me.NUD_FWHM_6.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_FWHM_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_FWHM_6.DecimalPlaces = 2
        Me.NUD_FWHM_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_FWHM_6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_FWHM_6.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_FWHM_6.Location = New System.Drawing.Point(230, 3)
        Me.NUD_FWHM_6.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_FWHM_6.Name = "NUD_FWHM_6"
        Me.NUD_FWHM_6.Size = New System.Drawing.Size(55, 20)
        Me.NUD_FWHM_6.TabIndex = 311
        Me.NUD_FWHM_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_FWHM_6, "Half Width of the peak." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Not used for the moment")
        Me.NUD_FWHM_6.Value = New Decimal(New Integer() {22, 0, 0, 65536})
        '
        'NUD_pic_sta_5
        '
        Me.NUD_pic_sta_5.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_5.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_sta_5.Location = New System.Drawing.Point(47, 3)
        Me.NUD_pic_sta_5.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_sta_5.Name = "NUD_pic_sta_5"
        Me.NUD_pic_sta_5.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_5.TabIndex = 311
        Me.NUD_pic_sta_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_pic_sta_5, "Lower limit of the peak.")
        Me.NUD_pic_sta_5.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'NUD_pic_end_5
        '
        Me.NUD_pic_end_5.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_5.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_end_5.Location = New System.Drawing.Point(108, 3)
        Me.NUD_pic_end_5.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_end_5.Name = "NUD_pic_end_5"
        Me.NUD_pic_end_5.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_5.TabIndex = 311
        Me.NUD_pic_end_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_pic_end_5, "Upper limit of the peak.")
        Me.NUD_pic_end_5.Value = New Decimal(New Integer() {65, 0, 0, 0})
        '
        'NUD_intens_5
        '
        Me.NUD_intens_5.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_intens_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_intens_5.DecimalPlaces = 2
        Me.NUD_intens_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_intens_5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_intens_5.Location = New System.Drawing.Point(169, 3)
        Me.NUD_intens_5.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NUD_intens_5.Name = "NUD_intens_5"
        Me.NUD_intens_5.Size = New System.Drawing.Size(55, 20)
        Me.NUD_intens_5.TabIndex = 311
        Me.NUD_intens_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_intens_5, "Intensity of the peak.")
        '
        'NUD_FWHM_5
        '
        Me.NUD_FWHM_5.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_FWHM_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_FWHM_5.DecimalPlaces = 2
        Me.NUD_FWHM_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_FWHM_5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_FWHM_5.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_FWHM_5.Location = New System.Drawing.Point(230, 3)
        Me.NUD_FWHM_5.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_FWHM_5.Name = "NUD_FWHM_5"
        Me.NUD_FWHM_5.Size = New System.Drawing.Size(55, 20)
        Me.NUD_FWHM_5.TabIndex = 311
        Me.NUD_FWHM_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_FWHM_5, "Half Width of the peak." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Not used for the moment")
        Me.NUD_FWHM_5.Value = New Decimal(New Integer() {22, 0, 0, 65536})
        '
        'NUD_pic_sta_0
        '
        Me.NUD_pic_sta_0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_0.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_sta_0.Location = New System.Drawing.Point(47, 3)
        Me.NUD_pic_sta_0.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_sta_0.Name = "NUD_pic_sta_0"
        Me.NUD_pic_sta_0.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_0.TabIndex = 311
        Me.NUD_pic_sta_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_pic_sta_0, "Lower limit of the peak.")
        Me.NUD_pic_sta_0.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_pic_end_0
        '
        Me.NUD_pic_end_0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_0.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_end_0.Location = New System.Drawing.Point(108, 3)
        Me.NUD_pic_end_0.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_end_0.Name = "NUD_pic_end_0"
        Me.NUD_pic_end_0.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_0.TabIndex = 311
        Me.NUD_pic_end_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_pic_end_0, "Upper limit of the peak.")
        Me.NUD_pic_end_0.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'NUD_intens_0
        '
        Me.NUD_intens_0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_intens_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_intens_0.DecimalPlaces = 2
        Me.NUD_intens_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_intens_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_intens_0.Location = New System.Drawing.Point(169, 3)
        Me.NUD_intens_0.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NUD_intens_0.Name = "NUD_intens_0"
        Me.NUD_intens_0.Size = New System.Drawing.Size(55, 20)
        Me.NUD_intens_0.TabIndex = 311
        Me.NUD_intens_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_intens_0, "Intensity of the peak.")
        '
        'NUD_FWHM_0
        '
        Me.NUD_FWHM_0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_FWHM_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_FWHM_0.DecimalPlaces = 2
        Me.NUD_FWHM_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_FWHM_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_FWHM_0.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_FWHM_0.Location = New System.Drawing.Point(230, 3)
        Me.NUD_FWHM_0.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_FWHM_0.Name = "NUD_FWHM_0"
        Me.NUD_FWHM_0.Size = New System.Drawing.Size(55, 20)
        Me.NUD_FWHM_0.TabIndex = 311
        Me.NUD_FWHM_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_FWHM_0, "Half Width of the peak." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Not used for the moment")
        Me.NUD_FWHM_0.Value = New Decimal(New Integer() {22, 0, 0, 65536})
        '
        'NUD_pic_sta_4
        '
        Me.NUD_pic_sta_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_4.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_sta_4.Location = New System.Drawing.Point(47, 3)
        Me.NUD_pic_sta_4.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_sta_4.Name = "NUD_pic_sta_4"
        Me.NUD_pic_sta_4.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_4.TabIndex = 311
        Me.NUD_pic_sta_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_pic_sta_4, "Lower limit of the peak.")
        Me.NUD_pic_sta_4.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'NUD_pic_end_4
        '
        Me.NUD_pic_end_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_4.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_end_4.Location = New System.Drawing.Point(108, 3)
        Me.NUD_pic_end_4.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_end_4.Name = "NUD_pic_end_4"
        Me.NUD_pic_end_4.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_4.TabIndex = 311
        Me.NUD_pic_end_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_pic_end_4, "Upper limit of the peak.")
        Me.NUD_pic_end_4.Value = New Decimal(New Integer() {55, 0, 0, 0})
        '
        'NUD_intens_4
        '
        Me.NUD_intens_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_intens_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_intens_4.DecimalPlaces = 2
        Me.NUD_intens_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_intens_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_intens_4.Location = New System.Drawing.Point(169, 3)
        Me.NUD_intens_4.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NUD_intens_4.Name = "NUD_intens_4"
        Me.NUD_intens_4.Size = New System.Drawing.Size(55, 20)
        Me.NUD_intens_4.TabIndex = 311
        Me.NUD_intens_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_intens_4, "Intensity of the peak.")
        '
        'NUD_FWHM_4
        '
        Me.NUD_FWHM_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_FWHM_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_FWHM_4.DecimalPlaces = 2
        Me.NUD_FWHM_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_FWHM_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_FWHM_4.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_FWHM_4.Location = New System.Drawing.Point(230, 3)
        Me.NUD_FWHM_4.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_FWHM_4.Name = "NUD_FWHM_4"
        Me.NUD_FWHM_4.Size = New System.Drawing.Size(55, 20)
        Me.NUD_FWHM_4.TabIndex = 311
        Me.NUD_FWHM_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_FWHM_4, "Half Width of the peak." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Not used for the moment")
        Me.NUD_FWHM_4.Value = New Decimal(New Integer() {22, 0, 0, 65536})
        '
        'NUD_pic_sta_3
        '
        Me.NUD_pic_sta_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_3.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_sta_3.Location = New System.Drawing.Point(47, 3)
        Me.NUD_pic_sta_3.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_sta_3.Name = "NUD_pic_sta_3"
        Me.NUD_pic_sta_3.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_3.TabIndex = 311
        Me.NUD_pic_sta_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_pic_sta_3, "Lower limit of the peak.")
        Me.NUD_pic_sta_3.Value = New Decimal(New Integer() {40, 0, 0, 0})
        '
        'NUD_pic_end_3
        '
        Me.NUD_pic_end_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_3.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_end_3.Location = New System.Drawing.Point(108, 3)
        Me.NUD_pic_end_3.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_end_3.Name = "NUD_pic_end_3"
        Me.NUD_pic_end_3.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_3.TabIndex = 311
        Me.NUD_pic_end_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_pic_end_3, "Upper limit of the peak.")
        Me.NUD_pic_end_3.Value = New Decimal(New Integer() {45, 0, 0, 0})
        '
        'NUD_intens_3
        '
        Me.NUD_intens_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_intens_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_intens_3.DecimalPlaces = 2
        Me.NUD_intens_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_intens_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_intens_3.Location = New System.Drawing.Point(169, 3)
        Me.NUD_intens_3.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NUD_intens_3.Name = "NUD_intens_3"
        Me.NUD_intens_3.Size = New System.Drawing.Size(55, 20)
        Me.NUD_intens_3.TabIndex = 311
        Me.NUD_intens_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_intens_3, "Intensity of the peak.")
        '
        'NUD_FWHM_3
        '
        Me.NUD_FWHM_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_FWHM_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_FWHM_3.DecimalPlaces = 2
        Me.NUD_FWHM_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_FWHM_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_FWHM_3.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_FWHM_3.Location = New System.Drawing.Point(230, 3)
        Me.NUD_FWHM_3.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_FWHM_3.Name = "NUD_FWHM_3"
        Me.NUD_FWHM_3.Size = New System.Drawing.Size(55, 20)
        Me.NUD_FWHM_3.TabIndex = 311
        Me.NUD_FWHM_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_FWHM_3, "Half Width of the peak." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Not used for the moment")
        Me.NUD_FWHM_3.Value = New Decimal(New Integer() {22, 0, 0, 65536})
        '
        'NUD_pic_sta_2
        '
        Me.NUD_pic_sta_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_2.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_sta_2.Location = New System.Drawing.Point(47, 3)
        Me.NUD_pic_sta_2.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_sta_2.Name = "NUD_pic_sta_2"
        Me.NUD_pic_sta_2.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_2.TabIndex = 311
        Me.NUD_pic_sta_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_pic_sta_2, "Lower limit of the peak.")
        Me.NUD_pic_sta_2.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'NUD_pic_end_2
        '
        Me.NUD_pic_end_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_2.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_end_2.Location = New System.Drawing.Point(108, 3)
        Me.NUD_pic_end_2.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_end_2.Name = "NUD_pic_end_2"
        Me.NUD_pic_end_2.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_2.TabIndex = 311
        Me.NUD_pic_end_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_pic_end_2, "Upper limit of the peak.")
        Me.NUD_pic_end_2.Value = New Decimal(New Integer() {35, 0, 0, 0})
        '
        'NUD_intens_2
        '
        Me.NUD_intens_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_intens_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_intens_2.DecimalPlaces = 2
        Me.NUD_intens_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_intens_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_intens_2.Location = New System.Drawing.Point(169, 3)
        Me.NUD_intens_2.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NUD_intens_2.Name = "NUD_intens_2"
        Me.NUD_intens_2.Size = New System.Drawing.Size(55, 20)
        Me.NUD_intens_2.TabIndex = 311
        Me.NUD_intens_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_intens_2, "Intensity of the peak.")
        '
        'NUD_FWHM_2
        '
        Me.NUD_FWHM_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_FWHM_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_FWHM_2.DecimalPlaces = 2
        Me.NUD_FWHM_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_FWHM_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_FWHM_2.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_FWHM_2.Location = New System.Drawing.Point(230, 3)
        Me.NUD_FWHM_2.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_FWHM_2.Name = "NUD_FWHM_2"
        Me.NUD_FWHM_2.Size = New System.Drawing.Size(55, 20)
        Me.NUD_FWHM_2.TabIndex = 311
        Me.NUD_FWHM_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_FWHM_2, "Half Width of the peak." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Not used for the moment")
        Me.NUD_FWHM_2.Value = New Decimal(New Integer() {22, 0, 0, 65536})
        '
        'NUD_pic_sta_1
        '
        Me.NUD_pic_sta_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_1.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_sta_1.Location = New System.Drawing.Point(47, 3)
        Me.NUD_pic_sta_1.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_sta_1.Name = "NUD_pic_sta_1"
        Me.NUD_pic_sta_1.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_1.TabIndex = 311
        Me.NUD_pic_sta_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_pic_sta_1, "Lower limit of the peak.")
        Me.NUD_pic_sta_1.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'NUD_pic_end_1
        '
        Me.NUD_pic_end_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_1.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_pic_end_1.Location = New System.Drawing.Point(108, 3)
        Me.NUD_pic_end_1.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_pic_end_1.Name = "NUD_pic_end_1"
        Me.NUD_pic_end_1.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_1.TabIndex = 311
        Me.NUD_pic_end_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_pic_end_1, "Upper limit of the peak.")
        Me.NUD_pic_end_1.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'NUD_intens_1
        '
        Me.NUD_intens_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_intens_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_intens_1.DecimalPlaces = 2
        Me.NUD_intens_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_intens_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_intens_1.Location = New System.Drawing.Point(169, 3)
        Me.NUD_intens_1.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NUD_intens_1.Name = "NUD_intens_1"
        Me.NUD_intens_1.Size = New System.Drawing.Size(55, 20)
        Me.NUD_intens_1.TabIndex = 311
        Me.NUD_intens_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_intens_1, "Intensity of the peak.")
        '
        'NUD_FWHM_1
        '
        Me.NUD_FWHM_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_FWHM_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_FWHM_1.DecimalPlaces = 2
        Me.NUD_FWHM_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_FWHM_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_FWHM_1.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_FWHM_1.Location = New System.Drawing.Point(230, 3)
        Me.NUD_FWHM_1.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_FWHM_1.Name = "NUD_FWHM_1"
        Me.NUD_FWHM_1.Size = New System.Drawing.Size(55, 20)
        Me.NUD_FWHM_1.TabIndex = 311
        Me.NUD_FWHM_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_FWHM_1, "Half Width of the peak." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Not used for the moment")
        Me.NUD_FWHM_1.Value = New Decimal(New Integer() {22, 0, 0, 65536})
        '
        'NUD_Find_Peak_Width
        '
        Me.NUD_Find_Peak_Width.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Find_Peak_Width.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Find_Peak_Width.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NUD_Find_Peak_Width.Location = New System.Drawing.Point(224, 26)
        Me.NUD_Find_Peak_Width.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Find_Peak_Width.Name = "NUD_Find_Peak_Width"
        Me.NUD_Find_Peak_Width.Size = New System.Drawing.Size(70, 20)
        Me.NUD_Find_Peak_Width.TabIndex = 458
        Me.NUD_Find_Peak_Width.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Raman.SetToolTip(Me.NUD_Find_Peak_Width, "Maximum width of the peaks")
        Me.NUD_Find_Peak_Width.Value = New Decimal(New Integer() {150, 0, 0, 0})
        '
        'NUD_nb_peak_to_find
        '
        Me.NUD_nb_peak_to_find.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_nb_peak_to_find.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_nb_peak_to_find.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NUD_nb_peak_to_find.Location = New System.Drawing.Point(106, 26)
        Me.NUD_nb_peak_to_find.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.NUD_nb_peak_to_find.Name = "NUD_nb_peak_to_find"
        Me.NUD_nb_peak_to_find.Size = New System.Drawing.Size(59, 20)
        Me.NUD_nb_peak_to_find.TabIndex = 456
        Me.NUD_nb_peak_to_find.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    End Sub

End Class
