Partial Class Euler_Sections
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Euler_Sections))
        '
        'Pict_ODF_101
        '
        Me.Pict_ODF_101.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_101.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_101.Location = New System.Drawing.Point(427, 675)
        Me.Pict_ODF_101.Name = "Pict_ODF_101"
        Me.Pict_ODF_101.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_101.TabIndex = 447
        Me.Pict_ODF_101.TabStop = False
        '
        'Pict_ODF_102
        '
        Me.Pict_ODF_102.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_102.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_102.Location = New System.Drawing.Point(533, 675)
        Me.Pict_ODF_102.Name = "Pict_ODF_102"
        Me.Pict_ODF_102.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_102.TabIndex = 448
        Me.Pict_ODF_102.TabStop = False
        '
        'Pict_ODF_103
        '
        Me.Pict_ODF_103.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_103.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_103.Location = New System.Drawing.Point(639, 675)
        Me.Pict_ODF_103.Name = "Pict_ODF_103"
        Me.Pict_ODF_103.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_103.TabIndex = 449
        Me.Pict_ODF_103.TabStop = False
        '
        'Pict_ODF_104
        '
        Me.Pict_ODF_104.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_104.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_104.Location = New System.Drawing.Point(745, 675)
        Me.Pict_ODF_104.Name = "Pict_ODF_104"
        Me.Pict_ODF_104.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_104.TabIndex = 450
        Me.Pict_ODF_104.TabStop = False
        '
        'Pict_ODF_105
        '
        Me.Pict_ODF_105.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_105.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_105.Location = New System.Drawing.Point(3, 731)
        Me.Pict_ODF_105.Name = "Pict_ODF_105"
        Me.Pict_ODF_105.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_105.TabIndex = 451
        Me.Pict_ODF_105.TabStop = False
        '
        'Pict_ODF_106
        '
        Me.Pict_ODF_106.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_106.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_106.Location = New System.Drawing.Point(109, 731)
        Me.Pict_ODF_106.Name = "Pict_ODF_106"
        Me.Pict_ODF_106.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_106.TabIndex = 452
        Me.Pict_ODF_106.TabStop = False
        '
        'Pict_ODF_107
        '
        Me.Pict_ODF_107.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_107.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_107.Location = New System.Drawing.Point(215, 731)
        Me.Pict_ODF_107.Name = "Pict_ODF_107"
        Me.Pict_ODF_107.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_107.TabIndex = 453
        Me.Pict_ODF_107.TabStop = False
        '
        'Pict_ODF_108
        '
        Me.Pict_ODF_108.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_108.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_108.Location = New System.Drawing.Point(321, 731)
        Me.Pict_ODF_108.Name = "Pict_ODF_108"
        Me.Pict_ODF_108.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_108.TabIndex = 454
        Me.Pict_ODF_108.TabStop = False
        '
        'Pict_ODF_109
        '
        Me.Pict_ODF_109.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_109.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_109.Location = New System.Drawing.Point(427, 731)
        Me.Pict_ODF_109.Name = "Pict_ODF_109"
        Me.Pict_ODF_109.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_109.TabIndex = 455
        Me.Pict_ODF_109.TabStop = False
        '
        'Pict_ODF_110
        '
        Me.Pict_ODF_110.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_110.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_110.Location = New System.Drawing.Point(533, 731)
        Me.Pict_ODF_110.Name = "Pict_ODF_110"
        Me.Pict_ODF_110.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_110.TabIndex = 456
        Me.Pict_ODF_110.TabStop = False
        '
        'Pict_ODF_111
        '
        Me.Pict_ODF_111.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_111.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_111.Location = New System.Drawing.Point(639, 731)
        Me.Pict_ODF_111.Name = "Pict_ODF_111"
        Me.Pict_ODF_111.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_111.TabIndex = 457
        Me.Pict_ODF_111.TabStop = False
        '
        'Pict_ODF_112
        '
        Me.Pict_ODF_112.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_112.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_112.Location = New System.Drawing.Point(745, 731)
        Me.Pict_ODF_112.Name = "Pict_ODF_112"
        Me.Pict_ODF_112.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_112.TabIndex = 458
        Me.Pict_ODF_112.TabStop = False
        '
        'Pict_ODF_113
        '
        Me.Pict_ODF_113.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_113.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_113.Location = New System.Drawing.Point(3, 787)
        Me.Pict_ODF_113.Name = "Pict_ODF_113"
        Me.Pict_ODF_113.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_113.TabIndex = 459
        Me.Pict_ODF_113.TabStop = False
        '
        'Pict_ODF_114
        '
        Me.Pict_ODF_114.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_114.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_114.Location = New System.Drawing.Point(109, 787)
        Me.Pict_ODF_114.Name = "Pict_ODF_114"
        Me.Pict_ODF_114.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_114.TabIndex = 460
        Me.Pict_ODF_114.TabStop = False
        '
        'Pict_ODF_115
        '
        Me.Pict_ODF_115.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_115.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_115.Location = New System.Drawing.Point(215, 787)
        Me.Pict_ODF_115.Name = "Pict_ODF_115"
        Me.Pict_ODF_115.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_115.TabIndex = 461
        Me.Pict_ODF_115.TabStop = False
        '
        'Pict_ODF_116
        '
        Me.Pict_ODF_116.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_116.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_116.Location = New System.Drawing.Point(321, 787)
        Me.Pict_ODF_116.Name = "Pict_ODF_116"
        Me.Pict_ODF_116.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_116.TabIndex = 462
        Me.Pict_ODF_116.TabStop = False
        '
        'Pict_ODF_117
        '
        Me.Pict_ODF_117.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_117.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_117.Location = New System.Drawing.Point(427, 787)
        Me.Pict_ODF_117.Name = "Pict_ODF_117"
        Me.Pict_ODF_117.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_117.TabIndex = 463
        Me.Pict_ODF_117.TabStop = False
        '
        'Pict_ODF_118
        '
        Me.Pict_ODF_118.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_118.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_118.Location = New System.Drawing.Point(533, 787)
        Me.Pict_ODF_118.Name = "Pict_ODF_118"
        Me.Pict_ODF_118.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_118.TabIndex = 464
        Me.Pict_ODF_118.TabStop = False
        '
        'Pict_ODF_119
        '
        Me.Pict_ODF_119.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_119.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_119.Location = New System.Drawing.Point(639, 787)
        Me.Pict_ODF_119.Name = "Pict_ODF_119"
        Me.Pict_ODF_119.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_119.TabIndex = 465
        Me.Pict_ODF_119.TabStop = False
        '
        'Pict_ODF_120
        '
        Me.Pict_ODF_120.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_120.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_120.Location = New System.Drawing.Point(745, 787)
        Me.Pict_ODF_120.Name = "Pict_ODF_120"
        Me.Pict_ODF_120.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_120.TabIndex = 466
        Me.Pict_ODF_120.TabStop = False
        '
        'Pict_ODF_121
        '
        Me.Pict_ODF_121.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_121.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_121.Location = New System.Drawing.Point(3, 843)
        Me.Pict_ODF_121.Name = "Pict_ODF_121"
        Me.Pict_ODF_121.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_121.TabIndex = 467
        Me.Pict_ODF_121.TabStop = False
        '
        'Pict_ODF_122
        '
        Me.Pict_ODF_122.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_122.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_122.Location = New System.Drawing.Point(109, 843)
        Me.Pict_ODF_122.Name = "Pict_ODF_122"
        Me.Pict_ODF_122.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_122.TabIndex = 469
        Me.Pict_ODF_122.TabStop = False
        '
        'Pict_ODF_Ref_Sys
        '
        Me.Pict_ODF_Ref_Sys.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_Ref_Sys.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_Ref_Sys.Location = New System.Drawing.Point(215, 843)
        Me.Pict_ODF_Ref_Sys.Name = "Pict_ODF_Ref_Sys"
        Me.Pict_ODF_Ref_Sys.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_Ref_Sys.TabIndex = 468
        Me.Pict_ODF_Ref_Sys.TabStop = False
        '
        'lbl_localval
        '
        Me.lbl_localval.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_localval.AutoSize = True
        Me.lbl_localval.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_localval.Location = New System.Drawing.Point(339, 817)
        Me.lbl_localval.Name = "lbl_localval"
        Me.lbl_localval.Size = New System.Drawing.Size(45, 13)
        Me.lbl_localval.TabIndex = 404
        Me.lbl_localval.Text = "Label15"
        '
        'Panel16
        '
        Me.Panel16.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel16.Location = New System.Drawing.Point(324, 13)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(10, 833)
        Me.Panel16.TabIndex = 405
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel7.Location = New System.Drawing.Point(1, 839)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1272, 1)
        Me.Panel7.TabIndex = 407
        '
        'Panel17
        '
        Me.Panel17.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel17.Location = New System.Drawing.Point(2, 37)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(5, 858)
        Me.Panel17.TabIndex = 406
        '
        'FlowLayoutPanel10
        '
        Me.FlowLayoutPanel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Plotting)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Options)
        Me.FlowLayoutPanel10.ForeColor = System.Drawing.Color.DimGray
        Me.FlowLayoutPanel10.Location = New System.Drawing.Point(2, 1)
        Me.FlowLayoutPanel10.Name = "FlowLayoutPanel10"
        Me.FlowLayoutPanel10.Size = New System.Drawing.Size(331, 40)
        Me.FlowLayoutPanel10.TabIndex = 547
        '
        'Btn_menu_Plotting
        '
        Me.Btn_menu_Plotting.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Plotting.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Plotting.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Plotting.ForeColor = System.Drawing.Color.GreenYellow
        Me.Btn_menu_Plotting.Location = New System.Drawing.Point(3, 3)
        Me.Btn_menu_Plotting.Name = "Btn_menu_Plotting"
        Me.Btn_menu_Plotting.Size = New System.Drawing.Size(155, 27)
        Me.Btn_menu_Plotting.TabIndex = 0
        Me.Btn_menu_Plotting.Text = "Plotting Paramaters"
        Me.Btn_menu_Plotting.UseVisualStyleBackColor = True
        '
        'Btn_menu_Options
        '
        Me.Btn_menu_Options.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Options.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Options.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Options.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Btn_menu_Options.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Options.Location = New System.Drawing.Point(164, 3)
        Me.Btn_menu_Options.Name = "Btn_menu_Options"
        Me.Btn_menu_Options.Size = New System.Drawing.Size(155, 27)
        Me.Btn_menu_Options.TabIndex = 4
        Me.Btn_menu_Options.Text = "Other Plotting Options"
        Me.Btn_menu_Options.UseVisualStyleBackColor = True
        '
        'Euler_Sections
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1274, 841)
        Me.Controls.Add(Me.FlowLayoutPanel10)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel17)
        Me.Controls.Add(Me.Panel16)
        Me.Controls.Add(Me.lbl_localval)
        Me.Controls.Add(Me.Panel11)
        Me.Controls.Add(Me.Tab_Control_EULER)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Euler_Sections"
        Me.Text = "- Euler Space Sections"
        Me.Panel4.ResumeLayout(False)
        Me.Tab_Control_EULER.ResumeLayout(False)
        Me.Tab_Plotting.ResumeLayout(False)
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.Panel21.ResumeLayout(False)
        Me.Panel21.PerformLayout()
        Me.Panel_Select_ODF_Sections.ResumeLayout(False)
        Me.Panel_Select_ODF_Sections.PerformLayout()
        CType(Me.NUD_ODFangstep, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_odfmaxphi1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_odfmaxphi2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_odfmaxphi0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_PlotOptions_ODF.ResumeLayout(False)
        Me.Panel_PlotOptions_ODF.PerformLayout()
        Me.Panel18.ResumeLayout(False)
        Me.Panel18.PerformLayout()
        CType(Me.NUD_maxlevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_minlevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Increment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel80.ResumeLayout(False)
        Me.Panel80.PerformLayout()
        Me.Panel_levels.ResumeLayout(False)
        Me.Panel_levels.PerformLayout()
        CType(Me.NUD_nblevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_LineThick, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_PlotOptions_DirProj.ResumeLayout(False)
        Me.Panel_PlotOptions_DirProj.PerformLayout()
        CType(Me.NUD_directSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_DirtProj_StepSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_Options.ResumeLayout(False)
        Me.Panel_Stability.ResumeLayout(False)
        Me.Panel_Stability.PerformLayout()
        Me.Panel_gradient.ResumeLayout(False)
        Me.Panel_gradient.PerformLayout()
        CType(Me.NUD_grad_arrows_size, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_grad_thickness, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_grad_seuil, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_grad_arrows_length, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Select_ORLI.ResumeLayout(False)
        Me.Panel_Select_ORLI.PerformLayout()
        CType(Me.NUD_Orientation_Set_Frames_per_sec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Select_Orientation_Set, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_ODF_Misc.ResumeLayout(False)
        Me.Panel_ODF_Misc.PerformLayout()
        CType(Me.NUD_Font_Size, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_ODF_Component.ResumeLayout(False)
        Me.Panel_ODF_Component.PerformLayout()
        CType(Me.NUD_compsize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel11.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        CType(Me.Pict_ODF_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip_Euler.ResumeLayout(False)
        CType(Me.Pict_ODF_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_27, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_35, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_39, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_40, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_42, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_43, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_44, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_45, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_46, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_47, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_48, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_49, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_50, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_51, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_52, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_53, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_54, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_55, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_56, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_57, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_58, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_59, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_60, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_61, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_62, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_63, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_64, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_65, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_66, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_67, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_68, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_69, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_70, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_71, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_72, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_73, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_74, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_75, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_76, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_77, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_78, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_79, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_80, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_81, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_82, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_83, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_84, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_85, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_86, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_87, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_88, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_89, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_90, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_91, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_92, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_93, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_94, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_95, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_96, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_97, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_98, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_99, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_100, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_101, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_102, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_103, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_104, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_105, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_106, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_107, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_108, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_109, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_110, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_111, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_112, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_113, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_114, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_115, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_116, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_117, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_118, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_119, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_120, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_121, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_122, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_ODF_Ref_Sys, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel10.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
