Partial Class EVP_FFT
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EVP_FFT))
        Me.Btn_menu_Simulation.Text = "Simulation" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "and" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Loading Parameters"
        Me.Btn_menu_Simulation.UseVisualStyleBackColor = True
        '
        'Btn_menu_Materials
        '
        Me.Btn_menu_Materials.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Materials.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Materials.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Materials.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Materials.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Materials.Location = New System.Drawing.Point(3, 134)
        Me.Btn_menu_Materials.Name = "Btn_menu_Materials"
        Me.Btn_menu_Materials.Size = New System.Drawing.Size(134, 125)
        Me.Btn_menu_Materials.TabIndex = 1
        Me.Btn_menu_Materials.Text = "Materials Definition: Elasticity and Plasticity"
        Me.Btn_menu_Materials.UseVisualStyleBackColor = True
        '
        'Btn_menu_Results
        '
        Me.Btn_menu_Results.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Results.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Results.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Results.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Results.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Results.Location = New System.Drawing.Point(3, 265)
        Me.Btn_menu_Results.Name = "Btn_menu_Results"
        Me.Btn_menu_Results.Size = New System.Drawing.Size(134, 125)
        Me.Btn_menu_Results.TabIndex = 2
        Me.Btn_menu_Results.Text = "Results" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Options"
        Me.Btn_menu_Results.UseVisualStyleBackColor = True
        '
        'Btn_menu_Run
        '
        Me.Btn_menu_Run.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Run.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Run.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Run.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Run.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Run.Location = New System.Drawing.Point(3, 396)
        Me.Btn_menu_Run.Name = "Btn_menu_Run"
        Me.Btn_menu_Run.Size = New System.Drawing.Size(134, 125)
        Me.Btn_menu_Run.TabIndex = 3
        Me.Btn_menu_Run.Text = "Run" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Simulation"
        Me.Btn_menu_Run.UseVisualStyleBackColor = True
        '
        'Btn_menu_help
        '
        Me.Btn_menu_help.FlatAppearance.BorderSize = 0
        Me.Btn_menu_help.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_help.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_help.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_help.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_help.Location = New System.Drawing.Point(3, 527)
        Me.Btn_menu_help.Name = "Btn_menu_help"
        Me.Btn_menu_help.Size = New System.Drawing.Size(134, 125)
        Me.Btn_menu_help.TabIndex = 4
        Me.Btn_menu_help.Text = "Help and" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "References"
        Me.Btn_menu_help.UseVisualStyleBackColor = True
        '
        'Tab_Control_FDM_EVPFFT
        '
        Me.Tab_Control_FDM_EVPFFT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Tab_Control_FDM_EVPFFT.Controls.Add(Me.TAB_Simulations)
        Me.Tab_Control_FDM_EVPFFT.Controls.Add(Me.TAB_Materials)
        Me.Tab_Control_FDM_EVPFFT.Controls.Add(Me.TAB_Result)
        Me.Tab_Control_FDM_EVPFFT.Controls.Add(Me.TAB_Run)
        Me.Tab_Control_FDM_EVPFFT.Controls.Add(Me.TAB_Help)
        Me.Tab_Control_FDM_EVPFFT.Controls.Add(Me.TAB_Poubelle)
        Me.Tab_Control_FDM_EVPFFT.ItemSize = New System.Drawing.Size(15, 18)
        Me.Tab_Control_FDM_EVPFFT.Location = New System.Drawing.Point(137, 1)
        Me.Tab_Control_FDM_EVPFFT.Margin = New System.Windows.Forms.Padding(0)
        Me.Tab_Control_FDM_EVPFFT.Name = "Tab_Control_FDM_EVPFFT"
        Me.Tab_Control_FDM_EVPFFT.SelectedIndex = 0
        Me.Tab_Control_FDM_EVPFFT.Size = New System.Drawing.Size(913, 677)
        Me.Tab_Control_FDM_EVPFFT.TabIndex = 545
        '
        'TAB_Simulations
        '
        Me.TAB_Simulations.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Simulations.Controls.Add(Me.Panel15)
        Me.TAB_Simulations.Controls.Add(Me.Panel7)
        Me.TAB_Simulations.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Simulations.Margin = New System.Windows.Forms.Padding(0)
        Me.TAB_Simulations.Name = "TAB_Simulations"
        Me.TAB_Simulations.Size = New System.Drawing.Size(905, 651)
        Me.TAB_Simulations.TabIndex = 0
        Me.TAB_Simulations.Text = "Simulations"
        '
        'TAB_Materials
        '
        Me.TAB_Materials.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Materials.Controls.Add(Me.Panel10)
        Me.TAB_Materials.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Materials.Margin = New System.Windows.Forms.Padding(0)
        Me.TAB_Materials.Name = "TAB_Materials"
        Me.TAB_Materials.Size = New System.Drawing.Size(905, 651)
        Me.TAB_Materials.TabIndex = 1
        Me.TAB_Materials.Text = "Materials"
        '
        'TAB_Result
        '
        Me.TAB_Result.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Result.Controls.Add(Me.Panel14)
        Me.TAB_Result.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Result.Margin = New System.Windows.Forms.Padding(0)
        Me.TAB_Result.Name = "TAB_Result"
        Me.TAB_Result.Size = New System.Drawing.Size(905, 651)
        Me.TAB_Result.TabIndex = 2
        Me.TAB_Result.Text = "Results"
        '
        'TAB_Run
        '
        Me.TAB_Run.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Run.Controls.Add(Me.Panel19)
        Me.TAB_Run.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Run.Margin = New System.Windows.Forms.Padding(0)
        Me.TAB_Run.Name = "TAB_Run"
        Me.TAB_Run.Size = New System.Drawing.Size(905, 651)
        Me.TAB_Run.TabIndex = 3
        Me.TAB_Run.Text = "Run"
        '
        'TAB_Help
        '
        Me.TAB_Help.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Help.Controls.Add(Me.Panel54)
        Me.TAB_Help.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Help.Margin = New System.Windows.Forms.Padding(0)
        Me.TAB_Help.Name = "TAB_Help"
        Me.TAB_Help.Size = New System.Drawing.Size(905, 651)
        Me.TAB_Help.TabIndex = 4
        Me.TAB_Help.Text = "Help"
        '
        'Panel54
        '
        Me.Panel54.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel54.Controls.Add(Me.Label147)
        Me.Panel54.Controls.Add(Me.TextBox2)
        Me.Panel54.Controls.Add(Me.TextBox1)
        Me.Panel54.Location = New System.Drawing.Point(3, 3)
        Me.Panel54.Name = "Panel54"
        Me.Panel54.Size = New System.Drawing.Size(840, 658)
        Me.Panel54.TabIndex = 558
        '
        'Label147
        '
        Me.Label147.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label147.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label147.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label147.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label147.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label147.Location = New System.Drawing.Point(0, 0)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(838, 39)
        Me.Label147.TabIndex = 42
        Me.Label147.Text = "Help / References"
        Me.Label147.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TAB_Poubelle
        '
        Me.TAB_Poubelle.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Poubelle.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Poubelle.Margin = New System.Windows.Forms.Padding(0)
        Me.TAB_Poubelle.Name = "TAB_Poubelle"
        Me.TAB_Poubelle.Size = New System.Drawing.Size(905, 651)
        Me.TAB_Poubelle.TabIndex = 5
        Me.TAB_Poubelle.Text = "Poubelle"
        '
        'Panel78
        '
        Me.Panel78.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel78.Location = New System.Drawing.Point(445, 1)
        Me.Panel78.Name = "Panel78"
        Me.Panel78.Size = New System.Drawing.Size(6, 677)
        Me.Panel78.TabIndex = 547
        '
        'LinkLabel3
        '
        Me.LinkLabel3.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel3.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.LinkLabel3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel3.LinkColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel3.Location = New System.Drawing.Point(418, 43)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(155, 21)
        Me.LinkLabel3.TabIndex = 565
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Alex Moreau"
        Me.LinkLabel3.VisitedLinkColor = System.Drawing.Color.DodgerBlue
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.BackColor = System.Drawing.Color.Transparent
        Me.Label84.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label84.Location = New System.Drawing.Point(206, 43)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(216, 21)
        Me.Label84.TabIndex = 564
        Me.Label84.Text = "The main code is powered by"
        '
        'EVP_FFT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1002, 743)
        Me.Controls.Add(Me.LinkLabel3)
        Me.Controls.Add(Me.Label84)
        Me.Controls.Add(Me.Panel_TabControl_EBSD)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.PictureBox_torvatro)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel5)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1018, 782)
        Me.MinimumSize = New System.Drawing.Size(1018, 782)
        Me.Name = "EVP_FFT"
        Me.Text = "- FDM EVPFFT"
        CType(Me.PictureBox_torvatro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.NUD_stress_ini_32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_stress_ini_12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_stress_ini_22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_stress_ini_11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_stress_ini_31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_stress_ini_33, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel23.ResumeLayout(False)
        Me.Panel23.PerformLayout()
        CType(Me.NUD_stress_32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_stress_12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_stress_22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_stress_11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_stress_31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_stress_33, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.NUD_strain_32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_strain_12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_strain_22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_strain_11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_strain_31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_strain_33, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel_FDDM.ResumeLayout(False)
        Me.Panel_FDDM.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        CType(Me.NUD_timestep_max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_number_of_timesteps, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_timestep, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_FDM.ResumeLayout(False)
        Me.Panel_FDM.PerformLayout()
        CType(Me.NUD_epsMachine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel22.ResumeLayout(False)
        Me.Panel22.PerformLayout()
        Me.Panel20.ResumeLayout(False)
        Me.Panel20.PerformLayout()
        Me.Panel21.ResumeLayout(False)
        Me.Panel21.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        CType(Me.NUD_phase_material, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel14.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.NUD_video_FPS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        CType(Me.NUD_Video_omega_pl_i, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Video_omega_el_i, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Video_Epsilon_j, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Video_Epsilon_i, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Video_Sigma_j, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Video_Sigma_i, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Video_theta_j, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Video_theta_i, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Video_alpha_j, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Video_alpha_i, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel_scales.ResumeLayout(False)
        Me.Panel_scales.PerformLayout()
        Me.Panel26.ResumeLayout(False)
        Me.Panel26.PerformLayout()
        Me.Panel24.ResumeLayout(False)
        Me.Panel24.PerformLayout()
        Me.Panel25.ResumeLayout(False)
        Me.Panel25.PerformLayout()
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel_scales_Omega_El.ResumeLayout(False)
        Me.Panel_scales_Omega_El.PerformLayout()
        Me.Panel_scales_Omega_Pl.ResumeLayout(False)
        Me.Panel_scales_Omega_Pl.PerformLayout()
        Me.Panel_scales_Epsilon_vM.ResumeLayout(False)
        Me.Panel_scales_Epsilon_vM.PerformLayout()
        Me.Panel_scales_Sigma_vM.ResumeLayout(False)
        Me.Panel_scales_Sigma_vM.PerformLayout()
        Me.Panel_scales_Sigma.ResumeLayout(False)
        Me.Panel_scales_Sigma.PerformLayout()
        Me.Panel_scales_Energy.ResumeLayout(False)
        Me.Panel_scales_Energy.PerformLayout()
        Me.Panel_scales_Epsilon.ResumeLayout(False)
        Me.Panel_scales_Epsilon.PerformLayout()
        CType(Me.NUD_Smooth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        CType(Me.NUD_write_VTK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart_iteration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart_stress_strain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_TabControl_EBSD.ResumeLayout(False)
        Me.FlowLayoutPanel10.ResumeLayout(False)
        Me.Tab_Control_FDM_EVPFFT.ResumeLayout(False)
        Me.TAB_Simulations.ResumeLayout(False)
        Me.TAB_Materials.ResumeLayout(False)
        Me.TAB_Result.ResumeLayout(False)
        Me.TAB_Run.ResumeLayout(False)
        Me.TAB_Help.ResumeLayout(False)
        Me.Panel54.ResumeLayout(False)
        Me.Panel54.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
