Partial Class TEM_Condition_2_Ondes
    Inherits System.Windows.Forms.Form


    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TEM_Condition_2_Ondes))

        Me.Panel_entete.Controls.Add(Me.PB_Doi_Rolling)
        Me.Panel_entete.Controls.Add(Me.RB_ZONES_AXIS)
        Me.Panel_entete.Controls.Add(Me.RB_TWO_BEAMS)
        Me.Panel_entete.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_entete.Location = New System.Drawing.Point(0, 0)
        Me.Panel_entete.Name = "Panel_entete"
        Me.Panel_entete.Size = New System.Drawing.Size(1677, 39)
        Me.Panel_entete.TabIndex = 648
        '
        'RB_SPOTS
        '
        Me.RB_SPOTS.AutoSize = True
        Me.RB_SPOTS.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold)
        Me.RB_SPOTS.ForeColor = System.Drawing.Color.DarkOliveGreen
        Me.RB_SPOTS.Location = New System.Drawing.Point(967, 5)
        Me.RB_SPOTS.Name = "RB_SPOTS"
        Me.RB_SPOTS.Size = New System.Drawing.Size(211, 27)
        Me.RB_SPOTS.TabIndex = 637
        Me.RB_SPOTS.Text = "Indexation from Spots"
        Me.RB_SPOTS.UseVisualStyleBackColor = True
        '
        'RB_Indexation
        '
        Me.RB_Indexation.AutoSize = True
        Me.RB_Indexation.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold)
        Me.RB_Indexation.ForeColor = System.Drawing.Color.DarkOliveGreen
        Me.RB_Indexation.Location = New System.Drawing.Point(736, 6)
        Me.RB_Indexation.Name = "RB_Indexation"
        Me.RB_Indexation.Size = New System.Drawing.Size(225, 27)
        Me.RB_Indexation.TabIndex = 637
        Me.RB_Indexation.Text = "Indexation From Kikuchi"
        Me.RB_Indexation.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold)
        Me.Label26.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label26.Location = New System.Drawing.Point(236, 8)
        Me.Label26.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(70, 23)
        Me.Label26.TabIndex = 595
        Me.Label26.Text = "Modes:"
        '
        'PictureBox_torvatro
        '
        Me.PictureBox_torvatro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox_torvatro.Image = My.Resources.TORVATRO_LOGO_1
        Me.PictureBox_torvatro.Location = New System.Drawing.Point(3, 2)
        Me.PictureBox_torvatro.Name = "PictureBox_torvatro"
        Me.PictureBox_torvatro.Size = New System.Drawing.Size(122, 36)
        Me.PictureBox_torvatro.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_torvatro.TabIndex = 597
        Me.PictureBox_torvatro.TabStop = False
        '
        'PB_Doi_Rolling
        '
        Me.PB_Doi_Rolling.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_Doi_Rolling.BackgroundImage = My.Resources.DOI_logo
        Me.PB_Doi_Rolling.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_Doi_Rolling.Location = New System.Drawing.Point(1644, 9)
        Me.PB_Doi_Rolling.Name = "PB_Doi_Rolling"
        Me.PB_Doi_Rolling.Size = New System.Drawing.Size(20, 20)
        Me.PB_Doi_Rolling.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_Doi_Rolling.TabIndex = 636
        Me.PB_Doi_Rolling.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Panel4.Location = New System.Drawing.Point(-2, 70)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1689, 10)
        Me.Panel4.TabIndex = 649
        '
        'TEM_Condition_2_Ondes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1677, 940)
        Me.Controls.Add(Me.FlowLayoutPanel10)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel_entete)
        Me.Controls.Add(Me.Panel_Spots)
        Me.Controls.Add(Me.Panel_kikuchi)
        Me.Controls.Add(Me.Panel_PF)
        Me.Controls.Add(Me.Tab_Control_2ONDDES)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "TEM_Condition_2_Ondes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TORVATRO - TEM Aligner Module"
        Me.Panel48.ResumeLayout(False)
        Me.Panel48.PerformLayout()
        CType(Me.NUD_rot_w, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_rot_v, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_rot_u, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_rot_om, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_local_IPF_Z, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_local_IPF_X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_local_IPF_Y, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_local_info_IPF.ResumeLayout(False)
        Me.Panel_local_info_IPF.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_oneover, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Options_Reflectors.ResumeLayout(False)
        Me.Panel_Options_Reflectors.PerformLayout()
        CType(Me.NUD_max_indices, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_plan_intensity, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_dhkl_limit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_H, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_K, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_L, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_fact_struct_limit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.NUD_rot_ini, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_tilt_ini, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_schema, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_phi2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_phi1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_phi0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Options_Microscope.ResumeLayout(False)
        Me.Panel_Options_Microscope.PerformLayout()
        CType(Me.NUD_Detecteur_Height_Resolution_pixels, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Detector_Height_mm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Beam_Rotation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Detector_Tilt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Detecteur_Width_Resolution_pixels, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Detector_Width_mm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Sample_Detector_mm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_PCY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_PCX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_dd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Exposure_Time, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Beam_Magnification, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Camera_Lens_mm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Beam_Lens_Excitation_A, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_tension_V, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_rot_ini_ini, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_tilt_ini_ini, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_max_beta_tilt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_max_alpha_tilt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Options_Phases.ResumeLayout(False)
        Me.Panel_Options_Phases.PerformLayout()
        CType(Me.NUD_al, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_aa, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_bb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_cc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_be, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_ga, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_step_Angle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_PF.ResumeLayout(False)
        Me.Panel_PF.PerformLayout()
        Me.Panel_2zones.ResumeLayout(False)
        CType(Me.PB_FDP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_U, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_V, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_W, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Options_Pole_Figure.ResumeLayout(False)
        Me.Panel_Options_Pole_Figure.PerformLayout()
        CType(Me.NUD_Text_size, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_zone_trans, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_zone_line_thick, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_taille_wulf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_seuil_2_ondes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_band_transparency, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_kikuchi.ResumeLayout(False)
        Me.Panel_kikuchi.PerformLayout()
        CType(Me.PB_KIKU, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel_Options_Conditions.ResumeLayout(False)
        Me.Panel_Options_ZA_DIR.ResumeLayout(False)
        Me.Panel_Options_ZA_DIR.PerformLayout()
        Me.Panel_Spots.ResumeLayout(False)
        CType(Me.PB_Diff_Diag, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel10.ResumeLayout(False)
        Me.Tab_Control_2ONDDES.ResumeLayout(False)
        Me.Tab_Material.ResumeLayout(False)
        Me.Panel_Sample.ResumeLayout(False)
        Me.Panel_Sample.PerformLayout()
        CType(Me.NUD_Foil_Thickness, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_hexaconv.ResumeLayout(False)
        Me.Panel_hexaconv.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Tab_Microscope.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.NUD_Beam_TiltY_mrad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Beam_TiltX_mrad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Beam_Divergence_mrad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Beam_ShiftY_mrad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Beam_ShiftX_mrad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Beam_Convergence_mrad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_sample_holder.ResumeLayout(False)
        Me.Panel_sample_holder.PerformLayout()
        Me.Tab_Plotting_Options.ResumeLayout(False)
        Me.Panel_Options_Kikuchi.ResumeLayout(False)
        Me.Panel_Options_Kikuchi.PerformLayout()
        CType(Me.NUD_size_text_kiku, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Options_Others.ResumeLayout(False)
        Me.Panel_Options_Others.PerformLayout()
        Me.Panel_Options_Diffraction_Diagramme.ResumeLayout(False)
        Me.Panel_Options_Diffraction_Diagramme.PerformLayout()
        CType(Me.NUD_boost_hkl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Rings_transparency, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_Indexation.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel_sol2.ResumeLayout(False)
        Me.Panel_sol2.PerformLayout()
        Me.Panel_sol1.ResumeLayout(False)
        Me.Panel_sol1.PerformLayout()
        Me.Panel_progressbar2.ResumeLayout(False)
        Me.Panel_progressbar2.PerformLayout()
        Me.PanBgPGB2.ResumeLayout(False)
        Me.Panel_progressbar.ResumeLayout(False)
        Me.Panel_progressbar.PerformLayout()
        Me.PanBgPGB.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Tab_Spots.ResumeLayout(False)
        Me.Panel24.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel_sol2_spot.ResumeLayout(False)
        Me.Panel_sol2_spot.PerformLayout()
        Me.Panel_sol1_spot.ResumeLayout(False)
        Me.Panel_sol1_spot.PerformLayout()
        Me.Panel_progressbar_spotR.ResumeLayout(False)
        Me.Panel_progressbar_spotR.PerformLayout()
        Me.PanBgPGB_spotR.ResumeLayout(False)
        Me.Panel_progressbar_spot.ResumeLayout(False)
        Me.Panel_progressbar_spot.PerformLayout()
        Me.PanBgPGB_spot.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel_entete.ResumeLayout(False)
        Me.Panel_entete.PerformLayout()
        CType(Me.PictureBox_torvatro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Doi_Rolling, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
