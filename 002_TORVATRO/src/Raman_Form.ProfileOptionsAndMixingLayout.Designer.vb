Partial Class Raman_Form
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        '
        'Label8
        '
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(306, 19)
        Me.Label8.TabIndex = 42
        Me.Label8.Text = "Profile Ploting Options"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel5.Controls.Add(Me.Label63)
        Me.Panel5.Controls.Add(Me.ChB_Find_Peak_Deriv_2)
        Me.Panel5.Controls.Add(Me.ChB_Find_Peak_Deriv_1)
        Me.Panel5.Controls.Add(Me.Btn_Map_Peak)
        Me.Panel5.Controls.Add(Me.Panel78)
        Me.Panel5.Controls.Add(Me.NUD_Find_Peak_Width)
        Me.Panel5.Controls.Add(Me.Label39)
        Me.Panel5.Controls.Add(Me.Label23)
        Me.Panel5.Controls.Add(Me.NUD_nb_peak_to_find)
        Me.Panel5.Controls.Add(Me.Btn_Find_Peaks)
        Me.Panel5.Controls.Add(Me.Label20)
        Me.Panel5.Location = New System.Drawing.Point(3, 223)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(306, 613)
        Me.Panel5.TabIndex = 406
        '
        'Label63
        '
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label63.Location = New System.Drawing.Point(9, 50)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(52, 21)
        Me.Label63.TabIndex = 463
        Me.Label63.Text = "Method:"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel78
        '
        Me.Panel78.Controls.Add(Me.Pan_15)
        Me.Panel78.Controls.Add(Me.Pan_14)
        Me.Panel78.Controls.Add(Me.Pan_12)
        Me.Panel78.Controls.Add(Me.Pan_13)
        Me.Panel78.Controls.Add(Me.Pan_11)
        Me.Panel78.Controls.Add(Me.Pan_10)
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
        Me.Panel78.Controls.Add(Me.Panel77)
        Me.Panel78.Location = New System.Drawing.Point(5, 117)
        Me.Panel78.Name = "Panel78"
        Me.Panel78.Size = New System.Drawing.Size(297, 497)
        Me.Panel78.TabIndex = 424
        '
        'Pan_15
        '
        Me.Pan_15.Controls.Add(Me.lbl_15)
        Me.Pan_15.Controls.Add(Me.btn_prof_16)
        Me.Pan_15.Controls.Add(Me.NUD_pic_sta_15)
        Me.Pan_15.Controls.Add(Me.NUD_pic_end_15)
        Me.Pan_15.Controls.Add(Me.NUD_intens_15)
        Me.Pan_15.Controls.Add(Me.NUD_FWHM_15)
        Me.Pan_15.Location = New System.Drawing.Point(3, 465)
        Me.Pan_15.Name = "Pan_15"
        Me.Pan_15.Size = New System.Drawing.Size(293, 27)
        Me.Pan_15.TabIndex = 462
        '
        'lbl_15
        '
        Me.lbl_15.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_15.Location = New System.Drawing.Point(3, 0)
        Me.lbl_15.Name = "lbl_15"
        Me.lbl_15.Size = New System.Drawing.Size(22, 15)
        Me.lbl_15.TabIndex = 335
        Me.lbl_15.Text = "16:"
        '
        'btn_prof_16
        '
        Me.btn_prof_16.BackColor = System.Drawing.Color.Silver
        Me.btn_prof_16.FlatAppearance.BorderSize = 0
        Me.btn_prof_16.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_prof_16.Location = New System.Drawing.Point(31, 3)
        Me.btn_prof_16.Name = "btn_prof_16"
        Me.btn_prof_16.Size = New System.Drawing.Size(10, 19)
        Me.btn_prof_16.TabIndex = 340
        Me.btn_prof_16.UseVisualStyleBackColor = False
        '
        'Pan_14
        '
        Me.Pan_14.Controls.Add(Me.lbl_14)
        Me.Pan_14.Controls.Add(Me.btn_prof_15)
        Me.Pan_14.Controls.Add(Me.NUD_pic_sta_14)
        Me.Pan_14.Controls.Add(Me.NUD_pic_end_14)
        Me.Pan_14.Controls.Add(Me.NUD_intens_14)
        Me.Pan_14.Controls.Add(Me.NUD_FWHM_14)
        Me.Pan_14.Location = New System.Drawing.Point(3, 436)
        Me.Pan_14.Name = "Pan_14"
        Me.Pan_14.Size = New System.Drawing.Size(293, 27)
        Me.Pan_14.TabIndex = 461
        '
        'lbl_14
        '
        Me.lbl_14.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_14.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_14.Location = New System.Drawing.Point(3, 0)
        Me.lbl_14.Name = "lbl_14"
        Me.lbl_14.Size = New System.Drawing.Size(22, 15)
        Me.lbl_14.TabIndex = 335
        Me.lbl_14.Text = "15:"
        '
        'btn_prof_15
        '
        Me.btn_prof_15.BackColor = System.Drawing.Color.Silver
        Me.btn_prof_15.FlatAppearance.BorderSize = 0
        Me.btn_prof_15.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_prof_15.Location = New System.Drawing.Point(31, 3)
        Me.btn_prof_15.Name = "btn_prof_15"
        Me.btn_prof_15.Size = New System.Drawing.Size(10, 19)
        Me.btn_prof_15.TabIndex = 340
        Me.btn_prof_15.UseVisualStyleBackColor = False
        '
        'Pan_12
        '
        Me.Pan_12.Controls.Add(Me.lbl_12)
        Me.Pan_12.Controls.Add(Me.btn_prof_13)
        Me.Pan_12.Controls.Add(Me.NUD_pic_sta_12)
        Me.Pan_12.Controls.Add(Me.NUD_pic_end_12)
        Me.Pan_12.Controls.Add(Me.NUD_intens_12)
        Me.Pan_12.Controls.Add(Me.NUD_FWHM_12)
        Me.Pan_12.Location = New System.Drawing.Point(3, 378)
        Me.Pan_12.Name = "Pan_12"
        Me.Pan_12.Size = New System.Drawing.Size(293, 27)
        Me.Pan_12.TabIndex = 420
        '
        'lbl_12
        '
        Me.lbl_12.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_12.Location = New System.Drawing.Point(3, 0)
        Me.lbl_12.Name = "lbl_12"
        Me.lbl_12.Size = New System.Drawing.Size(22, 15)
        Me.lbl_12.TabIndex = 335
        Me.lbl_12.Text = "13:"
        '
        'btn_prof_13
        '
        Me.btn_prof_13.BackColor = System.Drawing.Color.Silver
        Me.btn_prof_13.FlatAppearance.BorderSize = 0
        Me.btn_prof_13.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_prof_13.Location = New System.Drawing.Point(31, 3)
        Me.btn_prof_13.Name = "btn_prof_13"
        Me.btn_prof_13.Size = New System.Drawing.Size(10, 19)
        Me.btn_prof_13.TabIndex = 340
        Me.btn_prof_13.UseVisualStyleBackColor = False
        '
        'Pan_13
        '
        Me.Pan_13.Controls.Add(Me.lbl_13)
        Me.Pan_13.Controls.Add(Me.btn_prof_14)
        Me.Pan_13.Controls.Add(Me.NUD_pic_sta_13)
        Me.Pan_13.Controls.Add(Me.NUD_pic_end_13)
        Me.Pan_13.Controls.Add(Me.NUD_intens_13)
        Me.Pan_13.Controls.Add(Me.NUD_FWHM_13)
        Me.Pan_13.Location = New System.Drawing.Point(3, 407)
        Me.Pan_13.Name = "Pan_13"
        Me.Pan_13.Size = New System.Drawing.Size(293, 27)
        Me.Pan_13.TabIndex = 419
        '
        'lbl_13
        '
        Me.lbl_13.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_13.Location = New System.Drawing.Point(3, 0)
        Me.lbl_13.Name = "lbl_13"
        Me.lbl_13.Size = New System.Drawing.Size(22, 15)
        Me.lbl_13.TabIndex = 335
        Me.lbl_13.Text = "14:"
        '
        'btn_prof_14
        '
        Me.btn_prof_14.BackColor = System.Drawing.Color.Silver
        Me.btn_prof_14.FlatAppearance.BorderSize = 0
        Me.btn_prof_14.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_prof_14.Location = New System.Drawing.Point(31, 3)
        Me.btn_prof_14.Name = "btn_prof_14"
        Me.btn_prof_14.Size = New System.Drawing.Size(10, 19)
        Me.btn_prof_14.TabIndex = 340
        Me.btn_prof_14.UseVisualStyleBackColor = False
        '
        'Pan_11
        '
        Me.Pan_11.Controls.Add(Me.lbl_11)
        Me.Pan_11.Controls.Add(Me.btn_prof_12)
        Me.Pan_11.Controls.Add(Me.NUD_pic_sta_11)
        Me.Pan_11.Controls.Add(Me.NUD_pic_end_11)
        Me.Pan_11.Controls.Add(Me.NUD_intens_11)
        Me.Pan_11.Controls.Add(Me.NUD_FWHM_11)
        Me.Pan_11.Location = New System.Drawing.Point(3, 350)
        Me.Pan_11.Name = "Pan_11"
        Me.Pan_11.Size = New System.Drawing.Size(293, 27)
        Me.Pan_11.TabIndex = 418
        '
        'lbl_11
        '
        Me.lbl_11.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_11.Location = New System.Drawing.Point(3, 0)
        Me.lbl_11.Name = "lbl_11"
        Me.lbl_11.Size = New System.Drawing.Size(22, 15)
        Me.lbl_11.TabIndex = 335
        Me.lbl_11.Text = "12:"
        '
        'btn_prof_12
        '
        Me.btn_prof_12.BackColor = System.Drawing.Color.Silver
        Me.btn_prof_12.FlatAppearance.BorderSize = 0
        Me.btn_prof_12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_prof_12.Location = New System.Drawing.Point(31, 3)
        Me.btn_prof_12.Name = "btn_prof_12"
        Me.btn_prof_12.Size = New System.Drawing.Size(10, 19)
        Me.btn_prof_12.TabIndex = 340
        Me.btn_prof_12.UseVisualStyleBackColor = False
        '
        'Pan_10
        '
        Me.Pan_10.Controls.Add(Me.lbl_10)
        Me.Pan_10.Controls.Add(Me.btn_prof_11)
        Me.Pan_10.Controls.Add(Me.NUD_pic_sta_10)
        Me.Pan_10.Controls.Add(Me.NUD_pic_end_10)
        Me.Pan_10.Controls.Add(Me.NUD_intens_10)
        Me.Pan_10.Controls.Add(Me.NUD_FWHM_10)
        Me.Pan_10.Location = New System.Drawing.Point(3, 321)
        Me.Pan_10.Name = "Pan_10"
        Me.Pan_10.Size = New System.Drawing.Size(293, 27)
        Me.Pan_10.TabIndex = 417
        '
        'lbl_10
        '
        Me.lbl_10.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_10.Location = New System.Drawing.Point(3, 0)
        Me.lbl_10.Name = "lbl_10"
        Me.lbl_10.Size = New System.Drawing.Size(22, 15)
        Me.lbl_10.TabIndex = 335
        Me.lbl_10.Text = "11:"
        '
        'btn_prof_11
        '
        Me.btn_prof_11.BackColor = System.Drawing.Color.Silver
        Me.btn_prof_11.FlatAppearance.BorderSize = 0
        Me.btn_prof_11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_prof_11.Location = New System.Drawing.Point(31, 3)
        Me.btn_prof_11.Name = "btn_prof_11"
        Me.btn_prof_11.Size = New System.Drawing.Size(10, 19)
        Me.btn_prof_11.TabIndex = 340
        Me.btn_prof_11.UseVisualStyleBackColor = False
        '
        'Pan_9
        '
        Me.Pan_9.Controls.Add(Me.lbl_9)
        Me.Pan_9.Controls.Add(Me.btn_prof_10)
        Me.Pan_9.Controls.Add(Me.NUD_pic_sta_9)
        Me.Pan_9.Controls.Add(Me.NUD_pic_end_9)
        Me.Pan_9.Controls.Add(Me.NUD_intens_9)
        Me.Pan_9.Controls.Add(Me.NUD_FWHM_9)
        Me.Pan_9.Location = New System.Drawing.Point(3, 293)
        Me.Pan_9.Name = "Pan_9"
        Me.Pan_9.Size = New System.Drawing.Size(293, 27)
        Me.Pan_9.TabIndex = 416
        '
        'lbl_9
        '
        Me.lbl_9.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_9.Location = New System.Drawing.Point(3, 0)
        Me.lbl_9.Name = "lbl_9"
        Me.lbl_9.Size = New System.Drawing.Size(22, 15)
        Me.lbl_9.TabIndex = 335
        Me.lbl_9.Text = "10:"
        '
        'btn_prof_10
        '
        Me.btn_prof_10.BackColor = System.Drawing.Color.Silver
        Me.btn_prof_10.FlatAppearance.BorderSize = 0
        Me.btn_prof_10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_prof_10.Location = New System.Drawing.Point(31, 3)
        Me.btn_prof_10.Name = "btn_prof_10"
        Me.btn_prof_10.Size = New System.Drawing.Size(10, 19)
        Me.btn_prof_10.TabIndex = 340
        Me.btn_prof_10.UseVisualStyleBackColor = False
        '
        'Pan_8
        '
        Me.Pan_8.Controls.Add(Me.lbl_8)
        Me.Pan_8.Controls.Add(Me.btn_prof_9)
        Me.Pan_8.Controls.Add(Me.NUD_pic_sta_8)
        Me.Pan_8.Controls.Add(Me.NUD_pic_end_8)
        Me.Pan_8.Controls.Add(Me.NUD_intens_8)
        Me.Pan_8.Controls.Add(Me.NUD_FWHM_8)
        Me.Pan_8.Location = New System.Drawing.Point(3, 264)
        Me.Pan_8.Name = "Pan_8"
        Me.Pan_8.Size = New System.Drawing.Size(293, 27)
        Me.Pan_8.TabIndex = 415
        '
        'lbl_8
        '
        Me.lbl_8.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_8.Location = New System.Drawing.Point(3, 0)
        Me.lbl_8.Name = "lbl_8"
        Me.lbl_8.Size = New System.Drawing.Size(22, 15)
        Me.lbl_8.TabIndex = 335
        Me.lbl_8.Text = "9:"
        '
        'btn_prof_9
        '
        Me.btn_prof_9.BackColor = System.Drawing.Color.Silver
        Me.btn_prof_9.FlatAppearance.BorderSize = 0
        Me.btn_prof_9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_prof_9.Location = New System.Drawing.Point(31, 3)
        Me.btn_prof_9.Name = "btn_prof_9"
        Me.btn_prof_9.Size = New System.Drawing.Size(10, 19)
        Me.btn_prof_9.TabIndex = 340
        Me.btn_prof_9.UseVisualStyleBackColor = False
        '
        'Pan_7
        '
        Me.Pan_7.Controls.Add(Me.lbl_7)
        Me.Pan_7.Controls.Add(Me.btn_prof_8)
        Me.Pan_7.Controls.Add(Me.NUD_pic_sta_7)
        Me.Pan_7.Controls.Add(Me.NUD_pic_end_7)
        Me.Pan_7.Controls.Add(Me.NUD_intens_7)
        Me.Pan_7.Controls.Add(Me.NUD_FWHM_7)
        Me.Pan_7.Location = New System.Drawing.Point(4, 235)
        Me.Pan_7.Name = "Pan_7"
        Me.Pan_7.Size = New System.Drawing.Size(293, 27)
        Me.Pan_7.TabIndex = 410
        '
        'lbl_7
        '
        Me.lbl_7.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_7.Location = New System.Drawing.Point(3, 0)
        Me.lbl_7.Name = "lbl_7"
        Me.lbl_7.Size = New System.Drawing.Size(22, 15)
        Me.lbl_7.TabIndex = 335
        Me.lbl_7.Text = "8:"
        '
        'btn_prof_8
        '
        Me.btn_prof_8.BackColor = System.Drawing.Color.Silver
        Me.btn_prof_8.FlatAppearance.BorderSize = 0
        Me.btn_prof_8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_prof_8.Location = New System.Drawing.Point(31, 3)
        Me.btn_prof_8.Name = "btn_prof_8"
        Me.btn_prof_8.Size = New System.Drawing.Size(10, 19)
        Me.btn_prof_8.TabIndex = 340
        Me.btn_prof_8.UseVisualStyleBackColor = False
        '
        'Pan_6
        '
        Me.Pan_6.Controls.Add(Me.lbl_6)
        Me.Pan_6.Controls.Add(Me.btn_prof_7)
        Me.Pan_6.Controls.Add(Me.NUD_pic_sta_6)
        Me.Pan_6.Controls.Add(Me.NUD_pic_end_6)
        Me.Pan_6.Controls.Add(Me.NUD_intens_6)
        Me.Pan_6.Controls.Add(Me.NUD_FWHM_6)
        Me.Pan_6.Location = New System.Drawing.Point(4, 206)
        Me.Pan_6.Name = "Pan_6"
        Me.Pan_6.Size = New System.Drawing.Size(293, 27)
        Me.Pan_6.TabIndex = 410
        '
        'lbl_6
        '
        Me.lbl_6.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_6.Location = New System.Drawing.Point(3, 0)
        Me.lbl_6.Name = "lbl_6"
        Me.lbl_6.Size = New System.Drawing.Size(22, 15)
        Me.lbl_6.TabIndex = 336
        Me.lbl_6.Text = "7:"
        '
        'btn_prof_7
        '
        Me.btn_prof_7.BackColor = System.Drawing.Color.Silver
        Me.btn_prof_7.FlatAppearance.BorderSize = 0
        Me.btn_prof_7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_prof_7.Location = New System.Drawing.Point(31, 3)
        Me.btn_prof_7.Name = "btn_prof_7"
        Me.btn_prof_7.Size = New System.Drawing.Size(10, 19)
        Me.btn_prof_7.TabIndex = 341
        Me.btn_prof_7.UseVisualStyleBackColor = False
        '
        'Pan_5
        '
        Me.Pan_5.Controls.Add(Me.lbl_5)
        Me.Pan_5.Controls.Add(Me.btn_prof_6)
        Me.Pan_5.Controls.Add(Me.NUD_pic_sta_5)
        Me.Pan_5.Controls.Add(Me.NUD_pic_end_5)
        Me.Pan_5.Controls.Add(Me.NUD_intens_5)
        Me.Pan_5.Controls.Add(Me.NUD_FWHM_5)
        Me.Pan_5.Controls.Add(Me.PictureBox2)
        Me.Pan_5.Location = New System.Drawing.Point(4, 177)
        Me.Pan_5.Name = "Pan_5"
        Me.Pan_5.Size = New System.Drawing.Size(293, 27)
        Me.Pan_5.TabIndex = 414
        '
        'lbl_5
        '
        Me.lbl_5.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_5.Location = New System.Drawing.Point(3, 0)
        Me.lbl_5.Name = "lbl_5"
        Me.lbl_5.Size = New System.Drawing.Size(22, 15)
        Me.lbl_5.TabIndex = 338
        Me.lbl_5.Text = "6:"
        '
        'btn_prof_6
        '
        Me.btn_prof_6.BackColor = System.Drawing.Color.Silver
        Me.btn_prof_6.FlatAppearance.BorderSize = 0
        Me.btn_prof_6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_prof_6.Location = New System.Drawing.Point(31, 3)
        Me.btn_prof_6.Name = "btn_prof_6"
        Me.btn_prof_6.Size = New System.Drawing.Size(10, 19)
        Me.btn_prof_6.TabIndex = 342
        Me.btn_prof_6.UseVisualStyleBackColor = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox2.Location = New System.Drawing.Point(3, 29)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(25, 53)
        Me.PictureBox2.TabIndex = 394
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Visible = False
        '
        'Pan_0
        '
        Me.Pan_0.Controls.Add(Me.lbl_0)
        Me.Pan_0.Controls.Add(Me.btn_prof_1)
        Me.Pan_0.Controls.Add(Me.NUD_pic_sta_0)
        Me.Pan_0.Controls.Add(Me.NUD_pic_end_0)
        Me.Pan_0.Controls.Add(Me.NUD_intens_0)
        Me.Pan_0.Controls.Add(Me.NUD_FWHM_0)
        Me.Pan_0.Location = New System.Drawing.Point(4, 32)
        Me.Pan_0.Name = "Pan_0"
        Me.Pan_0.Size = New System.Drawing.Size(293, 27)
        Me.Pan_0.TabIndex = 410
        '
        'lbl_0
        '
        Me.lbl_0.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_0.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_0.Location = New System.Drawing.Point(3, 0)
        Me.lbl_0.Name = "lbl_0"
        Me.lbl_0.Size = New System.Drawing.Size(22, 15)
        Me.lbl_0.TabIndex = 314
        Me.lbl_0.Text = "1:"
        '
        'btn_prof_1
        '
        Me.btn_prof_1.BackColor = System.Drawing.Color.Silver
        Me.btn_prof_1.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btn_prof_1.FlatAppearance.BorderSize = 0
        Me.btn_prof_1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_prof_1.Location = New System.Drawing.Point(31, 3)
        Me.btn_prof_1.Name = "btn_prof_1"
        Me.btn_prof_1.Size = New System.Drawing.Size(10, 19)
        Me.btn_prof_1.TabIndex = 317
        Me.btn_prof_1.UseVisualStyleBackColor = False
        '
        'Pan_4
        '
        Me.Pan_4.Controls.Add(Me.lbl_4)
        Me.Pan_4.Controls.Add(Me.btn_prof_5)
        Me.Pan_4.Controls.Add(Me.NUD_pic_sta_4)
        Me.Pan_4.Controls.Add(Me.NUD_pic_end_4)
        Me.Pan_4.Controls.Add(Me.NUD_intens_4)
        Me.Pan_4.Controls.Add(Me.NUD_FWHM_4)
        Me.Pan_4.Location = New System.Drawing.Point(4, 148)
        Me.Pan_4.Name = "Pan_4"
        Me.Pan_4.Size = New System.Drawing.Size(291, 27)
        Me.Pan_4.TabIndex = 413
        '
        'lbl_4
        '
        Me.lbl_4.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_4.Location = New System.Drawing.Point(3, 0)
        Me.lbl_4.Name = "lbl_4"
        Me.lbl_4.Size = New System.Drawing.Size(22, 15)
        Me.lbl_4.TabIndex = 337
        Me.lbl_4.Text = "5:"
        '
        'btn_prof_5
        '
        Me.btn_prof_5.BackColor = System.Drawing.Color.Silver
        Me.btn_prof_5.FlatAppearance.BorderSize = 0
        Me.btn_prof_5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_prof_5.Location = New System.Drawing.Point(31, 3)
        Me.btn_prof_5.Name = "btn_prof_5"
        Me.btn_prof_5.Size = New System.Drawing.Size(10, 19)
        Me.btn_prof_5.TabIndex = 349
        Me.btn_prof_5.UseVisualStyleBackColor = False
        '
        'Pan_3
        '
        Me.Pan_3.Controls.Add(Me.lbl_3)
        Me.Pan_3.Controls.Add(Me.btn_prof_4)
        Me.Pan_3.Controls.Add(Me.NUD_pic_sta_3)
        Me.Pan_3.Controls.Add(Me.NUD_pic_end_3)
        Me.Pan_3.Controls.Add(Me.NUD_intens_3)
        Me.Pan_3.Controls.Add(Me.NUD_FWHM_3)
        Me.Pan_3.Location = New System.Drawing.Point(4, 119)
        Me.Pan_3.Name = "Pan_3"
        Me.Pan_3.Size = New System.Drawing.Size(291, 27)
        Me.Pan_3.TabIndex = 412
        '
        'lbl_3
        '
        Me.lbl_3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_3.Location = New System.Drawing.Point(3, 0)
        Me.lbl_3.Name = "lbl_3"
        Me.lbl_3.Size = New System.Drawing.Size(22, 15)
        Me.lbl_3.TabIndex = 331
        Me.lbl_3.Text = "4:"
        '
        'btn_prof_4
        '
        Me.btn_prof_4.BackColor = System.Drawing.Color.Silver
        Me.btn_prof_4.FlatAppearance.BorderSize = 0
        Me.btn_prof_4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_prof_4.Location = New System.Drawing.Point(31, 3)
        Me.btn_prof_4.Name = "btn_prof_4"
        Me.btn_prof_4.Size = New System.Drawing.Size(10, 19)
        Me.btn_prof_4.TabIndex = 345
        Me.btn_prof_4.UseVisualStyleBackColor = False
        '
        'Pan_2
        '
        Me.Pan_2.Controls.Add(Me.lbl_2)
        Me.Pan_2.Controls.Add(Me.btn_prof_3)
        Me.Pan_2.Controls.Add(Me.NUD_pic_sta_2)
        Me.Pan_2.Controls.Add(Me.NUD_pic_end_2)
        Me.Pan_2.Controls.Add(Me.NUD_intens_2)
        Me.Pan_2.Controls.Add(Me.NUD_FWHM_2)
        Me.Pan_2.Location = New System.Drawing.Point(4, 90)
        Me.Pan_2.Name = "Pan_2"
        Me.Pan_2.Size = New System.Drawing.Size(293, 27)
        Me.Pan_2.TabIndex = 411
        '
        'lbl_2
        '
        Me.lbl_2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_2.Location = New System.Drawing.Point(3, 0)
        Me.lbl_2.Name = "lbl_2"
        Me.lbl_2.Size = New System.Drawing.Size(22, 15)
        Me.lbl_2.TabIndex = 319
        Me.lbl_2.Text = "3:"
        '
        'btn_prof_3
        '
        Me.btn_prof_3.BackColor = System.Drawing.Color.Silver
        Me.btn_prof_3.FlatAppearance.BorderSize = 0
        Me.btn_prof_3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_prof_3.Location = New System.Drawing.Point(31, 3)
        Me.btn_prof_3.Name = "btn_prof_3"
        Me.btn_prof_3.Size = New System.Drawing.Size(10, 19)
        Me.btn_prof_3.TabIndex = 344
        Me.btn_prof_3.UseVisualStyleBackColor = False
        '
        'Pan_1
        '
        Me.Pan_1.Controls.Add(Me.lbl_1)
        Me.Pan_1.Controls.Add(Me.btn_prof_2)
        Me.Pan_1.Controls.Add(Me.NUD_pic_sta_1)
        Me.Pan_1.Controls.Add(Me.NUD_pic_end_1)
        Me.Pan_1.Controls.Add(Me.NUD_intens_1)
        Me.Pan_1.Controls.Add(Me.NUD_FWHM_1)
        Me.Pan_1.Location = New System.Drawing.Point(4, 61)
        Me.Pan_1.Name = "Pan_1"
        Me.Pan_1.Size = New System.Drawing.Size(293, 27)
        Me.Pan_1.TabIndex = 410
        '
        'lbl_1
        '
        Me.lbl_1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_1.Location = New System.Drawing.Point(3, 0)
        Me.lbl_1.Name = "lbl_1"
        Me.lbl_1.Size = New System.Drawing.Size(22, 15)
        Me.lbl_1.TabIndex = 313
        Me.lbl_1.Text = "2:"
        '
        'btn_prof_2
        '
        Me.btn_prof_2.BackColor = System.Drawing.Color.Silver
        Me.btn_prof_2.FlatAppearance.BorderSize = 0
        Me.btn_prof_2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_prof_2.Location = New System.Drawing.Point(31, 3)
        Me.btn_prof_2.Name = "btn_prof_2"
        Me.btn_prof_2.Size = New System.Drawing.Size(10, 19)
        Me.btn_prof_2.TabIndex = 320
        Me.btn_prof_2.UseVisualStyleBackColor = False
        '
        'Panel77
        '
        Me.Panel77.Controls.Add(Me.Lbl_PROF_FWHM)
        Me.Panel77.Controls.Add(Me.Lbl_PROF_Intens)
        Me.Panel77.Controls.Add(Me.lbl_2q_0)
        Me.Panel77.Location = New System.Drawing.Point(4, 7)
        Me.Panel77.Name = "Panel77"
        Me.Panel77.Size = New System.Drawing.Size(288, 25)
        Me.Panel77.TabIndex = 379
        '
        'Lbl_PROF_FWHM
        '
        Me.Lbl_PROF_FWHM.AutoSize = True
        Me.Lbl_PROF_FWHM.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_PROF_FWHM.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_PROF_FWHM.Location = New System.Drawing.Point(231, 5)
        Me.Lbl_PROF_FWHM.Name = "Lbl_PROF_FWHM"
        Me.Lbl_PROF_FWHM.Size = New System.Drawing.Size(44, 15)
        Me.Lbl_PROF_FWHM.TabIndex = 322
        Me.Lbl_PROF_FWHM.Text = "FWHM"
        '
        'Lbl_PROF_Intens
        '
        Me.Lbl_PROF_Intens.AutoSize = True
        Me.Lbl_PROF_Intens.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_PROF_Intens.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_PROF_Intens.Location = New System.Drawing.Point(164, 4)
        Me.Lbl_PROF_Intens.Name = "Lbl_PROF_Intens"
        Me.Lbl_PROF_Intens.Size = New System.Drawing.Size(56, 15)
        Me.Lbl_PROF_Intens.TabIndex = 317
        Me.Lbl_PROF_Intens.Text = "Intensity"
        '
        'lbl_2q_0
        '
        Me.lbl_2q_0.AutoSize = True
        Me.lbl_2q_0.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.lbl_2q_0.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_2q_0.Location = New System.Drawing.Point(57, 4)
        Me.lbl_2q_0.Name = "lbl_2q_0"
        Me.lbl_2q_0.Size = New System.Drawing.Size(91, 15)
        Me.lbl_2q_0.TabIndex = 316
        Me.lbl_2q_0.Text = "< Wave Num. <"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label39.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label39.Location = New System.Drawing.Point(178, 28)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(42, 15)
        Me.Label39.TabIndex = 459
        Me.Label39.Text = "width:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label23.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label23.Location = New System.Drawing.Point(7, 28)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(99, 15)
        Me.Label23.TabIndex = 457
        Me.Label23.Text = "Nb Peaks to find:"
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label20.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label20.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label20.Location = New System.Drawing.Point(0, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(306, 19)
        Me.Label20.TabIndex = 42
        Me.Label20.Text = "Find Peaks"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel8.Controls.Add(Me.RB_Map_Spikes)
        Me.Panel8.Controls.Add(Me.CB_ref_Peak)
        Me.Panel8.Controls.Add(Me.Nud_Peak_Ref)
        Me.Panel8.Controls.Add(Me.CB_Use_Color_Bar)
        Me.Panel8.Controls.Add(Me.Panel_custom_scale_peak_range)
        Me.Panel8.Controls.Add(Me.CB_custom_scale_peak_range)
        Me.Panel8.Controls.Add(Me.NuD_Smooth)
        Me.Panel8.Controls.Add(Me.Lbl_clr_pal_btmp)
        Me.Panel8.Controls.Add(Me.RB_Single_Peak_Max)
        Me.Panel8.Controls.Add(Me.Label1)
        Me.Panel8.Controls.Add(Me.RB_Single_Peak_Integral)
        Me.Panel8.Controls.Add(Me.btn_Max_Single_Peak_colorbar)
        Me.Panel8.Controls.Add(Me.Btn_Map_Max_Single_Peak)
        Me.Panel8.Controls.Add(Me.Label22)
        Me.Panel8.Location = New System.Drawing.Point(3, 3)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(306, 215)
        Me.Panel8.TabIndex = 404
        '
        'Panel_custom_scale_peak_range
        '
        Me.Panel_custom_scale_peak_range.Controls.Add(Me.TB_custom_scale_peak_range_min)
        Me.Panel_custom_scale_peak_range.Controls.Add(Me.TB_custom_scale_peak_range_max)
        Me.Panel_custom_scale_peak_range.Controls.Add(Me.Label288)
        Me.Panel_custom_scale_peak_range.Controls.Add(Me.Label287)
        Me.Panel_custom_scale_peak_range.Enabled = False
        Me.Panel_custom_scale_peak_range.Location = New System.Drawing.Point(8, 175)
        Me.Panel_custom_scale_peak_range.Name = "Panel_custom_scale_peak_range"
        Me.Panel_custom_scale_peak_range.Size = New System.Drawing.Size(269, 34)
        Me.Panel_custom_scale_peak_range.TabIndex = 452
        '
        'Label288
        '
        Me.Label288.AutoSize = True
        Me.Label288.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label288.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label288.Location = New System.Drawing.Point(7, 9)
        Me.Label288.Name = "Label288"
        Me.Label288.Size = New System.Drawing.Size(31, 15)
        Me.Label288.TabIndex = 446
        Me.Label288.Text = "Min "
        '
        'Label287
        '
        Me.Label287.AutoSize = True
        Me.Label287.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label287.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label287.Location = New System.Drawing.Point(126, 9)
        Me.Label287.Name = "Label287"
        Me.Label287.Size = New System.Drawing.Size(31, 15)
        Me.Label287.TabIndex = 448
        Me.Label287.Text = "Max"
        '
        'Lbl_clr_pal_btmp
        '
        Me.Lbl_clr_pal_btmp.AutoSize = True
        Me.Lbl_clr_pal_btmp.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_clr_pal_btmp.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_clr_pal_btmp.Location = New System.Drawing.Point(45, 134)
        Me.Lbl_clr_pal_btmp.Name = "Lbl_clr_pal_btmp"
        Me.Lbl_clr_pal_btmp.Size = New System.Drawing.Size(88, 15)
        Me.Lbl_clr_pal_btmp.TabIndex = 435
        Me.Lbl_clr_pal_btmp.Text = "Map Color Bar:"
        Me.Lbl_clr_pal_btmp.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(143, 135)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 15)
        Me.Label1.TabIndex = 445
        Me.Label1.Text = "Smooth:"
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label22.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label22.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label22.Location = New System.Drawing.Point(0, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(306, 19)
        Me.Label22.TabIndex = 42
        Me.Label22.Text = "Map on Profile Range"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel14.Controls.Add(Me.Label64)
        Me.Panel14.Controls.Add(Me.Label65)
        Me.Panel14.Controls.Add(Me.Label66)
        Me.Panel14.Controls.Add(Me.CB_mixing_map3)
        Me.Panel14.Controls.Add(Me.CB_mixing_map2)
        Me.Panel14.Controls.Add(Me.CB_mixing_map1)
        Me.Panel14.Controls.Add(Me.btn_mixing_map)
        Me.Panel14.Controls.Add(Me.Label71)
        Me.Panel14.Location = New System.Drawing.Point(3, 182)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(306, 147)
        Me.Panel14.TabIndex = 406
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label64.Location = New System.Drawing.Point(25, 107)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(43, 15)
        Me.Label64.TabIndex = 458
        Me.Label64.Text = "Map 3:"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label65.Location = New System.Drawing.Point(25, 72)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(43, 15)
        Me.Label65.TabIndex = 458
        Me.Label65.Text = "Map 2:"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label66.Location = New System.Drawing.Point(26, 37)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(42, 15)
        Me.Label66.TabIndex = 458
        Me.Label66.Text = "Map 1:"
        '
        'CB_mixing_map3
        '
        Me.CB_mixing_map3.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_mixing_map3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_mixing_map3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_mixing_map3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_mixing_map3.FormattingEnabled = True
        Me.CB_mixing_map3.Items.AddRange(New Object() {"4", "8"})
        Me.CB_mixing_map3.Location = New System.Drawing.Point(74, 104)
        Me.CB_mixing_map3.Name = "CB_mixing_map3"
        Me.CB_mixing_map3.Size = New System.Drawing.Size(188, 21)
        Me.CB_mixing_map3.TabIndex = 457
        '
        'Label71
        '
        Me.Label71.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label71.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label71.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label71.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label71.Location = New System.Drawing.Point(0, 0)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(306, 19)
        Me.Label71.TabIndex = 42
        Me.Label71.Text = "Mixing Map"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel4.Controls.Add(Me.Label54)
        Me.Panel4.Controls.Add(Me.Label53)
        Me.Panel4.Controls.Add(Me.Label52)
        Me.Panel4.Controls.Add(Me.Combo_map2)
        Me.Panel4.Controls.Add(Me.Combo_Operators)
        Me.Panel4.Controls.Add(Me.Combo_map1)
        Me.Panel4.Controls.Add(Me.Panel_custom_scale_max_peak)
        Me.Panel4.Controls.Add(Me.CB_custom_scale_max_peak)
        Me.Panel4.Controls.Add(Me.NuD_Smooth_Each_profile)
        Me.Panel4.Controls.Add(Me.Label11)
        Me.Panel4.Controls.Add(Me.Label15)
        Me.Panel4.Controls.Add(Me.btn_Max_Each_profile_colorbar)
        Me.Panel4.Controls.Add(Me.Btn_Map_Max_Each_Profile)
        Me.Panel4.Controls.Add(Me.Label16)
        Me.Panel4.Location = New System.Drawing.Point(3, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(306, 173)
        Me.Panel4.TabIndex = 405
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label54.Location = New System.Drawing.Point(112, 26)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(61, 15)
        Me.Label54.TabIndex = 459
        Me.Label54.Text = "Operator:"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label53.Location = New System.Drawing.Point(203, 26)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(43, 15)
        Me.Label53.TabIndex = 458
        Me.Label53.Text = "Map 2:"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label52.Location = New System.Drawing.Point(38, 26)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(42, 15)
        Me.Label52.TabIndex = 458
        Me.Label52.Text = "Map 1:"
        '
        'Panel_custom_scale_max_peak
        '
        Me.Panel_custom_scale_max_peak.Controls.Add(Me.TB_custom_scale_max_peak_min)
        Me.Panel_custom_scale_max_peak.Controls.Add(Me.TB_custom_scale_max_peak_max)
        Me.Panel_custom_scale_max_peak.Controls.Add(Me.Label10)
        Me.Panel_custom_scale_max_peak.Controls.Add(Me.Label12)
        Me.Panel_custom_scale_max_peak.Enabled = False
        Me.Panel_custom_scale_max_peak.Location = New System.Drawing.Point(6, 132)
        Me.Panel_custom_scale_max_peak.Name = "Panel_custom_scale_max_peak"
        Me.Panel_custom_scale_max_peak.Size = New System.Drawing.Size(256, 33)
        Me.Panel_custom_scale_max_peak.TabIndex = 454
        '
        'TB_custom_scale_max_peak_min
        '
        Me.TB_custom_scale_max_peak_min.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_custom_scale_max_peak_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_custom_scale_max_peak_min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_custom_scale_max_peak_min.Location = New System.Drawing.Point(38, 5)
        Me.TB_custom_scale_max_peak_min.Name = "TB_custom_scale_max_peak_min"
        Me.TB_custom_scale_max_peak_min.Size = New System.Drawing.Size(75, 20)
        Me.TB_custom_scale_max_peak_min.TabIndex = 449
        Me.TB_custom_scale_max_peak_min.Text = "0"
        Me.TB_custom_scale_max_peak_min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_custom_scale_max_peak_max
        '
        Me.TB_custom_scale_max_peak_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_custom_scale_max_peak_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_custom_scale_max_peak_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_custom_scale_max_peak_max.Location = New System.Drawing.Point(160, 5)
        Me.TB_custom_scale_max_peak_max.Name = "TB_custom_scale_max_peak_max"
        Me.TB_custom_scale_max_peak_max.Size = New System.Drawing.Size(75, 20)
        Me.TB_custom_scale_max_peak_max.TabIndex = 450
        Me.TB_custom_scale_max_peak_max.Text = "1.5"
        Me.TB_custom_scale_max_peak_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(7, 7)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(31, 15)
        Me.Label10.TabIndex = 446
        Me.Label10.Text = "Min "
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.Location = New System.Drawing.Point(126, 7)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(31, 15)
        Me.Label12.TabIndex = 448
        Me.Label12.Text = "Max"
        '
        'CB_custom_scale_max_peak
        '
        Me.CB_custom_scale_max_peak.AutoSize = True
        Me.CB_custom_scale_max_peak.BackColor = System.Drawing.Color.Transparent
        Me.CB_custom_scale_max_peak.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_custom_scale_max_peak.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_custom_scale_max_peak.Location = New System.Drawing.Point(11, 103)
        Me.CB_custom_scale_max_peak.Name = "CB_custom_scale_max_peak"
        Me.CB_custom_scale_max_peak.Size = New System.Drawing.Size(100, 19)
        Me.CB_custom_scale_max_peak.TabIndex = 453
        Me.CB_custom_scale_max_peak.Text = "Custom Scale"
        Me.CB_custom_scale_max_peak.UseVisualStyleBackColor = False
        '
        'NuD_Smooth_Each_profile
        '
        Me.NuD_Smooth_Each_profile.BackColor = System.Drawing.Color.DodgerBlue
        Me.NuD_Smooth_Each_profile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NuD_Smooth_Each_profile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NuD_Smooth_Each_profile.Location = New System.Drawing.Point(203, 103)
        Me.NuD_Smooth_Each_profile.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NuD_Smooth_Each_profile.Name = "NuD_Smooth_Each_profile"
        Me.NuD_Smooth_Each_profile.Size = New System.Drawing.Size(72, 20)
        Me.NuD_Smooth_Each_profile.TabIndex = 444
        Me.NuD_Smooth_Each_profile.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label11.Location = New System.Drawing.Point(7, 77)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 15)
        Me.Label11.TabIndex = 435
        Me.Label11.Text = "Map Color Bar:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label15.Location = New System.Drawing.Point(143, 104)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(54, 15)
        Me.Label15.TabIndex = 445
        Me.Label15.Text = "Smooth:"
        '
        'btn_Max_Each_profile_colorbar
        '
        Me.btn_Max_Each_profile_colorbar.Location = New System.Drawing.Point(101, 75)
        Me.btn_Max_Each_profile_colorbar.Name = "btn_Max_Each_profile_colorbar"
        Me.btn_Max_Each_profile_colorbar.Size = New System.Drawing.Size(175, 19)
        Me.btn_Max_Each_profile_colorbar.TabIndex = 442
        Me.btn_Max_Each_profile_colorbar.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label16.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label16.Location = New System.Drawing.Point(0, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(306, 19)
        Me.Label16.TabIndex = 42
        Me.Label16.Text = "Map Calculator"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel6.Controls.Add(Me.btn_multigrph)
        Me.Panel6.Controls.Add(Me.CB_multiplot)
        Me.Panel6.Controls.Add(Me.Label26)
        Me.Panel6.Controls.Add(Me.Panel_Area)
        Me.Panel6.Controls.Add(Me.Panel_Circle)
        Me.Panel6.Controls.Add(Me.Panel_Line)
        Me.Panel6.Controls.Add(Me.RB_free_shape)
        Me.Panel6.Controls.Add(Me.Panel_free_shape)
        Me.Panel6.Controls.Add(Me.Label51)
        Me.Panel6.Controls.Add(Me.RBtnCircle)
        Me.Panel6.Controls.Add(Me.RB_Area)
        Me.Panel6.Controls.Add(Me.RBtnLine)
        Me.Panel6.Location = New System.Drawing.Point(3, 237)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(306, 651)
        Me.Panel6.TabIndex = 441
        '
        'btn_multigrph
        '
        Me.btn_multigrph.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_multigrph.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_multigrph.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_multigrph.Enabled = False
        Me.btn_multigrph.FlatAppearance.BorderSize = 0
        Me.btn_multigrph.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_multigrph.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_multigrph.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_multigrph.Location = New System.Drawing.Point(3, 191)
        Me.btn_multigrph.Name = "btn_multigrph"
        Me.btn_multigrph.Size = New System.Drawing.Size(300, 30)
        Me.btn_multigrph.TabIndex = 419
        Me.btn_multigrph.Text = "Update and Draw Profiles"
        Me.btn_multigrph.UseVisualStyleBackColor = False
        '
        'CB_multiplot
        '
        Me.CB_multiplot.AutoSize = True
        Me.CB_multiplot.BackColor = System.Drawing.Color.Transparent
        Me.CB_multiplot.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_multiplot.ForeColor = System.Drawing.Color.OrangeRed
        Me.CB_multiplot.Location = New System.Drawing.Point(8, 24)
        Me.CB_multiplot.Name = "CB_multiplot"
        Me.CB_multiplot.Size = New System.Drawing.Size(145, 19)
        Me.CB_multiplot.TabIndex = 418
        Me.CB_multiplot.Text = "Status: DEACTIVATED"
        Me.CB_multiplot.UseVisualStyleBackColor = False
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label26.Location = New System.Drawing.Point(11, 44)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(288, 21)
        Me.Label26.TabIndex = 417
        Me.Label26.Text = "First select a ""shape"" to draw on the map."
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_Area
        '
        Me.Panel_Area.Controls.Add(Me.Label46)
        Me.Panel_Area.Controls.Add(Me.Label47)
        Me.Panel_Area.Controls.Add(Me.CB_Area_interieure)
        Me.Panel_Area.Controls.Add(Me.NUD_AREA_X1)
        Me.Panel_Area.Controls.Add(Me.lbl_trimedarea)
        Me.Panel_Area.Controls.Add(Me.NUD_AREA_Y2)
        Me.Panel_Area.Controls.Add(Me.Label40)
        Me.Panel_Area.Controls.Add(Me.NUD_AREA_Y1)
        Me.Panel_Area.Controls.Add(Me.Label27)
        Me.Panel_Area.Controls.Add(Me.NUD_AREA_X2)
        Me.Panel_Area.Controls.Add(Me.Label17)
        Me.Panel_Area.Controls.Add(Me.Label18)
        Me.Panel_Area.Enabled = False
        Me.Panel_Area.Location = New System.Drawing.Point(3, 324)
        Me.Panel_Area.Name = "Panel_Area"
        Me.Panel_Area.Size = New System.Drawing.Size(300, 95)
        Me.Panel_Area.TabIndex = 416
        Me.Panel_Area.Visible = False
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label46.Location = New System.Drawing.Point(240, 36)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(49, 15)
        Me.Label46.TabIndex = 402
        Me.Label46.Text = "[Pixels]"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label47.Location = New System.Drawing.Point(240, 63)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(49, 15)
        Me.Label47.TabIndex = 403
        Me.Label47.Text = "[Pixels]"
        '
        'CB_Area_interieure
        '
        Me.CB_Area_interieure.AutoSize = True
        Me.CB_Area_interieure.BackColor = System.Drawing.Color.Transparent
        Me.CB_Area_interieure.Checked = True
        Me.CB_Area_interieure.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Area_interieure.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Area_interieure.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Area_interieure.Location = New System.Drawing.Point(10, 9)
        Me.CB_Area_interieure.Name = "CB_Area_interieure"
        Me.CB_Area_interieure.Size = New System.Drawing.Size(134, 19)
        Me.CB_Area_interieure.TabIndex = 401
        Me.CB_Area_interieure.Text = "Take Interior Points"
        Me.CB_Area_interieure.UseVisualStyleBackColor = False
        '
        'NUD_AREA_X1
        '
        Me.NUD_AREA_X1.BackColor = System.Drawing.Color.OrangeRed
        Me.NUD_AREA_X1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_AREA_X1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_AREA_X1.Location = New System.Drawing.Point(37, 33)
        Me.NUD_AREA_X1.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_AREA_X1.Name = "NUD_AREA_X1"
        Me.NUD_AREA_X1.Size = New System.Drawing.Size(82, 20)
        Me.NUD_AREA_X1.TabIndex = 287
        Me.NUD_AREA_X1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_trimedarea
        '
        Me.lbl_trimedarea.AutoSize = True
        Me.lbl_trimedarea.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_trimedarea.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_trimedarea.Location = New System.Drawing.Point(154, 10)
        Me.lbl_trimedarea.Name = "lbl_trimedarea"
        Me.lbl_trimedarea.Size = New System.Drawing.Size(138, 15)
        Me.lbl_trimedarea.TabIndex = 293
        Me.lbl_trimedarea.Text = "Trimmed Area : 100.00%"
        '
        'NUD_AREA_Y2
        '
        Me.NUD_AREA_Y2.BackColor = System.Drawing.Color.Yellow
        Me.NUD_AREA_Y2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_AREA_Y2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_AREA_Y2.Location = New System.Drawing.Point(154, 61)
    End Sub

End Class
