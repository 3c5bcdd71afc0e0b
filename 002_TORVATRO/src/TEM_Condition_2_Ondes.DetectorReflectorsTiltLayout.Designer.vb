Partial Class TEM_Condition_2_Ondes
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Me.Panel_Options_Reflectors.Controls.Add(Me.NUD_max_indices)
        Me.Panel_Options_Reflectors.Controls.Add(Me.NUD_plan_intensity)
        Me.Panel_Options_Reflectors.Controls.Add(Me.NUD_dhkl_limit)
        Me.Panel_Options_Reflectors.Controls.Add(Me.Label84)
        Me.Panel_Options_Reflectors.Controls.Add(Me.Label34)
        Me.Panel_Options_Reflectors.Controls.Add(Me.Label36)
        Me.Panel_Options_Reflectors.Location = New System.Drawing.Point(661, 14)
        Me.Panel_Options_Reflectors.Name = "Panel_Options_Reflectors"
        Me.Panel_Options_Reflectors.Size = New System.Drawing.Size(451, 265)
        Me.Panel_Options_Reflectors.TabIndex = 605
        '
        'btn_unselect_all_plan
        '
        Me.btn_unselect_all_plan.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_unselect_all_plan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_unselect_all_plan.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_unselect_all_plan.ForeColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_unselect_all_plan.Location = New System.Drawing.Point(68, 113)
        Me.btn_unselect_all_plan.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_unselect_all_plan.Name = "btn_unselect_all_plan"
        Me.btn_unselect_all_plan.Size = New System.Drawing.Size(134, 26)
        Me.btn_unselect_all_plan.TabIndex = 626
        Me.btn_unselect_all_plan.Text = "Unselect All Planes"
        Me.btn_unselect_all_plan.UseVisualStyleBackColor = False
        '
        'ListView_reflectors
        '
        Me.ListView_reflectors.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.ListView_reflectors.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView_reflectors.Font = New System.Drawing.Font("Arial Rounded MT Bold", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView_reflectors.ForeColor = System.Drawing.Color.GhostWhite
        Me.ListView_reflectors.HideSelection = False
        Me.ListView_reflectors.Location = New System.Drawing.Point(213, 22)
        Me.ListView_reflectors.Name = "ListView_reflectors"
        Me.ListView_reflectors.Size = New System.Drawing.Size(230, 246)
        Me.ListView_reflectors.TabIndex = 594
        Me.ListView_reflectors.UseCompatibleStateImageBehavior = False
        '
        'Label_Options_Reflectors
        '
        Me.Label_Options_Reflectors.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_Options_Reflectors.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_Options_Reflectors.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_Options_Reflectors.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Options_Reflectors.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_Options_Reflectors.Location = New System.Drawing.Point(0, 0)
        Me.Label_Options_Reflectors.Name = "Label_Options_Reflectors"
        Me.Label_Options_Reflectors.Size = New System.Drawing.Size(451, 19)
        Me.Label_Options_Reflectors.TabIndex = 109
        Me.Label_Options_Reflectors.Text = "Reflectors"
        Me.Label_Options_Reflectors.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUD_max_indices
        '
        Me.NUD_max_indices.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_max_indices.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_max_indices.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_max_indices.Location = New System.Drawing.Point(137, 32)
        Me.NUD_max_indices.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_max_indices.Name = "NUD_max_indices"
        Me.NUD_max_indices.Size = New System.Drawing.Size(65, 20)
        Me.NUD_max_indices.TabIndex = 112
        Me.NUD_max_indices.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_max_indices.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'NUD_plan_intensity
        '
        Me.NUD_plan_intensity.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_plan_intensity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_plan_intensity.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_plan_intensity.Location = New System.Drawing.Point(137, 58)
        Me.NUD_plan_intensity.Name = "NUD_plan_intensity"
        Me.NUD_plan_intensity.Size = New System.Drawing.Size(65, 20)
        Me.NUD_plan_intensity.TabIndex = 110
        Me.NUD_plan_intensity.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_plan_intensity.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'NUD_dhkl_limit
        '
        Me.NUD_dhkl_limit.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_dhkl_limit.DecimalPlaces = 2
        Me.NUD_dhkl_limit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_dhkl_limit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_dhkl_limit.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_dhkl_limit.Location = New System.Drawing.Point(137, 84)
        Me.NUD_dhkl_limit.Name = "NUD_dhkl_limit"
        Me.NUD_dhkl_limit.Size = New System.Drawing.Size(65, 20)
        Me.NUD_dhkl_limit.TabIndex = 110
        Me.NUD_dhkl_limit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label84.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label84.Location = New System.Drawing.Point(18, 58)
        Me.Label84.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(114, 17)
        Me.Label84.TabIndex = 104
        Me.Label84.Text = "Intensity min (%):" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label34.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label34.Location = New System.Drawing.Point(47, 84)
        Me.Label34.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(85, 17)
        Me.Label34.TabIndex = 104
        Me.Label34.Text = "dhkl min (Å):" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label36.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label36.Location = New System.Drawing.Point(49, 32)
        Me.Label36.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(83, 17)
        Me.Label36.TabIndex = 103
        Me.Label36.Text = "Max Indices:"
        '
        'btn_add_to_list
        '
        Me.btn_add_to_list.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_add_to_list.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_add_to_list.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_add_to_list.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_add_to_list.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_add_to_list.Location = New System.Drawing.Point(255, 662)
        Me.btn_add_to_list.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_add_to_list.Name = "btn_add_to_list"
        Me.btn_add_to_list.Size = New System.Drawing.Size(96, 30)
        Me.btn_add_to_list.TabIndex = 592
        Me.btn_add_to_list.Text = "Add to List"
        Me.btn_add_to_list.UseVisualStyleBackColor = False
        Me.btn_add_to_list.Visible = False
        '
        'NUD_H
        '
        Me.NUD_H.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NUD_H.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_H.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_H.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_H.Location = New System.Drawing.Point(39, 668)
        Me.NUD_H.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_H.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_H.Name = "NUD_H"
        Me.NUD_H.Size = New System.Drawing.Size(45, 20)
        Me.NUD_H.TabIndex = 569
        Me.NUD_H.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_H.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_H.Visible = False
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(17, 669)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(20, 18)
        Me.Label10.TabIndex = 70
        Me.Label10.Text = "h:"
        Me.Label10.Visible = False
        '
        'NUD_K
        '
        Me.NUD_K.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NUD_K.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_K.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_K.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_K.Location = New System.Drawing.Point(110, 668)
        Me.NUD_K.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_K.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_K.Name = "NUD_K"
        Me.NUD_K.Size = New System.Drawing.Size(45, 20)
        Me.NUD_K.TabIndex = 570
        Me.NUD_K.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_K.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_K.Visible = False
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label11.Location = New System.Drawing.Point(88, 669)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(19, 18)
        Me.Label11.TabIndex = 71
        Me.Label11.Text = "k:"
        Me.Label11.Visible = False
        '
        'lbl_4ind
        '
        Me.lbl_4ind.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_4ind.AutoSize = True
        Me.lbl_4ind.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_4ind.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_4ind.Location = New System.Drawing.Point(172, 669)
        Me.lbl_4ind.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_4ind.Name = "lbl_4ind"
        Me.lbl_4ind.Size = New System.Drawing.Size(12, 18)
        Me.lbl_4ind.TabIndex = 572
        Me.lbl_4ind.Text = "-"
        Me.lbl_4ind.Visible = False
        '
        'NUD_L
        '
        Me.NUD_L.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NUD_L.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_L.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_L.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_L.Location = New System.Drawing.Point(203, 668)
        Me.NUD_L.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_L.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_L.Name = "NUD_L"
        Me.NUD_L.Size = New System.Drawing.Size(45, 20)
        Me.NUD_L.TabIndex = 571
        Me.NUD_L.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_L.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_L.Visible = False
        '
        'lbl_hkil
        '
        Me.lbl_hkil.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_hkil.AutoSize = True
        Me.lbl_hkil.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_hkil.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_hkil.Location = New System.Drawing.Point(159, 669)
        Me.lbl_hkil.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_hkil.Name = "lbl_hkil"
        Me.lbl_hkil.Size = New System.Drawing.Size(15, 18)
        Me.lbl_hkil.TabIndex = 99
        Me.lbl_hkil.Text = "i:"
        Me.lbl_hkil.Visible = False
        '
        'Label12
        '
        Me.Label12.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.Location = New System.Drawing.Point(186, 669)
        Me.Label12.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(15, 18)
        Me.Label12.TabIndex = 72
        Me.Label12.Text = "l:"
        Me.Label12.Visible = False
        '
        'NUD_fact_struct_limit
        '
        Me.NUD_fact_struct_limit.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_fact_struct_limit.DecimalPlaces = 2
        Me.NUD_fact_struct_limit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_fact_struct_limit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_fact_struct_limit.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_fact_struct_limit.Location = New System.Drawing.Point(178, 3)
        Me.NUD_fact_struct_limit.Maximum = New Decimal(New Integer() {101, 0, 0, 131072})
        Me.NUD_fact_struct_limit.Name = "NUD_fact_struct_limit"
        Me.NUD_fact_struct_limit.Size = New System.Drawing.Size(80, 20)
        Me.NUD_fact_struct_limit.TabIndex = 111
        Me.NUD_fact_struct_limit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label37.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label37.Location = New System.Drawing.Point(30, 4)
        Me.Label37.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(144, 17)
        Me.Label37.TabIndex = 105
        Me.Label37.Text = "Struct. Fact. threshold:"
        '
        'TreeView_affichage
        '
        Me.TreeView_affichage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TreeView_affichage.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.TreeView_affichage.CheckBoxes = True
        Me.TreeView_affichage.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView_affichage.ForeColor = System.Drawing.Color.GhostWhite
        Me.TreeView_affichage.LineColor = System.Drawing.Color.White
        Me.TreeView_affichage.Location = New System.Drawing.Point(21, 576)
        Me.TreeView_affichage.Name = "TreeView_affichage"
        Me.TreeView_affichage.Size = New System.Drawing.Size(292, 65)
        Me.TreeView_affichage.TabIndex = 593
        Me.TreeView_affichage.Visible = False
        '
        'Panel5
        '
        Me.Panel5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel5.Controls.Add(Me.Label42)
        Me.Panel5.Controls.Add(Me.Label_ONLY_BETA)
        Me.Panel5.Controls.Add(Me.Label_ONLY_ALPHA)
        Me.Panel5.Controls.Add(Me.lbl_BETA_ONLY)
        Me.Panel5.Controls.Add(Me.lbl_ALPHA_ONLY)
        Me.Panel5.Controls.Add(Me.Panel8)
        Me.Panel5.Controls.Add(Me.lbl_conditions)
        Me.Panel5.Controls.Add(Me.Label_ROT)
        Me.Panel5.Controls.Add(Me.Label38)
        Me.Panel5.Controls.Add(Me.lbl_braggg)
        Me.Panel5.Controls.Add(Me.Label_TILT)
        Me.Panel5.Controls.Add(Me.lbl_TILT)
        Me.Panel5.Controls.Add(Me.lbl_ROT)
        Me.Panel5.Controls.Add(Me.lbl_g)
        Me.Panel5.Controls.Add(Me.PB_schema)
        Me.Panel5.Controls.Add(Me.lbl_dir_plan)
        Me.Panel5.Location = New System.Drawing.Point(1121, 50)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(547, 308)
        Me.Panel5.TabIndex = 604
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Candara", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.OrangeRed
        Me.Label42.Location = New System.Drawing.Point(259, 116)
        Me.Label42.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(51, 29)
        Me.Label42.TabIndex = 581
        Me.Label42.Text = "and"
        '
        'Label_ONLY_BETA
        '
        Me.Label_ONLY_BETA.Font = New System.Drawing.Font("Candara", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_ONLY_BETA.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label_ONLY_BETA.Location = New System.Drawing.Point(262, 178)
        Me.Label_ONLY_BETA.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label_ONLY_BETA.Name = "Label_ONLY_BETA"
        Me.Label_ONLY_BETA.Size = New System.Drawing.Size(121, 29)
        Me.Label_ONLY_BETA.TabIndex = 580
        Me.Label_ONLY_BETA.Text = "Beta only:"
        Me.Label_ONLY_BETA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_ONLY_ALPHA
        '
        Me.Label_ONLY_ALPHA.AutoSize = True
        Me.Label_ONLY_ALPHA.Font = New System.Drawing.Font("Candara", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_ONLY_ALPHA.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_ONLY_ALPHA.Location = New System.Drawing.Point(256, 147)
        Me.Label_ONLY_ALPHA.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label_ONLY_ALPHA.Name = "Label_ONLY_ALPHA"
        Me.Label_ONLY_ALPHA.Size = New System.Drawing.Size(127, 29)
        Me.Label_ONLY_ALPHA.TabIndex = 580
        Me.Label_ONLY_ALPHA.Text = "Alpha only:"
        '
        'lbl_BETA_ONLY
        '
        Me.lbl_BETA_ONLY.Font = New System.Drawing.Font("Candara", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_BETA_ONLY.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_BETA_ONLY.Location = New System.Drawing.Point(382, 178)
        Me.lbl_BETA_ONLY.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_BETA_ONLY.Name = "lbl_BETA_ONLY"
        Me.lbl_BETA_ONLY.Size = New System.Drawing.Size(129, 29)
        Me.lbl_BETA_ONLY.TabIndex = 579
        Me.lbl_BETA_ONLY.Text = "-"
        '
        'lbl_ALPHA_ONLY
        '
        Me.lbl_ALPHA_ONLY.Font = New System.Drawing.Font("Candara", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ALPHA_ONLY.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_ALPHA_ONLY.Location = New System.Drawing.Point(382, 147)
        Me.lbl_ALPHA_ONLY.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_ALPHA_ONLY.Name = "lbl_ALPHA_ONLY"
        Me.lbl_ALPHA_ONLY.Size = New System.Drawing.Size(129, 29)
        Me.lbl_ALPHA_ONLY.TabIndex = 579
        Me.lbl_ALPHA_ONLY.Text = "-"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel8.Controls.Add(Me.btn_reset_tilts)
        Me.Panel8.Controls.Add(Me.lbl_plans)
        Me.Panel8.Controls.Add(Me.lbl_tout_les_2_ondes)
        Me.Panel8.Controls.Add(Me.Label3)
        Me.Panel8.Controls.Add(Me.lbl_max_beta_ini)
        Me.Panel8.Controls.Add(Me.NUD_rot_ini)
        Me.Panel8.Controls.Add(Me.NUD_tilt_ini)
        Me.Panel8.Location = New System.Drawing.Point(0, 214)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(550, 94)
        Me.Panel8.TabIndex = 626
        '
        'btn_reset_tilts
        '
        Me.btn_reset_tilts.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_reset_tilts.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_reset_tilts.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_reset_tilts.ForeColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_reset_tilts.Location = New System.Drawing.Point(207, 30)
        Me.btn_reset_tilts.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_reset_tilts.Name = "btn_reset_tilts"
        Me.btn_reset_tilts.Size = New System.Drawing.Size(64, 49)
        Me.btn_reset_tilts.TabIndex = 626
        Me.btn_reset_tilts.Text = "Reset"
        Me.btn_reset_tilts.UseVisualStyleBackColor = False
        '
        'lbl_plans
        '
        Me.lbl_plans.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lbl_plans.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_plans.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_plans.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_plans.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_plans.Location = New System.Drawing.Point(0, 0)
        Me.lbl_plans.Name = "lbl_plans"
        Me.lbl_plans.Size = New System.Drawing.Size(550, 19)
        Me.lbl_plans.TabIndex = 109
        Me.lbl_plans.Text = "Plane(s) in Two-Beam Conditions"
        Me.lbl_plans.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_tout_les_2_ondes
        '
        Me.lbl_tout_les_2_ondes.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_tout_les_2_ondes.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_tout_les_2_ondes.Location = New System.Drawing.Point(275, 25)
        Me.lbl_tout_les_2_ondes.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_tout_les_2_ondes.Name = "lbl_tout_les_2_ondes"
        Me.lbl_tout_les_2_ondes.Size = New System.Drawing.Size(270, 64)
        Me.lbl_tout_les_2_ondes.TabIndex = 625
        Me.lbl_tout_les_2_ondes.Text = "Plan(s): (100) (100) (100) (100) (100) (100) (100) (100) (100) (100) (100) (100) (" & _
    "100) (100) (100) (100) (100) "
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label3.Location = New System.Drawing.Point(34, 58)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 19)
        Me.Label3.TabIndex = 63
        Me.Label3.Text = "Alpha (°):"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_max_beta_ini
        '
        Me.lbl_max_beta_ini.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_max_beta_ini.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_max_beta_ini.Location = New System.Drawing.Point(7, 33)
        Me.lbl_max_beta_ini.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_max_beta_ini.Name = "lbl_max_beta_ini"
        Me.lbl_max_beta_ini.Size = New System.Drawing.Size(99, 18)
        Me.lbl_max_beta_ini.TabIndex = 64
        Me.lbl_max_beta_ini.Text = "Gamma (°):"
        Me.lbl_max_beta_ini.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NUD_rot_ini
        '
        Me.NUD_rot_ini.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_rot_ini.DecimalPlaces = 2
        Me.NUD_rot_ini.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_rot_ini.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_rot_ini.Location = New System.Drawing.Point(112, 31)
        Me.NUD_rot_ini.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_rot_ini.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NUD_rot_ini.Name = "NUD_rot_ini"
        Me.NUD_rot_ini.Size = New System.Drawing.Size(87, 22)
        Me.NUD_rot_ini.TabIndex = 31
        Me.NUD_rot_ini.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_tilt_ini
        '
        Me.NUD_tilt_ini.BackColor = System.Drawing.Color.GreenYellow
        Me.NUD_tilt_ini.DecimalPlaces = 2
        Me.NUD_tilt_ini.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_tilt_ini.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_tilt_ini.Location = New System.Drawing.Point(112, 57)
        Me.NUD_tilt_ini.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_tilt_ini.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NUD_tilt_ini.Name = "NUD_tilt_ini"
        Me.NUD_tilt_ini.Size = New System.Drawing.Size(87, 22)
        Me.NUD_tilt_ini.TabIndex = 30
        Me.NUD_tilt_ini.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_conditions
        '
        Me.lbl_conditions.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lbl_conditions.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_conditions.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_conditions.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_conditions.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_conditions.Location = New System.Drawing.Point(0, 0)
        Me.lbl_conditions.Name = "lbl_conditions"
        Me.lbl_conditions.Size = New System.Drawing.Size(547, 19)
        Me.lbl_conditions.TabIndex = 109
        Me.lbl_conditions.Text = "Two-Beam Conditions (mouse location)"
        Me.lbl_conditions.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_ROT
        '
        Me.Label_ROT.Font = New System.Drawing.Font("Candara", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_ROT.ForeColor = System.Drawing.Color.OrangeRed
        Me.Label_ROT.Location = New System.Drawing.Point(274, 85)
        Me.Label_ROT.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label_ROT.Name = "Label_ROT"
        Me.Label_ROT.Size = New System.Drawing.Size(109, 29)
        Me.Label_ROT.TabIndex = 578
        Me.Label_ROT.Text = "Gamma:"
        Me.Label_ROT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label38
        '
        Me.Label38.Font = New System.Drawing.Font("Candara", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label38.Location = New System.Drawing.Point(303, 54)
        Me.Label38.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(80, 29)
        Me.Label38.TabIndex = 578
        Me.Label38.Text = "Bragg:"
        '
        'lbl_braggg
        '
        Me.lbl_braggg.Font = New System.Drawing.Font("Candara", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_braggg.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_braggg.Location = New System.Drawing.Point(381, 54)
        Me.lbl_braggg.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_braggg.Name = "lbl_braggg"
        Me.lbl_braggg.Size = New System.Drawing.Size(129, 29)
        Me.lbl_braggg.TabIndex = 105
        Me.lbl_braggg.Text = "-"
        '
        'Label_TILT
        '
        Me.Label_TILT.AutoSize = True
        Me.Label_TILT.Font = New System.Drawing.Font("Candara", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_TILT.ForeColor = System.Drawing.Color.OrangeRed
        Me.Label_TILT.Location = New System.Drawing.Point(305, 116)
        Me.Label_TILT.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label_TILT.Name = "Label_TILT"
        Me.Label_TILT.Size = New System.Drawing.Size(78, 29)
        Me.Label_TILT.TabIndex = 578
        Me.Label_TILT.Text = "Alpha:"
        '
        'lbl_TILT
        '
        Me.lbl_TILT.Font = New System.Drawing.Font("Candara", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_TILT.ForeColor = System.Drawing.Color.OrangeRed
        Me.lbl_TILT.Location = New System.Drawing.Point(382, 116)
        Me.lbl_TILT.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_TILT.Name = "lbl_TILT"
        Me.lbl_TILT.Size = New System.Drawing.Size(129, 29)
        Me.lbl_TILT.TabIndex = 105
        Me.lbl_TILT.Text = "-"
        '
        'lbl_ROT
        '
        Me.lbl_ROT.Font = New System.Drawing.Font("Candara", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ROT.ForeColor = System.Drawing.Color.OrangeRed
        Me.lbl_ROT.Location = New System.Drawing.Point(382, 85)
        Me.lbl_ROT.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_ROT.Name = "lbl_ROT"
        Me.lbl_ROT.Size = New System.Drawing.Size(129, 29)
        Me.lbl_ROT.TabIndex = 105
        Me.lbl_ROT.Text = "-"
        '
        'lbl_g
        '
        Me.lbl_g.Font = New System.Drawing.Font("Candara", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_g.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_g.Location = New System.Drawing.Point(381, 23)
        Me.lbl_g.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_g.Name = "lbl_g"
        Me.lbl_g.Size = New System.Drawing.Size(129, 29)
        Me.lbl_g.TabIndex = 105
        Me.lbl_g.Text = "-"
        '
        'PB_schema
        '
        Me.PB_schema.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_schema.BackColor = System.Drawing.Color.Transparent
        Me.PB_schema.BackgroundImage = My.Resources.Resources.TEM_gamma_alpha
        Me.PB_schema.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PB_schema.Location = New System.Drawing.Point(39, 34)
        Me.PB_schema.Name = "PB_schema"
        Me.PB_schema.Size = New System.Drawing.Size(172, 162)
        Me.PB_schema.TabIndex = 620
        Me.PB_schema.TabStop = False
        '
        'lbl_dir_plan
        '
        Me.lbl_dir_plan.Font = New System.Drawing.Font("Candara", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_dir_plan.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_dir_plan.Location = New System.Drawing.Point(239, 23)
        Me.lbl_dir_plan.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_dir_plan.Name = "lbl_dir_plan"
        Me.lbl_dir_plan.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbl_dir_plan.Size = New System.Drawing.Size(144, 29)
        Me.lbl_dir_plan.TabIndex = 578
        Me.lbl_dir_plan.Text = ":Plan"
        Me.lbl_dir_plan.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUD_phi2
        '
        Me.NUD_phi2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_phi2.DecimalPlaces = 2
        Me.NUD_phi2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_phi2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_phi2.Location = New System.Drawing.Point(234, 29)
        Me.NUD_phi2.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_phi2.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NUD_phi2.Name = "NUD_phi2"
        Me.NUD_phi2.Size = New System.Drawing.Size(68, 20)
        Me.NUD_phi2.TabIndex = 22
        Me.NUD_phi2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label20.Location = New System.Drawing.Point(3, 29)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(31, 19)
        Me.Label20.TabIndex = 558
        Me.Label20.Text = "j1:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label21.Location = New System.Drawing.Point(106, 29)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(22, 19)
        Me.Label21.TabIndex = 559
        Me.Label21.Text = "f:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label29.Location = New System.Drawing.Point(202, 29)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(31, 19)
        Me.Label29.TabIndex = 560
        Me.Label29.Text = "j2:"
        '
        'NUD_phi1
        '
        Me.NUD_phi1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_phi1.DecimalPlaces = 2
        Me.NUD_phi1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_phi1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_phi1.Location = New System.Drawing.Point(35, 29)
        Me.NUD_phi1.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_phi1.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NUD_phi1.Name = "NUD_phi1"
        Me.NUD_phi1.Size = New System.Drawing.Size(68, 20)
        Me.NUD_phi1.TabIndex = 20
        Me.NUD_phi1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_phi0
        '
        Me.NUD_phi0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_phi0.DecimalPlaces = 2
        Me.NUD_phi0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_phi0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_phi0.Location = New System.Drawing.Point(129, 29)
        Me.NUD_phi0.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_phi0.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NUD_phi0.Name = "NUD_phi0"
        Me.NUD_phi0.Size = New System.Drawing.Size(68, 20)
        Me.NUD_phi0.TabIndex = 21
        Me.NUD_phi0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel_Options_Microscope
        '
        Me.Panel_Options_Microscope.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Options_Microscope.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Options_Microscope.Controls.Add(Me.Combo_camera_length)
        Me.Panel_Options_Microscope.Controls.Add(Me.Label78)
        Me.Panel_Options_Microscope.Controls.Add(Me.NUD_Detecteur_Height_Resolution_pixels)
        Me.Panel_Options_Microscope.Controls.Add(Me.NUD_Detector_Height_mm)
        Me.Panel_Options_Microscope.Controls.Add(Me.Label61)
        Me.Panel_Options_Microscope.Controls.Add(Me.NUD_Beam_Rotation)
        Me.Panel_Options_Microscope.Controls.Add(Me.Label63)
        Me.Panel_Options_Microscope.Controls.Add(Me.NUD_Detector_Tilt)
        Me.Panel_Options_Microscope.Controls.Add(Me.NUD_Detecteur_Width_Resolution_pixels)
        Me.Panel_Options_Microscope.Controls.Add(Me.NUD_Detector_Width_mm)
        Me.Panel_Options_Microscope.Controls.Add(Me.Label60)
        Me.Panel_Options_Microscope.Controls.Add(Me.NUD_Sample_Detector_mm)
        Me.Panel_Options_Microscope.Controls.Add(Me.Label59)
        Me.Panel_Options_Microscope.Controls.Add(Me.Label55)
        Me.Panel_Options_Microscope.Controls.Add(Me.Label56)
        Me.Panel_Options_Microscope.Controls.Add(Me.Label57)
        Me.Panel_Options_Microscope.Controls.Add(Me.CB_Cam_Above)
        Me.Panel_Options_Microscope.Controls.Add(Me.NUD_PCY)
        Me.Panel_Options_Microscope.Controls.Add(Me.NUD_PCX)
        Me.Panel_Options_Microscope.Controls.Add(Me.NUD_dd)
        Me.Panel_Options_Microscope.Controls.Add(Me.Label35)
        Me.Panel_Options_Microscope.Controls.Add(Me.Label_Options_Microscope)
        Me.Panel_Options_Microscope.Controls.Add(Me.Label40)
        Me.Panel_Options_Microscope.Controls.Add(Me.Label41)
        Me.Panel_Options_Microscope.Location = New System.Drawing.Point(586, 14)
        Me.Panel_Options_Microscope.Name = "Panel_Options_Microscope"
        Me.Panel_Options_Microscope.Size = New System.Drawing.Size(526, 265)
        Me.Panel_Options_Microscope.TabIndex = 600
        '
        'Combo_camera_length
        '
        Me.Combo_camera_length.BackColor = System.Drawing.Color.DodgerBlue
        Me.Combo_camera_length.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Combo_camera_length.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Combo_camera_length.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Combo_camera_length.FormattingEnabled = True
        Me.Combo_camera_length.Location = New System.Drawing.Point(435, 37)
        Me.Combo_camera_length.Name = "Combo_camera_length"
        Me.Combo_camera_length.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Combo_camera_length.Size = New System.Drawing.Size(80, 21)
        Me.Combo_camera_length.TabIndex = 650
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label78.Location = New System.Drawing.Point(310, 38)
        Me.Label78.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(123, 15)
        Me.Label78.TabIndex = 649
        Me.Label78.Text = "Camera Length (mm):"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NUD_Detecteur_Height_Resolution_pixels
        '
        Me.NUD_Detecteur_Height_Resolution_pixels.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Detecteur_Height_Resolution_pixels.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Detecteur_Height_Resolution_pixels.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Detecteur_Height_Resolution_pixels.Location = New System.Drawing.Point(182, 121)
        Me.NUD_Detecteur_Height_Resolution_pixels.Maximum = New Decimal(New Integer() {4096, 0, 0, 0})
        Me.NUD_Detecteur_Height_Resolution_pixels.Name = "NUD_Detecteur_Height_Resolution_pixels"
        Me.NUD_Detecteur_Height_Resolution_pixels.Size = New System.Drawing.Size(80, 20)
        Me.NUD_Detecteur_Height_Resolution_pixels.TabIndex = 647
        Me.NUD_Detecteur_Height_Resolution_pixels.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Detecteur_Height_Resolution_pixels.Value = New Decimal(New Integer() {2048, 0, 0, 0})
        '
        'NUD_Detector_Height_mm
        '
        Me.NUD_Detector_Height_mm.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Detector_Height_mm.DecimalPlaces = 1
        Me.NUD_Detector_Height_mm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Detector_Height_mm.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Detector_Height_mm.Location = New System.Drawing.Point(182, 65)
        Me.NUD_Detector_Height_mm.Name = "NUD_Detector_Height_mm"
        Me.NUD_Detector_Height_mm.Size = New System.Drawing.Size(80, 20)
        Me.NUD_Detector_Height_mm.TabIndex = 646
        Me.NUD_Detector_Height_mm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Detector_Height_mm.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label61.Location = New System.Drawing.Point(309, 96)
        Me.Label61.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(124, 15)
        Me.Label61.TabIndex = 643
        Me.Label61.Text = "Magnetic Rotation (°):"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NUD_Beam_Rotation
        '
        Me.NUD_Beam_Rotation.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Beam_Rotation.DecimalPlaces = 2
        Me.NUD_Beam_Rotation.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Beam_Rotation.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Beam_Rotation.Location = New System.Drawing.Point(435, 93)
        Me.NUD_Beam_Rotation.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Beam_Rotation.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NUD_Beam_Rotation.Name = "NUD_Beam_Rotation"
        Me.NUD_Beam_Rotation.Size = New System.Drawing.Size(80, 20)
        Me.NUD_Beam_Rotation.TabIndex = 642
        Me.NUD_Beam_Rotation.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label63.Location = New System.Drawing.Point(296, 124)
        Me.Label63.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(137, 15)
        Me.Label63.TabIndex = 643
        Me.Label63.Text = "Camera/Detector Tilt (°):"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label63, "Tilt of the detector relative to the optical axis")
        '
        'NUD_Detector_Tilt
        '
        Me.NUD_Detector_Tilt.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Detector_Tilt.DecimalPlaces = 2
        Me.NUD_Detector_Tilt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Detector_Tilt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Detector_Tilt.Location = New System.Drawing.Point(435, 121)
        Me.NUD_Detector_Tilt.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_Detector_Tilt.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NUD_Detector_Tilt.Name = "NUD_Detector_Tilt"
        Me.NUD_Detector_Tilt.Size = New System.Drawing.Size(80, 20)
        Me.NUD_Detector_Tilt.TabIndex = 642
        Me.NUD_Detector_Tilt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_Detecteur_Width_Resolution_pixels
        '
        Me.NUD_Detecteur_Width_Resolution_pixels.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Detecteur_Width_Resolution_pixels.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Detecteur_Width_Resolution_pixels.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Detecteur_Width_Resolution_pixels.Location = New System.Drawing.Point(182, 93)
        Me.NUD_Detecteur_Width_Resolution_pixels.Maximum = New Decimal(New Integer() {4096, 0, 0, 0})
        Me.NUD_Detecteur_Width_Resolution_pixels.Name = "NUD_Detecteur_Width_Resolution_pixels"
        Me.NUD_Detecteur_Width_Resolution_pixels.Size = New System.Drawing.Size(80, 20)
        Me.NUD_Detecteur_Width_Resolution_pixels.TabIndex = 641
        Me.NUD_Detecteur_Width_Resolution_pixels.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Detecteur_Width_Resolution_pixels.Value = New Decimal(New Integer() {2048, 0, 0, 0})
        '
        'NUD_Detector_Width_mm
        '
        Me.NUD_Detector_Width_mm.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Detector_Width_mm.DecimalPlaces = 1
        Me.NUD_Detector_Width_mm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Detector_Width_mm.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Detector_Width_mm.Location = New System.Drawing.Point(182, 37)
        Me.NUD_Detector_Width_mm.Name = "NUD_Detector_Width_mm"
        Me.NUD_Detector_Width_mm.Size = New System.Drawing.Size(80, 20)
        Me.NUD_Detector_Width_mm.TabIndex = 641
        Me.NUD_Detector_Width_mm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Detector_Width_mm.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label60.Location = New System.Drawing.Point(20, 124)
        Me.Label60.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(160, 15)
        Me.Label60.TabIndex = 638
        Me.Label60.Text = "Detector Height Res. (pixels):"
        Me.ToolTip1.SetToolTip(Me.Label60, "Number of pixels along vertical dimension")
        '
        'NUD_Sample_Detector_mm
        '
        Me.NUD_Sample_Detector_mm.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Sample_Detector_mm.DecimalPlaces = 2
        Me.NUD_Sample_Detector_mm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Sample_Detector_mm.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Sample_Detector_mm.Location = New System.Drawing.Point(435, 65)
        Me.NUD_Sample_Detector_mm.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.NUD_Sample_Detector_mm.Name = "NUD_Sample_Detector_mm"
        Me.NUD_Sample_Detector_mm.Size = New System.Drawing.Size(80, 20)
        Me.NUD_Sample_Detector_mm.TabIndex = 637
        Me.NUD_Sample_Detector_mm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Sample_Detector_mm.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label59.Location = New System.Drawing.Point(23, 96)
        Me.Label59.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(157, 15)
        Me.Label59.TabIndex = 639
        Me.Label59.Text = "Detector Width Res. (pixels):"
        Me.ToolTip1.SetToolTip(Me.Label59, "Number of pixels along horizontal dimension")
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label55.Location = New System.Drawing.Point(52, 68)
        Me.Label55.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(128, 15)
        Me.Label55.TabIndex = 638
        Me.Label55.Text = "Detector Height (mm):"
        Me.ToolTip1.SetToolTip(Me.Label55, "Physical size of the detector")
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label56.Location = New System.Drawing.Point(55, 40)
        Me.Label56.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(125, 15)
        Me.Label56.TabIndex = 639
        Me.Label56.Text = "Detector Width (mm):"
        Me.ToolTip1.SetToolTip(Me.Label56, "Physical size of the detector")
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label57.Location = New System.Drawing.Point(274, 68)
        Me.Label57.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(159, 15)
        Me.Label57.TabIndex = 636
        Me.Label57.Text = "Detector Sample Dist. (mm):"
        Me.ToolTip1.SetToolTip(Me.Label57, "Physical distance from sample to imaging plane/sensor")
        '
        'CB_Cam_Above
        '
        Me.CB_Cam_Above.AutoSize = True
        Me.CB_Cam_Above.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CB_Cam_Above.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Cam_Above.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Cam_Above.Location = New System.Drawing.Point(349, 208)
        Me.CB_Cam_Above.Name = "CB_Cam_Above"
        Me.CB_Cam_Above.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_Cam_Above.Size = New System.Drawing.Size(166, 19)
        Me.CB_Cam_Above.TabIndex = 635
        Me.CB_Cam_Above.Text = "Camera Above the Sample"
        Me.CB_Cam_Above.UseVisualStyleBackColor = True
        '
        'NUD_PCY
        '
        Me.NUD_PCY.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_PCY.DecimalPlaces = 4
        Me.NUD_PCY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_PCY.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_PCY.Increment = New Decimal(New Integer() {5, 0, 0, 196608})
        Me.NUD_PCY.Location = New System.Drawing.Point(182, 177)
        Me.NUD_PCY.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.NUD_PCY.Name = "NUD_PCY"
        Me.NUD_PCY.Size = New System.Drawing.Size(80, 20)
        Me.NUD_PCY.TabIndex = 615
        Me.NUD_PCY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_PCY.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'NUD_PCX
        '
        Me.NUD_PCX.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_PCX.DecimalPlaces = 4
        Me.NUD_PCX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_PCX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_PCX.Increment = New Decimal(New Integer() {5, 0, 0, 196608})
        Me.NUD_PCX.Location = New System.Drawing.Point(182, 149)
        Me.NUD_PCX.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.NUD_PCX.Name = "NUD_PCX"
        Me.NUD_PCX.Size = New System.Drawing.Size(80, 20)
        Me.NUD_PCX.TabIndex = 615
        Me.NUD_PCX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_PCX.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'NUD_dd
        '
        Me.NUD_dd.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_dd.DecimalPlaces = 4
        Me.NUD_dd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_dd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_dd.Increment = New Decimal(New Integer() {5, 0, 0, 196608})
        Me.NUD_dd.Location = New System.Drawing.Point(182, 205)
        Me.NUD_dd.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.NUD_dd.Name = "NUD_dd"
        Me.NUD_dd.Size = New System.Drawing.Size(80, 20)
        Me.NUD_dd.TabIndex = 559
        Me.NUD_dd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_dd.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label35.Location = New System.Drawing.Point(32, 180)
        Me.Label35.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(148, 15)
        Me.Label35.TabIndex = 614
        Me.Label35.Text = "Pattern Center-Y (fraction):"
        '
        'Label_Options_Microscope
        '
        Me.Label_Options_Microscope.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_Options_Microscope.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_Options_Microscope.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_Options_Microscope.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Options_Microscope.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_Options_Microscope.Location = New System.Drawing.Point(0, 0)
        Me.Label_Options_Microscope.Name = "Label_Options_Microscope"
        Me.Label_Options_Microscope.Size = New System.Drawing.Size(526, 19)
        Me.Label_Options_Microscope.TabIndex = 109
        Me.Label_Options_Microscope.Text = "Detector Specifications"
        Me.Label_Options_Microscope.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label40.Location = New System.Drawing.Point(32, 152)
        Me.Label40.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(148, 15)
        Me.Label40.TabIndex = 614
        Me.Label40.Text = "Pattern Center-X (fraction):"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label41.Location = New System.Drawing.Point(23, 208)
        Me.Label41.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(157, 15)
        Me.Label41.TabIndex = 105
        Me.Label41.Text = "Detector Distance (fraction):"
        '
        'Combo_magnification
        '
        Me.Combo_magnification.BackColor = System.Drawing.Color.DodgerBlue
        Me.Combo_magnification.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Combo_magnification.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Combo_magnification.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Combo_magnification.FormattingEnabled = True
        Me.Combo_magnification.Location = New System.Drawing.Point(178, 27)
        Me.Combo_magnification.Name = "Combo_magnification"
        Me.Combo_magnification.Size = New System.Drawing.Size(80, 21)
        Me.Combo_magnification.TabIndex = 650
        '
        'Label77
        '
        Me.Label77.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label77.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label77.Location = New System.Drawing.Point(80, 28)
        Me.Label77.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label77.Name = "Label77"
    End Sub

End Class
