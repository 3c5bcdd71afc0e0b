Partial Class MAIN
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MAIN))
        Me.btn_tools_merge.BackColor = System.Drawing.Color.Transparent
        Me.btn_tools_merge.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_tools_merge.FlatAppearance.BorderSize = 0
        Me.btn_tools_merge.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_tools_merge.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btn_tools_merge.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_tools_merge.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_tools_merge.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_tools_merge.Location = New System.Drawing.Point(66, 77)
        Me.btn_tools_merge.Name = "btn_tools_merge"
        Me.btn_tools_merge.Size = New System.Drawing.Size(234, 30)
        Me.btn_tools_merge.TabIndex = 144
        Me.btn_tools_merge.Text = "Textures Merging"
        Me.btn_tools_merge.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_tools_merge.UseVisualStyleBackColor = False
        '
        'btn_tools_discretize
        '
        Me.btn_tools_discretize.BackColor = System.Drawing.Color.Transparent
        Me.btn_tools_discretize.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_tools_discretize.FlatAppearance.BorderSize = 0
        Me.btn_tools_discretize.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_tools_discretize.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btn_tools_discretize.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_tools_discretize.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_tools_discretize.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_tools_discretize.Location = New System.Drawing.Point(66, 113)
        Me.btn_tools_discretize.Name = "btn_tools_discretize"
        Me.btn_tools_discretize.Size = New System.Drawing.Size(234, 30)
        Me.btn_tools_discretize.TabIndex = 145
        Me.btn_tools_discretize.Text = "Textures Discretization"
        Me.btn_tools_discretize.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_tools_discretize.UseVisualStyleBackColor = False
        '
        'Label337
        '
        Me.Label337.AutoSize = True
        Me.Label337.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label337.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label337.Location = New System.Drawing.Point(9, 554)
        Me.Label337.Name = "Label337"
        Me.Label337.Size = New System.Drawing.Size(62, 17)
        Me.Label337.TabIndex = 142
        Me.Label337.Text = "Compare"
        Me.Label337.Visible = False
        '
        'Label338
        '
        Me.Label338.AutoSize = True
        Me.Label338.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label338.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label338.Location = New System.Drawing.Point(92, 554)
        Me.Label338.Name = "Label338"
        Me.Label338.Size = New System.Drawing.Size(47, 17)
        Me.Label338.TabIndex = 141
        Me.Label338.Text = "Merge"
        Me.Label338.Visible = False
        '
        'Label339
        '
        Me.Label339.AutoSize = True
        Me.Label339.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label339.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label339.Location = New System.Drawing.Point(233, 554)
        Me.Label339.Name = "Label339"
        Me.Label339.Size = New System.Drawing.Size(64, 17)
        Me.Label339.TabIndex = 140
        Me.Label339.Text = "Discretize"
        Me.Label339.Visible = False
        '
        'btn_tools_compare
        '
        Me.btn_tools_compare.BackColor = System.Drawing.Color.Transparent
        Me.btn_tools_compare.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_tools_compare.FlatAppearance.BorderSize = 0
        Me.btn_tools_compare.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_tools_compare.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btn_tools_compare.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_tools_compare.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_tools_compare.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_tools_compare.Location = New System.Drawing.Point(66, 41)
        Me.btn_tools_compare.Name = "btn_tools_compare"
        Me.btn_tools_compare.Size = New System.Drawing.Size(234, 30)
        Me.btn_tools_compare.TabIndex = 143
        Me.btn_tools_compare.Text = "Textures Correlation"
        Me.btn_tools_compare.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_tools_compare.UseVisualStyleBackColor = False
        '
        'btn_tools
        '
        Me.btn_tools.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_tools.BackgroundImage = My.Resources.Resources.MAIN_TOOLS
        Me.btn_tools.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_tools.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_tools.Dock = System.Windows.Forms.DockStyle.Top
        Me.btn_tools.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btn_tools.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_tools.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_tools.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_tools.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btn_tools.ForeColor = System.Drawing.Color.Gainsboro
        Me.btn_tools.Location = New System.Drawing.Point(0, 0)
        Me.btn_tools.Margin = New System.Windows.Forms.Padding(0)
        Me.btn_tools.Name = "btn_tools"
        Me.btn_tools.Size = New System.Drawing.Size(300, 35)
        Me.btn_tools.TabIndex = 139
        Me.btn_tools.Text = "              Tools"
        Me.btn_tools.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_tools.UseVisualStyleBackColor = False
        '
        'Panel_Sim
        '
        Me.Panel_Sim.BackColor = System.Drawing.Color.Transparent
        Me.Panel_Sim.Controls.Add(Me.PB_diffraction)
        Me.Panel_Sim.Controls.Add(Me.btn_diffraction)
        Me.Panel_Sim.Controls.Add(Me.PB_flowlines)
        Me.Panel_Sim.Controls.Add(Me.PB_prop)
        Me.Panel_Sim.Controls.Add(Me.btn_prop)
        Me.Panel_Sim.Controls.Add(Me.PB_Generate)
        Me.Panel_Sim.Controls.Add(Me.PB_simu)
        Me.Panel_Sim.Controls.Add(Me.btn_flowlines)
        Me.Panel_Sim.Controls.Add(Me.btn_Generate)
        Me.Panel_Sim.Controls.Add(Me.btn_simu)
        Me.Panel_Sim.Controls.Add(Me.btn_simulations)
        Me.Panel_Sim.Location = New System.Drawing.Point(3, 384)
        Me.Panel_Sim.Name = "Panel_Sim"
        Me.Panel_Sim.Size = New System.Drawing.Size(300, 48)
        Me.Panel_Sim.TabIndex = 141
        '
        'PB_diffraction
        '
        Me.PB_diffraction.BackgroundImage = My.Resources.Resources.Diffraction_greenyellow
        Me.PB_diffraction.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PB_diffraction.Location = New System.Drawing.Point(0, 185)
        Me.PB_diffraction.Name = "PB_diffraction"
        Me.PB_diffraction.Size = New System.Drawing.Size(61, 30)
        Me.PB_diffraction.TabIndex = 467
        Me.PB_diffraction.TabStop = False
        '
        'btn_diffraction
        '
        Me.btn_diffraction.BackColor = System.Drawing.Color.Transparent
        Me.btn_diffraction.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_diffraction.FlatAppearance.BorderSize = 0
        Me.btn_diffraction.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_diffraction.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btn_diffraction.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_diffraction.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_diffraction.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_diffraction.Location = New System.Drawing.Point(66, 185)
        Me.btn_diffraction.Name = "btn_diffraction"
        Me.btn_diffraction.Size = New System.Drawing.Size(234, 30)
        Me.btn_diffraction.TabIndex = 466
        Me.btn_diffraction.Text = "Diffraction Profiles"
        Me.btn_diffraction.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_diffraction.UseVisualStyleBackColor = False
        '
        'PB_flowlines
        '
        Me.PB_flowlines.BackgroundImage = My.Resources.Resources.flowlines3
        Me.PB_flowlines.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PB_flowlines.Location = New System.Drawing.Point(0, 149)
        Me.PB_flowlines.Name = "PB_flowlines"
        Me.PB_flowlines.Size = New System.Drawing.Size(61, 30)
        Me.PB_flowlines.TabIndex = 468
        Me.PB_flowlines.TabStop = False
        '
        'PB_prop
        '
        Me.PB_prop.BackgroundImage = My.Resources.Resources._0jtex_prop
        Me.PB_prop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PB_prop.Location = New System.Drawing.Point(0, 113)
        Me.PB_prop.Name = "PB_prop"
        Me.PB_prop.Size = New System.Drawing.Size(61, 30)
        Me.PB_prop.TabIndex = 469
        Me.PB_prop.TabStop = False
        '
        'btn_prop
        '
        Me.btn_prop.BackColor = System.Drawing.Color.Transparent
        Me.btn_prop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_prop.FlatAppearance.BorderSize = 0
        Me.btn_prop.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_prop.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btn_prop.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_prop.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_prop.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_prop.Location = New System.Drawing.Point(66, 113)
        Me.btn_prop.Name = "btn_prop"
        Me.btn_prop.Size = New System.Drawing.Size(234, 30)
        Me.btn_prop.TabIndex = 146
        Me.btn_prop.Text = "Properties from Textures"
        Me.btn_prop.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_prop.UseVisualStyleBackColor = False
        '
        'PB_Generate
        '
        Me.PB_Generate.BackgroundImage = My.Resources.Resources.magic
        Me.PB_Generate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PB_Generate.Location = New System.Drawing.Point(0, 77)
        Me.PB_Generate.Name = "PB_Generate"
        Me.PB_Generate.Size = New System.Drawing.Size(61, 30)
        Me.PB_Generate.TabIndex = 470
        Me.PB_Generate.TabStop = False
        '
        'PB_simu
        '
        Me.PB_simu.BackgroundImage = My.Resources.Resources.vpsc2
        Me.PB_simu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PB_simu.Location = New System.Drawing.Point(0, 41)
        Me.PB_simu.Name = "PB_simu"
        Me.PB_simu.Size = New System.Drawing.Size(61, 30)
        Me.PB_simu.TabIndex = 471
        Me.PB_simu.TabStop = False
        '
        'btn_flowlines
        '
        Me.btn_flowlines.BackColor = System.Drawing.Color.Transparent
        Me.btn_flowlines.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_flowlines.FlatAppearance.BorderSize = 0
        Me.btn_flowlines.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_flowlines.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btn_flowlines.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_flowlines.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_flowlines.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_flowlines.Location = New System.Drawing.Point(66, 149)
        Me.btn_flowlines.Name = "btn_flowlines"
        Me.btn_flowlines.Size = New System.Drawing.Size(234, 30)
        Me.btn_flowlines.TabIndex = 144
        Me.btn_flowlines.Text = "Deformation from Flowlines"
        Me.btn_flowlines.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_flowlines.UseVisualStyleBackColor = False
        '
        'btn_Generate
        '
        Me.btn_Generate.BackColor = System.Drawing.Color.Transparent
        Me.btn_Generate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_Generate.FlatAppearance.BorderSize = 0
        Me.btn_Generate.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_Generate.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btn_Generate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Generate.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Generate.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_Generate.Location = New System.Drawing.Point(66, 77)
        Me.btn_Generate.Name = "btn_Generate"
        Me.btn_Generate.Size = New System.Drawing.Size(234, 30)
        Me.btn_Generate.TabIndex = 144
        Me.btn_Generate.Text = "Microstructures Textures Creator"
        Me.btn_Generate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Generate.UseVisualStyleBackColor = False
        '
        'btn_simu
        '
        Me.btn_simu.BackColor = System.Drawing.Color.Transparent
        Me.btn_simu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_simu.FlatAppearance.BorderSize = 0
        Me.btn_simu.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_simu.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btn_simu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_simu.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_simu.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_simu.Location = New System.Drawing.Point(66, 41)
        Me.btn_simu.Name = "btn_simu"
        Me.btn_simu.Size = New System.Drawing.Size(234, 30)
        Me.btn_simu.TabIndex = 144
        Me.btn_simu.Text = "Textures - VPSC, Taylor, Lankford"
        Me.btn_simu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_simu.UseVisualStyleBackColor = False
        '
        'btn_simulations
        '
        Me.btn_simulations.AutoSize = True
        Me.btn_simulations.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_simulations.BackgroundImage = My.Resources.Resources.MAIN_SIMULATIONS
        Me.btn_simulations.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_simulations.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_simulations.Dock = System.Windows.Forms.DockStyle.Top
        Me.btn_simulations.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btn_simulations.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_simulations.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_simulations.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_simulations.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btn_simulations.ForeColor = System.Drawing.Color.Gainsboro
        Me.btn_simulations.Location = New System.Drawing.Point(0, 0)
        Me.btn_simulations.Margin = New System.Windows.Forms.Padding(0)
        Me.btn_simulations.Name = "btn_simulations"
        Me.btn_simulations.Size = New System.Drawing.Size(300, 35)
        Me.btn_simulations.TabIndex = 140
        Me.btn_simulations.Text = "              Simulations"
        Me.btn_simulations.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_simulations.UseVisualStyleBackColor = False
        '
        'Panel_save_param
        '
        Me.Panel_save_param.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Panel_save_param.Controls.Add(Me.btn_default_param)
        Me.Panel_save_param.Controls.Add(Me.Label329)
        Me.Panel_save_param.Controls.Add(Me.btn_save_project)
        Me.Panel_save_param.Controls.Add(Me.Label330)
        Me.Panel_save_param.Controls.Add(Me.Label332)
        Me.Panel_save_param.Controls.Add(Me.btn_save_all_param)
        Me.Panel_save_param.Controls.Add(Me.Button23)
        Me.Panel_save_param.Controls.Add(Me.Btn_Save_Param)
        Me.Panel_save_param.Location = New System.Drawing.Point(3, 438)
        Me.Panel_save_param.Name = "Panel_save_param"
        Me.Panel_save_param.Size = New System.Drawing.Size(235, 13)
        Me.Panel_save_param.TabIndex = 143
        '
        'btn_default_param
        '
        Me.btn_default_param.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_default_param.BackgroundImage = CType(resources.GetObject("btn_default_param.BackgroundImage"), System.Drawing.Image)
        Me.btn_default_param.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_default_param.FlatAppearance.BorderSize = 0
        Me.btn_default_param.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_default_param.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_default_param.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_default_param.Location = New System.Drawing.Point(192, 69)
        Me.btn_default_param.Name = "btn_default_param"
        Me.btn_default_param.Size = New System.Drawing.Size(65, 65)
        Me.btn_default_param.TabIndex = 147
        Me.btn_default_param.UseVisualStyleBackColor = False
        '
        'Label329
        '
        Me.Label329.AutoSize = True
        Me.Label329.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label329.Location = New System.Drawing.Point(195, 141)
        Me.Label329.Name = "Label329"
        Me.Label329.Size = New System.Drawing.Size(59, 19)
        Me.Label329.TabIndex = 146
        Me.Label329.Text = "Default"
        '
        'btn_save_project
        '
        Me.btn_save_project.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_save_project.BackgroundImage = CType(resources.GetObject("btn_save_project.BackgroundImage"), System.Drawing.Image)
        Me.btn_save_project.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_save_project.FlatAppearance.BorderSize = 0
        Me.btn_save_project.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_save_project.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_save_project.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_save_project.Location = New System.Drawing.Point(104, 69)
        Me.btn_save_project.Name = "btn_save_project"
        Me.btn_save_project.Size = New System.Drawing.Size(65, 65)
        Me.btn_save_project.TabIndex = 144
        Me.btn_save_project.UseVisualStyleBackColor = False
        '
        'Label330
        '
        Me.Label330.AutoSize = True
        Me.Label330.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label330.Location = New System.Drawing.Point(28, 140)
        Me.Label330.Name = "Label330"
        Me.Label330.Size = New System.Drawing.Size(41, 19)
        Me.Label330.TabIndex = 142
        Me.Label330.Text = "Torvatro"
        '
        'Label332
        '
        Me.Label332.AutoSize = True
        Me.Label332.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label332.Location = New System.Drawing.Point(108, 140)
        Me.Label332.Name = "Label332"
        Me.Label332.Size = New System.Drawing.Size(57, 19)
        Me.Label332.TabIndex = 141
        Me.Label332.Text = "Project"
        '
        'btn_save_all_param
        '
        Me.btn_save_all_param.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_save_all_param.BackgroundImage = CType(resources.GetObject("btn_save_all_param.BackgroundImage"), System.Drawing.Image)
        Me.btn_save_all_param.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_save_all_param.FlatAppearance.BorderSize = 0
        Me.btn_save_all_param.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_save_all_param.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_save_all_param.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_save_all_param.Location = New System.Drawing.Point(16, 69)
        Me.btn_save_all_param.Name = "btn_save_all_param"
        Me.btn_save_all_param.Size = New System.Drawing.Size(65, 65)
        Me.btn_save_all_param.TabIndex = 143
        Me.btn_save_all_param.UseVisualStyleBackColor = False
        '
        'Button23
        '
        Me.Button23.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Button23.BackgroundImage = CType(resources.GetObject("Button23.BackgroundImage"), System.Drawing.Image)
        Me.Button23.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button23.FlatAppearance.BorderSize = 0
        Me.Button23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button23.ForeColor = System.Drawing.Color.White
        Me.Button23.Location = New System.Drawing.Point(162, 57)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(44, 31)
        Me.Button23.TabIndex = 409
        Me.Button23.UseVisualStyleBackColor = False
        '
        'Btn_Save_Param
        '
        Me.Btn_Save_Param.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Save_Param.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Save_Param.Dock = System.Windows.Forms.DockStyle.Top
        Me.Btn_Save_Param.FlatAppearance.BorderSize = 0
        Me.Btn_Save_Param.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_Save_Param.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Save_Param.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Save_Param.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Save_Param.Location = New System.Drawing.Point(0, 0)
        Me.Btn_Save_Param.Name = "Btn_Save_Param"
        Me.Btn_Save_Param.Size = New System.Drawing.Size(235, 37)
        Me.Btn_Save_Param.TabIndex = 139
        Me.Btn_Save_Param.Text = "Save Parameters"
        Me.Btn_Save_Param.UseVisualStyleBackColor = False
        '
        'Panel_Learning
        '
        Me.Panel_Learning.BackColor = System.Drawing.Color.Transparent
        Me.Panel_Learning.Controls.Add(Me.PictureBox26)
        Me.Panel_Learning.Controls.Add(Me.PictureBox27)
        Me.Panel_Learning.Controls.Add(Me.btn_Education_Miller)
        Me.Panel_Learning.Controls.Add(Me.btn_education)
        Me.Panel_Learning.Controls.Add(Me.btn_Learning)
        Me.Panel_Learning.Location = New System.Drawing.Point(3, 457)
        Me.Panel_Learning.Name = "Panel_Learning"
        Me.Panel_Learning.Size = New System.Drawing.Size(300, 45)
        Me.Panel_Learning.TabIndex = 148
        '
        'PictureBox26
        '
        Me.PictureBox26.BackgroundImage = My.Resources.Resources.Aluminium_3D
        Me.PictureBox26.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox26.Location = New System.Drawing.Point(0, 77)
        Me.PictureBox26.Name = "PictureBox26"
        Me.PictureBox26.Size = New System.Drawing.Size(61, 30)
        Me.PictureBox26.TabIndex = 472
        Me.PictureBox26.TabStop = False
        '
        'PictureBox27
        '
        Me.PictureBox27.BackgroundImage = My.Resources.Resources.Education_orientations
        Me.PictureBox27.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox27.Location = New System.Drawing.Point(0, 41)
        Me.PictureBox27.Name = "PictureBox27"
        Me.PictureBox27.Size = New System.Drawing.Size(61, 30)
        Me.PictureBox27.TabIndex = 473
        Me.PictureBox27.TabStop = False
        '
        'btn_Education_Miller
        '
        Me.btn_Education_Miller.BackColor = System.Drawing.Color.Transparent
        Me.btn_Education_Miller.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_Education_Miller.FlatAppearance.BorderSize = 0
        Me.btn_Education_Miller.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_Education_Miller.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btn_Education_Miller.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Education_Miller.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Education_Miller.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_Education_Miller.Location = New System.Drawing.Point(67, 77)
        Me.btn_Education_Miller.Name = "btn_Education_Miller"
        Me.btn_Education_Miller.Size = New System.Drawing.Size(233, 30)
        Me.btn_Education_Miller.TabIndex = 466
        Me.btn_Education_Miller.Text = "Miller Indices"
        Me.btn_Education_Miller.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Education_Miller.UseVisualStyleBackColor = False
        '
        'btn_education
        '
        Me.btn_education.BackColor = System.Drawing.Color.Transparent
        Me.btn_education.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_education.FlatAppearance.BorderSize = 0
        Me.btn_education.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_education.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btn_education.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_education.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_education.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_education.Location = New System.Drawing.Point(67, 41)
        Me.btn_education.Name = "btn_education"
        Me.btn_education.Size = New System.Drawing.Size(233, 30)
        Me.btn_education.TabIndex = 154
        Me.btn_education.Text = "Crystallographic Orientations"
        Me.btn_education.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_education.UseVisualStyleBackColor = False
        '
        'btn_Learning
        '
        Me.btn_Learning.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_Learning.BackgroundImage = My.Resources.Resources.MAIN_EDUCATIONAL
        Me.btn_Learning.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_Learning.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Learning.Dock = System.Windows.Forms.DockStyle.Top
        Me.btn_Learning.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btn_Learning.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_Learning.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Learning.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Learning.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btn_Learning.ForeColor = System.Drawing.Color.Gainsboro
        Me.btn_Learning.Location = New System.Drawing.Point(0, 0)
        Me.btn_Learning.Margin = New System.Windows.Forms.Padding(0)
        Me.btn_Learning.Name = "btn_Learning"
        Me.btn_Learning.Size = New System.Drawing.Size(300, 35)
        Me.btn_Learning.TabIndex = 139
        Me.btn_Learning.Text = "              Educational"
        Me.btn_Learning.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Learning.UseVisualStyleBackColor = False
        '
        'Panel_help
        '
        Me.Panel_help.BackColor = System.Drawing.Color.Transparent
        Me.Panel_help.Controls.Add(Me.PictureBox28)
        Me.Panel_help.Controls.Add(Me.PictureBox29)
        Me.Panel_help.Controls.Add(Me.PictureBox30)
        Me.Panel_help.Controls.Add(Me.PictureBox31)
        Me.Panel_help.Controls.Add(Me.Label29)
        Me.Panel_help.Controls.Add(Me.Label26)
        Me.Panel_help.Controls.Add(Me.btn_help_online)
        Me.Panel_help.Controls.Add(Me.btn_help_reference)
        Me.Panel_help.Controls.Add(Me.Button3)
        Me.Panel_help.Controls.Add(Me.Label25)
        Me.Panel_help.Controls.Add(Me.Label27)
        Me.Panel_help.Controls.Add(Me.Label36)
        Me.Panel_help.Controls.Add(Me.Label28)
        Me.Panel_help.Controls.Add(Me.btn_help_data)
        Me.Panel_help.Controls.Add(Me.btn_tuto_presentation)
        Me.Panel_help.Controls.Add(Me.btn_help_video)
        Me.Panel_help.Controls.Add(Me.btn_help_support)
        Me.Panel_help.Location = New System.Drawing.Point(3, 508)
        Me.Panel_help.Name = "Panel_help"
        Me.Panel_help.Size = New System.Drawing.Size(300, 50)
        Me.Panel_help.TabIndex = 146
        '
        'PictureBox28
        '
        Me.PictureBox28.BackgroundImage = My.Resources.Resources.help_21439
        Me.PictureBox28.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox28.Location = New System.Drawing.Point(0, 149)
        Me.PictureBox28.Name = "PictureBox28"
        Me.PictureBox28.Size = New System.Drawing.Size(61, 30)
        Me.PictureBox28.TabIndex = 472
        Me.PictureBox28.TabStop = False
        '
        'PictureBox29
        '
        Me.PictureBox29.BackgroundImage = My.Resources.Resources.pubs_journals_450
        Me.PictureBox29.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox29.Location = New System.Drawing.Point(0, 113)
        Me.PictureBox29.Name = "PictureBox29"
        Me.PictureBox29.Size = New System.Drawing.Size(61, 30)
        Me.PictureBox29.TabIndex = 473
        Me.PictureBox29.TabStop = False
        '
        'PictureBox30
        '
        Me.PictureBox30.BackgroundImage = My.Resources.Resources.database_data_20916
        Me.PictureBox30.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox30.Location = New System.Drawing.Point(0, 77)
        Me.PictureBox30.Name = "PictureBox30"
        Me.PictureBox30.Size = New System.Drawing.Size(61, 30)
        Me.PictureBox30.TabIndex = 474
        Me.PictureBox30.TabStop = False
        '
        'PictureBox31
        '
        Me.PictureBox31.BackgroundImage = My.Resources.Resources.bouton_youtube_carre
        Me.PictureBox31.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox31.Location = New System.Drawing.Point(0, 41)
        Me.PictureBox31.Name = "PictureBox31"
        Me.PictureBox31.Size = New System.Drawing.Size(61, 30)
        Me.PictureBox31.TabIndex = 475
        Me.PictureBox31.TabStop = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label29.Location = New System.Drawing.Point(240, 215)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(33, 17)
        Me.Label29.TabIndex = 147
        Me.Label29.Text = "help"
        Me.Label29.Visible = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label26.Location = New System.Drawing.Point(145, 215)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(72, 17)
        Me.Label26.TabIndex = 147
        Me.Label26.Text = "References"
        Me.Label26.Visible = False
        '
        'btn_help_online
        '
        Me.btn_help_online.BackColor = System.Drawing.Color.Transparent
        Me.btn_help_online.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_help_online.FlatAppearance.BorderSize = 0
        Me.btn_help_online.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_help_online.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btn_help_online.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_help_online.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_help_online.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_help_online.Location = New System.Drawing.Point(67, 149)
        Me.btn_help_online.Name = "btn_help_online"
        Me.btn_help_online.Size = New System.Drawing.Size(234, 30)
        Me.btn_help_online.TabIndex = 148
        Me.btn_help_online.Text = "Link to Website Help"
        Me.btn_help_online.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_help_online.UseVisualStyleBackColor = False
        '
        'btn_help_reference
        '
        Me.btn_help_reference.BackColor = System.Drawing.Color.Transparent
        Me.btn_help_reference.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_help_reference.FlatAppearance.BorderSize = 0
        Me.btn_help_reference.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_help_reference.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btn_help_reference.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_help_reference.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_help_reference.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_help_reference.Location = New System.Drawing.Point(67, 113)
        Me.btn_help_reference.Name = "btn_help_reference"
        Me.btn_help_reference.Size = New System.Drawing.Size(234, 30)
        Me.btn_help_reference.TabIndex = 148
        Me.btn_help_reference.Text = "References"
        Me.btn_help_reference.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_help_reference.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Location = New System.Drawing.Point(130, 204)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(65, 65)
        Me.Button3.TabIndex = 146
        Me.Button3.UseVisualStyleBackColor = False
        Me.Button3.Visible = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label25.Location = New System.Drawing.Point(89, 215)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(35, 17)
        Me.Label25.TabIndex = 141
        Me.Label25.Text = "Data"
        Me.Label25.Visible = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label27.Location = New System.Drawing.Point(147, 250)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(68, 19)
        Me.Label27.TabIndex = 145
        Me.Label27.Text = "Textures"
        Me.Label27.Visible = False
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label36.Location = New System.Drawing.Point(23, 255)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(125, 17)
        Me.Label36.TabIndex = 142
        Me.Label36.Text = "Tuto - Presentations"
        Me.Label36.Visible = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label28.Location = New System.Drawing.Point(13, 215)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(42, 17)
        Me.Label28.TabIndex = 142
        Me.Label28.Text = "Video"
        Me.Label28.Visible = False
        '
        'btn_help_data
        '
        Me.btn_help_data.BackColor = System.Drawing.Color.Transparent
        Me.btn_help_data.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_help_data.FlatAppearance.BorderSize = 0
        Me.btn_help_data.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_help_data.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btn_help_data.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_help_data.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_help_data.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_help_data.Location = New System.Drawing.Point(67, 77)
        Me.btn_help_data.Name = "btn_help_data"
        Me.btn_help_data.Size = New System.Drawing.Size(234, 30)
        Me.btn_help_data.TabIndex = 144
        Me.btn_help_data.Text = "Examples Database"
        Me.btn_help_data.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_help_data.UseVisualStyleBackColor = False
        '
        'btn_tuto_presentation
        '
        Me.btn_tuto_presentation.BackColor = System.Drawing.Color.Transparent
        Me.btn_tuto_presentation.BackgroundImage = My.Resources.Resources.tuto_bouton
        Me.btn_tuto_presentation.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_tuto_presentation.FlatAppearance.BorderSize = 0
        Me.btn_tuto_presentation.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_tuto_presentation.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_tuto_presentation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_tuto_presentation.Location = New System.Drawing.Point(60, 208)
        Me.btn_tuto_presentation.Name = "btn_tuto_presentation"
        Me.btn_tuto_presentation.Size = New System.Drawing.Size(49, 55)
        Me.btn_tuto_presentation.TabIndex = 144
        Me.btn_tuto_presentation.UseVisualStyleBackColor = False
        Me.btn_tuto_presentation.Visible = False
        '
        'btn_help_video
        '
        Me.btn_help_video.BackColor = System.Drawing.Color.Transparent
        Me.btn_help_video.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_help_video.FlatAppearance.BorderSize = 0
        Me.btn_help_video.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_help_video.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btn_help_video.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_help_video.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_help_video.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_help_video.Location = New System.Drawing.Point(67, 41)
        Me.btn_help_video.Name = "btn_help_video"
        Me.btn_help_video.Size = New System.Drawing.Size(234, 30)
        Me.btn_help_video.TabIndex = 144
        Me.btn_help_video.Text = "Links to Youtube Videos"
        Me.btn_help_video.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_help_video.UseVisualStyleBackColor = False
        '
        'btn_help_support
        '
        Me.btn_help_support.AutoSize = True
        Me.btn_help_support.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_help_support.BackgroundImage = My.Resources.Resources.MAIN_HELP
        Me.btn_help_support.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_help_support.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_help_support.Dock = System.Windows.Forms.DockStyle.Top
        Me.btn_help_support.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btn_help_support.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_help_support.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_help_support.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_help_support.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_help_support.ForeColor = System.Drawing.Color.Gainsboro
        Me.btn_help_support.Location = New System.Drawing.Point(0, 0)
        Me.btn_help_support.Margin = New System.Windows.Forms.Padding(0)
        Me.btn_help_support.Name = "btn_help_support"
        Me.btn_help_support.Size = New System.Drawing.Size(300, 35)
        Me.btn_help_support.TabIndex = 140
        Me.btn_help_support.Text = "              Help - Support"
        Me.btn_help_support.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_help_support.UseVisualStyleBackColor = False
        '
        'Panel_control
        '
        Me.Panel_control.Controls.Add(Me.PictureBox36)
        Me.Panel_control.Controls.Add(Me.PictureBox37)
        Me.Panel_control.Controls.Add(Me.PictureBox38)
        Me.Panel_control.Controls.Add(Me.PictureBox39)
        Me.Panel_control.Controls.Add(Me.PictureBox32)
        Me.Panel_control.Controls.Add(Me.PictureBox33)
        Me.Panel_control.Controls.Add(Me.PictureBox34)
        Me.Panel_control.Controls.Add(Me.PictureBox35)
        Me.Panel_control.Controls.Add(Me.Button6)
        Me.Panel_control.Controls.Add(Me.btn_Optical_Microscopy)
        Me.Panel_control.Controls.Add(Me.btn_Sheet_ecap)
        Me.Panel_control.Controls.Add(Me.btn_ECAE)
        Me.Panel_control.Controls.Add(Me.btn_nonos)
        Me.Panel_control.Controls.Add(Me.btn_pendule)
        Me.Panel_control.Controls.Add(Me.btn_laminoir)
        Me.Panel_control.Controls.Add(Me.btn_orange)
        Me.Panel_control.Controls.Add(Me.btn_detector_control)
        Me.Panel_control.Location = New System.Drawing.Point(3, 564)
        Me.Panel_control.Name = "Panel_control"
        Me.Panel_control.Size = New System.Drawing.Size(300, 146)
        Me.Panel_control.TabIndex = 145
        '
        'PictureBox36
        '
        Me.PictureBox36.BackgroundImage = My.Resources.Resources.CNC
        Me.PictureBox36.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox36.Location = New System.Drawing.Point(0, 295)
        Me.PictureBox36.Name = "PictureBox36"
        Me.PictureBox36.Size = New System.Drawing.Size(61, 30)
        Me.PictureBox36.TabIndex = 480
        Me.PictureBox36.TabStop = False
        '
        'PictureBox37
        '
        Me.PictureBox37.BackgroundImage = My.Resources.Resources.advacam_logo_blanc
        Me.PictureBox37.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox37.Location = New System.Drawing.Point(0, 259)
        Me.PictureBox37.Name = "PictureBox37"
        Me.PictureBox37.Size = New System.Drawing.Size(61, 30)
        Me.PictureBox37.TabIndex = 481
        Me.PictureBox37.TabStop = False
        '
        'PictureBox38
        '
        Me.PictureBox38.BackgroundImage = My.Resources.Resources.rolling
        Me.PictureBox38.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox38.Location = New System.Drawing.Point(0, 223)
        Me.PictureBox38.Name = "PictureBox38"
        Me.PictureBox38.Size = New System.Drawing.Size(61, 30)
        Me.PictureBox38.TabIndex = 482
        Me.PictureBox38.TabStop = False
        '
        'PictureBox39
        '
        Me.PictureBox39.BackgroundImage = My.Resources.Resources.ECAE
        Me.PictureBox39.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox39.Location = New System.Drawing.Point(1, 187)
        Me.PictureBox39.Name = "PictureBox39"
        Me.PictureBox39.Size = New System.Drawing.Size(61, 30)
        Me.PictureBox39.TabIndex = 483
        Me.PictureBox39.TabStop = False
        '
        'PictureBox32
        '
        Me.PictureBox32.BackgroundImage = My.Resources.Resources.MechanicalTesting
        Me.PictureBox32.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox32.Location = New System.Drawing.Point(0, 149)
        Me.PictureBox32.Name = "PictureBox32"
        Me.PictureBox32.Size = New System.Drawing.Size(61, 30)
        Me.PictureBox32.TabIndex = 476
        Me.PictureBox32.TabStop = False
        '
        'PictureBox33
        '
        Me.PictureBox33.BackgroundImage = My.Resources.Resources.lependulegros
        Me.PictureBox33.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox33.Location = New System.Drawing.Point(0, 113)
        Me.PictureBox33.Name = "PictureBox33"
        Me.PictureBox33.Size = New System.Drawing.Size(61, 30)
        Me.PictureBox33.TabIndex = 477
        Me.PictureBox33.TabStop = False
        '
        'PictureBox34
        '
        Me.PictureBox34.BackgroundImage = My.Resources.Resources.Orange_icon
        Me.PictureBox34.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox34.Location = New System.Drawing.Point(0, 77)
        Me.PictureBox34.Name = "PictureBox34"
        Me.PictureBox34.Size = New System.Drawing.Size(61, 30)
        Me.PictureBox34.TabIndex = 478
        Me.PictureBox34.TabStop = False
        '
        'PictureBox35
        '
        Me.PictureBox35.BackgroundImage = My.Resources.Resources.optical
        Me.PictureBox35.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox35.Location = New System.Drawing.Point(0, 41)
        Me.PictureBox35.Name = "PictureBox35"
        Me.PictureBox35.Size = New System.Drawing.Size(61, 30)
        Me.PictureBox35.TabIndex = 479
        Me.PictureBox35.TabStop = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Transparent
        Me.Button6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button6.FlatAppearance.BorderSize = 0
        Me.Button6.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button6.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Button6.Location = New System.Drawing.Point(67, 295)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(233, 30)
        Me.Button6.TabIndex = 164
        Me.Button6.Text = "Computer Numerical Control"
        Me.Button6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button6.UseVisualStyleBackColor = False
        '
        'btn_Optical_Microscopy
        '
        Me.btn_Optical_Microscopy.BackColor = System.Drawing.Color.Transparent
        Me.btn_Optical_Microscopy.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_Optical_Microscopy.FlatAppearance.BorderSize = 0
        Me.btn_Optical_Microscopy.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_Optical_Microscopy.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btn_Optical_Microscopy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Optical_Microscopy.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Optical_Microscopy.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_Optical_Microscopy.Location = New System.Drawing.Point(67, 41)
        Me.btn_Optical_Microscopy.Name = "btn_Optical_Microscopy"
        Me.btn_Optical_Microscopy.Size = New System.Drawing.Size(233, 30)
        Me.btn_Optical_Microscopy.TabIndex = 162
        Me.btn_Optical_Microscopy.Text = "Optical Microscopy"
        Me.btn_Optical_Microscopy.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Optical_Microscopy.UseVisualStyleBackColor = False
        '
        'btn_Sheet_ecap
        '
        Me.btn_Sheet_ecap.BackColor = System.Drawing.Color.Transparent
        Me.btn_Sheet_ecap.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_Sheet_ecap.FlatAppearance.BorderSize = 0
        Me.btn_Sheet_ecap.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_Sheet_ecap.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btn_Sheet_ecap.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Sheet_ecap.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Sheet_ecap.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_Sheet_ecap.Location = New System.Drawing.Point(67, 259)
        Me.btn_Sheet_ecap.Name = "btn_Sheet_ecap"
        Me.btn_Sheet_ecap.Size = New System.Drawing.Size(233, 30)
        Me.btn_Sheet_ecap.TabIndex = 158
        Me.btn_Sheet_ecap.Text = "Time Pix Detector"
        Me.btn_Sheet_ecap.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Sheet_ecap.UseVisualStyleBackColor = False
        '
        'btn_ECAE
        '
        Me.btn_ECAE.BackColor = System.Drawing.Color.Transparent
        Me.btn_ECAE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_ECAE.FlatAppearance.BorderSize = 0
        Me.btn_ECAE.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_ECAE.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btn_ECAE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ECAE.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_ECAE.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_ECAE.Location = New System.Drawing.Point(67, 187)
        Me.btn_ECAE.Name = "btn_ECAE"
        Me.btn_ECAE.Size = New System.Drawing.Size(233, 30)
        Me.btn_ECAE.TabIndex = 156
        Me.btn_ECAE.Text = "Equal Channel Angular Extrusion"
        Me.btn_ECAE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_ECAE.UseVisualStyleBackColor = False
        '
        'btn_nonos
        '
        Me.btn_nonos.BackColor = System.Drawing.Color.Transparent
        Me.btn_nonos.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_nonos.FlatAppearance.BorderSize = 0
        Me.btn_nonos.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_nonos.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btn_nonos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_nonos.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_nonos.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_nonos.Location = New System.Drawing.Point(67, 149)
        Me.btn_nonos.Name = "btn_nonos"
        Me.btn_nonos.Size = New System.Drawing.Size(233, 30)
        Me.btn_nonos.TabIndex = 152
        Me.btn_nonos.Text = "Tensile Testing"
        Me.btn_nonos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_nonos.UseVisualStyleBackColor = False
        '
        'btn_pendule
        '
        Me.btn_pendule.BackColor = System.Drawing.Color.Transparent
        Me.btn_pendule.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_pendule.FlatAppearance.BorderSize = 0
        Me.btn_pendule.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_pendule.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btn_pendule.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_pendule.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_pendule.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_pendule.Location = New System.Drawing.Point(67, 113)
        Me.btn_pendule.Name = "btn_pendule"
        Me.btn_pendule.Size = New System.Drawing.Size(233, 30)
        Me.btn_pendule.TabIndex = 150
        Me.btn_pendule.Text = "Pendulum"
        Me.btn_pendule.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_pendule.UseVisualStyleBackColor = False
        '
        'btn_laminoir
        '
        Me.btn_laminoir.BackColor = System.Drawing.Color.Transparent
        Me.btn_laminoir.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_laminoir.FlatAppearance.BorderSize = 0
        Me.btn_laminoir.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_laminoir.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btn_laminoir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_laminoir.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_laminoir.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_laminoir.Location = New System.Drawing.Point(67, 223)
        Me.btn_laminoir.Name = "btn_laminoir"
        Me.btn_laminoir.Size = New System.Drawing.Size(233, 30)
        Me.btn_laminoir.TabIndex = 150
        Me.btn_laminoir.Text = "Rolling"
        Me.btn_laminoir.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_laminoir.UseVisualStyleBackColor = False
        '
        'btn_orange
        '
        Me.btn_orange.BackColor = System.Drawing.Color.Transparent
        Me.btn_orange.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_orange.FlatAppearance.BorderSize = 0
        Me.btn_orange.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_orange.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btn_orange.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_orange.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_orange.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_orange.Location = New System.Drawing.Point(67, 77)
        Me.btn_orange.Name = "btn_orange"
        Me.btn_orange.Size = New System.Drawing.Size(233, 30)
        Me.btn_orange.TabIndex = 148
        Me.btn_orange.Text = "T.K.D. Detector"
        Me.btn_orange.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_orange.UseVisualStyleBackColor = False
        '
        'btn_detector_control
        '
        Me.btn_detector_control.AutoSize = True
        Me.btn_detector_control.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_detector_control.BackgroundImage = My.Resources.Resources.MAIN_INSTRUMENTS
        Me.btn_detector_control.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_detector_control.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_detector_control.Dock = System.Windows.Forms.DockStyle.Top
        Me.btn_detector_control.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btn_detector_control.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_detector_control.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_detector_control.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_detector_control.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_detector_control.ForeColor = System.Drawing.Color.Gainsboro
        Me.btn_detector_control.Location = New System.Drawing.Point(0, 0)
        Me.btn_detector_control.Name = "btn_detector_control"
        Me.btn_detector_control.Size = New System.Drawing.Size(300, 35)
        Me.btn_detector_control.TabIndex = 144
        Me.btn_detector_control.Text = "              Instruments and Controls"
        Me.btn_detector_control.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_detector_control.UseVisualStyleBackColor = False
    End Sub

End Class
