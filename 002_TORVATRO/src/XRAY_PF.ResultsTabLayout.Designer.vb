Partial Class XRAY_PF
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XRAY_PF))
        Me.TAB_Results.Controls.Add(Me.CHK_Show_Err_Coef)
        Me.TAB_Results.Controls.Add(Me.Label51)
        Me.TAB_Results.Controls.Add(Me.RichTxtBox_Parameters)
        Me.TAB_Results.Controls.Add(Me.Btn_Save_CLMN_1)
        Me.TAB_Results.Controls.Add(Me.lbl_Tindex)
        Me.TAB_Results.Controls.Add(Me.lbl_res04)
        Me.TAB_Results.Controls.Add(Me.lbl_res05)
        Me.TAB_Results.Controls.Add(Me.lbl_res00)
        Me.TAB_Results.Controls.Add(Me.lbl_res02)
        Me.TAB_Results.Controls.Add(Me.lbl_fgmin)
        Me.TAB_Results.Controls.Add(Me.lbl_res06)
        Me.TAB_Results.Controls.Add(Me.lbl_fgmax)
        Me.TAB_Results.Controls.Add(Me.lbl_res01)
        Me.TAB_Results.Controls.Add(Me.Chart2)
        Me.TAB_Results.Controls.Add(Me.lbl_res07)
        Me.TAB_Results.Controls.Add(Me.lbl_res10)
        Me.TAB_Results.Controls.Add(Me.lbl_res03)
        Me.TAB_Results.Controls.Add(Me.lbl_res09)
        Me.TAB_Results.Controls.Add(Me.lbl_res08)
        Me.TAB_Results.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Results.Margin = New System.Windows.Forms.Padding(0)
        Me.TAB_Results.Name = "TAB_Results"
        Me.TAB_Results.Size = New System.Drawing.Size(283, 795)
        Me.TAB_Results.TabIndex = 4
        Me.TAB_Results.Text = "Results"
        '
        'Panel76
        '
        Me.Panel76.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel76.Location = New System.Drawing.Point(140, 817)
        Me.Panel76.Name = "Panel76"
        Me.Panel76.Size = New System.Drawing.Size(305, 5)
        Me.Panel76.TabIndex = 546
        '
        'Panel78
        '
        Me.Panel78.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel78.Location = New System.Drawing.Point(445, 1)
        Me.Panel78.Name = "Panel78"
        Me.Panel78.Size = New System.Drawing.Size(6, 821)
        Me.Panel78.TabIndex = 547
        '
        'Label36
        '
        Me.Label36.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label36.Location = New System.Drawing.Point(971, 5)
        Me.Label36.Name = "Label36"
        Me.Label36.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label36.Size = New System.Drawing.Size(297, 25)
        Me.Label36.TabIndex = 562
        Me.Label36.Text = "Module for X-Ray Incomplete Pole Figures"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox_torvatro
        '
        Me.PictureBox_torvatro.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_torvatro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox_torvatro.Image = My.Resources.Resources.TORVATRO_LOGO_1
        Me.PictureBox_torvatro.Location = New System.Drawing.Point(1273, 3)
        Me.PictureBox_torvatro.Name = "PictureBox_torvatro"
        Me.PictureBox_torvatro.Size = New System.Drawing.Size(106, 31)
        Me.PictureBox_torvatro.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_torvatro.TabIndex = 561
        Me.PictureBox_torvatro.TabStop = False
        '
        'XRAY_PF
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1380, 848)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.PictureBox_torvatro)
        Me.Controls.Add(Me.Panel_TabControl_EBSD)
        Me.Controls.Add(Me.lbl_title)
        Me.Controls.Add(Me.Panel_XRAY)
        Me.Controls.Add(Me.StatusStripDataFile)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1364, 718)
        Me.Name = "XRAY_PF"
        Me.Text = "- Incomplete Pole Figures"
        Me.Panel4.ResumeLayout(False)
        Me.ContextMenuStrip_XRay.ResumeLayout(False)
        Me.StatusStripDataFile.ResumeLayout(False)
        Me.StatusStripDataFile.PerformLayout()
        Me.Panel_XRAY.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.FlowPanel_XIPF.ResumeLayout(False)
        CType(Me.XRay_PF_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XRay_PF_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XRay_PF_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XRay_PF_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XRay_PF_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XRay_PF_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XRay_PF_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XRay_PF_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XRay_PF_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XRay_PF_10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XRay_PF_11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XRay_PF_12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XRay_PF_13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XRay_PF_14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XRay_PF_15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XRay_PF_16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XRay_PF_17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XRay_PF_18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XRay_PF_19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XRay_PF_20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XRay_PF_21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XRay_PF_22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XRay_PF_23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XRay_PF_24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XRay_PF_25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XRay_PF_26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XRay_PF_27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XRay_PF_28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XRay_PF_29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XRay_PF_30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XRay_PF_31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XRay_PF_32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XRay_PF_33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XRay_PF_34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XRay_PF_35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XRay_PF_36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XRay_PF_37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XRay_PF_38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XRay_PF_39, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XRay_PF_40, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Rotation_Z, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView_PoleFig, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Isotropic_Part, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_rang1b, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_rang1a, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_rang2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_MaxDecli, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_minlevel_recal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_maxlevel_recal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_compsize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_taille_wulf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_minlevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_maxlevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_LineThick, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_nblevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Font_Size, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip_XRay_Graph.ResumeLayout(False)
        Me.Panel47.ResumeLayout(False)
        Me.Panel47.PerformLayout()
        CType(Me.Chart_corr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel48.ResumeLayout(False)
        Me.Panel48.PerformLayout()
        Me.Panel_defoc.ResumeLayout(False)
        Me.Panel_defoc.PerformLayout()
        CType(Me.NUD_Cor_Fentes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Cor_Collimateur, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panel_bgd.ResumeLayout(False)
        Me.panel_bgd.PerformLayout()
        CType(Me.NUD_BdF_Lu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel6.ResumeLayout(False)
        Me.Panel_Xray_SpecCorr_FromFile.ResumeLayout(False)
        Me.Panel_Xray_SpecCorr_FromFile.PerformLayout()
        Me.Panel_Xray_SpecCorr_Circular.ResumeLayout(False)
        Me.Panel_Xray_SpecCorr_Circular.PerformLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Xray_Cor_Sample_Radius, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Xray_SpecCorr_Wire.ResumeLayout(False)
        Me.Panel_Xray_SpecCorr_Wire.PerformLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Xray_SpecCorr_Tubular.ResumeLayout(False)
        Me.Panel_Xray_SpecCorr_Tubular.PerformLayout()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Xray_Cor_Tube_Diametre, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Xray_SpecCorr_Rectangular.ResumeLayout(False)
        Me.Panel_Xray_SpecCorr_Rectangular.PerformLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_XRay_Cor_Sample_Width, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_XRay_Cor_Sample_Heigth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Xray_SpecCorr_ThinFilm.ResumeLayout(False)
        Me.Panel_Xray_SpecCorr_ThinFilm.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Xray_Cor_epaisseur, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Xray_Cor_Abs_Coeff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel54.ResumeLayout(False)
        Me.Panel52.ResumeLayout(False)
        Me.Panel52.PerformLayout()
        Me.Panel51.ResumeLayout(False)
        Me.Panel51.PerformLayout()
        Me.Panel49.ResumeLayout(False)
        CType(Me.NUDNbPole, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel50.ResumeLayout(False)
        Me.Panel50.PerformLayout()
        Me.Panel61.ResumeLayout(False)
        Me.Panel61.PerformLayout()
        Me.Panel53.ResumeLayout(False)
        Me.Panel53.PerformLayout()
        Me.Panel58.ResumeLayout(False)
        Me.Panel58.PerformLayout()
        Me.Panel59.ResumeLayout(False)
        Me.Panel59.PerformLayout()
        Me.Panel60.ResumeLayout(False)
        Me.Panel60.PerformLayout()
        Me.Panel57.ResumeLayout(False)
        Me.Panel57.PerformLayout()
        Me.Panel55.ResumeLayout(False)
        Me.Panel55.PerformLayout()
        CType(Me.NUD_inc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_azi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_TabControl_EBSD.ResumeLayout(False)
        Me.FlowLayoutPanel10.ResumeLayout(False)
        Me.Panel81.ResumeLayout(False)
        Me.Tab_Control_XRAY.ResumeLayout(False)
        Me.TAB_Corrections.ResumeLayout(False)
        Me.TAB_Corrections.PerformLayout()
        Me.TAB_ADVCorrections.ResumeLayout(False)
        Me.TAB_Analyze.ResumeLayout(False)
        Me.TAB_Analyze.PerformLayout()
        Me.TAB_Plotting.ResumeLayout(False)
        Me.TAB_Results.ResumeLayout(False)
        Me.TAB_Results.PerformLayout()
        CType(Me.PictureBox_torvatro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
