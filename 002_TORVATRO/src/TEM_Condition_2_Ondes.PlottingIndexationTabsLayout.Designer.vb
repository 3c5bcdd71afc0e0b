Partial Class TEM_Condition_2_Ondes
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        '
        'Label67
        '
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(117, 15)
        Me.Label67.TabIndex = 643
        Me.Label67.Text = "Beam Shift X (mrad):"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label67, "Lateral shift of beam on the detector")
        Me.Label67.Visible = False
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label70.Location = New System.Drawing.Point(7, 91)
        Me.Label70.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(185, 15)
        Me.Label70.TabIndex = 643
        Me.Label70.Text = "Beam Convergence Angle (mrad):"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.Label70, "Semi-angle of beam convergence in TEM/CBED")
        '
        'Panel_sample_holder
        '
        Me.Panel_sample_holder.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_sample_holder.Controls.Add(Me.Label49)
        Me.Panel_sample_holder.Controls.Add(Me.Label58)
        Me.Panel_sample_holder.Controls.Add(Me.lbl_max_beta_ini_ini)
        Me.Panel_sample_holder.Controls.Add(Me.RB_Condition_Double_TILT)
        Me.Panel_sample_holder.Controls.Add(Me.NUD_rot_ini_ini)
        Me.Panel_sample_holder.Controls.Add(Me.NUD_max_alpha_tilt)
        Me.Panel_sample_holder.Controls.Add(Me.NUD_tilt_ini_ini)
        Me.Panel_sample_holder.Controls.Add(Me.NUD_max_beta_tilt)
        Me.Panel_sample_holder.Controls.Add(Me.lbl_max_alpha_tilt)
        Me.Panel_sample_holder.Controls.Add(Me.RB_Condition_ROTATION_TILT)
        Me.Panel_sample_holder.Controls.Add(Me.lbl_max_beta_tilt)
        Me.Panel_sample_holder.Location = New System.Drawing.Point(6, 80)
        Me.Panel_sample_holder.Name = "Panel_sample_holder"
        Me.Panel_sample_holder.Size = New System.Drawing.Size(283, 199)
        Me.Panel_sample_holder.TabIndex = 601
        '
        'Label58
        '
        Me.Label58.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label58.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label58.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label58.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label58.Location = New System.Drawing.Point(0, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(283, 19)
        Me.Label58.TabIndex = 109
        Me.Label58.Text = "Sample Holder Specifications"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Tab_Plotting_Options
        '
        Me.Tab_Plotting_Options.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Tab_Plotting_Options.Controls.Add(Me.Panel_Options_Kikuchi)
        Me.Tab_Plotting_Options.Controls.Add(Me.Panel_Options_Pole_Figure)
        Me.Tab_Plotting_Options.Controls.Add(Me.Panel_Options_Others)
        Me.Tab_Plotting_Options.Controls.Add(Me.Panel_Options_Diffraction_Diagramme)
        Me.Tab_Plotting_Options.Location = New System.Drawing.Point(4, 22)
        Me.Tab_Plotting_Options.Name = "Tab_Plotting_Options"
        Me.Tab_Plotting_Options.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_Plotting_Options.Size = New System.Drawing.Size(1683, 859)
        Me.Tab_Plotting_Options.TabIndex = 1
        Me.Tab_Plotting_Options.Text = "Plotting Options"
        '
        'Panel_Options_Kikuchi
        '
        Me.Panel_Options_Kikuchi.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Options_Kikuchi.Controls.Add(Me.CB_show_band_indices)
        Me.Panel_Options_Kikuchi.Controls.Add(Me.CB_Band_bords)
        Me.Panel_Options_Kikuchi.Controls.Add(Me.NUD_size_text_kiku)
        Me.Panel_Options_Kikuchi.Controls.Add(Me.Label82)
        Me.Panel_Options_Kikuchi.Controls.Add(Me.CB_Spot_on_Kiku)
        Me.Panel_Options_Kikuchi.Controls.Add(Me.Label_Options_Kikuchi)
        Me.Panel_Options_Kikuchi.Controls.Add(Me.CB_band_width)
        Me.Panel_Options_Kikuchi.Controls.Add(Me.NUD_band_transparency)
        Me.Panel_Options_Kikuchi.Controls.Add(Me.Label52)
        Me.Panel_Options_Kikuchi.Controls.Add(Me.CB_Band)
        Me.Panel_Options_Kikuchi.Location = New System.Drawing.Point(378, 14)
        Me.Panel_Options_Kikuchi.Name = "Panel_Options_Kikuchi"
        Me.Panel_Options_Kikuchi.Size = New System.Drawing.Size(363, 209)
        Me.Panel_Options_Kikuchi.TabIndex = 618
        '
        'CB_show_band_indices
        '
        Me.CB_show_band_indices.AutoSize = True
        Me.CB_show_band_indices.Checked = True
        Me.CB_show_band_indices.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_show_band_indices.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.CB_show_band_indices.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_show_band_indices.Location = New System.Drawing.Point(10, 59)
        Me.CB_show_band_indices.Name = "CB_show_band_indices"
        Me.CB_show_band_indices.Size = New System.Drawing.Size(106, 21)
        Me.CB_show_band_indices.TabIndex = 640
        Me.CB_show_band_indices.Text = "Show Indices"
        Me.CB_show_band_indices.UseVisualStyleBackColor = True
        '
        'CB_Band_bords
        '
        Me.CB_Band_bords.AutoSize = True
        Me.CB_Band_bords.Checked = True
        Me.CB_Band_bords.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Band_bords.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.CB_Band_bords.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Band_bords.Location = New System.Drawing.Point(10, 88)
        Me.CB_Band_bords.Name = "CB_Band_bords"
        Me.CB_Band_bords.Size = New System.Drawing.Size(135, 21)
        Me.CB_Band_bords.TabIndex = 639
        Me.CB_Band_bords.Text = "Show Band Edges"
        Me.CB_Band_bords.UseVisualStyleBackColor = True
        '
        'NUD_size_text_kiku
        '
        Me.NUD_size_text_kiku.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_size_text_kiku.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_size_text_kiku.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_size_text_kiku.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_size_text_kiku.Location = New System.Drawing.Point(300, 59)
        Me.NUD_size_text_kiku.Minimum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.NUD_size_text_kiku.Name = "NUD_size_text_kiku"
        Me.NUD_size_text_kiku.Size = New System.Drawing.Size(57, 20)
        Me.NUD_size_text_kiku.TabIndex = 638
        Me.NUD_size_text_kiku.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_size_text_kiku.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label82.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label82.Location = New System.Drawing.Point(233, 60)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(63, 17)
        Me.Label82.TabIndex = 637
        Me.Label82.Text = "Text Size:"
        '
        'CB_Spot_on_Kiku
        '
        Me.CB_Spot_on_Kiku.AutoSize = True
        Me.CB_Spot_on_Kiku.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.CB_Spot_on_Kiku.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Spot_on_Kiku.Location = New System.Drawing.Point(10, 146)
        Me.CB_Spot_on_Kiku.Name = "CB_Spot_on_Kiku"
        Me.CB_Spot_on_Kiku.Size = New System.Drawing.Size(314, 21)
        Me.CB_Spot_on_Kiku.TabIndex = 634
        Me.CB_Spot_on_Kiku.Text = "Plot Spot Diffraction Pattern on Kikuchi Pattern"
        Me.CB_Spot_on_Kiku.UseVisualStyleBackColor = True
        '
        'Label_Options_Kikuchi
        '
        Me.Label_Options_Kikuchi.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_Options_Kikuchi.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_Options_Kikuchi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_Options_Kikuchi.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Options_Kikuchi.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_Options_Kikuchi.Location = New System.Drawing.Point(0, 0)
        Me.Label_Options_Kikuchi.Name = "Label_Options_Kikuchi"
        Me.Label_Options_Kikuchi.Size = New System.Drawing.Size(363, 19)
        Me.Label_Options_Kikuchi.TabIndex = 42
        Me.Label_Options_Kikuchi.Text = "Kikuchi Pattern Options"
        Me.Label_Options_Kikuchi.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_Options_Others
        '
        Me.Panel_Options_Others.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Options_Others.Controls.Add(Me.Label_Options_Others)
        Me.Panel_Options_Others.Controls.Add(Me.NUD_seuil_2_ondes)
        Me.Panel_Options_Others.Controls.Add(Me.Label45)
        Me.Panel_Options_Others.Location = New System.Drawing.Point(6, 138)
        Me.Panel_Options_Others.Name = "Panel_Options_Others"
        Me.Panel_Options_Others.Size = New System.Drawing.Size(363, 85)
        Me.Panel_Options_Others.TabIndex = 647
        '
        'Label_Options_Others
        '
        Me.Label_Options_Others.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_Options_Others.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_Options_Others.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_Options_Others.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Options_Others.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_Options_Others.Location = New System.Drawing.Point(0, 0)
        Me.Label_Options_Others.Name = "Label_Options_Others"
        Me.Label_Options_Others.Size = New System.Drawing.Size(363, 19)
        Me.Label_Options_Others.TabIndex = 42
        Me.Label_Options_Others.Text = "Other Options"
        Me.Label_Options_Others.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_Options_Diffraction_Diagramme
        '
        Me.Panel_Options_Diffraction_Diagramme.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Options_Diffraction_Diagramme.Controls.Add(Me.NUD_boost_hkl)
        Me.Panel_Options_Diffraction_Diagramme.Controls.Add(Me.Label83)
        Me.Panel_Options_Diffraction_Diagramme.Controls.Add(Me.CB_Spot_Same_Colored)
        Me.Panel_Options_Diffraction_Diagramme.Controls.Add(Me.CB_periodicity)
        Me.Panel_Options_Diffraction_Diagramme.Controls.Add(Me.CB_spot_indices)
        Me.Panel_Options_Diffraction_Diagramme.Controls.Add(Me.NUD_Rings_transparency)
        Me.Panel_Options_Diffraction_Diagramme.Controls.Add(Me.Label5)
        Me.Panel_Options_Diffraction_Diagramme.Controls.Add(Me.Label_Options_Diffraction_Diagramme)
        Me.Panel_Options_Diffraction_Diagramme.Controls.Add(Me.CB_polycrystal)
        Me.Panel_Options_Diffraction_Diagramme.Location = New System.Drawing.Point(749, 14)
        Me.Panel_Options_Diffraction_Diagramme.Name = "Panel_Options_Diffraction_Diagramme"
        Me.Panel_Options_Diffraction_Diagramme.Size = New System.Drawing.Size(363, 209)
        Me.Panel_Options_Diffraction_Diagramme.TabIndex = 619
        '
        'NUD_boost_hkl
        '
        Me.NUD_boost_hkl.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_boost_hkl.DecimalPlaces = 2
        Me.NUD_boost_hkl.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_boost_hkl.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_boost_hkl.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_boost_hkl.Location = New System.Drawing.Point(156, 175)
        Me.NUD_boost_hkl.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_boost_hkl.Name = "NUD_boost_hkl"
        Me.NUD_boost_hkl.Size = New System.Drawing.Size(57, 20)
        Me.NUD_boost_hkl.TabIndex = 640
        Me.NUD_boost_hkl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_boost_hkl.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label83.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label83.Location = New System.Drawing.Point(36, 177)
        Me.Label83.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(111, 17)
        Me.Label83.TabIndex = 639
        Me.Label83.Text = "Boost Size Spots:"
        '
        'CB_Spot_Same_Colored
        '
        Me.CB_Spot_Same_Colored.AutoSize = True
        Me.CB_Spot_Same_Colored.BackColor = System.Drawing.Color.Transparent
        Me.CB_Spot_Same_Colored.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.CB_Spot_Same_Colored.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Spot_Same_Colored.Location = New System.Drawing.Point(39, 147)
        Me.CB_Spot_Same_Colored.Name = "CB_Spot_Same_Colored"
        Me.CB_Spot_Same_Colored.Size = New System.Drawing.Size(174, 21)
        Me.CB_Spot_Same_Colored.TabIndex = 638
        Me.CB_Spot_Same_Colored.Text = "Spots with Unique Color"
        Me.CB_Spot_Same_Colored.UseVisualStyleBackColor = False
        '
        'CB_periodicity
        '
        Me.CB_periodicity.AutoSize = True
        Me.CB_periodicity.BackColor = System.Drawing.Color.Transparent
        Me.CB_periodicity.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.CB_periodicity.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_periodicity.Location = New System.Drawing.Point(39, 119)
        Me.CB_periodicity.Name = "CB_periodicity"
        Me.CB_periodicity.Size = New System.Drawing.Size(90, 21)
        Me.CB_periodicity.TabIndex = 637
        Me.CB_periodicity.Text = "Periodicity"
        Me.CB_periodicity.UseVisualStyleBackColor = False
        '
        'CB_spot_indices
        '
        Me.CB_spot_indices.AutoSize = True
        Me.CB_spot_indices.BackColor = System.Drawing.Color.Transparent
        Me.CB_spot_indices.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.CB_spot_indices.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_spot_indices.Location = New System.Drawing.Point(39, 92)
        Me.CB_spot_indices.Name = "CB_spot_indices"
        Me.CB_spot_indices.Size = New System.Drawing.Size(106, 21)
        Me.CB_spot_indices.TabIndex = 636
        Me.CB_spot_indices.Text = "Plane Indices"
        Me.CB_spot_indices.UseVisualStyleBackColor = False
        '
        'NUD_Rings_transparency
        '
        Me.NUD_Rings_transparency.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Rings_transparency.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Rings_transparency.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Rings_transparency.Location = New System.Drawing.Point(213, 61)
        Me.NUD_Rings_transparency.Name = "NUD_Rings_transparency"
        Me.NUD_Rings_transparency.Size = New System.Drawing.Size(57, 20)
        Me.NUD_Rings_transparency.TabIndex = 635
        Me.NUD_Rings_transparency.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Rings_transparency.Value = New Decimal(New Integer() {85, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(57, 61)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(151, 17)
        Me.Label5.TabIndex = 634
        Me.Label5.Text = "Rings Transparency (%):"
        '
        'Label_Options_Diffraction_Diagramme
        '
        Me.Label_Options_Diffraction_Diagramme.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_Options_Diffraction_Diagramme.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_Options_Diffraction_Diagramme.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_Options_Diffraction_Diagramme.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Options_Diffraction_Diagramme.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_Options_Diffraction_Diagramme.Location = New System.Drawing.Point(0, 0)
        Me.Label_Options_Diffraction_Diagramme.Name = "Label_Options_Diffraction_Diagramme"
        Me.Label_Options_Diffraction_Diagramme.Size = New System.Drawing.Size(363, 19)
        Me.Label_Options_Diffraction_Diagramme.TabIndex = 42
        Me.Label_Options_Diffraction_Diagramme.Text = "Spot Diffraction Pattern Options"
        Me.Label_Options_Diffraction_Diagramme.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Tab_Indexation
        '
        Me.Tab_Indexation.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Tab_Indexation.Controls.Add(Me.Panel11)
        Me.Tab_Indexation.Controls.Add(Me.Panel7)
        Me.Tab_Indexation.Controls.Add(Me.Panel1)
        Me.Tab_Indexation.Location = New System.Drawing.Point(4, 22)
        Me.Tab_Indexation.Name = "Tab_Indexation"
        Me.Tab_Indexation.Size = New System.Drawing.Size(1683, 859)
        Me.Tab_Indexation.TabIndex = 3
        Me.Tab_Indexation.Text = "Indexation"
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel11.Controls.Add(Me.Panel_sol2)
        Me.Panel11.Controls.Add(Me.Panel_sol1)
        Me.Panel11.Controls.Add(Me.Label87)
        Me.Panel11.Controls.Add(Me.btn_indexation)
        Me.Panel11.Controls.Add(Me.Panel_progressbar2)
        Me.Panel11.Controls.Add(Me.Panel_progressbar)
        Me.Panel11.Location = New System.Drawing.Point(632, 14)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(480, 265)
        Me.Panel11.TabIndex = 644
        '
        'Panel_sol2
        '
        Me.Panel_sol2.Controls.Add(Me.Label89)
        Me.Panel_sol2.Controls.Add(Me.lbl_refinement_solution)
        Me.Panel_sol2.Location = New System.Drawing.Point(13, 209)
        Me.Panel_sol2.Name = "Panel_sol2"
        Me.Panel_sol2.Size = New System.Drawing.Size(262, 25)
        Me.Panel_sol2.TabIndex = 643
        Me.Panel_sol2.Visible = False
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label89.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label89.Location = New System.Drawing.Point(1, 2)
        Me.Label89.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(108, 19)
        Me.Label89.TabIndex = 640
        Me.Label89.Text = "( j1 , f , j2 ) ="
        '
        'lbl_refinement_solution
        '
        Me.lbl_refinement_solution.AutoSize = True
        Me.lbl_refinement_solution.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_refinement_solution.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_refinement_solution.Location = New System.Drawing.Point(108, 3)
        Me.lbl_refinement_solution.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_refinement_solution.Name = "lbl_refinement_solution"
        Me.lbl_refinement_solution.Size = New System.Drawing.Size(67, 17)
        Me.lbl_refinement_solution.TabIndex = 640
        Me.lbl_refinement_solution.Text = "( 0 , 0 , 0 )"
        '
        'Panel_sol1
        '
        Me.Panel_sol1.Controls.Add(Me.Label88)
        Me.Panel_sol1.Controls.Add(Me.lbl_indextion_solution)
        Me.Panel_sol1.Location = New System.Drawing.Point(13, 129)
        Me.Panel_sol1.Name = "Panel_sol1"
        Me.Panel_sol1.Size = New System.Drawing.Size(262, 25)
        Me.Panel_sol1.TabIndex = 642
        Me.Panel_sol1.Visible = False
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label88.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label88.Location = New System.Drawing.Point(1, 0)
        Me.Label88.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(108, 19)
        Me.Label88.TabIndex = 640
        Me.Label88.Text = "( j1 , f , j2 ) ="
        '
        'lbl_indextion_solution
        '
        Me.lbl_indextion_solution.AutoSize = True
        Me.lbl_indextion_solution.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_indextion_solution.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_indextion_solution.Location = New System.Drawing.Point(106, 1)
        Me.lbl_indextion_solution.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_indextion_solution.Name = "lbl_indextion_solution"
        Me.lbl_indextion_solution.Size = New System.Drawing.Size(67, 17)
        Me.lbl_indextion_solution.TabIndex = 640
        Me.lbl_indextion_solution.Text = "( 0 , 0 , 0 )"
        '
        'Label87
        '
        Me.Label87.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label87.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label87.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label87.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label87.Location = New System.Drawing.Point(0, 0)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(480, 19)
        Me.Label87.TabIndex = 42
        Me.Label87.Text = "3 - Indexation"
        Me.Label87.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_indexation
        '
        Me.btn_indexation.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_indexation.Enabled = False
        Me.btn_indexation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_indexation.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_indexation.ForeColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_indexation.Location = New System.Drawing.Point(13, 27)
        Me.btn_indexation.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_indexation.Name = "btn_indexation"
        Me.btn_indexation.Size = New System.Drawing.Size(255, 50)
        Me.btn_indexation.TabIndex = 637
        Me.btn_indexation.Text = "3 - Launch Indexation"
        Me.btn_indexation.UseVisualStyleBackColor = False
        '
        'Panel_progressbar2
        '
        Me.Panel_progressbar2.Controls.Add(Me.lbl_info2)
        Me.Panel_progressbar2.Controls.Add(Me.lbl_pgbar2)
        Me.Panel_progressbar2.Controls.Add(Me.PanBgPGB2)
        Me.Panel_progressbar2.Location = New System.Drawing.Point(13, 165)
        Me.Panel_progressbar2.Name = "Panel_progressbar2"
        Me.Panel_progressbar2.Size = New System.Drawing.Size(450, 38)
        Me.Panel_progressbar2.TabIndex = 641
        Me.Panel_progressbar2.Visible = False
        '
        'lbl_info2
        '
        Me.lbl_info2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_info2.AutoSize = True
        Me.lbl_info2.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_info2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_info2.Location = New System.Drawing.Point(5, 1)
        Me.lbl_info2.Name = "lbl_info2"
        Me.lbl_info2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_info2.Size = New System.Drawing.Size(192, 19)
        Me.lbl_info2.TabIndex = 5
        Me.lbl_info2.Text = "Loading Files, please wait..."
        Me.lbl_info2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_pgbar2
        '
        Me.lbl_pgbar2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_pgbar2.BackColor = System.Drawing.Color.Transparent
        Me.lbl_pgbar2.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_pgbar2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_pgbar2.Location = New System.Drawing.Point(371, 3)
        Me.lbl_pgbar2.Name = "lbl_pgbar2"
        Me.lbl_pgbar2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_pgbar2.Size = New System.Drawing.Size(73, 19)
        Me.lbl_pgbar2.TabIndex = 5
        Me.lbl_pgbar2.Text = "100%"
        Me.lbl_pgbar2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanBgPGB2
        '
        Me.PanBgPGB2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanBgPGB2.Controls.Add(Me.PanFgPGB2)
        Me.PanBgPGB2.Controls.Add(Me.PnPG22)
        Me.PanBgPGB2.Location = New System.Drawing.Point(9, 25)
        Me.PanBgPGB2.Name = "PanBgPGB2"
        Me.PanBgPGB2.Size = New System.Drawing.Size(436, 10)
        Me.PanBgPGB2.TabIndex = 4
        '
        'PanFgPGB2
        '
        Me.PanFgPGB2.BackColor = System.Drawing.Color.DodgerBlue
        Me.PanFgPGB2.Location = New System.Drawing.Point(0, 2)
        Me.PanFgPGB2.Name = "PanFgPGB2"
        Me.PanFgPGB2.Size = New System.Drawing.Size(245, 4)
        Me.PanFgPGB2.TabIndex = 5
        '
        'PnPG22
        '
        Me.PnPG22.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.PnPG22.Location = New System.Drawing.Point(171, 0)
        Me.PnPG22.Name = "PnPG22"
        Me.PnPG22.Size = New System.Drawing.Size(245, 8)
        Me.PnPG22.TabIndex = 6
        Me.PnPG22.Visible = False
        '
        'Panel_progressbar
        '
        Me.Panel_progressbar.Controls.Add(Me.lbl_info)
        Me.Panel_progressbar.Controls.Add(Me.lbl_pgbar)
        Me.Panel_progressbar.Controls.Add(Me.PanBgPGB)
        Me.Panel_progressbar.Location = New System.Drawing.Point(13, 87)
        Me.Panel_progressbar.Name = "Panel_progressbar"
        Me.Panel_progressbar.Size = New System.Drawing.Size(450, 38)
        Me.Panel_progressbar.TabIndex = 641
        Me.Panel_progressbar.Visible = False
        '
        'lbl_info
        '
        Me.lbl_info.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_info.AutoSize = True
        Me.lbl_info.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_info.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_info.Location = New System.Drawing.Point(5, 1)
        Me.lbl_info.Name = "lbl_info"
        Me.lbl_info.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_info.Size = New System.Drawing.Size(192, 19)
        Me.lbl_info.TabIndex = 5
        Me.lbl_info.Text = "Loading Files, please wait..."
        Me.lbl_info.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_pgbar
        '
        Me.lbl_pgbar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_pgbar.BackColor = System.Drawing.Color.Transparent
        Me.lbl_pgbar.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_pgbar.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_pgbar.Location = New System.Drawing.Point(371, 3)
        Me.lbl_pgbar.Name = "lbl_pgbar"
        Me.lbl_pgbar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_pgbar.Size = New System.Drawing.Size(73, 19)
        Me.lbl_pgbar.TabIndex = 5
        Me.lbl_pgbar.Text = "100%"
        Me.lbl_pgbar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanBgPGB
        '
        Me.PanBgPGB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanBgPGB.Controls.Add(Me.PanFgPGB)
        Me.PanBgPGB.Controls.Add(Me.PnPG2)
        Me.PanBgPGB.Location = New System.Drawing.Point(9, 25)
        Me.PanBgPGB.Name = "PanBgPGB"
        Me.PanBgPGB.Size = New System.Drawing.Size(436, 10)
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
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel7.Controls.Add(Me.Label86)
        Me.Panel7.Controls.Add(Me.btn_clear_all_band)
        Me.Panel7.Controls.Add(Me.Label85)
        Me.Panel7.Controls.Add(Me.lbl_bands_drawn)
        Me.Panel7.Location = New System.Drawing.Point(321, 14)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(305, 265)
        Me.Panel7.TabIndex = 643
        '
        'Label86
        '
        Me.Label86.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label86.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label86.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label86.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label86.Location = New System.Drawing.Point(0, 0)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(305, 19)
        Me.Label86.TabIndex = 42
        Me.Label86.Text = "2 - Draw Line on the Kikuchi Pattern"
        Me.Label86.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_clear_all_band
        '
        Me.btn_clear_all_band.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_clear_all_band.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_clear_all_band.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_clear_all_band.ForeColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_clear_all_band.Location = New System.Drawing.Point(22, 59)
        Me.btn_clear_all_band.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_clear_all_band.Name = "btn_clear_all_band"
        Me.btn_clear_all_band.Size = New System.Drawing.Size(177, 28)
        Me.btn_clear_all_band.TabIndex = 637
        Me.btn_clear_all_band.Text = "Clear Bands"
        Me.btn_clear_all_band.UseVisualStyleBackColor = False
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Label85.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label85.Location = New System.Drawing.Point(19, 31)
        Me.Label85.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(91, 17)
        Me.Label85.TabIndex = 640
        Me.Label85.Text = "Bands Drawn:"
        '
        'lbl_bands_drawn
        '
        Me.lbl_bands_drawn.AutoSize = True
        Me.lbl_bands_drawn.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_bands_drawn.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_bands_drawn.Location = New System.Drawing.Point(110, 31)
        Me.lbl_bands_drawn.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_bands_drawn.Name = "lbl_bands_drawn"
        Me.lbl_bands_drawn.Size = New System.Drawing.Size(15, 17)
        Me.lbl_bands_drawn.TabIndex = 640
        Me.lbl_bands_drawn.Text = "0"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel1.Controls.Add(Me.Label90)
        Me.Panel1.Controls.Add(Me.btn_load_kikuchi)
        Me.Panel1.Controls.Add(Me.CB_show_kikuchi_image)
        Me.Panel1.Location = New System.Drawing.Point(6, 14)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(305, 265)
        Me.Panel1.TabIndex = 642
        '
        'Label90
        '
        Me.Label90.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label90.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label90.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label90.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label90.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label90.Location = New System.Drawing.Point(0, 0)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(305, 19)
        Me.Label90.TabIndex = 42
        Me.Label90.Text = "1 - Load Kikuchi image"
        Me.Label90.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_load_kikuchi
        '
        Me.btn_load_kikuchi.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_load_kikuchi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_load_kikuchi.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_load_kikuchi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_load_kikuchi.Location = New System.Drawing.Point(6, 28)
        Me.btn_load_kikuchi.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_load_kikuchi.Name = "btn_load_kikuchi"
        Me.btn_load_kikuchi.Size = New System.Drawing.Size(190, 50)
        Me.btn_load_kikuchi.TabIndex = 635
        Me.btn_load_kikuchi.Text = "Choose Image..."
        Me.btn_load_kikuchi.UseVisualStyleBackColor = False
        '
        'CB_show_kikuchi_image
        '
        Me.CB_show_kikuchi_image.AutoSize = True
        Me.CB_show_kikuchi_image.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.CB_show_kikuchi_image.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_show_kikuchi_image.Location = New System.Drawing.Point(28, 93)
        Me.CB_show_kikuchi_image.Name = "CB_show_kikuchi_image"
        Me.CB_show_kikuchi_image.Size = New System.Drawing.Size(148, 21)
        Me.CB_show_kikuchi_image.TabIndex = 636
        Me.CB_show_kikuchi_image.Text = "Show Kikuchi image"
        Me.CB_show_kikuchi_image.UseVisualStyleBackColor = True
        '
        'Tab_Spots
        '
        Me.Tab_Spots.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Tab_Spots.Controls.Add(Me.Panel24)
        Me.Tab_Spots.Controls.Add(Me.Panel13)
        Me.Tab_Spots.Controls.Add(Me.Panel12)
        Me.Tab_Spots.Location = New System.Drawing.Point(4, 22)
        Me.Tab_Spots.Name = "Tab_Spots"
        Me.Tab_Spots.Size = New System.Drawing.Size(1683, 859)
        Me.Tab_Spots.TabIndex = 4
        Me.Tab_Spots.Text = "Spots"
        '
        'Panel24
        '
        Me.Panel24.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel24.Controls.Add(Me.Label101)
        Me.Panel24.Controls.Add(Me.btn_findspots)
        Me.Panel24.Location = New System.Drawing.Point(321, 8)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(305, 265)
        Me.Panel24.TabIndex = 646
        '
        'Label101
        '
        Me.Label101.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label101.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label101.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label101.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label101.Location = New System.Drawing.Point(0, 0)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(305, 19)
        Me.Label101.TabIndex = 42
        Me.Label101.Text = "2 - Finding Spots"
        Me.Label101.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_findspots
        '
        Me.btn_findspots.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_findspots.Enabled = False
        Me.btn_findspots.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_findspots.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_findspots.ForeColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_findspots.Location = New System.Drawing.Point(23, 31)
        Me.btn_findspots.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_findspots.Name = "btn_findspots"
        Me.btn_findspots.Size = New System.Drawing.Size(190, 50)
        Me.btn_findspots.TabIndex = 635
        Me.btn_findspots.Text = "Find Spots..."
        Me.btn_findspots.UseVisualStyleBackColor = False
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel13.Controls.Add(Me.Panel_sol2_spot)
        Me.Panel13.Controls.Add(Me.Panel_sol1_spot)
        Me.Panel13.Controls.Add(Me.Label96)
        Me.Panel13.Controls.Add(Me.btn_indexation_spots)
        Me.Panel13.Controls.Add(Me.Panel_progressbar_spotR)
        Me.Panel13.Controls.Add(Me.Panel_progressbar_spot)
        Me.Panel13.Location = New System.Drawing.Point(632, 8)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(480, 265)
        Me.Panel13.TabIndex = 645
        '
        'Panel_sol2_spot
        '
        Me.Panel_sol2_spot.Controls.Add(Me.Label92)
        Me.Panel_sol2_spot.Controls.Add(Me.lbl_refinement_solution_spot)
        Me.Panel_sol2_spot.Location = New System.Drawing.Point(13, 209)
        Me.Panel_sol2_spot.Name = "Panel_sol2_spot"
        Me.Panel_sol2_spot.Size = New System.Drawing.Size(262, 25)
        Me.Panel_sol2_spot.TabIndex = 643
        Me.Panel_sol2_spot.Visible = False
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label92.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label92.Location = New System.Drawing.Point(1, 2)
        Me.Label92.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(108, 19)
        Me.Label92.TabIndex = 640
        Me.Label92.Text = "( j1 , f , j2 ) ="
        '
        'lbl_refinement_solution_spot
        '
        Me.lbl_refinement_solution_spot.AutoSize = True
        Me.lbl_refinement_solution_spot.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_refinement_solution_spot.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_refinement_solution_spot.Location = New System.Drawing.Point(108, 3)
        Me.lbl_refinement_solution_spot.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_refinement_solution_spot.Name = "lbl_refinement_solution_spot"
        Me.lbl_refinement_solution_spot.Size = New System.Drawing.Size(67, 17)
        Me.lbl_refinement_solution_spot.TabIndex = 640
        Me.lbl_refinement_solution_spot.Text = "( 0 , 0 , 0 )"
        '
        'Panel_sol1_spot
        '
        Me.Panel_sol1_spot.Controls.Add(Me.Label94)
        Me.Panel_sol1_spot.Controls.Add(Me.lbl_indextion_solution_spot)
        Me.Panel_sol1_spot.Location = New System.Drawing.Point(13, 129)
        Me.Panel_sol1_spot.Name = "Panel_sol1_spot"
        Me.Panel_sol1_spot.Size = New System.Drawing.Size(262, 25)
        Me.Panel_sol1_spot.TabIndex = 642
        Me.Panel_sol1_spot.Visible = False
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label94.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label94.Location = New System.Drawing.Point(1, 0)
        Me.Label94.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(108, 19)
        Me.Label94.TabIndex = 640
        Me.Label94.Text = "( j1 , f , j2 ) ="
        '
        'lbl_indextion_solution_spot
        '
        Me.lbl_indextion_solution_spot.AutoSize = True
        Me.lbl_indextion_solution_spot.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_indextion_solution_spot.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_indextion_solution_spot.Location = New System.Drawing.Point(106, 1)
        Me.lbl_indextion_solution_spot.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbl_indextion_solution_spot.Name = "lbl_indextion_solution_spot"
        Me.lbl_indextion_solution_spot.Size = New System.Drawing.Size(67, 17)
        Me.lbl_indextion_solution_spot.TabIndex = 640
        Me.lbl_indextion_solution_spot.Text = "( 0 , 0 , 0 )"
        '
        'Label96
        '
        Me.Label96.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label96.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label96.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label96.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label96.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label96.Location = New System.Drawing.Point(0, 0)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(480, 19)
        Me.Label96.TabIndex = 42
        Me.Label96.Text = "3 - Indexation"
        Me.Label96.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_indexation_spots
        '
        Me.btn_indexation_spots.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_indexation_spots.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_indexation_spots.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_indexation_spots.ForeColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_indexation_spots.Location = New System.Drawing.Point(13, 27)
        Me.btn_indexation_spots.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_indexation_spots.Name = "btn_indexation_spots"
        Me.btn_indexation_spots.Size = New System.Drawing.Size(255, 50)
        Me.btn_indexation_spots.TabIndex = 637
        Me.btn_indexation_spots.Text = "3 - Launch Indexation"
        Me.btn_indexation_spots.UseVisualStyleBackColor = False
        '
        'Panel_progressbar_spotR
        '
        Me.Panel_progressbar_spotR.Controls.Add(Me.lbl_info_spotR)
        Me.Panel_progressbar_spotR.Controls.Add(Me.lbl_pgbar_spotR)
        Me.Panel_progressbar_spotR.Controls.Add(Me.PanBgPGB_spotR)
        Me.Panel_progressbar_spotR.Location = New System.Drawing.Point(13, 165)
        Me.Panel_progressbar_spotR.Name = "Panel_progressbar_spotR"
        Me.Panel_progressbar_spotR.Size = New System.Drawing.Size(450, 38)
        Me.Panel_progressbar_spotR.TabIndex = 641
        Me.Panel_progressbar_spotR.Visible = False
        '
        'lbl_info_spotR
        '
        Me.lbl_info_spotR.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_info_spotR.AutoSize = True
        Me.lbl_info_spotR.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_info_spotR.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_info_spotR.Location = New System.Drawing.Point(5, 1)
        Me.lbl_info_spotR.Name = "lbl_info_spotR"
        Me.lbl_info_spotR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_info_spotR.Size = New System.Drawing.Size(192, 19)
        Me.lbl_info_spotR.TabIndex = 5
        Me.lbl_info_spotR.Text = "Loading Files, please wait..."
        Me.lbl_info_spotR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_pgbar_spotR
        '
        Me.lbl_pgbar_spotR.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_pgbar_spotR.BackColor = System.Drawing.Color.Transparent
        Me.lbl_pgbar_spotR.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_pgbar_spotR.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_pgbar_spotR.Location = New System.Drawing.Point(371, 3)
        Me.lbl_pgbar_spotR.Name = "lbl_pgbar_spotR"
        Me.lbl_pgbar_spotR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_pgbar_spotR.Size = New System.Drawing.Size(73, 19)
        Me.lbl_pgbar_spotR.TabIndex = 5
        Me.lbl_pgbar_spotR.Text = "100%"
        Me.lbl_pgbar_spotR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanBgPGB_spotR
        '
        Me.PanBgPGB_spotR.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanBgPGB_spotR.Controls.Add(Me.PanFgPGB_spotR)
        Me.PanBgPGB_spotR.Controls.Add(Me.PnPG2_spotR)
        Me.PanBgPGB_spotR.Location = New System.Drawing.Point(9, 25)
        Me.PanBgPGB_spotR.Name = "PanBgPGB_spotR"
        Me.PanBgPGB_spotR.Size = New System.Drawing.Size(436, 10)
        Me.PanBgPGB_spotR.TabIndex = 4
        '
        'PanFgPGB_spotR
        '
        Me.PanFgPGB_spotR.BackColor = System.Drawing.Color.DodgerBlue
        Me.PanFgPGB_spotR.Location = New System.Drawing.Point(0, 2)
        Me.PanFgPGB_spotR.Name = "PanFgPGB_spotR"
        Me.PanFgPGB_spotR.Size = New System.Drawing.Size(245, 4)
        Me.PanFgPGB_spotR.TabIndex = 5
        '
        'PnPG2_spotR
        '
        Me.PnPG2_spotR.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.PnPG2_spotR.Location = New System.Drawing.Point(171, 0)
        Me.PnPG2_spotR.Name = "PnPG2_spotR"
        Me.PnPG2_spotR.Size = New System.Drawing.Size(245, 8)
        Me.PnPG2_spotR.TabIndex = 6
        Me.PnPG2_spotR.Visible = False
        '
        'Panel_progressbar_spot
        '
        Me.Panel_progressbar_spot.Controls.Add(Me.lbl_info_spot)
        Me.Panel_progressbar_spot.Controls.Add(Me.lbl_pgbar_spot)
        Me.Panel_progressbar_spot.Controls.Add(Me.PanBgPGB_spot)
        Me.Panel_progressbar_spot.Location = New System.Drawing.Point(13, 87)
        Me.Panel_progressbar_spot.Name = "Panel_progressbar_spot"
        Me.Panel_progressbar_spot.Size = New System.Drawing.Size(450, 38)
        Me.Panel_progressbar_spot.TabIndex = 641
        Me.Panel_progressbar_spot.Visible = False
        '
        'lbl_info_spot
        '
        Me.lbl_info_spot.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_info_spot.AutoSize = True
        Me.lbl_info_spot.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_info_spot.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_info_spot.Location = New System.Drawing.Point(5, 1)
        Me.lbl_info_spot.Name = "lbl_info_spot"
        Me.lbl_info_spot.Size = New System.Drawing.Size(192, 19)
        Me.lbl_info_spot.TabIndex = 5
        Me.lbl_info_spot.Text = "Loading Files, please wait..."
        Me.lbl_info_spot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_pgbar_spot
        '
        Me.lbl_pgbar_spot.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_pgbar_spot.BackColor = System.Drawing.Color.Transparent
        Me.lbl_pgbar_spot.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_pgbar_spot.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_pgbar_spot.Location = New System.Drawing.Point(371, 3)
        Me.lbl_pgbar_spot.Name = "lbl_pgbar_spot"
        Me.lbl_pgbar_spot.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_pgbar_spot.Size = New System.Drawing.Size(73, 19)
        Me.lbl_pgbar_spot.TabIndex = 5
        Me.lbl_pgbar_spot.Text = "100%"
        Me.lbl_pgbar_spot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanBgPGB_spot
        '
        Me.PanBgPGB_spot.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanBgPGB_spot.Controls.Add(Me.PanFgPGB_spot)
        Me.PanBgPGB_spot.Controls.Add(Me.PnPG2_spot)
        Me.PanBgPGB_spot.Location = New System.Drawing.Point(9, 25)
        Me.PanBgPGB_spot.Name = "PanBgPGB_spot"
        Me.PanBgPGB_spot.Size = New System.Drawing.Size(436, 10)
        Me.PanBgPGB_spot.TabIndex = 4
        '
        'PanFgPGB_spot
        '
        Me.PanFgPGB_spot.BackColor = System.Drawing.Color.DodgerBlue
        Me.PanFgPGB_spot.Location = New System.Drawing.Point(0, 2)
        Me.PanFgPGB_spot.Name = "PanFgPGB_spot"
        Me.PanFgPGB_spot.Size = New System.Drawing.Size(245, 4)
        Me.PanFgPGB_spot.TabIndex = 5
        '
        'PnPG2_spot
        '
        Me.PnPG2_spot.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.PnPG2_spot.Location = New System.Drawing.Point(171, 0)
        Me.PnPG2_spot.Name = "PnPG2_spot"
        Me.PnPG2_spot.Size = New System.Drawing.Size(245, 8)
        Me.PnPG2_spot.TabIndex = 6
        Me.PnPG2_spot.Visible = False
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel12.Controls.Add(Me.Label91)
        Me.Panel12.Controls.Add(Me.btn_load_spots)
        Me.Panel12.Controls.Add(Me.CB_show_spots_image)
        Me.Panel12.Location = New System.Drawing.Point(6, 14)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(305, 265)
        Me.Panel12.TabIndex = 643
        '
        'Label91
        '
        Me.Label91.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label91.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label91.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label91.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label91.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label91.Location = New System.Drawing.Point(0, 0)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(305, 19)
        Me.Label91.TabIndex = 42
        Me.Label91.Text = "1 - Load Spots Diagram image"
        Me.Label91.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_load_spots
        '
        Me.btn_load_spots.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_load_spots.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_load_spots.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_load_spots.ForeColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.btn_load_spots.Location = New System.Drawing.Point(6, 28)
        Me.btn_load_spots.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_load_spots.Name = "btn_load_spots"
        Me.btn_load_spots.Size = New System.Drawing.Size(190, 50)
        Me.btn_load_spots.TabIndex = 635
        Me.btn_load_spots.Text = "Choose Image..."
        Me.btn_load_spots.UseVisualStyleBackColor = False
        '
        'CB_show_spots_image
        '
        Me.CB_show_spots_image.AutoSize = True
        Me.CB_show_spots_image.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold)
        Me.CB_show_spots_image.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_show_spots_image.Location = New System.Drawing.Point(28, 93)
        Me.CB_show_spots_image.Name = "CB_show_spots_image"
        Me.CB_show_spots_image.Size = New System.Drawing.Size(139, 21)
        Me.CB_show_spots_image.TabIndex = 636
        Me.CB_show_spots_image.Text = "Show Spots image"
        Me.CB_show_spots_image.UseVisualStyleBackColor = True
        '
        'Panel_entete
        '
        Me.Panel_entete.BackColor = System.Drawing.Color.DodgerBlue
        Me.Panel_entete.Controls.Add(Me.RB_SPOTS)
        Me.Panel_entete.Controls.Add(Me.RB_Indexation)
        Me.Panel_entete.Controls.Add(Me.Label26)
        Me.Panel_entete.Controls.Add(Me.LinkLabel4)
        Me.Panel_entete.Controls.Add(Me.PictureBox_torvatro)
    End Sub

End Class
