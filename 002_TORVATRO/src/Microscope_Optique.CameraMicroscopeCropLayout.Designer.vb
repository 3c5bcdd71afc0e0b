Partial Class Microscope_Optique
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        '
        'Lbl_Info_Image
        '
        Me.Lbl_Info_Image.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lbl_Info_Image.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Lbl_Info_Image.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Info_Image.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Info_Image.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Info_Image.Location = New System.Drawing.Point(468, 40)
        Me.Lbl_Info_Image.Name = "Lbl_Info_Image"
        Me.Lbl_Info_Image.Size = New System.Drawing.Size(850, 24)
        Me.Lbl_Info_Image.TabIndex = 496
        Me.Lbl_Info_Image.Text = "Camera"
        Me.Lbl_Info_Image.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TrackBar_superimposed
        '
        Me.TrackBar_superimposed.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                                Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrackBar_superimposed.AutoSize = False
        Me.TrackBar_superimposed.Location = New System.Drawing.Point(507, 770)
        Me.TrackBar_superimposed.Maximum = 100
        Me.TrackBar_superimposed.Name = "TrackBar_superimposed"
        Me.TrackBar_superimposed.Size = New System.Drawing.Size(810, 29)
        Me.TrackBar_superimposed.TabIndex = 497
        Me.TrackBar_superimposed.Visible = False
        '
        'btn_open
        '
        Me.btn_open.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_open.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_open.FlatAppearance.BorderSize = 0
        Me.btn_open.FlatAppearance.MouseDownBackColor = System.Drawing.Color.GreenYellow
        Me.btn_open.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(133, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(7, Byte), Integer))
        Me.btn_open.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_open.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn_open.ForeColor = System.Drawing.Color.White
        Me.btn_open.Location = New System.Drawing.Point(153, 8)
        Me.btn_open.Name = "btn_open"
        Me.btn_open.Size = New System.Drawing.Size(125, 25)
        Me.btn_open.TabIndex = 468
        Me.btn_open.Text = "Open *.opti"
        Me.ToolTip_Image.SetToolTip(Me.btn_open, "Open *.opti.torvatro  file.")
        Me.btn_open.UseVisualStyleBackColor = False
        '
        'btn_save
        '
        Me.btn_save.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_save.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_save.FlatAppearance.BorderSize = 0
        Me.btn_save.FlatAppearance.MouseDownBackColor = System.Drawing.Color.GreenYellow
        Me.btn_save.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(133, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(7, Byte), Integer))
        Me.btn_save.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_save.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn_save.ForeColor = System.Drawing.Color.White
        Me.btn_save.Location = New System.Drawing.Point(285, 8)
        Me.btn_save.Name = "btn_save"
        Me.btn_save.Size = New System.Drawing.Size(125, 25)
        Me.btn_save.TabIndex = 421
        Me.btn_save.TabStop = False
        Me.btn_save.Text = "Save *.opti"
        Me.ToolTip_Image.SetToolTip(Me.btn_save, "Save *.opti.torvatro file.")
        Me.btn_save.UseVisualStyleBackColor = False
        '
        'ToolTip_Hardness
        '
        Me.ToolTip_Hardness.BackColor = System.Drawing.Color.GhostWhite
        Me.ToolTip_Hardness.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ToolTip_Hardness.ToolTipTitle = "Hardness"
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.Label72.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label72.Location = New System.Drawing.Point(5, 149)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(39, 14)
        Me.Label72.TabIndex = 418
        Me.Label72.Text = "Blobs:"
        Me.ToolTip_Hardness.SetToolTip(Me.Label72, "Hardness ")
        '
        'NUD_Durete_mini_size
        '
        Me.NUD_Durete_mini_size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Durete_mini_size.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Durete_mini_size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Durete_mini_size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Durete_mini_size.Location = New System.Drawing.Point(191, 147)
        Me.NUD_Durete_mini_size.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.NUD_Durete_mini_size.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Durete_mini_size.Name = "NUD_Durete_mini_size"
        Me.NUD_Durete_mini_size.Size = New System.Drawing.Size(75, 20)
        Me.NUD_Durete_mini_size.TabIndex = 415
        Me.NUD_Durete_mini_size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Hardness.SetToolTip(Me.NUD_Durete_mini_size, "Minnimum size of the blobs (pixels).")
        Me.NUD_Durete_mini_size.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'NUD_Durete_maxi_size
        '
        Me.NUD_Durete_maxi_size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Durete_maxi_size.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Durete_maxi_size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Durete_maxi_size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Durete_maxi_size.Location = New System.Drawing.Point(79, 147)
        Me.NUD_Durete_maxi_size.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.NUD_Durete_maxi_size.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Durete_maxi_size.Name = "NUD_Durete_maxi_size"
        Me.NUD_Durete_maxi_size.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Durete_maxi_size.TabIndex = 414
        Me.NUD_Durete_maxi_size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Hardness.SetToolTip(Me.NUD_Durete_maxi_size, "Maximum size of the blobs (pixels).")
        Me.NUD_Durete_maxi_size.Value = New Decimal(New Integer() {500, 0, 0, 0})
        '
        'NUD_Diam_Brinell
        '
        Me.NUD_Diam_Brinell.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Diam_Brinell.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Diam_Brinell.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Diam_Brinell.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Diam_Brinell.Location = New System.Drawing.Point(83, 77)
        Me.NUD_Diam_Brinell.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_Diam_Brinell.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Diam_Brinell.Name = "NUD_Diam_Brinell"
        Me.NUD_Diam_Brinell.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Diam_Brinell.TabIndex = 413
        Me.NUD_Diam_Brinell.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Hardness.SetToolTip(Me.NUD_Diam_Brinell, "Diameter of the Brinell indenter (mm).")
        Me.NUD_Diam_Brinell.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NUD_Charge_Durete
        '
        Me.NUD_Charge_Durete.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Charge_Durete.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Charge_Durete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Charge_Durete.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Charge_Durete.Location = New System.Drawing.Point(83, 51)
        Me.NUD_Charge_Durete.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_Charge_Durete.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Charge_Durete.Name = "NUD_Charge_Durete"
        Me.NUD_Charge_Durete.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Charge_Durete.TabIndex = 411
        Me.NUD_Charge_Durete.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Hardness.SetToolTip(Me.NUD_Charge_Durete, "Force used (N).")
        Me.NUD_Charge_Durete.Value = New Decimal(New Integer() {2943, 0, 0, 65536})
        '
        'RdB_Knoop
        '
        Me.RdB_Knoop.AutoSize = True
        Me.RdB_Knoop.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Knoop.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Knoop.Location = New System.Drawing.Point(185, 25)
        Me.RdB_Knoop.Name = "RdB_Knoop"
        Me.RdB_Knoop.Size = New System.Drawing.Size(61, 19)
        Me.RdB_Knoop.TabIndex = 409
        Me.RdB_Knoop.Text = "Knoop"
        Me.ToolTip_Hardness.SetToolTip(Me.RdB_Knoop, "Select Knoop hardness.")
        Me.RdB_Knoop.UseVisualStyleBackColor = True
        '
        'RdB_Vickers
        '
        Me.RdB_Vickers.AutoSize = True
        Me.RdB_Vickers.Checked = True
        Me.RdB_Vickers.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Vickers.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Vickers.Location = New System.Drawing.Point(9, 25)
        Me.RdB_Vickers.Name = "RdB_Vickers"
        Me.RdB_Vickers.Size = New System.Drawing.Size(64, 19)
        Me.RdB_Vickers.TabIndex = 381
        Me.RdB_Vickers.TabStop = True
        Me.RdB_Vickers.Text = "Vickers"
        Me.ToolTip_Hardness.SetToolTip(Me.RdB_Vickers, "Select Vickers hardness.")
        Me.RdB_Vickers.UseVisualStyleBackColor = True
        '
        'NUD_Lg_Durete_X
        '
        Me.NUD_Lg_Durete_X.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Lg_Durete_X.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Lg_Durete_X.DecimalPlaces = 3
        Me.NUD_Lg_Durete_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Lg_Durete_X.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Lg_Durete_X.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_Lg_Durete_X.Location = New System.Drawing.Point(191, 51)
        Me.NUD_Lg_Durete_X.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.NUD_Lg_Durete_X.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_Lg_Durete_X.Name = "NUD_Lg_Durete_X"
        Me.NUD_Lg_Durete_X.Size = New System.Drawing.Size(75, 20)
        Me.NUD_Lg_Durete_X.TabIndex = 377
        Me.NUD_Lg_Durete_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Hardness.SetToolTip(Me.NUD_Lg_Durete_X, "Length of the diagonal or diameter (mm).")
        Me.NUD_Lg_Durete_X.Value = New Decimal(New Integer() {2, 0, 0, 65536})
        '
        'Lbl_Lg_Durete_X
        '
        Me.Lbl_Lg_Durete_X.AutoSize = True
        Me.Lbl_Lg_Durete_X.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.Lbl_Lg_Durete_X.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Lg_Durete_X.Location = New System.Drawing.Point(148, 54)
        Me.Lbl_Lg_Durete_X.Name = "Lbl_Lg_Durete_X"
        Me.Lbl_Lg_Durete_X.Size = New System.Drawing.Size(40, 14)
        Me.Lbl_Lg_Durete_X.TabIndex = 375
        Me.Lbl_Lg_Durete_X.Text = "Diam.:"
        Me.ToolTip_Hardness.SetToolTip(Me.Lbl_Lg_Durete_X, "Enter the diagonal or diameter (mm)")
        '
        'RdB_Brinell
        '
        Me.RdB_Brinell.AutoSize = True
        Me.RdB_Brinell.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Brinell.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Brinell.Location = New System.Drawing.Point(99, 25)
        Me.RdB_Brinell.Name = "RdB_Brinell"
        Me.RdB_Brinell.Size = New System.Drawing.Size(60, 19)
        Me.RdB_Brinell.TabIndex = 365
        Me.RdB_Brinell.Text = "Brinell"
        Me.ToolTip_Hardness.SetToolTip(Me.RdB_Brinell, "Select Brinell hardness.")
        Me.RdB_Brinell.UseVisualStyleBackColor = True
        '
        'Lbl_Result_Durete
        '
        Me.Lbl_Result_Durete.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.Lbl_Result_Durete.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Result_Durete.Location = New System.Drawing.Point(7, 103)
        Me.Lbl_Result_Durete.Name = "Lbl_Result_Durete"
        Me.Lbl_Result_Durete.Size = New System.Drawing.Size(259, 41)
        Me.Lbl_Result_Durete.TabIndex = 371
        Me.Lbl_Result_Durete.Text = "Hardness:"
        Me.ToolTip_Hardness.SetToolTip(Me.Lbl_Result_Durete, "Hardness ")
        '
        'ToolTip_Image
        '
        Me.ToolTip_Image.BackColor = System.Drawing.Color.GhostWhite
        Me.ToolTip_Image.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ToolTip_Image.ToolTipTitle = "Image"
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
        Me.Btn_Remove_Image.Location = New System.Drawing.Point(1149, 8)
        Me.Btn_Remove_Image.Name = "Btn_Remove_Image"
        Me.Btn_Remove_Image.Size = New System.Drawing.Size(125, 25)
        Me.Btn_Remove_Image.TabIndex = 498
        Me.Btn_Remove_Image.Text = "Remove Image"
        Me.ToolTip_Image.SetToolTip(Me.Btn_Remove_Image, "Remove the current image from the list")
        Me.Btn_Remove_Image.UseVisualStyleBackColor = False
        '
        'Btn_Add_to_List
        '
        Me.Btn_Add_to_List.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Add_to_List.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Add_to_List.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Add_to_List.FlatAppearance.BorderSize = 0
        Me.Btn_Add_to_List.FlatAppearance.MouseDownBackColor = System.Drawing.Color.GreenYellow
        Me.Btn_Add_to_List.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(133, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(7, Byte), Integer))
        Me.Btn_Add_to_List.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Add_to_List.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Add_to_List.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Add_to_List.Location = New System.Drawing.Point(1281, 8)
        Me.Btn_Add_to_List.Name = "Btn_Add_to_List"
        Me.Btn_Add_to_List.Size = New System.Drawing.Size(125, 25)
        Me.Btn_Add_to_List.TabIndex = 499
        Me.Btn_Add_to_List.Text = "Add to list"
        Me.ToolTip_Image.SetToolTip(Me.Btn_Add_to_List, "Add the current image to the list")
        Me.Btn_Add_to_List.UseVisualStyleBackColor = False
        '
        'Btn_Update_Image
        '
        Me.Btn_Update_Image.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Update_Image.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Update_Image.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Update_Image.FlatAppearance.BorderSize = 0
        Me.Btn_Update_Image.FlatAppearance.MouseDownBackColor = System.Drawing.Color.GreenYellow
        Me.Btn_Update_Image.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(133, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(7, Byte), Integer))
        Me.Btn_Update_Image.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Update_Image.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Update_Image.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Update_Image.Location = New System.Drawing.Point(1413, 8)
        Me.Btn_Update_Image.Name = "Btn_Update_Image"
        Me.Btn_Update_Image.Size = New System.Drawing.Size(125, 25)
        Me.Btn_Update_Image.TabIndex = 500
        Me.Btn_Update_Image.Text = "Update Image"
        Me.ToolTip_Image.SetToolTip(Me.Btn_Update_Image, "Update the image in the list with the current image")
        Me.Btn_Update_Image.UseVisualStyleBackColor = False
        '
        'RdB_Objectif_X25
        '
        Me.RdB_Objectif_X25.AutoSize = True
        Me.RdB_Objectif_X25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Objectif_X25.ForeColor = System.Drawing.Color.DarkKhaki
        Me.RdB_Objectif_X25.Location = New System.Drawing.Point(9, 3)
        Me.RdB_Objectif_X25.Name = "RdB_Objectif_X25"
        Me.RdB_Objectif_X25.Size = New System.Drawing.Size(46, 20)
        Me.RdB_Objectif_X25.TabIndex = 528
        Me.RdB_Objectif_X25.TabStop = True
        Me.RdB_Objectif_X25.Text = "X 2"
        Me.RdB_Objectif_X25.UseVisualStyleBackColor = True
        '
        'RdB_Objectif_X100
        '
        Me.RdB_Objectif_X100.AutoSize = True
        Me.RdB_Objectif_X100.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Objectif_X100.ForeColor = System.Drawing.Color.GhostWhite
        Me.RdB_Objectif_X100.Location = New System.Drawing.Point(298, 3)
        Me.RdB_Objectif_X100.Name = "RdB_Objectif_X100"
        Me.RdB_Objectif_X100.Size = New System.Drawing.Size(62, 20)
        Me.RdB_Objectif_X100.TabIndex = 463
        Me.RdB_Objectif_X100.TabStop = True
        Me.RdB_Objectif_X100.Text = "X 100"
        Me.RdB_Objectif_X100.UseVisualStyleBackColor = True
        '
        'RdB_Objectif_X50
        '
        Me.RdB_Objectif_X50.AutoSize = True
        Me.RdB_Objectif_X50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Objectif_X50.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Objectif_X50.Location = New System.Drawing.Point(237, 3)
        Me.RdB_Objectif_X50.Name = "RdB_Objectif_X50"
        Me.RdB_Objectif_X50.Size = New System.Drawing.Size(54, 20)
        Me.RdB_Objectif_X50.TabIndex = 462
        Me.RdB_Objectif_X50.TabStop = True
        Me.RdB_Objectif_X50.Text = "X 50"
        Me.RdB_Objectif_X50.UseVisualStyleBackColor = True
        '
        'RdB_Objectif_X10
        '
        Me.RdB_Objectif_X10.AutoSize = True
        Me.RdB_Objectif_X10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Objectif_X10.ForeColor = System.Drawing.Color.Yellow
        Me.RdB_Objectif_X10.Location = New System.Drawing.Point(115, 3)
        Me.RdB_Objectif_X10.Name = "RdB_Objectif_X10"
        Me.RdB_Objectif_X10.Size = New System.Drawing.Size(54, 20)
        Me.RdB_Objectif_X10.TabIndex = 461
        Me.RdB_Objectif_X10.TabStop = True
        Me.RdB_Objectif_X10.Text = "X 10"
        Me.RdB_Objectif_X10.UseVisualStyleBackColor = True
        '
        'RdB_Objectif_X5
        '
        Me.RdB_Objectif_X5.AutoSize = True
        Me.RdB_Objectif_X5.Checked = True
        Me.RdB_Objectif_X5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Objectif_X5.ForeColor = System.Drawing.Color.Crimson
        Me.RdB_Objectif_X5.Location = New System.Drawing.Point(62, 3)
        Me.RdB_Objectif_X5.Name = "RdB_Objectif_X5"
        Me.RdB_Objectif_X5.Size = New System.Drawing.Size(46, 20)
        Me.RdB_Objectif_X5.TabIndex = 459
        Me.RdB_Objectif_X5.TabStop = True
        Me.RdB_Objectif_X5.Text = "X 5"
        Me.RdB_Objectif_X5.UseVisualStyleBackColor = True
        '
        'RdB_Objectif_X20
        '
        Me.RdB_Objectif_X20.AutoSize = True
        Me.RdB_Objectif_X20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Objectif_X20.ForeColor = System.Drawing.Color.LimeGreen
        Me.RdB_Objectif_X20.Location = New System.Drawing.Point(176, 3)
        Me.RdB_Objectif_X20.Name = "RdB_Objectif_X20"
        Me.RdB_Objectif_X20.Size = New System.Drawing.Size(54, 20)
        Me.RdB_Objectif_X20.TabIndex = 460
        Me.RdB_Objectif_X20.TabStop = True
        Me.RdB_Objectif_X20.Text = "X 20"
        Me.RdB_Objectif_X20.UseVisualStyleBackColor = True
        '
        'StatusStripDataFile
        '
        Me.StatusStripDataFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.StatusStripDataFile.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatusStripDataFile.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.StatusStripDataFile.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusMapSize, Me.ToolStripStatusPhase, Me.ToolStripStatusMAD, Me.ToolStripStatusBC, Me.ToolStripStatusBS, Me.ToolStripStatusMousePos, Me.ToolStripStatusEuler, Me.ToolStriplocalvaluecurrentmap})
        Me.StatusStripDataFile.Location = New System.Drawing.Point(1, 802)
        Me.StatusStripDataFile.Name = "StatusStripDataFile"
        Me.StatusStripDataFile.Size = New System.Drawing.Size(1548, 22)
        Me.StatusStripDataFile.TabIndex = 529
        Me.StatusStripDataFile.Text = "38; 46; 54"
        '
        'ToolStripStatusMapSize
        '
        Me.ToolStripStatusMapSize.AutoSize = False
        Me.ToolStripStatusMapSize.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusMapSize.ForeColor = System.Drawing.Color.GhostWhite
        Me.ToolStripStatusMapSize.Name = "ToolStripStatusMapSize"
        Me.ToolStripStatusMapSize.Size = New System.Drawing.Size(220, 17)
        Me.ToolStripStatusMapSize.Text = " "
        Me.ToolStripStatusMapSize.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusMapSize.ToolTipText = "Map size"
        '
        'ToolStripStatusPhase
        '
        Me.ToolStripStatusPhase.AutoSize = False
        Me.ToolStripStatusPhase.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusPhase.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripStatusPhase.Name = "ToolStripStatusPhase"
        Me.ToolStripStatusPhase.Size = New System.Drawing.Size(1300, 17)
        Me.ToolStripStatusPhase.Text = " "
        Me.ToolStripStatusPhase.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusPhase.ToolTipText = "Point phase"
        '
        'ToolStripStatusMAD
        '
        Me.ToolStripStatusMAD.AutoSize = False
        Me.ToolStripStatusMAD.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusMAD.ForeColor = System.Drawing.Color.GhostWhite
        Me.ToolStripStatusMAD.Name = "ToolStripStatusMAD"
        Me.ToolStripStatusMAD.Size = New System.Drawing.Size(75, 17)
        Me.ToolStripStatusMAD.Text = " "
        Me.ToolStripStatusMAD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusMAD.ToolTipText = "Point MAD"
        '
        'ToolStripStatusBC
        '
        Me.ToolStripStatusBC.AutoSize = False
        Me.ToolStripStatusBC.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusBC.ForeColor = System.Drawing.Color.GhostWhite
        Me.ToolStripStatusBC.Name = "ToolStripStatusBC"
        Me.ToolStripStatusBC.Size = New System.Drawing.Size(60, 17)
        Me.ToolStripStatusBC.Text = " "
        Me.ToolStripStatusBC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusBC.ToolTipText = "Point band contrast"
        '
        'ToolStripStatusBS
        '
        Me.ToolStripStatusBS.AutoSize = False
        Me.ToolStripStatusBS.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusBS.ForeColor = System.Drawing.Color.GhostWhite
        Me.ToolStripStatusBS.Name = "ToolStripStatusBS"
        Me.ToolStripStatusBS.Size = New System.Drawing.Size(60, 17)
        Me.ToolStripStatusBS.Text = " "
        Me.ToolStripStatusBS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusBS.ToolTipText = "Point band slope"
        '
        'ToolStripStatusMousePos
        '
        Me.ToolStripStatusMousePos.AutoSize = False
        Me.ToolStripStatusMousePos.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusMousePos.ForeColor = System.Drawing.Color.GhostWhite
        Me.ToolStripStatusMousePos.Name = "ToolStripStatusMousePos"
        Me.ToolStripStatusMousePos.Size = New System.Drawing.Size(230, 17)
        Me.ToolStripStatusMousePos.Text = " "
        Me.ToolStripStatusMousePos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusMousePos.ToolTipText = "Point position"
        '
        'ToolStripStatusEuler
        '
        Me.ToolStripStatusEuler.AutoSize = False
        Me.ToolStripStatusEuler.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusEuler.ForeColor = System.Drawing.Color.GhostWhite
        Me.ToolStripStatusEuler.Name = "ToolStripStatusEuler"
        Me.ToolStripStatusEuler.Size = New System.Drawing.Size(180, 17)
        Me.ToolStripStatusEuler.Text = " "
        Me.ToolStripStatusEuler.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.ToolStripStatusEuler.ToolTipText = "Point crystallographic orientation"
        '
        'ToolStriplocalvaluecurrentmap
        '
        Me.ToolStriplocalvaluecurrentmap.AutoSize = False
        Me.ToolStriplocalvaluecurrentmap.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStriplocalvaluecurrentmap.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStriplocalvaluecurrentmap.Name = "ToolStriplocalvaluecurrentmap"
        Me.ToolStriplocalvaluecurrentmap.Size = New System.Drawing.Size(300, 17)
        Me.ToolStriplocalvaluecurrentmap.Text = " "
        Me.ToolStriplocalvaluecurrentmap.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Panel1.Controls.Add(Me.RdB_Objectif_X25)
        Me.Panel1.Controls.Add(Me.RdB_Objectif_X100)
        Me.Panel1.Controls.Add(Me.RdB_Objectif_X50)
        Me.Panel1.Controls.Add(Me.RdB_Objectif_X10)
        Me.Panel1.Controls.Add(Me.RdB_Objectif_X5)
        Me.Panel1.Controls.Add(Me.RdB_Objectif_X20)
        Me.Panel1.Location = New System.Drawing.Point(416, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(368, 25)
        Me.Panel1.TabIndex = 542
        '
        'PictureBox_torvatro
        '
        Me.PictureBox_torvatro.BackgroundImage = My.Resources.Resources.LOGO_TORVATRO_NEW
        Me.PictureBox_torvatro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox_torvatro.Location = New System.Drawing.Point(3, 10)
        Me.PictureBox_torvatro.Name = "PictureBox_torvatro"
        Me.PictureBox_torvatro.Size = New System.Drawing.Size(144, 20)
        Me.PictureBox_torvatro.TabIndex = 541
        Me.PictureBox_torvatro.TabStop = False
        '
        'Panel_Microscope
        '
        Me.Panel_Microscope.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Microscope.Controls.Add(Me.Btn_Microscope_Apply)
        Me.Panel_Microscope.Controls.Add(Me.ChkB_Microscope_Same)
        Me.Panel_Microscope.Controls.Add(Me.NUD_Microscope_Pix_Size_Y)
        Me.Panel_Microscope.Controls.Add(Me.Label27)
        Me.Panel_Microscope.Controls.Add(Me.NUD_Microscope_Pix_Size_X)
        Me.Panel_Microscope.Controls.Add(Me.Label22)
        Me.Panel_Microscope.Controls.Add(Me.CB_Microscope)
        Me.Panel_Microscope.Controls.Add(Me.Label31)
        Me.Panel_Microscope.Controls.Add(Me.Label89)
        Me.Panel_Microscope.Location = New System.Drawing.Point(2, 304)
        Me.Panel_Microscope.Name = "Panel_Microscope"
        Me.Panel_Microscope.Size = New System.Drawing.Size(309, 120)
        Me.Panel_Microscope.TabIndex = 529
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label27.Location = New System.Drawing.Point(18, 87)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(65, 14)
        Me.Label27.TabIndex = 531
        Me.Label27.Text = "Pix. heigth:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label22.Location = New System.Drawing.Point(21, 61)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(62, 14)
        Me.Label22.TabIndex = 529
        Me.Label22.Text = "Pix. width:"
        '
        'CB_Microscope
        '
        Me.CB_Microscope.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_Microscope.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_Microscope.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.CB_Microscope.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_Microscope.FormattingEnabled = True
        Me.CB_Microscope.Location = New System.Drawing.Point(86, 30)
        Me.CB_Microscope.Name = "CB_Microscope"
        Me.CB_Microscope.Size = New System.Drawing.Size(177, 22)
        Me.CB_Microscope.TabIndex = 469
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label31.Location = New System.Drawing.Point(9, 34)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(74, 15)
        Me.Label31.TabIndex = 527
        Me.Label31.Text = "Microscope:"
        '
        'Label89
        '
        Me.Label89.AutoEllipsis = True
        Me.Label89.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label89.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label89.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label89.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label89.Location = New System.Drawing.Point(0, 0)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(309, 19)
        Me.Label89.TabIndex = 110
        Me.Label89.Text = "Microscope"
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_Crop
        '
        Me.Panel_Crop.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Crop.Controls.Add(Me.Btn_Crop)
        Me.Panel_Crop.Controls.Add(Me.Label1)
        Me.Panel_Crop.Controls.Add(Me.NUDY2)
        Me.Panel_Crop.Controls.Add(Me.NUDX2)
        Me.Panel_Crop.Controls.Add(Me.Label23)
        Me.Panel_Crop.Controls.Add(Me.Label29)
        Me.Panel_Crop.Controls.Add(Me.Label34)
        Me.Panel_Crop.Controls.Add(Me.NUDY1)
        Me.Panel_Crop.Controls.Add(Me.NUDX1)
        Me.Panel_Crop.Controls.Add(Me.Label35)
        Me.Panel_Crop.Location = New System.Drawing.Point(3, 194)
        Me.Panel_Crop.Name = "Panel_Crop"
        Me.Panel_Crop.Size = New System.Drawing.Size(308, 91)
        Me.Panel_Crop.TabIndex = 528
        '
        'Btn_Crop
        '
        Me.Btn_Crop.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Crop.BackgroundImage = My.Resources.Resources.play3_ghost
        Me.Btn_Crop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Crop.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btn_Crop.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Btn_Crop.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Crop.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Btn_Crop.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Crop.Location = New System.Drawing.Point(284, 19)
        Me.Btn_Crop.Name = "Btn_Crop"
        Me.Btn_Crop.Size = New System.Drawing.Size(24, 72)
        Me.Btn_Crop.TabIndex = 6
        Me.Btn_Crop.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label1.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(308, 19)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "Crop"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUDY2
        '
        Me.NUDY2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUDY2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUDY2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUDY2.Location = New System.Drawing.Point(213, 30)
        Me.NUDY2.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUDY2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDY2.Name = "NUDY2"
        Me.NUDY2.Size = New System.Drawing.Size(50, 20)
        Me.NUDY2.TabIndex = 15
        Me.NUDY2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDY2.Value = New Decimal(New Integer() {472, 0, 0, 0})
        '
        'NUDX2
        '
        Me.NUDX2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUDX2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUDX2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUDX2.Location = New System.Drawing.Point(84, 30)
        Me.NUDX2.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUDX2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDX2.Name = "NUDX2"
        Me.NUDX2.Size = New System.Drawing.Size(50, 20)
        Me.NUDX2.TabIndex = 15
        Me.NUDX2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDX2.Value = New Decimal(New Integer() {632, 0, 0, 0})
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label23.Location = New System.Drawing.Point(36, 33)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(42, 14)
        Me.Label23.TabIndex = 45
        Me.Label23.Text = "Width:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label29.Location = New System.Drawing.Point(165, 33)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(44, 14)
        Me.Label29.TabIndex = 45
        Me.Label29.Text = "Height:"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label34.Location = New System.Drawing.Point(13, 60)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(65, 14)
        Me.Label34.TabIndex = 45
        Me.Label34.Text = "Location X:"
        '
        'NUDY1
        '
        Me.NUDY1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUDY1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUDY1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUDY1.Location = New System.Drawing.Point(213, 57)
        Me.NUDY1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUDY1.Name = "NUDY1"
        Me.NUDY1.Size = New System.Drawing.Size(50, 20)
        Me.NUDY1.TabIndex = 15
        Me.NUDY1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDY1.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'NUDX1
        '
        Me.NUDX1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUDX1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUDX1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUDX1.Location = New System.Drawing.Point(84, 57)
        Me.NUDX1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUDX1.Name = "NUDX1"
        Me.NUDX1.Size = New System.Drawing.Size(50, 20)
        Me.NUDX1.TabIndex = 15
        Me.NUDX1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDX1.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label35.Location = New System.Drawing.Point(145, 60)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(65, 14)
        Me.Label35.TabIndex = 45
        Me.Label35.Text = "Location Y:"
        '
        'Panel_Binning
        '
        Me.Panel_Binning.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Binning.Controls.Add(Me.RdB_Pre_Med)
        Me.Panel_Binning.Controls.Add(Me.RdB_Pre_Mean)
        Me.Panel_Binning.Controls.Add(Me.Btn_Binning_Apply)
        Me.Panel_Binning.Controls.Add(Me.RdB_Pre_Min)
        Me.Panel_Binning.Controls.Add(Me.RdB_Pre_Max)
        Me.Panel_Binning.Controls.Add(Me.Label18)
        Me.Panel_Binning.Location = New System.Drawing.Point(3, 127)
        Me.Panel_Binning.Name = "Panel_Binning"
        Me.Panel_Binning.Size = New System.Drawing.Size(308, 60)
        Me.Panel_Binning.TabIndex = 527
        '
        'RdB_Pre_Med
        '
        Me.RdB_Pre_Med.AutoSize = True
        Me.RdB_Pre_Med.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Pre_Med.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Pre_Med.Location = New System.Drawing.Point(132, 30)
        Me.RdB_Pre_Med.Name = "RdB_Pre_Med"
        Me.RdB_Pre_Med.Size = New System.Drawing.Size(67, 19)
        Me.RdB_Pre_Med.TabIndex = 472
        Me.RdB_Pre_Med.Text = "Median"
        Me.RdB_Pre_Med.UseVisualStyleBackColor = True
        '
        'RdB_Pre_Mean
        '
        Me.RdB_Pre_Mean.AutoSize = True
        Me.RdB_Pre_Mean.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Pre_Mean.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Pre_Mean.Location = New System.Drawing.Point(210, 30)
        Me.RdB_Pre_Mean.Name = "RdB_Pre_Mean"
        Me.RdB_Pre_Mean.Size = New System.Drawing.Size(57, 19)
        Me.RdB_Pre_Mean.TabIndex = 471
        Me.RdB_Pre_Mean.Text = "Mean"
        Me.RdB_Pre_Mean.UseVisualStyleBackColor = True
        '
        'Btn_Binning_Apply
        '
        Me.Btn_Binning_Apply.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Binning_Apply.BackgroundImage = My.Resources.Resources.play3_ghost
        Me.Btn_Binning_Apply.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Binning_Apply.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btn_Binning_Apply.FlatAppearance.BorderSize = 0
        Me.Btn_Binning_Apply.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Binning_Apply.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Binning_Apply.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_Binning_Apply.Location = New System.Drawing.Point(284, 19)
        Me.Btn_Binning_Apply.Name = "Btn_Binning_Apply"
        Me.Btn_Binning_Apply.Size = New System.Drawing.Size(24, 41)
        Me.Btn_Binning_Apply.TabIndex = 423
        Me.Btn_Binning_Apply.UseVisualStyleBackColor = False
        '
        'RdB_Pre_Min
        '
        Me.RdB_Pre_Min.AutoSize = True
        Me.RdB_Pre_Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Pre_Min.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Pre_Min.Location = New System.Drawing.Point(15, 30)
        Me.RdB_Pre_Min.Name = "RdB_Pre_Min"
        Me.RdB_Pre_Min.Size = New System.Drawing.Size(46, 19)
        Me.RdB_Pre_Min.TabIndex = 470
        Me.RdB_Pre_Min.Text = "Min"
        Me.RdB_Pre_Min.UseVisualStyleBackColor = True
        '
        'RdB_Pre_Max
        '
        Me.RdB_Pre_Max.AutoSize = True
        Me.RdB_Pre_Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RdB_Pre_Max.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Pre_Max.Location = New System.Drawing.Point(72, 30)
        Me.RdB_Pre_Max.Name = "RdB_Pre_Max"
        Me.RdB_Pre_Max.Size = New System.Drawing.Size(49, 19)
        Me.RdB_Pre_Max.TabIndex = 469
        Me.RdB_Pre_Max.Text = "Max"
        Me.RdB_Pre_Max.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label18.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label18.Location = New System.Drawing.Point(0, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(308, 19)
        Me.Label18.TabIndex = 109
        Me.Label18.Text = "Binning"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_User
        '
        Me.Panel_User.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_User.Controls.Add(Me.Label13)
        Me.Panel_User.Controls.Add(Me.TB_Company)
        Me.Panel_User.Controls.Add(Me.Label21)
        Me.Panel_User.Controls.Add(Me.TB_SampleName)
        Me.Panel_User.Controls.Add(Me.TB_User_Name)
        Me.Panel_User.Controls.Add(Me.Label25)
        Me.Panel_User.Controls.Add(Me.Label26)
        Me.Panel_User.Location = New System.Drawing.Point(3, 3)
        Me.Panel_User.Name = "Panel_User"
        Me.Panel_User.Size = New System.Drawing.Size(308, 117)
        Me.Panel_User.TabIndex = 417
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label13.Location = New System.Drawing.Point(5, 87)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(53, 15)
        Me.Label13.TabIndex = 525
        Me.Label13.Text = "Sample:"
        '
        'TB_Company
        '
        Me.TB_Company.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Company.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Company.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Company.Location = New System.Drawing.Point(61, 57)
        Me.TB_Company.MaxLength = 140
        Me.TB_Company.Name = "TB_Company"
        Me.TB_Company.Size = New System.Drawing.Size(242, 20)
        Me.TB_Company.TabIndex = 526
        Me.TB_Company.Text = "University name"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label21.Location = New System.Drawing.Point(22, 29)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(36, 15)
        Me.Label21.TabIndex = 525
        Me.Label21.Text = "User:"
        '
        'TB_SampleName
        '
        Me.TB_SampleName.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_SampleName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_SampleName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_SampleName.Location = New System.Drawing.Point(61, 86)
        Me.TB_SampleName.MaxLength = 140
        Me.TB_SampleName.Name = "TB_SampleName"
        Me.TB_SampleName.Size = New System.Drawing.Size(242, 20)
        Me.TB_SampleName.TabIndex = 524
        Me.TB_SampleName.Text = "Sample name"
        '
        'TB_User_Name
        '
        Me.TB_User_Name.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_User_Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_User_Name.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_User_Name.Location = New System.Drawing.Point(61, 28)
        Me.TB_User_Name.MaxLength = 140
        Me.TB_User_Name.Name = "TB_User_Name"
        Me.TB_User_Name.Size = New System.Drawing.Size(242, 20)
        Me.TB_User_Name.TabIndex = 524
        Me.TB_User_Name.Text = "User name"
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label25.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label25.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label25.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label25.Location = New System.Drawing.Point(0, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(308, 19)
        Me.Label25.TabIndex = 109
        Me.Label25.Text = "User - Sample"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label26.Location = New System.Drawing.Point(30, 58)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(28, 15)
        Me.Label26.TabIndex = 97
        Me.Label26.Text = "Cie:"
        '
        'Panel_Camera
        '
        Me.Panel_Camera.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Camera.Controls.Add(Me.Label2)
        Me.Panel_Camera.Controls.Add(Me.NUD_Exposure)
        Me.Panel_Camera.Controls.Add(Me.Btn_Edit_Param)
        Me.Panel_Camera.Controls.Add(Me.CB_cameras)
        Me.Panel_Camera.Controls.Add(Me.Lbl_Camera)
        Me.Panel_Camera.Controls.Add(Me.Label51)
        Me.Panel_Camera.Controls.Add(Me.CmB_Mode_SnatShot)
        Me.Panel_Camera.Controls.Add(Me.Label8)
        Me.Panel_Camera.Controls.Add(Me.Btn_Start_Cam)
        Me.Panel_Camera.Controls.Add(Me.CmB_Modes_Video)
        Me.Panel_Camera.Controls.Add(Me.Label7)
        Me.Panel_Camera.Controls.Add(Me.btn_stop_cam)
        Me.Panel_Camera.Controls.Add(Me.Btn_SnapShot)
        Me.Panel_Camera.Location = New System.Drawing.Point(3, 3)
        Me.Panel_Camera.Name = "Panel_Camera"
        Me.Panel_Camera.Size = New System.Drawing.Size(308, 186)
        Me.Panel_Camera.TabIndex = 415
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(182, 156)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 14)
        Me.Label2.TabIndex = 468
        Me.Label2.Text = "Exposure"
        '
        'NUD_Exposure
        '
        Me.NUD_Exposure.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Exposure.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Exposure.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Exposure.Location = New System.Drawing.Point(246, 154)
        Me.NUD_Exposure.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NUD_Exposure.Name = "NUD_Exposure"
        Me.NUD_Exposure.Size = New System.Drawing.Size(54, 20)
        Me.NUD_Exposure.TabIndex = 467
        Me.NUD_Exposure.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Btn_Edit_Param
        '
        Me.Btn_Edit_Param.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Edit_Param.FlatAppearance.BorderSize = 0
        Me.Btn_Edit_Param.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Edit_Param.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Edit_Param.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_Edit_Param.Location = New System.Drawing.Point(6, 153)
        Me.Btn_Edit_Param.Name = "Btn_Edit_Param"
        Me.Btn_Edit_Param.Size = New System.Drawing.Size(164, 24)
        Me.Btn_Edit_Param.TabIndex = 423
        Me.Btn_Edit_Param.Text = "Advanced Parameters"
        Me.Btn_Edit_Param.UseVisualStyleBackColor = False
        '
        'CB_cameras
        '
        Me.CB_cameras.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_cameras.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_cameras.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.CB_cameras.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_cameras.FormattingEnabled = True
        Me.CB_cameras.Location = New System.Drawing.Point(100, 29)
        Me.CB_cameras.Name = "CB_cameras"
        Me.CB_cameras.Size = New System.Drawing.Size(200, 22)
        Me.CB_cameras.TabIndex = 425
        '
        'Lbl_Camera
        '
        Me.Lbl_Camera.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_Camera.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_Camera.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Camera.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Camera.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Camera.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_Camera.Name = "Lbl_Camera"
        Me.Lbl_Camera.Size = New System.Drawing.Size(308, 19)
        Me.Lbl_Camera.TabIndex = 109
        Me.Lbl_Camera.Text = "Camera"
        Me.Lbl_Camera.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label51.Location = New System.Drawing.Point(7, 29)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(91, 15)
        Me.Label51.TabIndex = 97
        Me.Label51.Text = "Select Camera:"
        '
        'CmB_Mode_SnatShot
        '
        Me.CmB_Mode_SnatShot.BackColor = System.Drawing.Color.DodgerBlue
        Me.CmB_Mode_SnatShot.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmB_Mode_SnatShot.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.CmB_Mode_SnatShot.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CmB_Mode_SnatShot.FormattingEnabled = True
        Me.CmB_Mode_SnatShot.Location = New System.Drawing.Point(100, 123)
        Me.CmB_Mode_SnatShot.Name = "CmB_Mode_SnatShot"
        Me.CmB_Mode_SnatShot.Size = New System.Drawing.Size(200, 22)
        Me.CmB_Mode_SnatShot.TabIndex = 465
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Location = New System.Drawing.Point(15, 126)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(77, 14)
        Me.Label8.TabIndex = 466
        Me.Label8.Text = "Photo modes"
        '
        'Btn_Start_Cam
        '
        Me.Btn_Start_Cam.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Start_Cam.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Start_Cam.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Btn_Start_Cam.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Start_Cam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Start_Cam.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Start_Cam.Location = New System.Drawing.Point(6, 59)
        Me.Btn_Start_Cam.Name = "Btn_Start_Cam"
        Me.Btn_Start_Cam.Size = New System.Drawing.Size(88, 25)
        Me.Btn_Start_Cam.TabIndex = 421
        Me.Btn_Start_Cam.Text = "Camera On"
        Me.Btn_Start_Cam.UseVisualStyleBackColor = False
        '
        'CmB_Modes_Video
        '
        Me.CmB_Modes_Video.BackColor = System.Drawing.Color.DodgerBlue
        Me.CmB_Modes_Video.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmB_Modes_Video.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.CmB_Modes_Video.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CmB_Modes_Video.FormattingEnabled = True
        Me.CmB_Modes_Video.Location = New System.Drawing.Point(100, 92)
        Me.CmB_Modes_Video.Name = "CmB_Modes_Video"
        Me.CmB_Modes_Video.Size = New System.Drawing.Size(200, 22)
        Me.CmB_Modes_Video.TabIndex = 463
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Location = New System.Drawing.Point(17, 99)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(75, 14)
        Me.Label7.TabIndex = 464
        Me.Label7.Text = "Video modes"
        '
        'btn_stop_cam
        '
        Me.btn_stop_cam.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_stop_cam.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_stop_cam.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_stop_cam.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_stop_cam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_stop_cam.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_stop_cam.Location = New System.Drawing.Point(100, 59)
        Me.btn_stop_cam.Name = "btn_stop_cam"
    End Sub

End Class
