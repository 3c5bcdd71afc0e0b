Partial Class PROFILES
    Inherits System.Windows.Forms.Form

    'NOTA : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Me.ToolTip1.SetToolTip(Me.NUD_alpha_1, "Alpha cell parameter for phase 1")
        Me.NUD_alpha_1.Value = New Decimal(New Integer() {90, 0, 0, 0})
        Me.NUD_beta_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_beta_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_beta_1.DecimalPlaces = 1
        Me.NUD_beta_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_beta_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_beta_1.Location = New System.Drawing.Point(3, 137)
        Me.NUD_beta_1.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_beta_1.Name = "NUD_beta_1"
        Me.NUD_beta_1.Size = New System.Drawing.Size(72, 20)
        Me.NUD_beta_1.TabIndex = 428
        Me.NUD_beta_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_beta_1, "Beta cell parameter for phase 1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.NUD_beta_1.Value = New Decimal(New Integer() {90, 0, 0, 0})
        Me.NUD_gamma_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_gamma_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_gamma_1.DecimalPlaces = 1
        Me.NUD_gamma_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_gamma_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_gamma_1.Location = New System.Drawing.Point(3, 163)
        Me.NUD_gamma_1.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_gamma_1.Name = "NUD_gamma_1"
        Me.NUD_gamma_1.Size = New System.Drawing.Size(72, 20)
        Me.NUD_gamma_1.TabIndex = 426
        Me.NUD_gamma_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_gamma_1, "Gamma cell parameter for phase 1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.NUD_gamma_1.Value = New Decimal(New Integer() {90, 0, 0, 0})
        Me.NUD_SF_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_SF_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_SF_1.DecimalPlaces = 2
        Me.NUD_SF_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_SF_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_SF_1.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_SF_1.Location = New System.Drawing.Point(3, 189)
        Me.NUD_SF_1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_SF_1.Name = "NUD_SF_1"
        Me.NUD_SF_1.Size = New System.Drawing.Size(72, 20)
        Me.NUD_SF_1.TabIndex = 431
        Me.NUD_SF_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_SF_1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Lbl_Nom_Phase_1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Nom_Phase_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Nom_Phase_1.Location = New System.Drawing.Point(3, 212)
        Me.Lbl_Nom_Phase_1.Name = "Lbl_Nom_Phase_1"
        Me.Lbl_Nom_Phase_1.Size = New System.Drawing.Size(72, 13)
        Me.Lbl_Nom_Phase_1.TabIndex = 432
        Me.Lbl_Nom_Phase_1.Text = "1:"
        Me.Label295.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label295.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label295.Location = New System.Drawing.Point(12, 25)
        Me.Label295.Name = "Label295"
        Me.Label295.Size = New System.Drawing.Size(72, 21)
        Me.Label295.TabIndex = 374
        Me.Label295.Text = "Nb. Phases:"
        Me.Label294.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label294.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label294.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label294.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label294.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label294.Location = New System.Drawing.Point(0, 0)
        Me.Label294.Name = "Label294"
        Me.Label294.Size = New System.Drawing.Size(337, 19)
        Me.Label294.TabIndex = 42
        Me.Label294.Text = "Phases Information"
        Me.Label294.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Panel78.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel78.Controls.Add(Me.Pan_9)
        Me.Panel78.Controls.Add(Me.Pan_8)
        Me.Panel78.Controls.Add(Me.Pan_7)
        Me.Panel78.Controls.Add(Me.Pan_6)
        Me.Panel78.Controls.Add(Me.Pan_5)
        Me.Panel78.Controls.Add(Me.Pan_0)
        Me.Panel78.Controls.Add(Me.Pan_4)
        Me.Panel78.Controls.Add(Me.Pan_3)
        Me.Panel78.Controls.Add(Me.Pan_2)
        Me.Panel78.Controls.Add(Me.Pan_1)
        Me.Panel78.Controls.Add(Me.Label303)
        Me.Panel78.Controls.Add(Me.Panel77)
        Me.Panel78.Location = New System.Drawing.Point(166, 3)
        Me.Panel78.Name = "Panel78"
        Me.Panel78.Size = New System.Drawing.Size(519, 349)
        Me.Panel78.TabIndex = 380
        Me.Pan_9.Controls.Add(Me.lbl_9)
        Me.Pan_9.Controls.Add(Me.btn_prof_10)
        Me.Pan_9.Controls.Add(Me.NUD_pic_sta_9)
        Me.Pan_9.Controls.Add(Me.NUD_pic_end_9)
        Me.Pan_9.Controls.Add(Me.NUD_h_9)
        Me.Pan_9.Controls.Add(Me.NUD_k_9)
        Me.Pan_9.Controls.Add(Me.NUD_l_9)
        Me.Pan_9.Controls.Add(Me.NUD_Ph_9)
        Me.Pan_9.Controls.Add(Me.NUD_Zone_9)
        Me.Pan_9.Controls.Add(Me.NUD_intens_9)
        Me.Pan_9.Controls.Add(Me.NUD_FWHM_9)
        Me.Pan_9.Location = New System.Drawing.Point(4, 307)
        Me.Pan_9.Name = "Pan_9"
        Me.Pan_9.Size = New System.Drawing.Size(517, 27)
        Me.Pan_9.TabIndex = 410
        Me.lbl_9.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_9.Location = New System.Drawing.Point(3, 0)
        Me.lbl_9.Name = "lbl_9"
        Me.lbl_9.Size = New System.Drawing.Size(22, 15)
        Me.lbl_9.TabIndex = 339
        Me.lbl_9.Text = "10:"
        Me.btn_prof_10.BackColor = System.Drawing.Color.Silver
        Me.btn_prof_10.FlatAppearance.BorderSize = 0
        Me.btn_prof_10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_prof_10.Location = New System.Drawing.Point(31, 3)
        Me.btn_prof_10.Name = "btn_prof_10"
        Me.btn_prof_10.Size = New System.Drawing.Size(10, 10)
        Me.btn_prof_10.TabIndex = 347
        Me.btn_prof_10.UseVisualStyleBackColor = False
        Me.NUD_pic_sta_9.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_9.DecimalPlaces = 1
        Me.NUD_pic_sta_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_9.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_pic_sta_9.Location = New System.Drawing.Point(47, 3)
        Me.NUD_pic_sta_9.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_pic_sta_9.Name = "NUD_pic_sta_9"
        Me.NUD_pic_sta_9.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_9.TabIndex = 311
        Me.NUD_pic_sta_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_sta_9.Value = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NUD_pic_end_9.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_9.DecimalPlaces = 1
        Me.NUD_pic_end_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_9.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_pic_end_9.Location = New System.Drawing.Point(108, 3)
        Me.NUD_pic_end_9.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_pic_end_9.Name = "NUD_pic_end_9"
        Me.NUD_pic_end_9.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_9.TabIndex = 311
        Me.NUD_pic_end_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_end_9.Value = New Decimal(New Integer() {105, 0, 0, 0})
        Me.NUD_h_9.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_h_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_h_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_h_9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_h_9.Location = New System.Drawing.Point(169, 3)
        Me.NUD_h_9.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_h_9.Name = "NUD_h_9"
        Me.NUD_h_9.Size = New System.Drawing.Size(39, 20)
        Me.NUD_h_9.TabIndex = 311
        Me.NUD_h_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_k_9.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_k_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_k_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_k_9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_k_9.Location = New System.Drawing.Point(214, 3)
        Me.NUD_k_9.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_k_9.Name = "NUD_k_9"
        Me.NUD_k_9.Size = New System.Drawing.Size(39, 20)
        Me.NUD_k_9.TabIndex = 311
        Me.NUD_k_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_l_9.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_l_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_l_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_l_9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_l_9.Location = New System.Drawing.Point(259, 3)
        Me.NUD_l_9.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_l_9.Name = "NUD_l_9"
        Me.NUD_l_9.Size = New System.Drawing.Size(39, 20)
        Me.NUD_l_9.TabIndex = 311
        Me.NUD_l_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Ph_9.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Ph_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Ph_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Ph_9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Ph_9.Location = New System.Drawing.Point(304, 3)
        Me.NUD_Ph_9.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Ph_9.Name = "NUD_Ph_9"
        Me.NUD_Ph_9.Size = New System.Drawing.Size(34, 20)
        Me.NUD_Ph_9.TabIndex = 138
        Me.NUD_Ph_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Zone_9.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Zone_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Zone_9.Enabled = False
        Me.NUD_Zone_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Zone_9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Zone_9.Location = New System.Drawing.Point(344, 3)
        Me.NUD_Zone_9.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Zone_9.Name = "NUD_Zone_9"
        Me.NUD_Zone_9.Size = New System.Drawing.Size(34, 20)
        Me.NUD_Zone_9.TabIndex = 348
        Me.NUD_Zone_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_intens_9.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_intens_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_intens_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_intens_9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_intens_9.Location = New System.Drawing.Point(384, 3)
        Me.NUD_intens_9.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NUD_intens_9.Name = "NUD_intens_9"
        Me.NUD_intens_9.Size = New System.Drawing.Size(60, 20)
        Me.NUD_intens_9.TabIndex = 311
        Me.NUD_intens_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_FWHM_9.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_FWHM_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_FWHM_9.DecimalPlaces = 2
        Me.NUD_FWHM_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_FWHM_9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_FWHM_9.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_FWHM_9.Location = New System.Drawing.Point(450, 3)
        Me.NUD_FWHM_9.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_FWHM_9.Name = "NUD_FWHM_9"
        Me.NUD_FWHM_9.Size = New System.Drawing.Size(62, 20)
        Me.NUD_FWHM_9.TabIndex = 311
        Me.NUD_FWHM_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_FWHM_9.Value = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.Pan_8.Controls.Add(Me.lbl_8)
        Me.Pan_8.Controls.Add(Me.btn_prof_9)
        Me.Pan_8.Controls.Add(Me.NUD_pic_sta_8)
        Me.Pan_8.Controls.Add(Me.NUD_pic_end_8)
        Me.Pan_8.Controls.Add(Me.NUD_h_8)
        Me.Pan_8.Controls.Add(Me.NUD_k_8)
        Me.Pan_8.Controls.Add(Me.NUD_l_8)
        Me.Pan_8.Controls.Add(Me.NUD_Ph_8)
        Me.Pan_8.Controls.Add(Me.NUD_Zone_8)
        Me.Pan_8.Controls.Add(Me.NUD_intens_8)
        Me.Pan_8.Controls.Add(Me.NUD_FWHM_8)
        Me.Pan_8.Location = New System.Drawing.Point(4, 278)
        Me.Pan_8.Name = "Pan_8"
        Me.Pan_8.Size = New System.Drawing.Size(517, 27)
        Me.Pan_8.TabIndex = 410
        Me.lbl_8.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_8.Location = New System.Drawing.Point(3, 0)
        Me.lbl_8.Name = "lbl_8"
        Me.lbl_8.Size = New System.Drawing.Size(22, 15)
        Me.lbl_8.TabIndex = 334
        Me.lbl_8.Text = "9:"
        Me.btn_prof_9.BackColor = System.Drawing.Color.Silver
        Me.btn_prof_9.FlatAppearance.BorderSize = 0
        Me.btn_prof_9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_prof_9.Location = New System.Drawing.Point(31, 3)
        Me.btn_prof_9.Name = "btn_prof_9"
        Me.btn_prof_9.Size = New System.Drawing.Size(10, 10)
        Me.btn_prof_9.TabIndex = 346
        Me.btn_prof_9.UseVisualStyleBackColor = False
        Me.NUD_pic_sta_8.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_8.DecimalPlaces = 1
        Me.NUD_pic_sta_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_8.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_pic_sta_8.Location = New System.Drawing.Point(47, 3)
        Me.NUD_pic_sta_8.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_pic_sta_8.Name = "NUD_pic_sta_8"
        Me.NUD_pic_sta_8.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_8.TabIndex = 311
        Me.NUD_pic_sta_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_sta_8.Value = New Decimal(New Integer() {90, 0, 0, 0})
        Me.NUD_pic_end_8.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_8.DecimalPlaces = 1
        Me.NUD_pic_end_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_8.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_pic_end_8.Location = New System.Drawing.Point(108, 3)
        Me.NUD_pic_end_8.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_pic_end_8.Name = "NUD_pic_end_8"
        Me.NUD_pic_end_8.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_8.TabIndex = 311
        Me.NUD_pic_end_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_end_8.Value = New Decimal(New Integer() {95, 0, 0, 0})
        Me.NUD_h_8.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_h_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_h_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_h_8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_h_8.Location = New System.Drawing.Point(169, 3)
        Me.NUD_h_8.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_h_8.Name = "NUD_h_8"
        Me.NUD_h_8.Size = New System.Drawing.Size(39, 20)
        Me.NUD_h_8.TabIndex = 311
        Me.NUD_h_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_k_8.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_k_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_k_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_k_8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_k_8.Location = New System.Drawing.Point(214, 3)
        Me.NUD_k_8.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_k_8.Name = "NUD_k_8"
        Me.NUD_k_8.Size = New System.Drawing.Size(39, 20)
        Me.NUD_k_8.TabIndex = 311
        Me.NUD_k_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_l_8.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_l_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_l_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_l_8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_l_8.Location = New System.Drawing.Point(259, 3)
        Me.NUD_l_8.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_l_8.Name = "NUD_l_8"
        Me.NUD_l_8.Size = New System.Drawing.Size(39, 20)
        Me.NUD_l_8.TabIndex = 311
        Me.NUD_l_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Ph_8.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Ph_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Ph_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Ph_8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Ph_8.Location = New System.Drawing.Point(304, 3)
        Me.NUD_Ph_8.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Ph_8.Name = "NUD_Ph_8"
        Me.NUD_Ph_8.Size = New System.Drawing.Size(34, 20)
        Me.NUD_Ph_8.TabIndex = 138
        Me.NUD_Ph_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Zone_8.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Zone_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Zone_8.Enabled = False
        Me.NUD_Zone_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Zone_8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Zone_8.Location = New System.Drawing.Point(344, 3)
        Me.NUD_Zone_8.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Zone_8.Name = "NUD_Zone_8"
        Me.NUD_Zone_8.Size = New System.Drawing.Size(34, 20)
        Me.NUD_Zone_8.TabIndex = 348
        Me.NUD_Zone_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_intens_8.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_intens_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_intens_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_intens_8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_intens_8.Location = New System.Drawing.Point(384, 3)
        Me.NUD_intens_8.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NUD_intens_8.Name = "NUD_intens_8"
        Me.NUD_intens_8.Size = New System.Drawing.Size(60, 20)
        Me.NUD_intens_8.TabIndex = 311
        Me.NUD_intens_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_FWHM_8.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_FWHM_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_FWHM_8.DecimalPlaces = 2
        Me.NUD_FWHM_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_FWHM_8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_FWHM_8.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_FWHM_8.Location = New System.Drawing.Point(450, 3)
        Me.NUD_FWHM_8.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_FWHM_8.Name = "NUD_FWHM_8"
        Me.NUD_FWHM_8.Size = New System.Drawing.Size(62, 20)
        Me.NUD_FWHM_8.TabIndex = 311
        Me.NUD_FWHM_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_FWHM_8.Value = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.Pan_7.Controls.Add(Me.lbl_7)
        Me.Pan_7.Controls.Add(Me.btn_prof_8)
        Me.Pan_7.Controls.Add(Me.NUD_pic_sta_7)
        Me.Pan_7.Controls.Add(Me.NUD_pic_end_7)
        Me.Pan_7.Controls.Add(Me.NUD_h_7)
        Me.Pan_7.Controls.Add(Me.NUD_k_7)
        Me.Pan_7.Controls.Add(Me.NUD_l_7)
        Me.Pan_7.Controls.Add(Me.NUD_Ph_7)
        Me.Pan_7.Controls.Add(Me.NUD_Zone_7)
        Me.Pan_7.Controls.Add(Me.NUD_intens_7)
        Me.Pan_7.Controls.Add(Me.NUD_FWHM_7)
        Me.Pan_7.Location = New System.Drawing.Point(4, 249)
        Me.Pan_7.Name = "Pan_7"
        Me.Pan_7.Size = New System.Drawing.Size(517, 27)
        Me.Pan_7.TabIndex = 410
        Me.lbl_7.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_7.Location = New System.Drawing.Point(3, 0)
        Me.lbl_7.Name = "lbl_7"
        Me.lbl_7.Size = New System.Drawing.Size(22, 15)
        Me.lbl_7.TabIndex = 335
        Me.lbl_7.Text = "8:"
        Me.btn_prof_8.BackColor = System.Drawing.Color.Silver
        Me.btn_prof_8.FlatAppearance.BorderSize = 0
        Me.btn_prof_8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_prof_8.Location = New System.Drawing.Point(31, 3)
        Me.btn_prof_8.Name = "btn_prof_8"
        Me.btn_prof_8.Size = New System.Drawing.Size(10, 10)
        Me.btn_prof_8.TabIndex = 340
        Me.btn_prof_8.UseVisualStyleBackColor = False
        Me.NUD_pic_sta_7.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_7.DecimalPlaces = 1
        Me.NUD_pic_sta_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_7.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_pic_sta_7.Location = New System.Drawing.Point(47, 3)
        Me.NUD_pic_sta_7.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_pic_sta_7.Name = "NUD_pic_sta_7"
        Me.NUD_pic_sta_7.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_7.TabIndex = 311
        Me.NUD_pic_sta_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_sta_7.Value = New Decimal(New Integer() {80, 0, 0, 0})
        Me.NUD_pic_end_7.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_7.DecimalPlaces = 1
        Me.NUD_pic_end_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_7.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_pic_end_7.Location = New System.Drawing.Point(108, 3)
        Me.NUD_pic_end_7.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_pic_end_7.Name = "NUD_pic_end_7"
        Me.NUD_pic_end_7.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_7.TabIndex = 311
        Me.NUD_pic_end_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_end_7.Value = New Decimal(New Integer() {85, 0, 0, 0})
        Me.NUD_h_7.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_h_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_h_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_h_7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_h_7.Location = New System.Drawing.Point(169, 3)
        Me.NUD_h_7.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_h_7.Name = "NUD_h_7"
        Me.NUD_h_7.Size = New System.Drawing.Size(39, 20)
        Me.NUD_h_7.TabIndex = 311
        Me.NUD_h_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_k_7.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_k_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_k_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_k_7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_k_7.Location = New System.Drawing.Point(214, 3)
        Me.NUD_k_7.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_k_7.Name = "NUD_k_7"
        Me.NUD_k_7.Size = New System.Drawing.Size(39, 20)
        Me.NUD_k_7.TabIndex = 311
        Me.NUD_k_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_l_7.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_l_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_l_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_l_7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_l_7.Location = New System.Drawing.Point(259, 3)
        Me.NUD_l_7.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_l_7.Name = "NUD_l_7"
        Me.NUD_l_7.Size = New System.Drawing.Size(39, 20)
        Me.NUD_l_7.TabIndex = 311
        Me.NUD_l_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Ph_7.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Ph_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Ph_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Ph_7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Ph_7.Location = New System.Drawing.Point(304, 3)
        Me.NUD_Ph_7.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Ph_7.Name = "NUD_Ph_7"
        Me.NUD_Ph_7.Size = New System.Drawing.Size(34, 20)
        Me.NUD_Ph_7.TabIndex = 138
        Me.NUD_Ph_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Zone_7.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Zone_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Zone_7.Enabled = False
        Me.NUD_Zone_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Zone_7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Zone_7.Location = New System.Drawing.Point(344, 3)
        Me.NUD_Zone_7.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Zone_7.Name = "NUD_Zone_7"
        Me.NUD_Zone_7.Size = New System.Drawing.Size(34, 20)
        Me.NUD_Zone_7.TabIndex = 341
        Me.NUD_Zone_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_intens_7.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_intens_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_intens_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_intens_7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_intens_7.Location = New System.Drawing.Point(384, 3)
        Me.NUD_intens_7.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NUD_intens_7.Name = "NUD_intens_7"
        Me.NUD_intens_7.Size = New System.Drawing.Size(60, 20)
        Me.NUD_intens_7.TabIndex = 311
        Me.NUD_intens_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_FWHM_7.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_FWHM_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_FWHM_7.DecimalPlaces = 2
        Me.NUD_FWHM_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_FWHM_7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_FWHM_7.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_FWHM_7.Location = New System.Drawing.Point(450, 3)
        Me.NUD_FWHM_7.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_FWHM_7.Name = "NUD_FWHM_7"
        Me.NUD_FWHM_7.Size = New System.Drawing.Size(62, 20)
        Me.NUD_FWHM_7.TabIndex = 311
        Me.NUD_FWHM_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_FWHM_7.Value = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.Pan_6.Controls.Add(Me.lbl_6)
        Me.Pan_6.Controls.Add(Me.btn_prof_7)
        Me.Pan_6.Controls.Add(Me.NUD_pic_sta_6)
        Me.Pan_6.Controls.Add(Me.NUD_pic_end_6)
        Me.Pan_6.Controls.Add(Me.NUD_h_6)
        Me.Pan_6.Controls.Add(Me.NUD_k_6)
        Me.Pan_6.Controls.Add(Me.NUD_l_6)
        Me.Pan_6.Controls.Add(Me.NUD_Ph_6)
        Me.Pan_6.Controls.Add(Me.NUD_Zone_6)
        Me.Pan_6.Controls.Add(Me.NUD_intens_6)
        Me.Pan_6.Controls.Add(Me.NUD_FWHM_6)
        Me.Pan_6.Location = New System.Drawing.Point(4, 220)
        Me.Pan_6.Name = "Pan_6"
        Me.Pan_6.Size = New System.Drawing.Size(517, 27)
        Me.Pan_6.TabIndex = 410
        Me.lbl_6.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_6.Location = New System.Drawing.Point(3, 0)
        Me.lbl_6.Name = "lbl_6"
        Me.lbl_6.Size = New System.Drawing.Size(22, 15)
        Me.lbl_6.TabIndex = 336
        Me.lbl_6.Text = "7:"
        Me.btn_prof_7.BackColor = System.Drawing.Color.Silver
        Me.btn_prof_7.FlatAppearance.BorderSize = 0
        Me.btn_prof_7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_prof_7.Location = New System.Drawing.Point(31, 3)
        Me.btn_prof_7.Name = "btn_prof_7"
        Me.btn_prof_7.Size = New System.Drawing.Size(10, 10)
        Me.btn_prof_7.TabIndex = 341
        Me.btn_prof_7.UseVisualStyleBackColor = False
        Me.NUD_pic_sta_6.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_6.DecimalPlaces = 1
        Me.NUD_pic_sta_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_6.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_pic_sta_6.Location = New System.Drawing.Point(47, 3)
        Me.NUD_pic_sta_6.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_pic_sta_6.Name = "NUD_pic_sta_6"
        Me.NUD_pic_sta_6.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_6.TabIndex = 311
        Me.NUD_pic_sta_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_sta_6.Value = New Decimal(New Integer() {70, 0, 0, 0})
        Me.NUD_pic_end_6.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_6.DecimalPlaces = 1
        Me.NUD_pic_end_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_6.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_pic_end_6.Location = New System.Drawing.Point(108, 3)
        Me.NUD_pic_end_6.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_pic_end_6.Name = "NUD_pic_end_6"
        Me.NUD_pic_end_6.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_6.TabIndex = 311
        Me.NUD_pic_end_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_end_6.Value = New Decimal(New Integer() {75, 0, 0, 0})
        Me.NUD_h_6.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_h_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_h_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_h_6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_h_6.Location = New System.Drawing.Point(169, 3)
        Me.NUD_h_6.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_h_6.Name = "NUD_h_6"
        Me.NUD_h_6.Size = New System.Drawing.Size(39, 20)
        Me.NUD_h_6.TabIndex = 311
        Me.NUD_h_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_k_6.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_k_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_k_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_k_6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_k_6.Location = New System.Drawing.Point(214, 3)
        Me.NUD_k_6.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_k_6.Name = "NUD_k_6"
        Me.NUD_k_6.Size = New System.Drawing.Size(39, 20)
        Me.NUD_k_6.TabIndex = 311
        Me.NUD_k_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_l_6.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_l_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_l_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_l_6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_l_6.Location = New System.Drawing.Point(259, 3)
        Me.NUD_l_6.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_l_6.Name = "NUD_l_6"
        Me.NUD_l_6.Size = New System.Drawing.Size(39, 20)
        Me.NUD_l_6.TabIndex = 311
        Me.NUD_l_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Ph_6.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Ph_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Ph_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Ph_6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Ph_6.Location = New System.Drawing.Point(304, 3)
        Me.NUD_Ph_6.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Ph_6.Name = "NUD_Ph_6"
        Me.NUD_Ph_6.Size = New System.Drawing.Size(34, 20)
        Me.NUD_Ph_6.TabIndex = 138
        Me.NUD_Ph_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Zone_6.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Zone_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Zone_6.Enabled = False
        Me.NUD_Zone_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Zone_6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Zone_6.Location = New System.Drawing.Point(344, 3)
        Me.NUD_Zone_6.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Zone_6.Name = "NUD_Zone_6"
        Me.NUD_Zone_6.Size = New System.Drawing.Size(34, 20)
        Me.NUD_Zone_6.TabIndex = 342
        Me.NUD_Zone_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_intens_6.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_intens_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_intens_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_intens_6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_intens_6.Location = New System.Drawing.Point(384, 3)
        Me.NUD_intens_6.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NUD_intens_6.Name = "NUD_intens_6"
        Me.NUD_intens_6.Size = New System.Drawing.Size(60, 20)
        Me.NUD_intens_6.TabIndex = 311
        Me.NUD_intens_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_FWHM_6.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_FWHM_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_FWHM_6.DecimalPlaces = 2
        Me.NUD_FWHM_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_FWHM_6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_FWHM_6.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_FWHM_6.Location = New System.Drawing.Point(450, 3)
        Me.NUD_FWHM_6.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_FWHM_6.Name = "NUD_FWHM_6"
        Me.NUD_FWHM_6.Size = New System.Drawing.Size(62, 20)
        Me.NUD_FWHM_6.TabIndex = 311
        Me.NUD_FWHM_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_FWHM_6.Value = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.Pan_5.Controls.Add(Me.lbl_5)
        Me.Pan_5.Controls.Add(Me.btn_prof_6)
        Me.Pan_5.Controls.Add(Me.NUD_pic_sta_5)
        Me.Pan_5.Controls.Add(Me.NUD_pic_end_5)
        Me.Pan_5.Controls.Add(Me.NUD_h_5)
        Me.Pan_5.Controls.Add(Me.NUD_k_5)
        Me.Pan_5.Controls.Add(Me.NUD_l_5)
        Me.Pan_5.Controls.Add(Me.NUD_Ph_5)
        Me.Pan_5.Controls.Add(Me.NUD_Zone_5)
        Me.Pan_5.Controls.Add(Me.NUD_intens_5)
        Me.Pan_5.Controls.Add(Me.NUD_FWHM_5)
        Me.Pan_5.Controls.Add(Me.PictureBox2)
        Me.Pan_5.Location = New System.Drawing.Point(4, 191)
        Me.Pan_5.Name = "Pan_5"
        Me.Pan_5.Size = New System.Drawing.Size(517, 27)
        Me.Pan_5.TabIndex = 414
        Me.lbl_5.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_5.Location = New System.Drawing.Point(3, 0)
        Me.lbl_5.Name = "lbl_5"
        Me.lbl_5.Size = New System.Drawing.Size(22, 15)
        Me.lbl_5.TabIndex = 338
        Me.lbl_5.Text = "6:"
        Me.btn_prof_6.BackColor = System.Drawing.Color.Silver
        Me.btn_prof_6.FlatAppearance.BorderSize = 0
        Me.btn_prof_6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_prof_6.Location = New System.Drawing.Point(31, 3)
        Me.btn_prof_6.Name = "btn_prof_6"
        Me.btn_prof_6.Size = New System.Drawing.Size(10, 10)
        Me.btn_prof_6.TabIndex = 342
        Me.btn_prof_6.UseVisualStyleBackColor = False
        Me.NUD_pic_sta_5.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_5.DecimalPlaces = 1
        Me.NUD_pic_sta_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_5.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_pic_sta_5.Location = New System.Drawing.Point(47, 3)
        Me.NUD_pic_sta_5.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_pic_sta_5.Name = "NUD_pic_sta_5"
        Me.NUD_pic_sta_5.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_5.TabIndex = 311
        Me.NUD_pic_sta_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_sta_5.Value = New Decimal(New Integer() {60, 0, 0, 0})
        Me.NUD_pic_end_5.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_5.DecimalPlaces = 1
        Me.NUD_pic_end_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_5.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_pic_end_5.Location = New System.Drawing.Point(108, 3)
        Me.NUD_pic_end_5.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_pic_end_5.Name = "NUD_pic_end_5"
        Me.NUD_pic_end_5.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_5.TabIndex = 311
        Me.NUD_pic_end_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_end_5.Value = New Decimal(New Integer() {65, 0, 0, 0})
        Me.NUD_h_5.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_h_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_h_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_h_5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_h_5.Location = New System.Drawing.Point(169, 3)
        Me.NUD_h_5.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_h_5.Name = "NUD_h_5"
        Me.NUD_h_5.Size = New System.Drawing.Size(39, 20)
        Me.NUD_h_5.TabIndex = 311
        Me.NUD_h_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_k_5.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_k_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_k_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_k_5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_k_5.Location = New System.Drawing.Point(214, 3)
        Me.NUD_k_5.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_k_5.Name = "NUD_k_5"
        Me.NUD_k_5.Size = New System.Drawing.Size(39, 20)
        Me.NUD_k_5.TabIndex = 311
        Me.NUD_k_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_l_5.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_l_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_l_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_l_5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_l_5.Location = New System.Drawing.Point(259, 3)
        Me.NUD_l_5.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_l_5.Name = "NUD_l_5"
        Me.NUD_l_5.Size = New System.Drawing.Size(39, 20)
        Me.NUD_l_5.TabIndex = 311
        Me.NUD_l_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Ph_5.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Ph_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Ph_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Ph_5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Ph_5.Location = New System.Drawing.Point(304, 3)
        Me.NUD_Ph_5.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Ph_5.Name = "NUD_Ph_5"
        Me.NUD_Ph_5.Size = New System.Drawing.Size(34, 20)
        Me.NUD_Ph_5.TabIndex = 138
        Me.NUD_Ph_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Zone_5.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Zone_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Zone_5.Enabled = False
        Me.NUD_Zone_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Zone_5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Zone_5.Location = New System.Drawing.Point(344, 3)
        Me.NUD_Zone_5.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Zone_5.Name = "NUD_Zone_5"
        Me.NUD_Zone_5.Size = New System.Drawing.Size(34, 20)
        Me.NUD_Zone_5.TabIndex = 395
        Me.NUD_Zone_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_intens_5.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_intens_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_intens_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_intens_5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_intens_5.Location = New System.Drawing.Point(384, 3)
        Me.NUD_intens_5.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.NUD_intens_5.Name = "NUD_intens_5"
        Me.NUD_intens_5.Size = New System.Drawing.Size(60, 20)
        Me.NUD_intens_5.TabIndex = 311
        Me.NUD_intens_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_FWHM_5.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_FWHM_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_FWHM_5.DecimalPlaces = 2
        Me.NUD_FWHM_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_FWHM_5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_FWHM_5.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_FWHM_5.Location = New System.Drawing.Point(450, 3)
        Me.NUD_FWHM_5.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_FWHM_5.Name = "NUD_FWHM_5"
        Me.NUD_FWHM_5.Size = New System.Drawing.Size(62, 20)
        Me.NUD_FWHM_5.TabIndex = 311
        Me.NUD_FWHM_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_FWHM_5.Value = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox2.Location = New System.Drawing.Point(3, 29)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(25, 53)
        Me.PictureBox2.TabIndex = 394
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        Me.Pan_0.Controls.Add(Me.lbl_0)
        Me.Pan_0.Controls.Add(Me.btn_prof_1)
        Me.Pan_0.Controls.Add(Me.NUD_pic_sta_0)
        Me.Pan_0.Controls.Add(Me.NUD_pic_end_0)
        Me.Pan_0.Controls.Add(Me.NUD_h_0)
        Me.Pan_0.Controls.Add(Me.NUD_k_0)
        Me.Pan_0.Controls.Add(Me.NUD_l_0)
        Me.Pan_0.Controls.Add(Me.NUD_Ph_0)
        Me.Pan_0.Controls.Add(Me.NUD_Zone_0)
        Me.Pan_0.Controls.Add(Me.NUD_intens_0)
        Me.Pan_0.Controls.Add(Me.NUD_FWHM_0)
        Me.Pan_0.Location = New System.Drawing.Point(4, 46)
        Me.Pan_0.Name = "Pan_0"
        Me.Pan_0.Size = New System.Drawing.Size(517, 27)
        Me.Pan_0.TabIndex = 410
        Me.lbl_0.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_0.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_0.Location = New System.Drawing.Point(3, 0)
        Me.lbl_0.Name = "lbl_0"
        Me.lbl_0.Size = New System.Drawing.Size(22, 15)
        Me.lbl_0.TabIndex = 314
        Me.lbl_0.Text = "1:"
        Me.btn_prof_1.BackColor = System.Drawing.Color.Silver
        Me.btn_prof_1.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btn_prof_1.FlatAppearance.BorderSize = 0
        Me.btn_prof_1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_prof_1.Location = New System.Drawing.Point(31, 3)
        Me.btn_prof_1.Name = "btn_prof_1"
        Me.btn_prof_1.Size = New System.Drawing.Size(10, 10)
        Me.btn_prof_1.TabIndex = 317
        Me.btn_prof_1.UseVisualStyleBackColor = False
        Me.NUD_pic_sta_0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_0.DecimalPlaces = 1
        Me.NUD_pic_sta_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_0.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_pic_sta_0.Location = New System.Drawing.Point(47, 3)
        Me.NUD_pic_sta_0.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_pic_sta_0.Name = "NUD_pic_sta_0"
        Me.NUD_pic_sta_0.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_0.TabIndex = 311
        Me.NUD_pic_sta_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_sta_0.Value = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_pic_end_0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_0.DecimalPlaces = 1
        Me.NUD_pic_end_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_0.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_pic_end_0.Location = New System.Drawing.Point(108, 3)
        Me.NUD_pic_end_0.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_pic_end_0.Name = "NUD_pic_end_0"
        Me.NUD_pic_end_0.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_0.TabIndex = 311
        Me.NUD_pic_end_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_pic_end_0.Value = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_h_0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_h_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_h_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_h_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_h_0.Location = New System.Drawing.Point(169, 3)
    End Sub

End Class
