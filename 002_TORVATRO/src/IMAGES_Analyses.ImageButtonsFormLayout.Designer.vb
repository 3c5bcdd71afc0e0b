Partial Class IMAGES_Analyses
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(IMAGES_Analyses))
        Me.Btn_Add_to_List.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Add_to_List.FlatAppearance.BorderSize = 0
        Me.Btn_Add_to_List.FlatAppearance.MouseDownBackColor = System.Drawing.Color.GreenYellow
        Me.Btn_Add_to_List.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(133, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(7, Byte), Integer))
        Me.Btn_Add_to_List.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Add_to_List.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Add_to_List.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Add_to_List.Location = New System.Drawing.Point(1282, 4)
        Me.Btn_Add_to_List.Name = "Btn_Add_to_List"
        Me.Btn_Add_to_List.Size = New System.Drawing.Size(125, 25)
        Me.Btn_Add_to_List.TabIndex = 567
        Me.Btn_Add_to_List.Text = "Add to list"
        Me.ToolTip_Image.SetToolTip(Me.Btn_Add_to_List, "Add the current image to the list")
        Me.Btn_Add_to_List.UseVisualStyleBackColor = False
        '
        'Btn_Remove_Image
        '
        Me.Btn_Remove_Image.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Remove_Image.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Remove_Image.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Remove_Image.FlatAppearance.BorderSize = 0
        Me.Btn_Remove_Image.FlatAppearance.MouseDownBackColor = System.Drawing.Color.GreenYellow
        Me.Btn_Remove_Image.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(133, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(7, Byte), Integer))
        Me.Btn_Remove_Image.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Remove_Image.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Remove_Image.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Remove_Image.Location = New System.Drawing.Point(1150, 4)
        Me.Btn_Remove_Image.Name = "Btn_Remove_Image"
        Me.Btn_Remove_Image.Size = New System.Drawing.Size(125, 25)
        Me.Btn_Remove_Image.TabIndex = 566
        Me.Btn_Remove_Image.Text = "Remove Image"
        Me.ToolTip_Image.SetToolTip(Me.Btn_Remove_Image, "Remove the current image from the list")
        Me.Btn_Remove_Image.UseVisualStyleBackColor = False
        '
        'ToolTip_Image
        '
        Me.ToolTip_Image.BackColor = System.Drawing.Color.GhostWhite
        Me.ToolTip_Image.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ToolTip_Image.ToolTipTitle = "Image"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label2.Location = New System.Drawing.Point(105, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(182, 25)
        Me.Label2.TabIndex = 574
        Me.Label2.Text = "Module for Image Analyses"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox10
        '
        Me.PictureBox10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox10.Image = My.Resources.Resources.TORVATRO_LOGO_1
        Me.PictureBox10.Location = New System.Drawing.Point(5, 4)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(107, 29)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox10.TabIndex = 573
        Me.PictureBox10.TabStop = False
        '
        'IMAGES_Analyses
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1550, 826)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.PictureBox10)
        Me.Controls.Add(Me.Panel_TabControl_EBSD)
        Me.Controls.Add(Me.Lbl_LocalVal)
        Me.Controls.Add(Me.Panel_Maps)
        Me.Controls.Add(Me.btn_save_maps)
        Me.Controls.Add(Me.lbl_mymaps)
        Me.Controls.Add(Me.btn_load_maps)
        Me.Controls.Add(Me.TrackBar_superimposed)
        Me.Controls.Add(Me.Lbl_Info_Image)
        Me.Controls.Add(Me.btn_open)
        Me.Controls.Add(Me.btn_save)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Lbl_Panel_Image)
        Me.Controls.Add(Me.StatusStripDataFile)
        Me.Controls.Add(Me.Btn_Update_Image)
        Me.Controls.Add(Me.Btn_Add_to_List)
        Me.Controls.Add(Me.Btn_Remove_Image)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "IMAGES_Analyses"
        Me.Text = " - TORVATRO Module for Image Analyses"
        Me.Panel_Results_Planimetrie.ResumeLayout(False)
        Me.Panel_Results_Planimetrie.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        CType(Me.Chart_Histo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel_Durete.ResumeLayout(False)
        Me.Panel_Durete.PerformLayout()
        CType(Me.NUD_Durete_mini_size, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Durete_maxi_size, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Diam_Brinell, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Charge_Durete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Lg_Durete_X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Intercepts_Snyder_Nb_ligne, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Intercepts_Diameter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Intercepts_X_center, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Intercepts_Y_center, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Interceptes.ResumeLayout(False)
        Me.Panel_Interceptes.PerformLayout()
        CType(Me.NUD_Filter_Kuwahara_Kernel_Size, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Morphologie.ResumeLayout(False)
        Me.Panel_Morphologie.PerformLayout()
        CType(Me.NUD_Openning_FillHoles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Filter_Blob_Size, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Image_Type, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown20, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Images_Comparaison.ResumeLayout(False)
        Me.Panel_Images_Comparaison.PerformLayout()
        Me.Panel_Planimetrie.ResumeLayout(False)
        Me.Panel_Planimetrie.PerformLayout()
        CType(Me.NUD_Taille_Grain_Mini, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Planimetry_Circle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Planimetry_X_center, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Planimetry_Y_center, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        CType(Me.NUD_Pen_Width_Redraw, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Grid_LineSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Instant_plot_FontSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel_Miscellaneous.ResumeLayout(False)
        Me.Panel_Miscellaneous.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.NUD_Measure_Line, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Measure_FontSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.NUD_ScaleBar_LineSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_ScaleBar_FontSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.NUD_Genere_Nb_Grains, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nud_Genere_Growth_Rate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Genere_NbPix_X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Genere_NbPix_Y, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Generateur.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_Sample.ResumeLayout(False)
        Me.Panel_Microscope.ResumeLayout(False)
        Me.Panel_Microscope.PerformLayout()
        CType(Me.NUD_Microscope_Pix_Size_Y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Microscope_Pix_Size_X, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_User.ResumeLayout(False)
        Me.Panel_User.PerformLayout()
        Me.Panel_Crop.ResumeLayout(False)
        Me.Panel_Crop.PerformLayout()
        CType(Me.NUDY2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDX2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDY1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Binning.ResumeLayout(False)
        Me.Panel_Binning.PerformLayout()
        Me.TAB_Treatment.ResumeLayout(False)
        Me.Panel_Maths.ResumeLayout(False)
        Me.Panel_Maths.PerformLayout()
        CType(Me.NUD_ToGrau_B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_ToGrau_G, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_ToGrau_R, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Filtres.ResumeLayout(False)
        Me.Panel_Filtres.PerformLayout()
        Me.Panel_Seuillage.ResumeLayout(False)
        Me.Panel_Seuillage.PerformLayout()
        CType(Me.NUD_Binarisation_Threshold_Sup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Sauvola_Radius, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Sauvola_K, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Sauvola_R, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Niblack_K, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Niblack_C, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Bradlye_Size, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Bradley_Diff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Binarisation_Threshold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB_Analyses.ResumeLayout(False)
        Me.TAB_Miscellaneous.ResumeLayout(False)
        Me.Tab_Control_OPTI.ResumeLayout(False)
        Me.TAB_Results.ResumeLayout(False)
        Me.Panel_Results_Intercepts.ResumeLayout(False)
        Me.Panel_Results_Intercepts.PerformLayout()
        CType(Me.DataGridView_PoleFig, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Results_Image_Compare.ResumeLayout(False)
        Me.Panel_Results_Image_Compare.PerformLayout()
        CType(Me.NumericUpDown6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictBox_Image_Micro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictBox_Image_Type, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_TabControl_EBSD.ResumeLayout(False)
        Me.FlowLayoutPanel10.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel_des_maps.ResumeLayout(False)
        CType(Me.pic_zoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Image.ResumeLayout(False)
        Me.Panel_Image.PerformLayout()
        Me.Panel_Maps.ResumeLayout(False)
        Me.Panel_Maps.PerformLayout()
        CType(Me.TrackBar_superimposed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStripDataFile.ResumeLayout(False)
        Me.StatusStripDataFile.PerformLayout()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
