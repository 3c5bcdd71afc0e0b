Partial Class Creator
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Creator))
        Me.lbl_info.Size = New System.Drawing.Size(192, 19)
        Me.lbl_info.TabIndex = 5
        Me.lbl_info.Text = "Loading Files, please wait..."
        Me.lbl_info.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_pgbar
        '
        Me.lbl_pgbar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_pgbar.BackColor = System.Drawing.Color.Transparent
        Me.lbl_pgbar.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_pgbar.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_pgbar.Location = New System.Drawing.Point(1167, 3)
        Me.lbl_pgbar.Name = "lbl_pgbar"
        Me.lbl_pgbar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_pgbar.Size = New System.Drawing.Size(73, 19)
        Me.lbl_pgbar.TabIndex = 5
        Me.lbl_pgbar.Text = "100%"
        Me.lbl_pgbar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanBgPGB
        '
        Me.PanBgPGB.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PanBgPGB.Controls.Add(Me.PanFgPGB)
        Me.PanBgPGB.Controls.Add(Me.PnPG2)
        Me.PanBgPGB.Location = New System.Drawing.Point(9, 25)
        Me.PanBgPGB.Name = "PanBgPGB"
        Me.PanBgPGB.Size = New System.Drawing.Size(1231, 10)
        Me.PanBgPGB.TabIndex = 4
        '
        'PanFgPGB
        '
        Me.PanFgPGB.BackColor = System.Drawing.Color.DodgerBlue
        Me.PanFgPGB.Location = New System.Drawing.Point(0, 2)
        Me.PanFgPGB.Name = "PanFgPGB"
        Me.PanFgPGB.Size = New System.Drawing.Size(245, 4)
        Me.PanFgPGB.TabIndex = 5
        '
        'PnPG2
        '
        Me.PnPG2.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.PnPG2.Location = New System.Drawing.Point(171, 0)
        Me.PnPG2.Name = "PnPG2"
        Me.PnPG2.Size = New System.Drawing.Size(245, 8)
        Me.PnPG2.TabIndex = 6
        Me.PnPG2.Visible = False
        '
        'OpenFileDialog_creator_texture
        '
        Me.OpenFileDialog_creator_texture.FileName = "OpenFileDialog1"
        '
        'FlowLayoutPanel10
        '
        Me.FlowLayoutPanel10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Microstructure)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Texture)
        Me.FlowLayoutPanel10.ForeColor = System.Drawing.Color.DimGray
        Me.FlowLayoutPanel10.Location = New System.Drawing.Point(0, 3)
        Me.FlowLayoutPanel10.Name = "FlowLayoutPanel10"
        Me.FlowLayoutPanel10.Size = New System.Drawing.Size(1278, 40)
        Me.FlowLayoutPanel10.TabIndex = 549
        '
        'Btn_menu_Microstructure
        '
        Me.Btn_menu_Microstructure.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Microstructure.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Microstructure.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Microstructure.ForeColor = System.Drawing.Color.GreenYellow
        Me.Btn_menu_Microstructure.Location = New System.Drawing.Point(3, 3)
        Me.Btn_menu_Microstructure.Name = "Btn_menu_Microstructure"
        Me.Btn_menu_Microstructure.Size = New System.Drawing.Size(155, 27)
        Me.Btn_menu_Microstructure.TabIndex = 0
        Me.Btn_menu_Microstructure.Text = "Microstructures"
        Me.Btn_menu_Microstructure.UseVisualStyleBackColor = True
        '
        'Btn_menu_Texture
        '
        Me.Btn_menu_Texture.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Texture.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Texture.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Texture.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Btn_menu_Texture.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Texture.Location = New System.Drawing.Point(164, 3)
        Me.Btn_menu_Texture.Name = "Btn_menu_Texture"
        Me.Btn_menu_Texture.Size = New System.Drawing.Size(126, 27)
        Me.Btn_menu_Texture.TabIndex = 4
        Me.Btn_menu_Texture.Text = "Textures"
        Me.Btn_menu_Texture.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Location = New System.Drawing.Point(1, 731)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1275, 10)
        Me.Panel2.TabIndex = 550
        '
        'Creator
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1273, 777)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.FlowLayoutPanel10)
        Me.Controls.Add(Me.Panel_progressbar)
        Me.Controls.Add(Me.Tab_Control_MICGEN)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Creator"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "- Data Creator"
        Me.Tab_Control_MICGEN.ResumeLayout(False)
        Me.TP_microstructure.ResumeLayout(False)
        Me.TP_microstructure.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        CType(Me.PB_map, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        CType(Me.DataGridView_prof, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_nbphase_tricrystal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_Control_MICGEN_KIND.ResumeLayout(False)
        Me.Tab_mic.ResumeLayout(False)
        Me.Tab_mic.PerformLayout()
        Me.Panel_micro_ph3.ResumeLayout(False)
        Me.Panel_micro_ph3.PerformLayout()
        CType(Me.PB_shap_ph3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Incl_ph3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_phase_mic3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Size_ph3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Shea_ph3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_nbgr_ph3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_roll_ph3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Aspe_ph3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_micro_ph2.ResumeLayout(False)
        Me.Panel_micro_ph2.PerformLayout()
        CType(Me.PB_shap_ph2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Incl_ph2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_phase_mic2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Shea_ph2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_roll_ph2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Aspe_ph2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_nbgr_ph2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Size_ph2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Aspe_ph1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_shap_ph1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_phase_mic1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Shea_ph1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Incl_ph1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Size_ph1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_nbgr_ph1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_roll_ph1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_lam.ResumeLayout(False)
        Me.Tab_lam.PerformLayout()
        CType(Me.NUD_lam_phi2_lay1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_lam_phi0_lay1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_lam_phi1_lay1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_lam_ph3.ResumeLayout(False)
        Me.Panel_lam_ph3.PerformLayout()
        CType(Me.NUD_lam_phi0_lay3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_lam_th3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_lam_phi2_lay3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_lam_phi1_lay3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_lam_lay3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_lam_ph2.ResumeLayout(False)
        Me.Panel_lam_ph2.PerformLayout()
        CType(Me.NUD_lam_phi0_lay2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_lam_phi2_lay2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_lam_phi1_lay2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_lam_th2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_lam_lay2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_lam_th1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_lam_lay1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_lam_inc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_bic.ResumeLayout(False)
        Me.Tab_bic.PerformLayout()
        Me.Panel_gr3.ResumeLayout(False)
        Me.Panel_gr3.PerformLayout()
        CType(Me.NUD_Tricrystal_phi0_Gr3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_phase_gr3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Tricrystal_phi2_Gr3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Tricrystal_phi1_Gr3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_gr2.ResumeLayout(False)
        Me.Panel_gr2.PerformLayout()
        CType(Me.NUD_Tricrystal_phi0_Gr2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_phase_gr2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Tricrystal_phi2_Gr2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Tricrystal_phi1_Gr2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Inclination, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_phase_gr1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Tricrystal_phi2_Gr1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Tricrystal_phi0_Gr1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Tricrystal_phi1_Gr1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_inc.ResumeLayout(False)
        Me.Tab_inc.PerformLayout()
        CType(Me.NUD_Inc_SF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Incl_aspect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Incl_inclination, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        CType(Me.NUD_mat_phi0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_mat_phase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_mat_phi2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_mat_phi1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Incl_phase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Incl_phi2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Incl_phi0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Incl_phi1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_stats.ResumeLayout(False)
        Me.Panel_stats.PerformLayout()
        CType(Me.NUD_Min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_classes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        CType(Me.NUD_NbpixY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_stepsize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_NbpixX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_increment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TP_texture.ResumeLayout(False)
        Me.TP_texture.PerformLayout()
        Me.Panel68.ResumeLayout(False)
        Me.Panel68.PerformLayout()
        Me.GB_Random.ResumeLayout(False)
        Me.GB_Random.PerformLayout()
        CType(Me.NuD_generate_Random, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_Fibres.ResumeLayout(False)
        Me.GB_Fibres.PerformLayout()
        CType(Me.NuD_Generate_Fibre, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DGV_Generate_Fibre, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_Compo.ResumeLayout(False)
        Me.GB_Compo.PerformLayout()
        CType(Me.DGV_Generate_Compo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NuD_Generate_Compo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_progressbar.ResumeLayout(False)
        Me.Panel_progressbar.PerformLayout()
        Me.PanBgPGB.ResumeLayout(False)
        Me.FlowLayoutPanel10.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
