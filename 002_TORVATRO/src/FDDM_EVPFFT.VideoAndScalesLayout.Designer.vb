Partial Class FDDM_EVPFFT
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        '
        'Label54
        '
        Me.Label54.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label54.Location = New System.Drawing.Point(11, 96)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(135, 15)
        Me.Label54.TabIndex = 410
        Me.Label54.Text = "Current phasis/material"
        '
        'Panel14
        '
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.Panel2)
        Me.Panel14.Controls.Add(Me.Panel6)
        Me.Panel14.Controls.Add(Me.Label94)
        Me.Panel14.Location = New System.Drawing.Point(3, 3)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(841, 642)
        Me.Panel14.TabIndex = 533
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.NUD_video_FPS)
        Me.Panel2.Controls.Add(Me.Label34)
        Me.Panel2.Controls.Add(Me.btn_hollywood)
        Me.Panel2.Controls.Add(Me.Panel11)
        Me.Panel2.Controls.Add(Me.Label73)
        Me.Panel2.Location = New System.Drawing.Point(453, 46)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(382, 532)
        Me.Panel2.TabIndex = 536
        '
        'NUD_video_FPS
        '
        Me.NUD_video_FPS.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_video_FPS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_video_FPS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_video_FPS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_video_FPS.Location = New System.Drawing.Point(100, 277)
        Me.NUD_video_FPS.Maximum = New Decimal(New Integer() {48, 0, 0, 0})
        Me.NUD_video_FPS.Name = "NUD_video_FPS"
        Me.NUD_video_FPS.Size = New System.Drawing.Size(71, 20)
        Me.NUD_video_FPS.TabIndex = 537
        Me.NUD_video_FPS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_video_FPS.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label34.Location = New System.Drawing.Point(33, 279)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(64, 15)
        Me.Label34.TabIndex = 536
        Me.Label34.Text = "Frames / s:"
        '
        'btn_hollywood
        '
        Me.btn_hollywood.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_hollywood.FlatAppearance.BorderSize = 0
        Me.btn_hollywood.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_hollywood.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_hollywood.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_hollywood.Location = New System.Drawing.Point(3, 311)
        Me.btn_hollywood.Name = "btn_hollywood"
        Me.btn_hollywood.Size = New System.Drawing.Size(374, 36)
        Me.btn_hollywood.TabIndex = 535
        Me.btn_hollywood.Text = "Make Movie"
        Me.btn_hollywood.UseVisualStyleBackColor = False
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.Transparent
        Me.Panel11.Controls.Add(Me.RB_Video_rhoSDD)
        Me.Panel11.Controls.Add(Me.RB_Video_Energy)
        Me.Panel11.Controls.Add(Me.NUD_Video_omega_pl_i)
        Me.Panel11.Controls.Add(Me.RB_Video_Omega_PL)
        Me.Panel11.Controls.Add(Me.NUD_Video_omega_el_i)
        Me.Panel11.Controls.Add(Me.RB_Video_Omega_EL)
        Me.Panel11.Controls.Add(Me.NUD_Video_Epsilon_j)
        Me.Panel11.Controls.Add(Me.NUD_Video_Epsilon_i)
        Me.Panel11.Controls.Add(Me.RB_Video_Epsilon_ij)
        Me.Panel11.Controls.Add(Me.RB_Video_Epsilon_vM)
        Me.Panel11.Controls.Add(Me.NUD_Video_Sigma_j)
        Me.Panel11.Controls.Add(Me.NUD_Video_Sigma_i)
        Me.Panel11.Controls.Add(Me.RB_Video_Sigma_ij)
        Me.Panel11.Controls.Add(Me.RB_Video_Sigma_vM)
        Me.Panel11.Controls.Add(Me.NUD_Video_theta_j)
        Me.Panel11.Controls.Add(Me.NUD_Video_theta_i)
        Me.Panel11.Controls.Add(Me.RB_Video_Theta_ij)
        Me.Panel11.Controls.Add(Me.RB_Video_Theta)
        Me.Panel11.Controls.Add(Me.NUD_Video_alpha_j)
        Me.Panel11.Controls.Add(Me.NUD_Video_alpha_i)
        Me.Panel11.Controls.Add(Me.RB_Video_Alpha_ij)
        Me.Panel11.Controls.Add(Me.Label39)
        Me.Panel11.Controls.Add(Me.RB_Video_Alpha)
        Me.Panel11.Controls.Add(Me.Label42)
        Me.Panel11.Location = New System.Drawing.Point(4, 22)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(374, 236)
        Me.Panel11.TabIndex = 463
        '
        'RB_Video_rhoSDD
        '
        Me.RB_Video_rhoSDD.AutoSize = True
        Me.RB_Video_rhoSDD.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_Video_rhoSDD.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Video_rhoSDD.Location = New System.Drawing.Point(43, 201)
        Me.RB_Video_rhoSDD.Name = "RB_Video_rhoSDD"
        Me.RB_Video_rhoSDD.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RB_Video_rhoSDD.Size = New System.Drawing.Size(69, 19)
        Me.RB_Video_rhoSDD.TabIndex = 558
        Me.RB_Video_rhoSDD.Text = "RhoSSD"
        Me.RB_Video_rhoSDD.UseVisualStyleBackColor = True
        '
        'RB_Video_Energy
        '
        Me.RB_Video_Energy.AutoSize = True
        Me.RB_Video_Energy.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_Video_Energy.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Video_Energy.Location = New System.Drawing.Point(32, 176)
        Me.RB_Video_Energy.Name = "RB_Video_Energy"
        Me.RB_Video_Energy.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RB_Video_Energy.Size = New System.Drawing.Size(80, 19)
        Me.RB_Video_Energy.TabIndex = 557
        Me.RB_Video_Energy.Text = ".Energy El"
        Me.RB_Video_Energy.UseVisualStyleBackColor = True
        '
        'NUD_Video_omega_pl_i
        '
        Me.NUD_Video_omega_pl_i.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Video_omega_pl_i.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Video_omega_pl_i.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Video_omega_pl_i.Location = New System.Drawing.Point(121, 152)
        Me.NUD_Video_omega_pl_i.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_Video_omega_pl_i.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Video_omega_pl_i.Name = "NUD_Video_omega_pl_i"
        Me.NUD_Video_omega_pl_i.Size = New System.Drawing.Size(47, 20)
        Me.NUD_Video_omega_pl_i.TabIndex = 556
        Me.NUD_Video_omega_pl_i.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Video_omega_pl_i.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'RB_Video_Omega_PL
        '
        Me.RB_Video_Omega_PL.AutoSize = True
        Me.RB_Video_Omega_PL.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_Video_Omega_PL.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Video_Omega_PL.Location = New System.Drawing.Point(31, 151)
        Me.RB_Video_Omega_PL.Name = "RB_Video_Omega_PL"
        Me.RB_Video_Omega_PL.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RB_Video_Omega_PL.Size = New System.Drawing.Size(81, 19)
        Me.RB_Video_Omega_PL.TabIndex = 554
        Me.RB_Video_Omega_PL.Text = ".Omega Pl"
        Me.RB_Video_Omega_PL.UseVisualStyleBackColor = True
        '
        'NUD_Video_omega_el_i
        '
        Me.NUD_Video_omega_el_i.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Video_omega_el_i.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Video_omega_el_i.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Video_omega_el_i.Location = New System.Drawing.Point(121, 127)
        Me.NUD_Video_omega_el_i.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_Video_omega_el_i.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Video_omega_el_i.Name = "NUD_Video_omega_el_i"
        Me.NUD_Video_omega_el_i.Size = New System.Drawing.Size(47, 20)
        Me.NUD_Video_omega_el_i.TabIndex = 553
        Me.NUD_Video_omega_el_i.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Video_omega_el_i.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'RB_Video_Omega_EL
        '
        Me.RB_Video_Omega_EL.AutoSize = True
        Me.RB_Video_Omega_EL.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_Video_Omega_EL.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Video_Omega_EL.Location = New System.Drawing.Point(31, 126)
        Me.RB_Video_Omega_EL.Name = "RB_Video_Omega_EL"
        Me.RB_Video_Omega_EL.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RB_Video_Omega_EL.Size = New System.Drawing.Size(81, 19)
        Me.RB_Video_Omega_EL.TabIndex = 551
        Me.RB_Video_Omega_EL.Text = ".Omega El"
        Me.RB_Video_Omega_EL.UseVisualStyleBackColor = True
        '
        'NUD_Video_Epsilon_j
        '
        Me.NUD_Video_Epsilon_j.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Video_Epsilon_j.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Video_Epsilon_j.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Video_Epsilon_j.Location = New System.Drawing.Point(174, 52)
        Me.NUD_Video_Epsilon_j.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_Video_Epsilon_j.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Video_Epsilon_j.Name = "NUD_Video_Epsilon_j"
        Me.NUD_Video_Epsilon_j.Size = New System.Drawing.Size(47, 20)
        Me.NUD_Video_Epsilon_j.TabIndex = 549
        Me.NUD_Video_Epsilon_j.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Video_Epsilon_j.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NUD_Video_Epsilon_i
        '
        Me.NUD_Video_Epsilon_i.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Video_Epsilon_i.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Video_Epsilon_i.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Video_Epsilon_i.Location = New System.Drawing.Point(121, 52)
        Me.NUD_Video_Epsilon_i.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_Video_Epsilon_i.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Video_Epsilon_i.Name = "NUD_Video_Epsilon_i"
        Me.NUD_Video_Epsilon_i.Size = New System.Drawing.Size(47, 20)
        Me.NUD_Video_Epsilon_i.TabIndex = 550
        Me.NUD_Video_Epsilon_i.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Video_Epsilon_i.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'RB_Video_Epsilon_ij
        '
        Me.RB_Video_Epsilon_ij.AutoSize = True
        Me.RB_Video_Epsilon_ij.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_Video_Epsilon_ij.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Video_Epsilon_ij.Location = New System.Drawing.Point(35, 51)
        Me.RB_Video_Epsilon_ij.Name = "RB_Video_Epsilon_ij"
        Me.RB_Video_Epsilon_ij.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RB_Video_Epsilon_ij.Size = New System.Drawing.Size(77, 19)
        Me.RB_Video_Epsilon_ij.TabIndex = 548
        Me.RB_Video_Epsilon_ij.Text = "Epsilon_ij"
        Me.RB_Video_Epsilon_ij.UseVisualStyleBackColor = True
        '
        'RB_Video_Epsilon_vM
        '
        Me.RB_Video_Epsilon_vM.AutoSize = True
        Me.RB_Video_Epsilon_vM.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_Video_Epsilon_vM.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Video_Epsilon_vM.Location = New System.Drawing.Point(261, 51)
        Me.RB_Video_Epsilon_vM.Name = "RB_Video_Epsilon_vM"
        Me.RB_Video_Epsilon_vM.Size = New System.Drawing.Size(84, 19)
        Me.RB_Video_Epsilon_vM.TabIndex = 547
        Me.RB_Video_Epsilon_vM.Text = "Epsilon vM"
        Me.RB_Video_Epsilon_vM.UseVisualStyleBackColor = True
        '
        'NUD_Video_Sigma_j
        '
        Me.NUD_Video_Sigma_j.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Video_Sigma_j.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Video_Sigma_j.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Video_Sigma_j.Location = New System.Drawing.Point(174, 27)
        Me.NUD_Video_Sigma_j.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_Video_Sigma_j.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Video_Sigma_j.Name = "NUD_Video_Sigma_j"
        Me.NUD_Video_Sigma_j.Size = New System.Drawing.Size(47, 20)
        Me.NUD_Video_Sigma_j.TabIndex = 545
        Me.NUD_Video_Sigma_j.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Video_Sigma_j.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NUD_Video_Sigma_i
        '
        Me.NUD_Video_Sigma_i.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Video_Sigma_i.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Video_Sigma_i.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Video_Sigma_i.Location = New System.Drawing.Point(121, 27)
        Me.NUD_Video_Sigma_i.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_Video_Sigma_i.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Video_Sigma_i.Name = "NUD_Video_Sigma_i"
        Me.NUD_Video_Sigma_i.Size = New System.Drawing.Size(47, 20)
        Me.NUD_Video_Sigma_i.TabIndex = 546
        Me.NUD_Video_Sigma_i.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Video_Sigma_i.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'RB_Video_Sigma_ij
        '
        Me.RB_Video_Sigma_ij.AutoSize = True
        Me.RB_Video_Sigma_ij.Checked = True
        Me.RB_Video_Sigma_ij.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_Video_Sigma_ij.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Video_Sigma_ij.Location = New System.Drawing.Point(40, 26)
        Me.RB_Video_Sigma_ij.Name = "RB_Video_Sigma_ij"
        Me.RB_Video_Sigma_ij.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RB_Video_Sigma_ij.Size = New System.Drawing.Size(72, 19)
        Me.RB_Video_Sigma_ij.TabIndex = 544
        Me.RB_Video_Sigma_ij.TabStop = True
        Me.RB_Video_Sigma_ij.Text = "Sigma_ij"
        Me.RB_Video_Sigma_ij.UseVisualStyleBackColor = True
        '
        'RB_Video_Sigma_vM
        '
        Me.RB_Video_Sigma_vM.AutoSize = True
        Me.RB_Video_Sigma_vM.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_Video_Sigma_vM.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Video_Sigma_vM.Location = New System.Drawing.Point(261, 26)
        Me.RB_Video_Sigma_vM.Name = "RB_Video_Sigma_vM"
        Me.RB_Video_Sigma_vM.Size = New System.Drawing.Size(79, 19)
        Me.RB_Video_Sigma_vM.TabIndex = 543
        Me.RB_Video_Sigma_vM.Text = "Sigma vM"
        Me.RB_Video_Sigma_vM.UseVisualStyleBackColor = True
        '
        'NUD_Video_theta_j
        '
        Me.NUD_Video_theta_j.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Video_theta_j.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Video_theta_j.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Video_theta_j.Location = New System.Drawing.Point(174, 102)
        Me.NUD_Video_theta_j.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_Video_theta_j.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Video_theta_j.Name = "NUD_Video_theta_j"
        Me.NUD_Video_theta_j.Size = New System.Drawing.Size(47, 20)
        Me.NUD_Video_theta_j.TabIndex = 541
        Me.NUD_Video_theta_j.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Video_theta_j.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NUD_Video_theta_i
        '
        Me.NUD_Video_theta_i.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Video_theta_i.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Video_theta_i.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Video_theta_i.Location = New System.Drawing.Point(121, 102)
        Me.NUD_Video_theta_i.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_Video_theta_i.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Video_theta_i.Name = "NUD_Video_theta_i"
        Me.NUD_Video_theta_i.Size = New System.Drawing.Size(47, 20)
        Me.NUD_Video_theta_i.TabIndex = 542
        Me.NUD_Video_theta_i.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Video_theta_i.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'RB_Video_Theta_ij
        '
        Me.RB_Video_Theta_ij.AutoSize = True
        Me.RB_Video_Theta_ij.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_Video_Theta_ij.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Video_Theta_ij.Location = New System.Drawing.Point(44, 101)
        Me.RB_Video_Theta_ij.Name = "RB_Video_Theta_ij"
        Me.RB_Video_Theta_ij.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RB_Video_Theta_ij.Size = New System.Drawing.Size(68, 19)
        Me.RB_Video_Theta_ij.TabIndex = 540
        Me.RB_Video_Theta_ij.Text = "theta_ij"
        Me.RB_Video_Theta_ij.UseVisualStyleBackColor = True
        '
        'RB_Video_Theta
        '
        Me.RB_Video_Theta.AutoSize = True
        Me.RB_Video_Theta.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_Video_Theta.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Video_Theta.Location = New System.Drawing.Point(261, 101)
        Me.RB_Video_Theta.Name = "RB_Video_Theta"
        Me.RB_Video_Theta.Size = New System.Drawing.Size(67, 19)
        Me.RB_Video_Theta.TabIndex = 539
        Me.RB_Video_Theta.Text = "||theta||"
        Me.RB_Video_Theta.UseVisualStyleBackColor = True
        '
        'NUD_Video_alpha_j
        '
        Me.NUD_Video_alpha_j.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Video_alpha_j.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Video_alpha_j.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Video_alpha_j.Location = New System.Drawing.Point(174, 77)
        Me.NUD_Video_alpha_j.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_Video_alpha_j.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Video_alpha_j.Name = "NUD_Video_alpha_j"
        Me.NUD_Video_alpha_j.Size = New System.Drawing.Size(47, 20)
        Me.NUD_Video_alpha_j.TabIndex = 538
        Me.NUD_Video_alpha_j.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Video_alpha_j.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NUD_Video_alpha_i
        '
        Me.NUD_Video_alpha_i.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Video_alpha_i.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Video_alpha_i.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Video_alpha_i.Location = New System.Drawing.Point(121, 77)
        Me.NUD_Video_alpha_i.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_Video_alpha_i.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Video_alpha_i.Name = "NUD_Video_alpha_i"
        Me.NUD_Video_alpha_i.Size = New System.Drawing.Size(47, 20)
        Me.NUD_Video_alpha_i.TabIndex = 538
        Me.NUD_Video_alpha_i.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Video_alpha_i.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'RB_Video_Alpha_ij
        '
        Me.RB_Video_Alpha_ij.AutoSize = True
        Me.RB_Video_Alpha_ij.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_Video_Alpha_ij.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Video_Alpha_ij.Location = New System.Drawing.Point(45, 76)
        Me.RB_Video_Alpha_ij.Name = "RB_Video_Alpha_ij"
        Me.RB_Video_Alpha_ij.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RB_Video_Alpha_ij.Size = New System.Drawing.Size(67, 19)
        Me.RB_Video_Alpha_ij.TabIndex = 537
        Me.RB_Video_Alpha_ij.Text = "alpha_ij"
        Me.RB_Video_Alpha_ij.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label39.Location = New System.Drawing.Point(133, 7)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(10, 15)
        Me.Label39.TabIndex = 452
        Me.Label39.Text = "i"
        '
        'RB_Video_Alpha
        '
        Me.RB_Video_Alpha.AutoSize = True
        Me.RB_Video_Alpha.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_Video_Alpha.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Video_Alpha.Location = New System.Drawing.Point(261, 76)
        Me.RB_Video_Alpha.Name = "RB_Video_Alpha"
        Me.RB_Video_Alpha.Size = New System.Drawing.Size(66, 19)
        Me.RB_Video_Alpha.TabIndex = 536
        Me.RB_Video_Alpha.Text = "||alpha||"
        Me.RB_Video_Alpha.UseVisualStyleBackColor = True
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label42.Location = New System.Drawing.Point(186, 7)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(10, 15)
        Me.Label42.TabIndex = 455
        Me.Label42.Text = "j"
        '
        'Label73
        '
        Me.Label73.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label73.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label73.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label73.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label73.Location = New System.Drawing.Point(0, 0)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(380, 19)
        Me.Label73.TabIndex = 42
        Me.Label73.Text = "Video Maker"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.btn_redraw_maps)
        Me.Panel6.Controls.Add(Me.Panel_scales)
        Me.Panel6.Controls.Add(Me.Label106)
        Me.Panel6.Controls.Add(Me.NUD_Smooth)
        Me.Panel6.Controls.Add(Me.Label80)
        Me.Panel6.Controls.Add(Me.btn_colorbar_evpftt_posneg)
        Me.Panel6.Controls.Add(Me.btn_colorbar_evpftt_pos)
        Me.Panel6.Controls.Add(Me.Label24)
        Me.Panel6.Controls.Add(Me.Label5)
        Me.Panel6.Location = New System.Drawing.Point(5, 46)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(443, 532)
        Me.Panel6.TabIndex = 447
        '
        'btn_redraw_maps
        '
        Me.btn_redraw_maps.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw_maps.FlatAppearance.BorderSize = 0
        Me.btn_redraw_maps.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_redraw_maps.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_redraw_maps.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_redraw_maps.Location = New System.Drawing.Point(3, 489)
        Me.btn_redraw_maps.Name = "btn_redraw_maps"
        Me.btn_redraw_maps.Size = New System.Drawing.Size(435, 36)
        Me.btn_redraw_maps.TabIndex = 534
        Me.btn_redraw_maps.Text = "Redraw all Maps"
        Me.btn_redraw_maps.UseVisualStyleBackColor = False
        '
        'Panel_scales
        '
        Me.Panel_scales.BackColor = System.Drawing.Color.Transparent
        Me.Panel_scales.Controls.Add(Me.cb_evpfft_custom_scale_theta_norm)
        Me.Panel_scales.Controls.Add(Me.cb_evpfft_custom_scale_alpha_norm)
        Me.Panel_scales.Controls.Add(Me.Panel26)
        Me.Panel_scales.Controls.Add(Me.Panel24)
        Me.Panel_scales.Controls.Add(Me.cb_evpfft_custom_scale_theta_ij)
        Me.Panel_scales.Controls.Add(Me.cb_evpfft_custom_scale_rhoSSD)
        Me.Panel_scales.Controls.Add(Me.cb_evpfft_custom_scale_alpha_ij)
        Me.Panel_scales.Controls.Add(Me.Panel25)
        Me.Panel_scales.Controls.Add(Me.Panel18)
        Me.Panel_scales.Controls.Add(Me.Panel9)
        Me.Panel_scales.Controls.Add(Me.cb_evpfft_custom_scale_Omega_El)
        Me.Panel_scales.Controls.Add(Me.Panel_scales_Omega_El)
        Me.Panel_scales.Controls.Add(Me.cb_evpfft_custom_scale_Omega_Pl)
        Me.Panel_scales.Controls.Add(Me.Panel_scales_Omega_Pl)
        Me.Panel_scales.Controls.Add(Me.cb_evpfft_custom_scale_Epsilon_vM)
        Me.Panel_scales.Controls.Add(Me.Panel_scales_Epsilon_vM)
        Me.Panel_scales.Controls.Add(Me.cb_evpfft_custom_scale_Sigma_vM)
        Me.Panel_scales.Controls.Add(Me.Panel_scales_Sigma_vM)
        Me.Panel_scales.Controls.Add(Me.cb_evpfft_custom_scale_Energy)
        Me.Panel_scales.Controls.Add(Me.Label288)
        Me.Panel_scales.Controls.Add(Me.cb_evpfft_custom_scale_Epsilon)
        Me.Panel_scales.Controls.Add(Me.Label287)
        Me.Panel_scales.Controls.Add(Me.cb_evpfft_custom_scale_Sigma)
        Me.Panel_scales.Controls.Add(Me.Panel_scales_Sigma)
        Me.Panel_scales.Controls.Add(Me.Panel_scales_Energy)
        Me.Panel_scales.Controls.Add(Me.Label29)
        Me.Panel_scales.Controls.Add(Me.Panel_scales_Epsilon)
        Me.Panel_scales.Location = New System.Drawing.Point(27, 118)
        Me.Panel_scales.Name = "Panel_scales"
        Me.Panel_scales.Size = New System.Drawing.Size(374, 364)
        Me.Panel_scales.TabIndex = 463
        '
        'cb_evpfft_custom_scale_theta_norm
        '
        Me.cb_evpfft_custom_scale_theta_norm.AutoSize = True
        Me.cb_evpfft_custom_scale_theta_norm.BackColor = System.Drawing.Color.Transparent
        Me.cb_evpfft_custom_scale_theta_norm.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_evpfft_custom_scale_theta_norm.ForeColor = System.Drawing.Color.DodgerBlue
        Me.cb_evpfft_custom_scale_theta_norm.Location = New System.Drawing.Point(45, 332)
        Me.cb_evpfft_custom_scale_theta_norm.Name = "cb_evpfft_custom_scale_theta_norm"
        Me.cb_evpfft_custom_scale_theta_norm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_evpfft_custom_scale_theta_norm.Size = New System.Drawing.Size(15, 14)
        Me.cb_evpfft_custom_scale_theta_norm.TabIndex = 546
        Me.cb_evpfft_custom_scale_theta_norm.UseVisualStyleBackColor = False
        '
        'cb_evpfft_custom_scale_alpha_norm
        '
        Me.cb_evpfft_custom_scale_alpha_norm.AutoSize = True
        Me.cb_evpfft_custom_scale_alpha_norm.BackColor = System.Drawing.Color.Transparent
        Me.cb_evpfft_custom_scale_alpha_norm.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_evpfft_custom_scale_alpha_norm.ForeColor = System.Drawing.Color.DodgerBlue
        Me.cb_evpfft_custom_scale_alpha_norm.Location = New System.Drawing.Point(45, 251)
        Me.cb_evpfft_custom_scale_alpha_norm.Name = "cb_evpfft_custom_scale_alpha_norm"
        Me.cb_evpfft_custom_scale_alpha_norm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_evpfft_custom_scale_alpha_norm.Size = New System.Drawing.Size(15, 14)
        Me.cb_evpfft_custom_scale_alpha_norm.TabIndex = 546
        Me.cb_evpfft_custom_scale_alpha_norm.UseVisualStyleBackColor = False
        '
        'Panel26
        '
        Me.Panel26.BackColor = System.Drawing.Color.Transparent
        Me.Panel26.Controls.Add(Me.TB_evpfft_theta_norm_max)
        Me.Panel26.Controls.Add(Me.Label47)
        Me.Panel26.Controls.Add(Me.TB_evpfft_theta_norm_min)
        Me.Panel26.Enabled = False
        Me.Panel26.Location = New System.Drawing.Point(67, 327)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(293, 24)
        Me.Panel26.TabIndex = 547
        '
        'TB_evpfft_theta_norm_max
        '
        Me.TB_evpfft_theta_norm_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_evpfft_theta_norm_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_evpfft_theta_norm_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_evpfft_theta_norm_max.Location = New System.Drawing.Point(153, 1)
        Me.TB_evpfft_theta_norm_max.Name = "TB_evpfft_theta_norm_max"
        Me.TB_evpfft_theta_norm_max.Size = New System.Drawing.Size(75, 20)
        Me.TB_evpfft_theta_norm_max.TabIndex = 457
        Me.TB_evpfft_theta_norm_max.Text = "1e8"
        Me.TB_evpfft_theta_norm_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label47.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label47.Location = New System.Drawing.Point(15, 3)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(49, 15)
        Me.Label47.TabIndex = 453
        Me.Label47.Text = "||theta||"
        '
        'TB_evpfft_theta_norm_min
        '
        Me.TB_evpfft_theta_norm_min.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_evpfft_theta_norm_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_evpfft_theta_norm_min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_evpfft_theta_norm_min.Location = New System.Drawing.Point(72, 1)
        Me.TB_evpfft_theta_norm_min.Name = "TB_evpfft_theta_norm_min"
        Me.TB_evpfft_theta_norm_min.Size = New System.Drawing.Size(75, 20)
        Me.TB_evpfft_theta_norm_min.TabIndex = 456
        Me.TB_evpfft_theta_norm_min.Text = "0"
        Me.TB_evpfft_theta_norm_min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel24
        '
        Me.Panel24.BackColor = System.Drawing.Color.Transparent
        Me.Panel24.Controls.Add(Me.TB_evpfft_alpha_norm_max)
        Me.Panel24.Controls.Add(Me.Label45)
        Me.Panel24.Controls.Add(Me.TB_evpfft_alpha_norm_min)
        Me.Panel24.Enabled = False
        Me.Panel24.Location = New System.Drawing.Point(67, 246)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(293, 24)
        Me.Panel24.TabIndex = 547
        '
        'TB_evpfft_alpha_norm_max
        '
        Me.TB_evpfft_alpha_norm_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_evpfft_alpha_norm_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_evpfft_alpha_norm_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_evpfft_alpha_norm_max.Location = New System.Drawing.Point(153, 1)
        Me.TB_evpfft_alpha_norm_max.Name = "TB_evpfft_alpha_norm_max"
        Me.TB_evpfft_alpha_norm_max.Size = New System.Drawing.Size(75, 20)
        Me.TB_evpfft_alpha_norm_max.TabIndex = 457
        Me.TB_evpfft_alpha_norm_max.Text = "1e4"
        Me.TB_evpfft_alpha_norm_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label45.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label45.Location = New System.Drawing.Point(15, 3)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(48, 15)
        Me.Label45.TabIndex = 453
        Me.Label45.Text = "||alpha||"
        '
        'TB_evpfft_alpha_norm_min
        '
        Me.TB_evpfft_alpha_norm_min.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_evpfft_alpha_norm_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_evpfft_alpha_norm_min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_evpfft_alpha_norm_min.Location = New System.Drawing.Point(72, 1)
        Me.TB_evpfft_alpha_norm_min.Name = "TB_evpfft_alpha_norm_min"
        Me.TB_evpfft_alpha_norm_min.Size = New System.Drawing.Size(75, 20)
        Me.TB_evpfft_alpha_norm_min.TabIndex = 456
        Me.TB_evpfft_alpha_norm_min.Text = "0"
        Me.TB_evpfft_alpha_norm_min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cb_evpfft_custom_scale_theta_ij
        '
        Me.cb_evpfft_custom_scale_theta_ij.AutoSize = True
        Me.cb_evpfft_custom_scale_theta_ij.BackColor = System.Drawing.Color.Transparent
        Me.cb_evpfft_custom_scale_theta_ij.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_evpfft_custom_scale_theta_ij.ForeColor = System.Drawing.Color.DodgerBlue
        Me.cb_evpfft_custom_scale_theta_ij.Location = New System.Drawing.Point(45, 305)
        Me.cb_evpfft_custom_scale_theta_ij.Name = "cb_evpfft_custom_scale_theta_ij"
        Me.cb_evpfft_custom_scale_theta_ij.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_evpfft_custom_scale_theta_ij.Size = New System.Drawing.Size(15, 14)
        Me.cb_evpfft_custom_scale_theta_ij.TabIndex = 544
        Me.cb_evpfft_custom_scale_theta_ij.UseVisualStyleBackColor = False
        '
        'cb_evpfft_custom_scale_rhoSSD
        '
        Me.cb_evpfft_custom_scale_rhoSSD.AutoSize = True
        Me.cb_evpfft_custom_scale_rhoSSD.BackColor = System.Drawing.Color.Transparent
        Me.cb_evpfft_custom_scale_rhoSSD.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_evpfft_custom_scale_rhoSSD.ForeColor = System.Drawing.Color.DodgerBlue
        Me.cb_evpfft_custom_scale_rhoSSD.Location = New System.Drawing.Point(45, 278)
        Me.cb_evpfft_custom_scale_rhoSSD.Name = "cb_evpfft_custom_scale_rhoSSD"
        Me.cb_evpfft_custom_scale_rhoSSD.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_evpfft_custom_scale_rhoSSD.Size = New System.Drawing.Size(15, 14)
        Me.cb_evpfft_custom_scale_rhoSSD.TabIndex = 536
        Me.cb_evpfft_custom_scale_rhoSSD.UseVisualStyleBackColor = False
        '
        'cb_evpfft_custom_scale_alpha_ij
        '
        Me.cb_evpfft_custom_scale_alpha_ij.AutoSize = True
        Me.cb_evpfft_custom_scale_alpha_ij.BackColor = System.Drawing.Color.Transparent
        Me.cb_evpfft_custom_scale_alpha_ij.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_evpfft_custom_scale_alpha_ij.ForeColor = System.Drawing.Color.DodgerBlue
        Me.cb_evpfft_custom_scale_alpha_ij.Location = New System.Drawing.Point(45, 224)
        Me.cb_evpfft_custom_scale_alpha_ij.Name = "cb_evpfft_custom_scale_alpha_ij"
        Me.cb_evpfft_custom_scale_alpha_ij.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_evpfft_custom_scale_alpha_ij.Size = New System.Drawing.Size(15, 14)
        Me.cb_evpfft_custom_scale_alpha_ij.TabIndex = 544
        Me.cb_evpfft_custom_scale_alpha_ij.UseVisualStyleBackColor = False
        '
        'Panel25
        '
        Me.Panel25.BackColor = System.Drawing.Color.Transparent
        Me.Panel25.Controls.Add(Me.TB_evpfft_theta_ij_max)
        Me.Panel25.Controls.Add(Me.Label46)
        Me.Panel25.Controls.Add(Me.TB_evpfft_theta_ij_min)
        Me.Panel25.Enabled = False
        Me.Panel25.Location = New System.Drawing.Point(67, 300)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(293, 24)
        Me.Panel25.TabIndex = 545
        '
        'TB_evpfft_theta_ij_max
        '
        Me.TB_evpfft_theta_ij_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_evpfft_theta_ij_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_evpfft_theta_ij_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_evpfft_theta_ij_max.Location = New System.Drawing.Point(153, 1)
        Me.TB_evpfft_theta_ij_max.Name = "TB_evpfft_theta_ij_max"
        Me.TB_evpfft_theta_ij_max.Size = New System.Drawing.Size(75, 20)
        Me.TB_evpfft_theta_ij_max.TabIndex = 457
        Me.TB_evpfft_theta_ij_max.Text = "1e8"
        Me.TB_evpfft_theta_ij_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label46.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label46.Location = New System.Drawing.Point(15, 3)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(52, 15)
        Me.Label46.TabIndex = 453
        Me.Label46.Text = "Theta_ij"
        '
        'TB_evpfft_theta_ij_min
        '
        Me.TB_evpfft_theta_ij_min.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_evpfft_theta_ij_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_evpfft_theta_ij_min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_evpfft_theta_ij_min.Location = New System.Drawing.Point(72, 1)
        Me.TB_evpfft_theta_ij_min.Name = "TB_evpfft_theta_ij_min"
        Me.TB_evpfft_theta_ij_min.Size = New System.Drawing.Size(75, 20)
        Me.TB_evpfft_theta_ij_min.TabIndex = 456
        Me.TB_evpfft_theta_ij_min.Text = "-1e8"
        Me.TB_evpfft_theta_ij_min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel18
        '
        Me.Panel18.BackColor = System.Drawing.Color.Transparent
        Me.Panel18.Controls.Add(Me.TB_evpfft_rhoSSD_max)
        Me.Panel18.Controls.Add(Me.Label44)
        Me.Panel18.Controls.Add(Me.TB_evpfft_rhoSSD_min)
        Me.Panel18.Enabled = False
        Me.Panel18.Location = New System.Drawing.Point(67, 273)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(293, 24)
        Me.Panel18.TabIndex = 537
        '
        'TB_evpfft_rhoSSD_max
        '
        Me.TB_evpfft_rhoSSD_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_evpfft_rhoSSD_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_evpfft_rhoSSD_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_evpfft_rhoSSD_max.Location = New System.Drawing.Point(153, 1)
        Me.TB_evpfft_rhoSSD_max.Name = "TB_evpfft_rhoSSD_max"
        Me.TB_evpfft_rhoSSD_max.Size = New System.Drawing.Size(75, 20)
        Me.TB_evpfft_rhoSSD_max.TabIndex = 457
        Me.TB_evpfft_rhoSSD_max.Text = "1e12"
        Me.TB_evpfft_rhoSSD_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label44.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label44.Location = New System.Drawing.Point(15, 3)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(52, 15)
        Me.Label44.TabIndex = 453
        Me.Label44.Text = "RhoSDD"
        '
        'TB_evpfft_rhoSSD_min
        '
        Me.TB_evpfft_rhoSSD_min.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_evpfft_rhoSSD_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_evpfft_rhoSSD_min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_evpfft_rhoSSD_min.Location = New System.Drawing.Point(72, 1)
        Me.TB_evpfft_rhoSSD_min.Name = "TB_evpfft_rhoSSD_min"
        Me.TB_evpfft_rhoSSD_min.Size = New System.Drawing.Size(75, 20)
        Me.TB_evpfft_rhoSSD_min.TabIndex = 456
        Me.TB_evpfft_rhoSSD_min.Text = "0"
        Me.TB_evpfft_rhoSSD_min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.Transparent
        Me.Panel9.Controls.Add(Me.TB_evpfft_alpha_ij_max)
        Me.Panel9.Controls.Add(Me.Label7)
        Me.Panel9.Controls.Add(Me.TB_evpfft_alpha_ij_min)
        Me.Panel9.Enabled = False
        Me.Panel9.Location = New System.Drawing.Point(67, 219)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(293, 24)
        Me.Panel9.TabIndex = 545
        '
        'TB_evpfft_alpha_ij_max
        '
        Me.TB_evpfft_alpha_ij_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_evpfft_alpha_ij_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_evpfft_alpha_ij_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_evpfft_alpha_ij_max.Location = New System.Drawing.Point(153, 1)
        Me.TB_evpfft_alpha_ij_max.Name = "TB_evpfft_alpha_ij_max"
        Me.TB_evpfft_alpha_ij_max.Size = New System.Drawing.Size(75, 20)
        Me.TB_evpfft_alpha_ij_max.TabIndex = 457
        Me.TB_evpfft_alpha_ij_max.Text = "1e4"
        Me.TB_evpfft_alpha_ij_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label7.Location = New System.Drawing.Point(15, 3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(51, 15)
        Me.Label7.TabIndex = 453
        Me.Label7.Text = "Alpha_ij"
        '
        'TB_evpfft_alpha_ij_min
        '
        Me.TB_evpfft_alpha_ij_min.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_evpfft_alpha_ij_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_evpfft_alpha_ij_min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_evpfft_alpha_ij_min.Location = New System.Drawing.Point(72, 1)
        Me.TB_evpfft_alpha_ij_min.Name = "TB_evpfft_alpha_ij_min"
        Me.TB_evpfft_alpha_ij_min.Size = New System.Drawing.Size(75, 20)
        Me.TB_evpfft_alpha_ij_min.TabIndex = 456
        Me.TB_evpfft_alpha_ij_min.Text = "-1e4"
        Me.TB_evpfft_alpha_ij_min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cb_evpfft_custom_scale_Omega_El
        '
        Me.cb_evpfft_custom_scale_Omega_El.AutoSize = True
        Me.cb_evpfft_custom_scale_Omega_El.BackColor = System.Drawing.Color.Transparent
        Me.cb_evpfft_custom_scale_Omega_El.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_evpfft_custom_scale_Omega_El.ForeColor = System.Drawing.Color.DodgerBlue
        Me.cb_evpfft_custom_scale_Omega_El.Location = New System.Drawing.Point(45, 170)
        Me.cb_evpfft_custom_scale_Omega_El.Name = "cb_evpfft_custom_scale_Omega_El"
        Me.cb_evpfft_custom_scale_Omega_El.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_evpfft_custom_scale_Omega_El.Size = New System.Drawing.Size(15, 14)
        Me.cb_evpfft_custom_scale_Omega_El.TabIndex = 542
        Me.cb_evpfft_custom_scale_Omega_El.UseVisualStyleBackColor = False
        '
        'Panel_scales_Omega_El
        '
        Me.Panel_scales_Omega_El.BackColor = System.Drawing.Color.Transparent
        Me.Panel_scales_Omega_El.Controls.Add(Me.TB_evpfft_Omega_El_min)
        Me.Panel_scales_Omega_El.Controls.Add(Me.Label31)
        Me.Panel_scales_Omega_El.Controls.Add(Me.TB_evpfft_Omega_El_max)
        Me.Panel_scales_Omega_El.Enabled = False
        Me.Panel_scales_Omega_El.Location = New System.Drawing.Point(67, 165)
        Me.Panel_scales_Omega_El.Name = "Panel_scales_Omega_El"
        Me.Panel_scales_Omega_El.Size = New System.Drawing.Size(293, 24)
        Me.Panel_scales_Omega_El.TabIndex = 543
        '
        'TB_evpfft_Omega_El_min
        '
        Me.TB_evpfft_Omega_El_min.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_evpfft_Omega_El_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_evpfft_Omega_El_min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_evpfft_Omega_El_min.Location = New System.Drawing.Point(72, 1)
        Me.TB_evpfft_Omega_El_min.Name = "TB_evpfft_Omega_El_min"
        Me.TB_evpfft_Omega_El_min.Size = New System.Drawing.Size(75, 20)
        Me.TB_evpfft_Omega_El_min.TabIndex = 459
        Me.TB_evpfft_Omega_El_min.Text = "-0.05"
        Me.TB_evpfft_Omega_El_min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label31.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label31.Location = New System.Drawing.Point(6, 3)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(63, 15)
        Me.Label31.TabIndex = 454
        Me.Label31.Text = "Omega El."
        '
        'TB_evpfft_Omega_El_max
        '
        Me.TB_evpfft_Omega_El_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_evpfft_Omega_El_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_evpfft_Omega_El_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_evpfft_Omega_El_max.Location = New System.Drawing.Point(153, 1)
        Me.TB_evpfft_Omega_El_max.Name = "TB_evpfft_Omega_El_max"
        Me.TB_evpfft_Omega_El_max.Size = New System.Drawing.Size(75, 20)
        Me.TB_evpfft_Omega_El_max.TabIndex = 458
        Me.TB_evpfft_Omega_El_max.Text = "0.05"
        Me.TB_evpfft_Omega_El_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cb_evpfft_custom_scale_Omega_Pl
        '
        Me.cb_evpfft_custom_scale_Omega_Pl.AutoSize = True
        Me.cb_evpfft_custom_scale_Omega_Pl.BackColor = System.Drawing.Color.Transparent
        Me.cb_evpfft_custom_scale_Omega_Pl.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_evpfft_custom_scale_Omega_Pl.ForeColor = System.Drawing.Color.DodgerBlue
        Me.cb_evpfft_custom_scale_Omega_Pl.Location = New System.Drawing.Point(45, 197)
        Me.cb_evpfft_custom_scale_Omega_Pl.Name = "cb_evpfft_custom_scale_Omega_Pl"
        Me.cb_evpfft_custom_scale_Omega_Pl.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_evpfft_custom_scale_Omega_Pl.Size = New System.Drawing.Size(15, 14)
        Me.cb_evpfft_custom_scale_Omega_Pl.TabIndex = 540
        Me.cb_evpfft_custom_scale_Omega_Pl.UseVisualStyleBackColor = False
        '
        'Panel_scales_Omega_Pl
        '
        Me.Panel_scales_Omega_Pl.BackColor = System.Drawing.Color.Transparent
        Me.Panel_scales_Omega_Pl.Controls.Add(Me.TB_evpfft_Omega_Pl_max)
        Me.Panel_scales_Omega_Pl.Controls.Add(Me.TB_evpfft_Omega_Pl_min)
        Me.Panel_scales_Omega_Pl.Controls.Add(Me.Label32)
        Me.Panel_scales_Omega_Pl.Enabled = False
        Me.Panel_scales_Omega_Pl.Location = New System.Drawing.Point(67, 192)
        Me.Panel_scales_Omega_Pl.Name = "Panel_scales_Omega_Pl"
        Me.Panel_scales_Omega_Pl.Size = New System.Drawing.Size(293, 24)
        Me.Panel_scales_Omega_Pl.TabIndex = 541
        '
        'TB_evpfft_Omega_Pl_max
        '
        Me.TB_evpfft_Omega_Pl_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_evpfft_Omega_Pl_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_evpfft_Omega_Pl_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_evpfft_Omega_Pl_max.Location = New System.Drawing.Point(154, 1)
        Me.TB_evpfft_Omega_Pl_max.Name = "TB_evpfft_Omega_Pl_max"
        Me.TB_evpfft_Omega_Pl_max.Size = New System.Drawing.Size(75, 20)
        Me.TB_evpfft_Omega_Pl_max.TabIndex = 461
        Me.TB_evpfft_Omega_Pl_max.Text = "0.05"
        Me.TB_evpfft_Omega_Pl_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_evpfft_Omega_Pl_min
        '
        Me.TB_evpfft_Omega_Pl_min.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_evpfft_Omega_Pl_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_evpfft_Omega_Pl_min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_evpfft_Omega_Pl_min.Location = New System.Drawing.Point(73, 1)
        Me.TB_evpfft_Omega_Pl_min.Name = "TB_evpfft_Omega_Pl_min"
        Me.TB_evpfft_Omega_Pl_min.Size = New System.Drawing.Size(75, 20)
        Me.TB_evpfft_Omega_Pl_min.TabIndex = 462
        Me.TB_evpfft_Omega_Pl_min.Text = "-0.05"
        Me.TB_evpfft_Omega_Pl_min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label32.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label32.Location = New System.Drawing.Point(6, 3)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(63, 15)
        Me.Label32.TabIndex = 460
        Me.Label32.Text = "Omega Pl."
        '
        'cb_evpfft_custom_scale_Epsilon_vM
        '
        Me.cb_evpfft_custom_scale_Epsilon_vM.AutoSize = True
        Me.cb_evpfft_custom_scale_Epsilon_vM.BackColor = System.Drawing.Color.Transparent
        Me.cb_evpfft_custom_scale_Epsilon_vM.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_evpfft_custom_scale_Epsilon_vM.ForeColor = System.Drawing.Color.DodgerBlue
        Me.cb_evpfft_custom_scale_Epsilon_vM.Location = New System.Drawing.Point(45, 116)
        Me.cb_evpfft_custom_scale_Epsilon_vM.Name = "cb_evpfft_custom_scale_Epsilon_vM"
        Me.cb_evpfft_custom_scale_Epsilon_vM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_evpfft_custom_scale_Epsilon_vM.Size = New System.Drawing.Size(15, 14)
        Me.cb_evpfft_custom_scale_Epsilon_vM.TabIndex = 538
        Me.cb_evpfft_custom_scale_Epsilon_vM.UseVisualStyleBackColor = False
        '
        'Panel_scales_Epsilon_vM
        '
        Me.Panel_scales_Epsilon_vM.BackColor = System.Drawing.Color.Transparent
        Me.Panel_scales_Epsilon_vM.Controls.Add(Me.TB_evpfft_Epsilon_vM_min)
        Me.Panel_scales_Epsilon_vM.Controls.Add(Me.Label30)
        Me.Panel_scales_Epsilon_vM.Controls.Add(Me.TB_evpfft_Epsilon_vM_max)
        Me.Panel_scales_Epsilon_vM.Enabled = False
        Me.Panel_scales_Epsilon_vM.Location = New System.Drawing.Point(67, 111)
        Me.Panel_scales_Epsilon_vM.Name = "Panel_scales_Epsilon_vM"
        Me.Panel_scales_Epsilon_vM.Size = New System.Drawing.Size(293, 24)
        Me.Panel_scales_Epsilon_vM.TabIndex = 539
        '
        'TB_evpfft_Epsilon_vM_min
        '
        Me.TB_evpfft_Epsilon_vM_min.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_evpfft_Epsilon_vM_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_evpfft_Epsilon_vM_min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_evpfft_Epsilon_vM_min.Location = New System.Drawing.Point(72, 1)
        Me.TB_evpfft_Epsilon_vM_min.Name = "TB_evpfft_Epsilon_vM_min"
        Me.TB_evpfft_Epsilon_vM_min.Size = New System.Drawing.Size(75, 20)
        Me.TB_evpfft_Epsilon_vM_min.TabIndex = 459
        Me.TB_evpfft_Epsilon_vM_min.Text = "0"
        Me.TB_evpfft_Epsilon_vM_min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label30.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label30.Location = New System.Drawing.Point(3, 3)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(66, 15)
        Me.Label30.TabIndex = 454
        Me.Label30.Text = "Epsilon vM"
        '
        'TB_evpfft_Epsilon_vM_max
        '
        Me.TB_evpfft_Epsilon_vM_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_evpfft_Epsilon_vM_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_evpfft_Epsilon_vM_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_evpfft_Epsilon_vM_max.Location = New System.Drawing.Point(153, 1)
        Me.TB_evpfft_Epsilon_vM_max.Name = "TB_evpfft_Epsilon_vM_max"
        Me.TB_evpfft_Epsilon_vM_max.Size = New System.Drawing.Size(75, 20)
        Me.TB_evpfft_Epsilon_vM_max.TabIndex = 458
        Me.TB_evpfft_Epsilon_vM_max.Text = "1e-2"
        Me.TB_evpfft_Epsilon_vM_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'cb_evpfft_custom_scale_Sigma_vM
        '
        Me.cb_evpfft_custom_scale_Sigma_vM.AutoSize = True
        Me.cb_evpfft_custom_scale_Sigma_vM.BackColor = System.Drawing.Color.Transparent
        Me.cb_evpfft_custom_scale_Sigma_vM.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_evpfft_custom_scale_Sigma_vM.ForeColor = System.Drawing.Color.DodgerBlue
        Me.cb_evpfft_custom_scale_Sigma_vM.Location = New System.Drawing.Point(45, 62)
        Me.cb_evpfft_custom_scale_Sigma_vM.Name = "cb_evpfft_custom_scale_Sigma_vM"
        Me.cb_evpfft_custom_scale_Sigma_vM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_evpfft_custom_scale_Sigma_vM.Size = New System.Drawing.Size(15, 14)
        Me.cb_evpfft_custom_scale_Sigma_vM.TabIndex = 536
        Me.cb_evpfft_custom_scale_Sigma_vM.UseVisualStyleBackColor = False
        '
        'Panel_scales_Sigma_vM
        '
        Me.Panel_scales_Sigma_vM.BackColor = System.Drawing.Color.Transparent
        Me.Panel_scales_Sigma_vM.Controls.Add(Me.TB_evpfft_Sigma_vM_max)
        Me.Panel_scales_Sigma_vM.Controls.Add(Me.Label19)
        Me.Panel_scales_Sigma_vM.Controls.Add(Me.TB_evpfft_Sigma_vM_min)
        Me.Panel_scales_Sigma_vM.Enabled = False
        Me.Panel_scales_Sigma_vM.Location = New System.Drawing.Point(67, 57)
        Me.Panel_scales_Sigma_vM.Name = "Panel_scales_Sigma_vM"
        Me.Panel_scales_Sigma_vM.Size = New System.Drawing.Size(293, 24)
        Me.Panel_scales_Sigma_vM.TabIndex = 537
        '
        'TB_evpfft_Sigma_vM_max
        '
        Me.TB_evpfft_Sigma_vM_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_evpfft_Sigma_vM_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_evpfft_Sigma_vM_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_evpfft_Sigma_vM_max.Location = New System.Drawing.Point(153, 1)
        Me.TB_evpfft_Sigma_vM_max.Name = "TB_evpfft_Sigma_vM_max"
        Me.TB_evpfft_Sigma_vM_max.Size = New System.Drawing.Size(75, 20)
        Me.TB_evpfft_Sigma_vM_max.TabIndex = 457
        Me.TB_evpfft_Sigma_vM_max.Text = "50"
        Me.TB_evpfft_Sigma_vM_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label19.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label19.Location = New System.Drawing.Point(8, 3)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(61, 15)
        Me.Label19.TabIndex = 453
        Me.Label19.Text = "Sigma vM"
        '
        'TB_evpfft_Sigma_vM_min
        '
        Me.TB_evpfft_Sigma_vM_min.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_evpfft_Sigma_vM_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_evpfft_Sigma_vM_min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_evpfft_Sigma_vM_min.Location = New System.Drawing.Point(72, 1)
        Me.TB_evpfft_Sigma_vM_min.Name = "TB_evpfft_Sigma_vM_min"
        Me.TB_evpfft_Sigma_vM_min.Size = New System.Drawing.Size(75, 20)
    End Sub

End Class
