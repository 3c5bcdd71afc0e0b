Partial Class Detect2D
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart8()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Detect2D))
        Me.ToolStripBtn_Integration_Limits.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtn_Integration_Limits.ToolTipText = "Show/Hide Integration Limits"
        Me.ToolStripBtn_InstantGraph.AutoSize = False
        Me.ToolStripBtn_InstantGraph.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtn_InstantGraph.BackgroundImage = My.Resources.Resources.stats_dots_bleu
        Me.ToolStripBtn_InstantGraph.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtn_InstantGraph.Checked = True
        Me.ToolStripBtn_InstantGraph.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripBtn_InstantGraph.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtn_InstantGraph.Font = New System.Drawing.Font("Webdings", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtn_InstantGraph.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtn_InstantGraph.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtn_InstantGraph.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtn_InstantGraph.Name = "ToolStripBtn_InstantGraph"
        Me.ToolStripBtn_InstantGraph.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtn_InstantGraph.ToolTipText = "Open a line plot"
        Me.ToolStripBtn_colorbar.AutoSize = False
        Me.ToolStripBtn_colorbar.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtn_colorbar.BackgroundImage = My.Resources.Resources.colobar2
        Me.ToolStripBtn_colorbar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ToolStripBtn_colorbar.Checked = True
        Me.ToolStripBtn_colorbar.CheckOnClick = True
        Me.ToolStripBtn_colorbar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripBtn_colorbar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtn_colorbar.Font = New System.Drawing.Font("Wingdings 2", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtn_colorbar.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtn_colorbar.Image = CType(resources.GetObject("ToolStripBtn_colorbar.Image"), System.Drawing.Image)
        Me.ToolStripBtn_colorbar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtn_colorbar.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtn_colorbar.Name = "ToolStripBtn_colorbar"
        Me.ToolStripBtn_colorbar.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtn_colorbar.Text = Global.Microsoft.VisualBasic.ChrW(61520)
        Me.ToolStripBtn_colorbar.ToolTipText = "Show/Hide Colorbar"
        Me.ToolStrip_MinMax.AutoSize = False
        Me.ToolStrip_MinMax.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip_MinMax.BackgroundImage = My.Resources.Resources.info_gb
        Me.ToolStrip_MinMax.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip_MinMax.Checked = True
        Me.ToolStrip_MinMax.CheckOnClick = True
        Me.ToolStrip_MinMax.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStrip_MinMax.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStrip_MinMax.Font = New System.Drawing.Font("Wingdings 2", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStrip_MinMax.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStrip_MinMax.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStrip_MinMax.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_MinMax.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStrip_MinMax.Name = "ToolStrip_MinMax"
        Me.ToolStrip_MinMax.Size = New System.Drawing.Size(25, 25)
        Me.ToolStrip_MinMax.Text = Global.Microsoft.VisualBasic.ChrW(61518)
        Me.ToolStrip_MinMax.ToolTipText = "Show/Hide Info"
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(33, 6)
        Me.ToolStrip_Compo.AutoSize = False
        Me.ToolStrip_Compo.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip_Compo.BackgroundImage = My.Resources.Resources.spinner7_bleu
        Me.ToolStrip_Compo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip_Compo.CheckOnClick = True
        Me.ToolStrip_Compo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStrip_Compo.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStrip_Compo.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStrip_Compo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStrip_Compo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_Compo.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.ToolStrip_Compo.Name = "ToolStrip_Compo"
        Me.ToolStrip_Compo.Size = New System.Drawing.Size(25, 25)
        Me.ToolStrip_Compo.Text = Global.Microsoft.VisualBasic.ChrW(61489)
        Me.ToolStrip_Compo.ToolTipText = "Show/Hide Components"
        Me.ToolStrip_Compo.Visible = False
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(33, 6)
        Me.ToolStripBtn_Plot_2Theta.AutoSize = False
        Me.ToolStripBtn_Plot_2Theta.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtn_Plot_2Theta.BackgroundImage = My.Resources.Resources.PROF_40p2
        Me.ToolStripBtn_Plot_2Theta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtn_Plot_2Theta.CheckOnClick = True
        Me.ToolStripBtn_Plot_2Theta.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtn_Plot_2Theta.Image = CType(resources.GetObject("ToolStripBtn_Plot_2Theta.Image"), System.Drawing.Image)
        Me.ToolStripBtn_Plot_2Theta.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtn_Plot_2Theta.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.ToolStripBtn_Plot_2Theta.Name = "ToolStripBtn_Plot_2Theta"
        Me.ToolStripBtn_Plot_2Theta.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtn_Plot_2Theta.ToolTipText = "show/hide Theta-2Theta chart"
        Me.ToolStripBtn_Plot_2Theta.Visible = False
        Me.ToolStripBtn_Save.AutoSize = False
        Me.ToolStripBtn_Save.BackgroundImage = My.Resources.Resources.floppy_disk_bleu
        Me.ToolStripBtn_Save.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtn_Save.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtn_Save.Image = CType(resources.GetObject("ToolStripBtn_Save.Image"), System.Drawing.Image)
        Me.ToolStripBtn_Save.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtn_Save.Name = "ToolStripBtn_Save"
        Me.ToolStripBtn_Save.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtn_Save.Text = "Save"
        Me.ToolStripBtn_Boule.AutoSize = False
        Me.ToolStripBtn_Boule.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtn_Boule.BackgroundImage = My.Resources.Resources.Sphere_bleu
        Me.ToolStripBtn_Boule.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtn_Boule.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtn_Boule.Image = CType(resources.GetObject("ToolStripBtn_Boule.Image"), System.Drawing.Image)
        Me.ToolStripBtn_Boule.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtn_Boule.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtn_Boule.Name = "ToolStripBtn_Boule"
        Me.ToolStripBtn_Boule.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtn_Boule.ToolTipText = "Show 3D view"
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(33, 6)
        Me.ToolStripBtn_help.AutoSize = False
        Me.ToolStripBtn_help.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtn_help.BackgroundImage = My.Resources.Resources.help
        Me.ToolStripBtn_help.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtn_help.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtn_help.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtn_help.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtn_help.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtn_help.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtn_help.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtn_help.Name = "ToolStripBtn_help"
        Me.ToolStripBtn_help.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtn_help.Text = Global.Microsoft.VisualBasic.ChrW(61489)
        Me.ToolStripBtn_help.ToolTipText = "Help"
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.StatusStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.StatusLabel, Me.ToolStrip_lbl_TXI, Me.ToolStrip_lbl_localval, Me.ProgressBar1})
        Me.StatusStrip1.Location = New System.Drawing.Point(1, 745)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StatusStrip1.Size = New System.Drawing.Size(1392, 22)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 416
        Me.StatusStrip1.Text = "StatusStrip1"
        Me.ToolStripStatusLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripStatusLabel1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusLabel1.ForeColor = System.Drawing.Color.GhostWhite
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(73, 17)
        Me.ToolStripStatusLabel1.Text = "lbl_Filename"
        Me.StatusLabel.BackColor = System.Drawing.Color.Transparent
        Me.StatusLabel.ForeColor = System.Drawing.Color.LimeGreen
        Me.StatusLabel.Name = "StatusLabel"
        Me.StatusLabel.Size = New System.Drawing.Size(26, 17)
        Me.StatusLabel.Text = "0 %"
        Me.StatusLabel.Visible = False
        Me.ToolStrip_lbl_TXI.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip_lbl_TXI.Name = "ToolStrip_lbl_TXI"
        Me.ToolStrip_lbl_TXI.Size = New System.Drawing.Size(94, 17)
        Me.ToolStrip_lbl_TXI.Text = "ToolStrip_lbl_TXI"
        Me.ToolStrip_lbl_TXI.Visible = False
        Me.ToolStrip_lbl_localval.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip_lbl_localval.Font = New System.Drawing.Font("Courier New", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ToolStrip_lbl_localval.Name = "ToolStrip_lbl_localval"
        Me.ToolStrip_lbl_localval.Size = New System.Drawing.Size(161, 17)
        Me.ToolStrip_lbl_localval.Text = "ToolStrip_lbl_localval"
        Me.ToolStrip_lbl_localval.Visible = False
        Me.ProgressBar1.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ProgressBar1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(221, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(500, 16)
        Me.ProgressBar1.Visible = False
        Me.btn_help_youtube.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_help_youtube.BackColor = System.Drawing.Color.Transparent
        Me.btn_help_youtube.BackgroundImage = My.Resources.Resources.bouton_youtube
        Me.btn_help_youtube.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_help_youtube.FlatAppearance.BorderSize = 0
        Me.btn_help_youtube.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_help_youtube.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_help_youtube.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_help_youtube.Location = New System.Drawing.Point(1364, 2)
        Me.btn_help_youtube.Name = "btn_help_youtube"
        Me.btn_help_youtube.Size = New System.Drawing.Size(20, 20)
        Me.btn_help_youtube.TabIndex = 419
        Me.ToolTip1.SetToolTip(Me.btn_help_youtube, "To Youtube Video Help")
        Me.btn_help_youtube.UseVisualStyleBackColor = False
        Me.FlowLayoutPanel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Gonio)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Image)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Plotting)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Correction)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Mater)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Integ)
        Me.FlowLayoutPanel10.Dock = System.Windows.Forms.DockStyle.Left
        Me.FlowLayoutPanel10.ForeColor = System.Drawing.Color.DimGray
        Me.FlowLayoutPanel10.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel10.Name = "FlowLayoutPanel10"
        Me.FlowLayoutPanel10.Size = New System.Drawing.Size(116, 745)
        Me.FlowLayoutPanel10.TabIndex = 545
        Me.Btn_menu_Gonio.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Gonio.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Gonio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Gonio.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Gonio.ForeColor = System.Drawing.Color.GreenYellow
        Me.Btn_menu_Gonio.Location = New System.Drawing.Point(3, 3)
        Me.Btn_menu_Gonio.Name = "Btn_menu_Gonio"
        Me.Btn_menu_Gonio.Size = New System.Drawing.Size(110, 100)
        Me.Btn_menu_Gonio.TabIndex = 0
        Me.Btn_menu_Gonio.Text = "Goniometer Settings"
        Me.Btn_menu_Gonio.UseVisualStyleBackColor = True
        Me.Btn_menu_Image.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Image.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Image.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Image.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Image.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Image.Location = New System.Drawing.Point(3, 109)
        Me.Btn_menu_Image.Name = "Btn_menu_Image"
        Me.Btn_menu_Image.Size = New System.Drawing.Size(110, 100)
        Me.Btn_menu_Image.TabIndex = 2
        Me.Btn_menu_Image.Text = "Images Collection"
        Me.Btn_menu_Image.UseVisualStyleBackColor = True
        Me.Btn_menu_Plotting.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Plotting.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Plotting.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Plotting.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Plotting.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Plotting.Location = New System.Drawing.Point(3, 215)
        Me.Btn_menu_Plotting.Name = "Btn_menu_Plotting"
        Me.Btn_menu_Plotting.Size = New System.Drawing.Size(110, 100)
        Me.Btn_menu_Plotting.TabIndex = 3
        Me.Btn_menu_Plotting.Text = "Plotting" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Options"
        Me.Btn_menu_Plotting.UseVisualStyleBackColor = True
        Me.Btn_menu_Correction.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Correction.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Correction.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Correction.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Correction.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Correction.Location = New System.Drawing.Point(3, 321)
        Me.Btn_menu_Correction.Name = "Btn_menu_Correction"
        Me.Btn_menu_Correction.Size = New System.Drawing.Size(110, 100)
        Me.Btn_menu_Correction.TabIndex = 4
        Me.Btn_menu_Correction.Text = "Corrections"
        Me.Btn_menu_Correction.UseVisualStyleBackColor = True
        Me.Btn_menu_Mater.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Mater.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Mater.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Mater.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Mater.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Mater.Location = New System.Drawing.Point(3, 427)
        Me.Btn_menu_Mater.Name = "Btn_menu_Mater"
        Me.Btn_menu_Mater.Size = New System.Drawing.Size(110, 100)
        Me.Btn_menu_Mater.TabIndex = 1
        Me.Btn_menu_Mater.Text = "Material / Phase"
        Me.Btn_menu_Mater.UseVisualStyleBackColor = True
        Me.Btn_menu_Integ.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Integ.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Integ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Integ.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Integ.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Integ.Location = New System.Drawing.Point(3, 533)
        Me.Btn_menu_Integ.Name = "Btn_menu_Integ"
        Me.Btn_menu_Integ.Size = New System.Drawing.Size(110, 100)
        Me.Btn_menu_Integ.TabIndex = 5
        Me.Btn_menu_Integ.Text = "Genere Pole Figures / Profiles"
        Me.Btn_menu_Integ.UseVisualStyleBackColor = True
        Me.Panel22.Controls.Add(Me.FlowLayoutPanel10)
        Me.Panel22.Controls.Add(Me.TabControl_X2D)
        Me.Panel22.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel22.Location = New System.Drawing.Point(1, 0)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(591, 745)
        Me.Panel22.TabIndex = 551
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1394, 768)
        Me.Controls.Add(Me.Panel22)
        Me.Controls.Add(Me.btn_help_youtube)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Lbl_Filename)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Detect2D"
        Me.Text = " - A T E X - XRAY 2D Processing Module"
        Me.TabControl_X2D.ResumeLayout(False)
        Me.TP_Goniometer.ResumeLayout(False)
        Me.TP_Goniometer.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        CType(Me.NUD_Mask_Y_C, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Mask_X_C, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Mask_Radius, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Ycentre, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Xcentre, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Distance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Binning, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Detector.ResumeLayout(False)
        Me.Panel_Detector.PerformLayout()
        Me.Panel_Gonio.ResumeLayout(False)
        Me.Panel_Gonio.PerformLayout()
        Me.TP_Material.ResumeLayout(False)
        Me.TP_Material.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Flow_2D_phase_5.ResumeLayout(False)
        Me.Flow_2D_phase_3.ResumeLayout(False)
        Me.Flow_2D_phase_2.ResumeLayout(False)
        Me.Flow_2D_phase_1.ResumeLayout(False)
        Me.Flow_2D_phase_4.ResumeLayout(False)
        CType(Me.NUD_nbphase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pan_9.ResumeLayout(False)
        Me.Pan_9.PerformLayout()
        CType(Me.NUD_pic_end_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Ph_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_l_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_k_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_h_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_pic_sta_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_gamSup_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_gamInf_9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pan_8.ResumeLayout(False)
        Me.Pan_8.PerformLayout()
        CType(Me.NUD_Ph_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_pic_end_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_l_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_k_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_h_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_pic_sta_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_gamSup_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_gamInf_8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pan_7.ResumeLayout(False)
        Me.Pan_7.PerformLayout()
        CType(Me.NUD_pic_end_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Ph_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_l_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_k_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_h_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_pic_sta_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_gamSup_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_gamInf_7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pan_6.ResumeLayout(False)
        Me.Pan_6.PerformLayout()
        CType(Me.NUD_pic_end_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Ph_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_l_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_k_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_h_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_pic_sta_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_gamSup_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_gamInf_6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pan_5.ResumeLayout(False)
        Me.Pan_5.PerformLayout()
        CType(Me.NUD_pic_end_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Ph_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_l_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_k_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_h_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_pic_sta_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_gamInf_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_gamSup_5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pan_4.ResumeLayout(False)
        Me.Pan_4.PerformLayout()
        CType(Me.NUD_pic_end_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Ph_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_l_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_k_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_h_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_gamInf_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_pic_sta_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_gamSup_4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pan_3.ResumeLayout(False)
        Me.Pan_3.PerformLayout()
        CType(Me.NUD_pic_end_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Ph_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_l_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_k_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_h_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_gamInf_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_pic_sta_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_gamSup_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_SelPhase, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pan_2.ResumeLayout(False)
        Me.Pan_2.PerformLayout()
        CType(Me.NUD_pic_end_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Ph_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_l_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_k_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_h_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_gamInf_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_pic_sta_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_gamSup_2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pan_1.ResumeLayout(False)
        Me.Pan_1.PerformLayout()
        CType(Me.NUD_pic_end_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Ph_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_l_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_k_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_h_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_gamInf_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_pic_sta_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_gamSup_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pan_0.ResumeLayout(False)
        Me.Pan_0.PerformLayout()
        CType(Me.NUD_pic_end_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Ph_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_l_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_k_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_h_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_gamInf_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_gamSup_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_pic_sta_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_nbfigure, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TP_Collection.ResumeLayout(False)
        Me.TP_Collection.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TP_Plot.ResumeLayout(False)
        Me.Panel20.ResumeLayout(False)
        Me.Panel20.PerformLayout()
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        CType(Me.NUD_Line_Thickness, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Font_Size, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Interest_max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Interest_min, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TP_Corrections.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.NUD_Dividing_Factor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.NUD_DeadPix_Y_Min_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_DeadPix_X_Max_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_DeadPix_Y_Max_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_DeadPix_X_Min_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_DeadPix_Y_Min_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_DeadPix_X_Max_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_DeadPix_Y_Max_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_DeadPix_X_Min_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_DeadPix_Y_Min_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_DeadPix_X_Max_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_DeadPix_Y_Max_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_DeadPix_X_Min_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_DeadPix_Y_Min_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_DeadPix_X_Max_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_DeadPix_Y_Max_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_DeadPix_X_Min_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_DeadPix_Y_Min_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_DeadPix_X_Max_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_DeadPix_Y_Max_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_DeadPix_X_Min_0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel21.ResumeLayout(False)
        Me.Panel21.PerformLayout()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        CType(Me.NUD_Roll_Ball_Binning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_OutLayers_Threshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_OutLayers_Value, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_BkG_Threshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_BkG_Kernel_Size, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Roll_Ball_Radius, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Piedestal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        CType(Me.NUD_FloodFill_Threshold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TP_Integration.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        CType(Me.NUD_Gamma_Inf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Gamma_Sup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_2theta_Inf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_2theta_Sup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Pas_2theta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Integration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Pas_Gamma, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenu_Cliche.ResumeLayout(False)
        Me.Panel_slider.ResumeLayout(False)
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenu_2theta.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.FlowLayoutPanel10.ResumeLayout(False)
        Me.Panel22.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
