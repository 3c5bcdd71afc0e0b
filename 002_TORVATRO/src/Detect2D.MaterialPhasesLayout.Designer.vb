Partial Class Detect2D
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        '
        'Lbl_b_5
        '
        Me.Lbl_b_5.Location = New System.Drawing.Point(169, 5)
        Me.Lbl_b_5.Name = "Lbl_b_5"
        Me.Lbl_b_5.Size = New System.Drawing.Size(48, 15)
        Me.Lbl_b_5.TabIndex = 327
        Me.Lbl_b_5.Text = "a"
        '
        'Lbl_c_5
        '
        Me.Lbl_c_5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_c_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Lbl_c_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_c_5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_c_5.Location = New System.Drawing.Point(223, 5)
        Me.Lbl_c_5.Name = "Lbl_c_5"
        Me.Lbl_c_5.Size = New System.Drawing.Size(48, 15)
        Me.Lbl_c_5.TabIndex = 326
        Me.Lbl_c_5.Text = "a"
        '
        'Lbl_al_5
        '
        Me.Lbl_al_5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_al_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Lbl_al_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_al_5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_al_5.Location = New System.Drawing.Point(277, 5)
        Me.Lbl_al_5.Name = "Lbl_al_5"
        Me.Lbl_al_5.Size = New System.Drawing.Size(48, 15)
        Me.Lbl_al_5.TabIndex = 325
        Me.Lbl_al_5.Text = "a"
        '
        'Lbl_be_5
        '
        Me.Lbl_be_5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_be_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Lbl_be_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_be_5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_be_5.Location = New System.Drawing.Point(331, 5)
        Me.Lbl_be_5.Name = "Lbl_be_5"
        Me.Lbl_be_5.Size = New System.Drawing.Size(48, 15)
        Me.Lbl_be_5.TabIndex = 324
        Me.Lbl_be_5.Text = "a"
        '
        'Lbl_ga_5
        '
        Me.Lbl_ga_5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_ga_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Lbl_ga_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_ga_5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_ga_5.Location = New System.Drawing.Point(385, 5)
        Me.Lbl_ga_5.Name = "Lbl_ga_5"
        Me.Lbl_ga_5.Size = New System.Drawing.Size(48, 15)
        Me.Lbl_ga_5.TabIndex = 323
        Me.Lbl_ga_5.Text = "a"
        '
        'Flow_2D_phase_3
        '
        Me.Flow_2D_phase_3.Controls.Add(Me.Btn_Edit_Phase_3)
        Me.Flow_2D_phase_3.Controls.Add(Me.Lbl_Sym_3)
        Me.Flow_2D_phase_3.Controls.Add(Me.Lbl_a_3)
        Me.Flow_2D_phase_3.Controls.Add(Me.Lbl_b_3)
        Me.Flow_2D_phase_3.Controls.Add(Me.Lbl_c_3)
        Me.Flow_2D_phase_3.Controls.Add(Me.Lbl_al_3)
        Me.Flow_2D_phase_3.Controls.Add(Me.Lbl_be_3)
        Me.Flow_2D_phase_3.Controls.Add(Me.Lbl_ga_3)
        Me.Flow_2D_phase_3.Location = New System.Drawing.Point(3, 86)
        Me.Flow_2D_phase_3.Name = "Flow_2D_phase_3"
        Me.Flow_2D_phase_3.Size = New System.Drawing.Size(440, 29)
        Me.Flow_2D_phase_3.TabIndex = 478
        '
        'Btn_Edit_Phase_3
        '
        Me.Btn_Edit_Phase_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Edit_Phase_3.FlatAppearance.BorderSize = 0
        Me.Btn_Edit_Phase_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Edit_Phase_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Edit_Phase_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_Edit_Phase_3.Location = New System.Drawing.Point(3, 3)
        Me.Btn_Edit_Phase_3.Name = "Btn_Edit_Phase_3"
        Me.Btn_Edit_Phase_3.Size = New System.Drawing.Size(20, 20)
        Me.Btn_Edit_Phase_3.TabIndex = 363
        Me.Btn_Edit_Phase_3.Text = "3:"
        Me.ToolTip1.SetToolTip(Me.Btn_Edit_Phase_3, "Edit Phase 3")
        Me.Btn_Edit_Phase_3.UseVisualStyleBackColor = False
        '
        'Lbl_Sym_3
        '
        Me.Lbl_Sym_3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_Sym_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Lbl_Sym_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Sym_3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Sym_3.Location = New System.Drawing.Point(29, 5)
        Me.Lbl_Sym_3.Name = "Lbl_Sym_3"
        Me.Lbl_Sym_3.Size = New System.Drawing.Size(80, 15)
        Me.Lbl_Sym_3.TabIndex = 343
        Me.Lbl_Sym_3.Text = "a"
        Me.ToolTip1.SetToolTip(Me.Lbl_Sym_3, "Crystal system of phase 3")
        '
        'Lbl_a_3
        '
        Me.Lbl_a_3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_a_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Lbl_a_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_a_3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_a_3.Location = New System.Drawing.Point(115, 5)
        Me.Lbl_a_3.Name = "Lbl_a_3"
        Me.Lbl_a_3.Size = New System.Drawing.Size(48, 15)
        Me.Lbl_a_3.TabIndex = 342
        Me.Lbl_a_3.Text = "0.405"
        Me.ToolTip1.SetToolTip(Me.Lbl_a_3, "a cell parameter for phase 3 (nm)")
        '
        'Lbl_b_3
        '
        Me.Lbl_b_3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_b_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Lbl_b_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_b_3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_b_3.Location = New System.Drawing.Point(169, 5)
        Me.Lbl_b_3.Name = "Lbl_b_3"
        Me.Lbl_b_3.Size = New System.Drawing.Size(48, 15)
        Me.Lbl_b_3.TabIndex = 348
        Me.Lbl_b_3.Text = "a"
        '
        'Lbl_c_3
        '
        Me.Lbl_c_3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_c_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Lbl_c_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_c_3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_c_3.Location = New System.Drawing.Point(223, 5)
        Me.Lbl_c_3.Name = "Lbl_c_3"
        Me.Lbl_c_3.Size = New System.Drawing.Size(48, 15)
        Me.Lbl_c_3.TabIndex = 347
        Me.Lbl_c_3.Text = "a"
        '
        'Lbl_al_3
        '
        Me.Lbl_al_3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_al_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Lbl_al_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_al_3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_al_3.Location = New System.Drawing.Point(277, 5)
        Me.Lbl_al_3.Name = "Lbl_al_3"
        Me.Lbl_al_3.Size = New System.Drawing.Size(48, 15)
        Me.Lbl_al_3.TabIndex = 346
        Me.Lbl_al_3.Text = "a"
        '
        'Lbl_be_3
        '
        Me.Lbl_be_3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_be_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Lbl_be_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_be_3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_be_3.Location = New System.Drawing.Point(331, 5)
        Me.Lbl_be_3.Name = "Lbl_be_3"
        Me.Lbl_be_3.Size = New System.Drawing.Size(48, 15)
        Me.Lbl_be_3.TabIndex = 345
        Me.Lbl_be_3.Text = "a"
        '
        'Lbl_ga_3
        '
        Me.Lbl_ga_3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_ga_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Lbl_ga_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_ga_3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_ga_3.Location = New System.Drawing.Point(385, 5)
        Me.Lbl_ga_3.Name = "Lbl_ga_3"
        Me.Lbl_ga_3.Size = New System.Drawing.Size(48, 15)
        Me.Lbl_ga_3.TabIndex = 344
        Me.Lbl_ga_3.Text = "a"
        '
        'Flow_2D_phase_2
        '
        Me.Flow_2D_phase_2.Controls.Add(Me.Btn_Edit_Phase_2)
        Me.Flow_2D_phase_2.Controls.Add(Me.Lbl_Sym_2)
        Me.Flow_2D_phase_2.Controls.Add(Me.Lbl_a_2)
        Me.Flow_2D_phase_2.Controls.Add(Me.Lbl_b_2)
        Me.Flow_2D_phase_2.Controls.Add(Me.Lbl_c_2)
        Me.Flow_2D_phase_2.Controls.Add(Me.Lbl_al_2)
        Me.Flow_2D_phase_2.Controls.Add(Me.Lbl_be_2)
        Me.Flow_2D_phase_2.Controls.Add(Me.Lbl_ga_2)
        Me.Flow_2D_phase_2.Location = New System.Drawing.Point(3, 57)
        Me.Flow_2D_phase_2.Name = "Flow_2D_phase_2"
        Me.Flow_2D_phase_2.Size = New System.Drawing.Size(440, 29)
        Me.Flow_2D_phase_2.TabIndex = 477
        '
        'Btn_Edit_Phase_2
        '
        Me.Btn_Edit_Phase_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Edit_Phase_2.FlatAppearance.BorderSize = 0
        Me.Btn_Edit_Phase_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Edit_Phase_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Edit_Phase_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_Edit_Phase_2.Location = New System.Drawing.Point(3, 3)
        Me.Btn_Edit_Phase_2.Name = "Btn_Edit_Phase_2"
        Me.Btn_Edit_Phase_2.Size = New System.Drawing.Size(20, 20)
        Me.Btn_Edit_Phase_2.TabIndex = 362
        Me.Btn_Edit_Phase_2.Text = "2:"
        Me.ToolTip1.SetToolTip(Me.Btn_Edit_Phase_2, "Edit Phase 2")
        Me.Btn_Edit_Phase_2.UseVisualStyleBackColor = False
        '
        'Lbl_Sym_2
        '
        Me.Lbl_Sym_2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_Sym_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Lbl_Sym_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Sym_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Sym_2.Location = New System.Drawing.Point(29, 5)
        Me.Lbl_Sym_2.Name = "Lbl_Sym_2"
        Me.Lbl_Sym_2.Size = New System.Drawing.Size(80, 15)
        Me.Lbl_Sym_2.TabIndex = 336
        Me.Lbl_Sym_2.Text = "a"
        Me.ToolTip1.SetToolTip(Me.Lbl_Sym_2, "Crystal system of phase 2")
        '
        'Lbl_a_2
        '
        Me.Lbl_a_2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_a_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Lbl_a_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_a_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_a_2.Location = New System.Drawing.Point(115, 5)
        Me.Lbl_a_2.Name = "Lbl_a_2"
        Me.Lbl_a_2.Size = New System.Drawing.Size(48, 15)
        Me.Lbl_a_2.TabIndex = 335
        Me.Lbl_a_2.Text = "0.405"
        Me.ToolTip1.SetToolTip(Me.Lbl_a_2, "a cell parameter for phase 2 (nm)")
        '
        'Lbl_b_2
        '
        Me.Lbl_b_2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_b_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Lbl_b_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_b_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_b_2.Location = New System.Drawing.Point(169, 5)
        Me.Lbl_b_2.Name = "Lbl_b_2"
        Me.Lbl_b_2.Size = New System.Drawing.Size(48, 15)
        Me.Lbl_b_2.TabIndex = 341
        Me.Lbl_b_2.Text = "a"
        '
        'Lbl_c_2
        '
        Me.Lbl_c_2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_c_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Lbl_c_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_c_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_c_2.Location = New System.Drawing.Point(223, 5)
        Me.Lbl_c_2.Name = "Lbl_c_2"
        Me.Lbl_c_2.Size = New System.Drawing.Size(48, 15)
        Me.Lbl_c_2.TabIndex = 340
        Me.Lbl_c_2.Text = "a"
        '
        'Lbl_al_2
        '
        Me.Lbl_al_2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_al_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Lbl_al_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_al_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_al_2.Location = New System.Drawing.Point(277, 5)
        Me.Lbl_al_2.Name = "Lbl_al_2"
        Me.Lbl_al_2.Size = New System.Drawing.Size(48, 15)
        Me.Lbl_al_2.TabIndex = 339
        Me.Lbl_al_2.Text = "a"
        '
        'Lbl_be_2
        '
        Me.Lbl_be_2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_be_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Lbl_be_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_be_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_be_2.Location = New System.Drawing.Point(331, 5)
        Me.Lbl_be_2.Name = "Lbl_be_2"
        Me.Lbl_be_2.Size = New System.Drawing.Size(48, 15)
        Me.Lbl_be_2.TabIndex = 338
        Me.Lbl_be_2.Text = "a"
        '
        'Lbl_ga_2
        '
        Me.Lbl_ga_2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_ga_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Lbl_ga_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_ga_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_ga_2.Location = New System.Drawing.Point(385, 5)
        Me.Lbl_ga_2.Name = "Lbl_ga_2"
        Me.Lbl_ga_2.Size = New System.Drawing.Size(48, 15)
        Me.Lbl_ga_2.TabIndex = 337
        Me.Lbl_ga_2.Text = "a"
        '
        'Flow_2D_phase_1
        '
        Me.Flow_2D_phase_1.Controls.Add(Me.Btn_Edit_Phase_1)
        Me.Flow_2D_phase_1.Controls.Add(Me.Lbl_Sym_1)
        Me.Flow_2D_phase_1.Controls.Add(Me.Lbl_a_1)
        Me.Flow_2D_phase_1.Controls.Add(Me.Lbl_b_1)
        Me.Flow_2D_phase_1.Controls.Add(Me.Lbl_c_1)
        Me.Flow_2D_phase_1.Controls.Add(Me.Lbl_al_1)
        Me.Flow_2D_phase_1.Controls.Add(Me.Lbl_be_1)
        Me.Flow_2D_phase_1.Controls.Add(Me.Lbl_ga_1)
        Me.Flow_2D_phase_1.Location = New System.Drawing.Point(3, 28)
        Me.Flow_2D_phase_1.Name = "Flow_2D_phase_1"
        Me.Flow_2D_phase_1.Size = New System.Drawing.Size(440, 29)
        Me.Flow_2D_phase_1.TabIndex = 476
        '
        'Btn_Edit_Phase_1
        '
        Me.Btn_Edit_Phase_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Edit_Phase_1.FlatAppearance.BorderSize = 0
        Me.Btn_Edit_Phase_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Edit_Phase_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Edit_Phase_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_Edit_Phase_1.Location = New System.Drawing.Point(3, 3)
        Me.Btn_Edit_Phase_1.Name = "Btn_Edit_Phase_1"
        Me.Btn_Edit_Phase_1.Size = New System.Drawing.Size(20, 20)
        Me.Btn_Edit_Phase_1.TabIndex = 317
        Me.Btn_Edit_Phase_1.Text = "1:"
        Me.ToolTip1.SetToolTip(Me.Btn_Edit_Phase_1, "Edit Phase 1")
        Me.Btn_Edit_Phase_1.UseVisualStyleBackColor = False
        '
        'Lbl_Sym_1
        '
        Me.Lbl_Sym_1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Lbl_Sym_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Lbl_Sym_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Sym_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Sym_1.Location = New System.Drawing.Point(29, 5)
        Me.Lbl_Sym_1.Name = "Lbl_Sym_1"
        Me.Lbl_Sym_1.Size = New System.Drawing.Size(80, 15)
        Me.Lbl_Sym_1.TabIndex = 329
        Me.Lbl_Sym_1.Text = "Lbl_Sym_1"
        Me.ToolTip1.SetToolTip(Me.Lbl_Sym_1, "Crystal system of phase 1")
        '
        'Lbl_a_1
        '
        Me.Lbl_a_1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_a_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Lbl_a_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_a_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_a_1.Location = New System.Drawing.Point(115, 5)
        Me.Lbl_a_1.Name = "Lbl_a_1"
        Me.Lbl_a_1.Size = New System.Drawing.Size(48, 15)
        Me.Lbl_a_1.TabIndex = 328
        Me.Lbl_a_1.Text = "0.405"
        Me.ToolTip1.SetToolTip(Me.Lbl_a_1, "a cell parameter for phase 1 (nm)")
        '
        'Lbl_b_1
        '
        Me.Lbl_b_1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Lbl_b_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Lbl_b_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_b_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_b_1.Location = New System.Drawing.Point(169, 5)
        Me.Lbl_b_1.Name = "Lbl_b_1"
        Me.Lbl_b_1.Size = New System.Drawing.Size(48, 15)
        Me.Lbl_b_1.TabIndex = 334
        Me.Lbl_b_1.Text = "a"
        Me.ToolTip1.SetToolTip(Me.Lbl_b_1, "b cell parameter for phase 1 (nm)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'Lbl_c_1
        '
        Me.Lbl_c_1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_c_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Lbl_c_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_c_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_c_1.Location = New System.Drawing.Point(223, 5)
        Me.Lbl_c_1.Name = "Lbl_c_1"
        Me.Lbl_c_1.Size = New System.Drawing.Size(48, 15)
        Me.Lbl_c_1.TabIndex = 333
        Me.Lbl_c_1.Text = "a"
        Me.ToolTip1.SetToolTip(Me.Lbl_c_1, "c cell parameter for phase 1 (nm)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'Lbl_al_1
        '
        Me.Lbl_al_1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_al_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Lbl_al_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_al_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_al_1.Location = New System.Drawing.Point(277, 5)
        Me.Lbl_al_1.Name = "Lbl_al_1"
        Me.Lbl_al_1.Size = New System.Drawing.Size(48, 15)
        Me.Lbl_al_1.TabIndex = 332
        Me.Lbl_al_1.Text = "a"
        Me.ToolTip1.SetToolTip(Me.Lbl_al_1, "alpha cell parameter for phase 1 (°)")
        '
        'Lbl_be_1
        '
        Me.Lbl_be_1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_be_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Lbl_be_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_be_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_be_1.Location = New System.Drawing.Point(331, 5)
        Me.Lbl_be_1.Name = "Lbl_be_1"
        Me.Lbl_be_1.Size = New System.Drawing.Size(48, 15)
        Me.Lbl_be_1.TabIndex = 331
        Me.Lbl_be_1.Text = "a"
        Me.ToolTip1.SetToolTip(Me.Lbl_be_1, "beta cell parameter for phase 1 (°)")
        '
        'Lbl_ga_1
        '
        Me.Lbl_ga_1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_ga_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Lbl_ga_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_ga_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_ga_1.Location = New System.Drawing.Point(385, 5)
        Me.Lbl_ga_1.Name = "Lbl_ga_1"
        Me.Lbl_ga_1.Size = New System.Drawing.Size(48, 15)
        Me.Lbl_ga_1.TabIndex = 330
        Me.Lbl_ga_1.Text = "a"
        Me.ToolTip1.SetToolTip(Me.Lbl_ga_1, "gamma cell parameter for phase 1 (°)")
        '
        'Label156
        '
        Me.Label156.AutoSize = True
        Me.Label156.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label156.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label156.Location = New System.Drawing.Point(404, 9)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(nbe_fig_max, 15)
        Me.Label156.TabIndex = 361
        Me.Label156.Text = "g"
        '
        'Label155
        '
        Me.Label155.AutoSize = True
        Me.Label155.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label155.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label155.Location = New System.Drawing.Point(353, 9)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(14, 15)
        Me.Label155.TabIndex = 360
        Me.Label155.Text = "b"
        '
        'Label154
        '
        Me.Label154.AutoSize = True
        Me.Label154.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label154.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label154.Location = New System.Drawing.Point(293, 9)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(15, 15)
        Me.Label154.TabIndex = 359
        Me.Label154.Text = "a"
        '
        'Flow_2D_phase_4
        '
        Me.Flow_2D_phase_4.Controls.Add(Me.Btn_Edit_Phase_4)
        Me.Flow_2D_phase_4.Controls.Add(Me.Lbl_Sym_4)
        Me.Flow_2D_phase_4.Controls.Add(Me.Lbl_a_4)
        Me.Flow_2D_phase_4.Controls.Add(Me.Lbl_b_4)
        Me.Flow_2D_phase_4.Controls.Add(Me.Lbl_c_4)
        Me.Flow_2D_phase_4.Controls.Add(Me.Lbl_al_4)
        Me.Flow_2D_phase_4.Controls.Add(Me.Lbl_be_4)
        Me.Flow_2D_phase_4.Controls.Add(Me.Lbl_ga_4)
        Me.Flow_2D_phase_4.Location = New System.Drawing.Point(3, 115)
        Me.Flow_2D_phase_4.Name = "Flow_2D_phase_4"
        Me.Flow_2D_phase_4.Size = New System.Drawing.Size(440, 29)
        Me.Flow_2D_phase_4.TabIndex = 479
        '
        'Btn_Edit_Phase_4
        '
        Me.Btn_Edit_Phase_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Edit_Phase_4.FlatAppearance.BorderSize = 0
        Me.Btn_Edit_Phase_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Edit_Phase_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Edit_Phase_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_Edit_Phase_4.Location = New System.Drawing.Point(3, 3)
        Me.Btn_Edit_Phase_4.Name = "Btn_Edit_Phase_4"
        Me.Btn_Edit_Phase_4.Size = New System.Drawing.Size(20, 20)
        Me.Btn_Edit_Phase_4.TabIndex = 364
        Me.Btn_Edit_Phase_4.Text = "4:"
        Me.ToolTip1.SetToolTip(Me.Btn_Edit_Phase_4, "Edit Phase 4")
        Me.Btn_Edit_Phase_4.UseVisualStyleBackColor = False
        '
        'Lbl_Sym_4
        '
        Me.Lbl_Sym_4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_Sym_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Lbl_Sym_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Sym_4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Sym_4.Location = New System.Drawing.Point(29, 5)
        Me.Lbl_Sym_4.Name = "Lbl_Sym_4"
        Me.Lbl_Sym_4.Size = New System.Drawing.Size(80, 15)
        Me.Lbl_Sym_4.TabIndex = 350
        Me.Lbl_Sym_4.Text = "a"
        Me.ToolTip1.SetToolTip(Me.Lbl_Sym_4, "Crystal system of phase 4")
        '
        'Lbl_a_4
        '
        Me.Lbl_a_4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_a_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Lbl_a_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_a_4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_a_4.Location = New System.Drawing.Point(115, 5)
        Me.Lbl_a_4.Name = "Lbl_a_4"
        Me.Lbl_a_4.Size = New System.Drawing.Size(48, 15)
        Me.Lbl_a_4.TabIndex = 349
        Me.Lbl_a_4.Text = "0.405"
        Me.ToolTip1.SetToolTip(Me.Lbl_a_4, "a cell parameter for phase 4 (nm)")
        '
        'Lbl_b_4
        '
        Me.Lbl_b_4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_b_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Lbl_b_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_b_4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_b_4.Location = New System.Drawing.Point(169, 5)
        Me.Lbl_b_4.Name = "Lbl_b_4"
        Me.Lbl_b_4.Size = New System.Drawing.Size(48, 15)
        Me.Lbl_b_4.TabIndex = 355
        Me.Lbl_b_4.Text = "a"
        '
        'Lbl_c_4
        '
        Me.Lbl_c_4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_c_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Lbl_c_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_c_4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_c_4.Location = New System.Drawing.Point(223, 5)
        Me.Lbl_c_4.Name = "Lbl_c_4"
        Me.Lbl_c_4.Size = New System.Drawing.Size(48, 15)
        Me.Lbl_c_4.TabIndex = 354
        Me.Lbl_c_4.Text = "a"
        '
        'Lbl_al_4
        '
        Me.Lbl_al_4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_al_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Lbl_al_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_al_4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_al_4.Location = New System.Drawing.Point(277, 5)
        Me.Lbl_al_4.Name = "Lbl_al_4"
        Me.Lbl_al_4.Size = New System.Drawing.Size(48, 15)
        Me.Lbl_al_4.TabIndex = 353
        Me.Lbl_al_4.Text = "a"
        '
        'Lbl_be_4
        '
        Me.Lbl_be_4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_be_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Lbl_be_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_be_4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_be_4.Location = New System.Drawing.Point(331, 5)
        Me.Lbl_be_4.Name = "Lbl_be_4"
        Me.Lbl_be_4.Size = New System.Drawing.Size(48, 15)
        Me.Lbl_be_4.TabIndex = 352
        Me.Lbl_be_4.Text = "a"
        '
        'Lbl_ga_4
        '
        Me.Lbl_ga_4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_ga_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Lbl_ga_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_ga_4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_ga_4.Location = New System.Drawing.Point(385, 5)
        Me.Lbl_ga_4.Name = "Lbl_ga_4"
        Me.Lbl_ga_4.Size = New System.Drawing.Size(48, 15)
        Me.Lbl_ga_4.TabIndex = 351
        Me.Lbl_ga_4.Text = "a"
        '
        'Label153
        '
        Me.Label153.AutoSize = True
        Me.Label153.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label153.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label153.Location = New System.Drawing.Point(236, 9)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(13, 15)
        Me.Label153.TabIndex = 358
        Me.Label153.Text = "c"
        '
        'Label152
        '
        Me.Label152.AutoSize = True
        Me.Label152.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label152.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label152.Location = New System.Drawing.Point(184, 9)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(14, 15)
        Me.Label152.TabIndex = 357
        Me.Label152.Text = "b"
        '
        'Label151
        '
        Me.Label151.AutoSize = True
        Me.Label151.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label151.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label151.Location = New System.Drawing.Point(128, 9)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(14, 15)
        Me.Label151.TabIndex = 356
        Me.Label151.Text = "a"
        '
        'Label86
        '
        Me.Label86.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label86.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label86.Location = New System.Drawing.Point(29, 9)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(80, 15)
        Me.Label86.TabIndex = 318
        Me.Label86.Text = "Structure"
        '
        'NUD_nbphase
        '
        Me.NUD_nbphase.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_nbphase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_nbphase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_nbphase.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_nbphase.Location = New System.Drawing.Point(89, 37)
        Me.NUD_nbphase.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_nbphase.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_nbphase.Name = "NUD_nbphase"
        Me.NUD_nbphase.Size = New System.Drawing.Size(34, 20)
        Me.NUD_nbphase.TabIndex = 144
        Me.NUD_nbphase.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_nbphase.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Labelphaseinfo
        '
        Me.Labelphaseinfo.AutoSize = True
        Me.Labelphaseinfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelphaseinfo.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Labelphaseinfo.Location = New System.Drawing.Point(14, 65)
        Me.Labelphaseinfo.Name = "Labelphaseinfo"
        Me.Labelphaseinfo.Size = New System.Drawing.Size(139, 15)
        Me.Labelphaseinfo.TabIndex = 142
        Me.Labelphaseinfo.Text = "Lattice Parametres (nm)"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label10.Location = New System.Drawing.Point(13, 38)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(70, 15)
        Me.Label10.TabIndex = 139
        Me.Label10.Text = "Nb Phases:"
        '
        'Pan_9
        '
        Me.Pan_9.Controls.Add(Me.Button10)
        Me.Pan_9.Controls.Add(Me.lbl_9)
        Me.Pan_9.Controls.Add(Me.NUD_pic_end_9)
        Me.Pan_9.Controls.Add(Me.NUD_Ph_9)
        Me.Pan_9.Controls.Add(Me.NUD_l_9)
        Me.Pan_9.Controls.Add(Me.NUD_k_9)
        Me.Pan_9.Controls.Add(Me.NUD_h_9)
        Me.Pan_9.Controls.Add(Me.NUD_pic_sta_9)
        Me.Pan_9.Controls.Add(Me.NUD_gamSup_9)
        Me.Pan_9.Controls.Add(Me.NUD_gamInf_9)
        Me.Pan_9.Location = New System.Drawing.Point(0, 354)
        Me.Pan_9.Name = "Pan_9"
        Me.Pan_9.Size = New System.Drawing.Size(476, 25)
        Me.Pan_9.TabIndex = 360
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.Silver
        Me.Button10.FlatAppearance.BorderSize = 0
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button10.Location = New System.Drawing.Point(25, 7)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(10, 10)
        Me.Button10.TabIndex = 347
        Me.ToolTip1.SetToolTip(Me.Button10, "Change the color of the 2Theta integration limits")
        Me.Button10.UseVisualStyleBackColor = False
        '
        'lbl_9
        '
        Me.lbl_9.AutoSize = True
        Me.lbl_9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_9.Location = New System.Drawing.Point(2, 6)
        Me.lbl_9.Name = "lbl_9"
        Me.lbl_9.Size = New System.Drawing.Size(22, 13)
        Me.lbl_9.TabIndex = 339
        Me.lbl_9.Text = "10:"
        '
        'NUD_pic_end_9
        '
        Me.NUD_pic_end_9.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_9.DecimalPlaces = 2
        Me.NUD_pic_end_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_9.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_pic_end_9.Location = New System.Drawing.Point(107, 2)
        Me.NUD_pic_end_9.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_pic_end_9.Name = "NUD_pic_end_9"
        Me.NUD_pic_end_9.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_9.TabIndex = 311
        Me.NUD_pic_end_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_pic_end_9, "2Theta upper bound of the integration (°)")
        Me.NUD_pic_end_9.Value = New Decimal(New Integer() {105, 0, 0, 0})
        '
        'NUD_Ph_9
        '
        Me.NUD_Ph_9.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Ph_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Ph_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Ph_9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Ph_9.Location = New System.Drawing.Point(436, 2)
        Me.NUD_Ph_9.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Ph_9.Name = "NUD_Ph_9"
        Me.NUD_Ph_9.Size = New System.Drawing.Size(34, 20)
        Me.NUD_Ph_9.TabIndex = 138
        Me.NUD_Ph_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_Ph_9, "Phase ID")
        '
        'NUD_l_9
        '
        Me.NUD_l_9.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_l_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_l_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_l_9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_l_9.Location = New System.Drawing.Point(263, 2)
        Me.NUD_l_9.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_l_9.Name = "NUD_l_9"
        Me.NUD_l_9.Size = New System.Drawing.Size(39, 20)
        Me.NUD_l_9.TabIndex = 311
        Me.NUD_l_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_k_9
        '
        Me.NUD_k_9.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_k_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_k_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_k_9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_k_9.Location = New System.Drawing.Point(218, 2)
        Me.NUD_k_9.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_k_9.Name = "NUD_k_9"
        Me.NUD_k_9.Size = New System.Drawing.Size(39, 20)
        Me.NUD_k_9.TabIndex = 311
        Me.NUD_k_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_h_9
        '
        Me.NUD_h_9.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_h_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_h_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_h_9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_h_9.Location = New System.Drawing.Point(173, 2)
        Me.NUD_h_9.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_h_9.Name = "NUD_h_9"
        Me.NUD_h_9.Size = New System.Drawing.Size(39, 20)
        Me.NUD_h_9.TabIndex = 311
        Me.NUD_h_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_pic_sta_9
        '
        Me.NUD_pic_sta_9.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_9.DecimalPlaces = 2
        Me.NUD_pic_sta_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_9.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_pic_sta_9.Location = New System.Drawing.Point(44, 2)
        Me.NUD_pic_sta_9.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_pic_sta_9.Name = "NUD_pic_sta_9"
        Me.NUD_pic_sta_9.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_9.TabIndex = 311
        Me.NUD_pic_sta_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_pic_sta_9, "2Theta lower bound of the integration (°)")
        Me.NUD_pic_sta_9.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'NUD_gamSup_9
        '
        Me.NUD_gamSup_9.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_gamSup_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_gamSup_9.DecimalPlaces = 1
        Me.NUD_gamSup_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_gamSup_9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_gamSup_9.Location = New System.Drawing.Point(373, 2)
        Me.NUD_gamSup_9.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_gamSup_9.Name = "NUD_gamSup_9"
        Me.NUD_gamSup_9.Size = New System.Drawing.Size(55, 20)
        Me.NUD_gamSup_9.TabIndex = 311
        Me.NUD_gamSup_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_gamSup_9, "Gamma upper bound of the integration (°)")
        Me.NUD_gamSup_9.Value = New Decimal(New Integer() {nbe_case_max, 0, 0, 0})
        '
        'NUD_gamInf_9
        '
        Me.NUD_gamInf_9.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_gamInf_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_gamInf_9.DecimalPlaces = 1
        Me.NUD_gamInf_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_gamInf_9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_gamInf_9.Location = New System.Drawing.Point(313, 2)
        Me.NUD_gamInf_9.Maximum = New Decimal(New Integer() {359, 0, 0, 0})
        Me.NUD_gamInf_9.Name = "NUD_gamInf_9"
        Me.NUD_gamInf_9.Size = New System.Drawing.Size(55, 20)
        Me.NUD_gamInf_9.TabIndex = 311
        Me.NUD_gamInf_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_gamInf_9, "Gamma lower bound of the integration (°)")
        Me.NUD_gamInf_9.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Pan_8
        '
        Me.Pan_8.Controls.Add(Me.Panel11)
        Me.Pan_8.Controls.Add(Me.Button9)
        Me.Pan_8.Controls.Add(Me.lbl_8)
        Me.Pan_8.Controls.Add(Me.NUD_Ph_8)
        Me.Pan_8.Controls.Add(Me.NUD_pic_end_8)
        Me.Pan_8.Controls.Add(Me.NUD_l_8)
        Me.Pan_8.Controls.Add(Me.NUD_k_8)
        Me.Pan_8.Controls.Add(Me.NUD_h_8)
        Me.Pan_8.Controls.Add(Me.NUD_pic_sta_8)
        Me.Pan_8.Controls.Add(Me.NUD_gamSup_8)
        Me.Pan_8.Controls.Add(Me.NUD_gamInf_8)
        Me.Pan_8.Location = New System.Drawing.Point(5, 326)
        Me.Pan_8.Name = "Pan_8"
        Me.Pan_8.Size = New System.Drawing.Size(471, 25)
        Me.Pan_8.TabIndex = 359
        '
        'Panel11
        '
        Me.Panel11.Location = New System.Drawing.Point(0, 24)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(306, 25)
        Me.Panel11.TabIndex = 347
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.Silver
        Me.Button9.FlatAppearance.BorderSize = 0
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button9.Location = New System.Drawing.Point(20, 7)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(10, 10)
        Me.Button9.TabIndex = 346
        Me.ToolTip1.SetToolTip(Me.Button9, "Change the color of the 2Theta integration limits")
        Me.Button9.UseVisualStyleBackColor = False
        '
        'lbl_8
        '
        Me.lbl_8.AutoSize = True
        Me.lbl_8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_8.Location = New System.Drawing.Point(3, 6)
        Me.lbl_8.Name = "lbl_8"
        Me.lbl_8.Size = New System.Drawing.Size(16, 13)
        Me.lbl_8.TabIndex = 334
        Me.lbl_8.Text = "9:"
        '
        'NUD_Ph_8
        '
        Me.NUD_Ph_8.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Ph_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Ph_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Ph_8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Ph_8.Location = New System.Drawing.Point(431, 2)
        Me.NUD_Ph_8.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Ph_8.Name = "NUD_Ph_8"
        Me.NUD_Ph_8.Size = New System.Drawing.Size(34, 20)
        Me.NUD_Ph_8.TabIndex = 138
        Me.NUD_Ph_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_Ph_8, "Phase ID")
        '
        'NUD_pic_end_8
        '
        Me.NUD_pic_end_8.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_8.DecimalPlaces = 2
        Me.NUD_pic_end_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_8.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_pic_end_8.Location = New System.Drawing.Point(102, 2)
        Me.NUD_pic_end_8.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_pic_end_8.Name = "NUD_pic_end_8"
        Me.NUD_pic_end_8.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_8.TabIndex = 311
        Me.NUD_pic_end_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_pic_end_8, "2Theta upper bound of the integration (°)")
        Me.NUD_pic_end_8.Value = New Decimal(New Integer() {95, 0, 0, 0})
        '
        'NUD_l_8
        '
        Me.NUD_l_8.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_l_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_l_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_l_8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_l_8.Location = New System.Drawing.Point(258, 2)
        Me.NUD_l_8.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_l_8.Name = "NUD_l_8"
        Me.NUD_l_8.Size = New System.Drawing.Size(39, 20)
        Me.NUD_l_8.TabIndex = 311
        Me.NUD_l_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_k_8
        '
        Me.NUD_k_8.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_k_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_k_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_k_8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_k_8.Location = New System.Drawing.Point(213, 2)
        Me.NUD_k_8.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_k_8.Name = "NUD_k_8"
        Me.NUD_k_8.Size = New System.Drawing.Size(39, 20)
        Me.NUD_k_8.TabIndex = 311
        Me.NUD_k_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_h_8
        '
        Me.NUD_h_8.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_h_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_h_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_h_8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_h_8.Location = New System.Drawing.Point(168, 2)
        Me.NUD_h_8.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_h_8.Name = "NUD_h_8"
        Me.NUD_h_8.Size = New System.Drawing.Size(39, 20)
        Me.NUD_h_8.TabIndex = 311
        Me.NUD_h_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_pic_sta_8
        '
        Me.NUD_pic_sta_8.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_8.DecimalPlaces = 2
        Me.NUD_pic_sta_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_8.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_pic_sta_8.Location = New System.Drawing.Point(39, 2)
        Me.NUD_pic_sta_8.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_pic_sta_8.Name = "NUD_pic_sta_8"
        Me.NUD_pic_sta_8.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_8.TabIndex = 311
        Me.NUD_pic_sta_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_pic_sta_8, "2Theta lower bound of the integration (°)")
        Me.NUD_pic_sta_8.Value = New Decimal(New Integer() {nbe_cour_max, 0, 0, 0})
        '
        'NUD_gamSup_8
        '
        Me.NUD_gamSup_8.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_gamSup_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_gamSup_8.DecimalPlaces = 1
        Me.NUD_gamSup_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_gamSup_8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_gamSup_8.Location = New System.Drawing.Point(368, 2)
        Me.NUD_gamSup_8.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_gamSup_8.Name = "NUD_gamSup_8"
        Me.NUD_gamSup_8.Size = New System.Drawing.Size(55, 20)
        Me.NUD_gamSup_8.TabIndex = 311
        Me.NUD_gamSup_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_gamSup_8, "Gamma upper bound of the integration (°)")
        Me.NUD_gamSup_8.Value = New Decimal(New Integer() {nbe_case_max, 0, 0, 0})
        '
        'NUD_gamInf_8
        '
        Me.NUD_gamInf_8.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_gamInf_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_gamInf_8.DecimalPlaces = 1
        Me.NUD_gamInf_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_gamInf_8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_gamInf_8.Location = New System.Drawing.Point(308, 2)
        Me.NUD_gamInf_8.Maximum = New Decimal(New Integer() {359, 0, 0, 0})
        Me.NUD_gamInf_8.Name = "NUD_gamInf_8"
        Me.NUD_gamInf_8.Size = New System.Drawing.Size(55, 20)
        Me.NUD_gamInf_8.TabIndex = 311
        Me.NUD_gamInf_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_gamInf_8, "Gamma lower bound of the integration (°)")
        Me.NUD_gamInf_8.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(14, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(95, 15)
        Me.Label5.TabIndex = 137
        Me.Label5.Text = "Selected phase:"
        Me.Label5.Visible = False
        '
        'Pan_7
        '
        Me.Pan_7.Controls.Add(Me.Button8)
        Me.Pan_7.Controls.Add(Me.lbl_7)
        Me.Pan_7.Controls.Add(Me.NUD_pic_end_7)
        Me.Pan_7.Controls.Add(Me.NUD_Ph_7)
        Me.Pan_7.Controls.Add(Me.NUD_l_7)
        Me.Pan_7.Controls.Add(Me.NUD_k_7)
        Me.Pan_7.Controls.Add(Me.NUD_h_7)
        Me.Pan_7.Controls.Add(Me.NUD_pic_sta_7)
        Me.Pan_7.Controls.Add(Me.NUD_gamSup_7)
        Me.Pan_7.Controls.Add(Me.NUD_gamInf_7)
        Me.Pan_7.Location = New System.Drawing.Point(5, 298)
        Me.Pan_7.Name = "Pan_7"
        Me.Pan_7.Size = New System.Drawing.Size(471, 25)
        Me.Pan_7.TabIndex = 358
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.Silver
        Me.Button8.FlatAppearance.BorderSize = 0
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button8.Location = New System.Drawing.Point(20, 7)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(10, 10)
        Me.Button8.TabIndex = 340
        Me.ToolTip1.SetToolTip(Me.Button8, "Change the color of the 2Theta integration limits")
        Me.Button8.UseVisualStyleBackColor = False
        '
        'lbl_7
        '
        Me.lbl_7.AutoSize = True
        Me.lbl_7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_7.Location = New System.Drawing.Point(3, 6)
        Me.lbl_7.Name = "lbl_7"
        Me.lbl_7.Size = New System.Drawing.Size(16, 13)
        Me.lbl_7.TabIndex = 335
        Me.lbl_7.Text = "8:"
        '
        'NUD_pic_end_7
        '
        Me.NUD_pic_end_7.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_7.DecimalPlaces = 2
        Me.NUD_pic_end_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_7.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_pic_end_7.Location = New System.Drawing.Point(102, 2)
        Me.NUD_pic_end_7.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_pic_end_7.Name = "NUD_pic_end_7"
        Me.NUD_pic_end_7.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_7.TabIndex = 311
        Me.NUD_pic_end_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_pic_end_7, "2Theta upper bound of the integration (°)")
        Me.NUD_pic_end_7.Value = New Decimal(New Integer() {85, 0, 0, 0})
        '
        'NUD_Ph_7
        '
        Me.NUD_Ph_7.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Ph_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Ph_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Ph_7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Ph_7.Location = New System.Drawing.Point(431, 2)
        Me.NUD_Ph_7.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Ph_7.Name = "NUD_Ph_7"
        Me.NUD_Ph_7.Size = New System.Drawing.Size(34, 20)
        Me.NUD_Ph_7.TabIndex = 138
        Me.NUD_Ph_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_Ph_7, "Phase ID")
        '
        'NUD_l_7
        '
        Me.NUD_l_7.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_l_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_l_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_l_7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_l_7.Location = New System.Drawing.Point(258, 2)
        Me.NUD_l_7.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_l_7.Name = "NUD_l_7"
        Me.NUD_l_7.Size = New System.Drawing.Size(39, 20)
        Me.NUD_l_7.TabIndex = 311
        Me.NUD_l_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_k_7
        '
        Me.NUD_k_7.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_k_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_k_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_k_7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_k_7.Location = New System.Drawing.Point(213, 2)
        Me.NUD_k_7.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
    End Sub

End Class
