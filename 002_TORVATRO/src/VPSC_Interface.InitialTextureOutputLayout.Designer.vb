Partial Class VPSC_Interface
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VPSC_Interface))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title1 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        '
        'Btn_menu_RESULTS
        '
        Me.Btn_menu_RESULTS.Text = "Results"
        Me.Btn_menu_RESULTS.UseVisualStyleBackColor = True
        '
        'Tab_Control_VPSC
        '
        Me.Tab_Control_VPSC.Controls.Add(Me.TP_PARAMETRES)
        Me.Tab_Control_VPSC.Controls.Add(Me.TP_RESULTS)
        Me.Tab_Control_VPSC.Controls.Add(Me.TP_Autre_bouton)
        Me.Tab_Control_VPSC.ItemSize = New System.Drawing.Size(72, 21)
        Me.Tab_Control_VPSC.Location = New System.Drawing.Point(-6, 96)
        Me.Tab_Control_VPSC.Name = "Tab_Control_VPSC"
        Me.Tab_Control_VPSC.Padding = New System.Drawing.Point(0, 0)
        Me.Tab_Control_VPSC.SelectedIndex = 0
        Me.Tab_Control_VPSC.Size = New System.Drawing.Size(1306, 628)
        Me.Tab_Control_VPSC.TabIndex = 551
        '
        'TP_PARAMETRES
        '
        Me.TP_PARAMETRES.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TP_PARAMETRES.Controls.Add(Me.Panel2)
        Me.TP_PARAMETRES.Controls.Add(Me.Panel1)
        Me.TP_PARAMETRES.Controls.Add(Me.Panel12)
        Me.TP_PARAMETRES.Controls.Add(Me.Panel7)
        Me.TP_PARAMETRES.Controls.Add(Me.Panel10)
        Me.TP_PARAMETRES.Controls.Add(Me.ListView1)
        Me.TP_PARAMETRES.Controls.Add(Me.Btn_Run_Simu)
        Me.TP_PARAMETRES.Controls.Add(Me.PictureBox1)
        Me.TP_PARAMETRES.Controls.Add(Me.LinkLabel1)
        Me.TP_PARAMETRES.Controls.Add(Me.btn_default)
        Me.TP_PARAMETRES.Location = New System.Drawing.Point(4, 25)
        Me.TP_PARAMETRES.Name = "TP_PARAMETRES"
        Me.TP_PARAMETRES.Padding = New System.Windows.Forms.Padding(3)
        Me.TP_PARAMETRES.Size = New System.Drawing.Size(1298, 599)
        Me.TP_PARAMETRES.TabIndex = 0
        Me.TP_PARAMETRES.Text = "PARAMETRES"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel2.Controls.Add(Me.lbl_2_1)
        Me.Panel2.Controls.Add(Me.lbl_2_2)
        Me.Panel2.Controls.Add(Me.lbl_1_1)
        Me.Panel2.Controls.Add(Me.lbl_3_2)
        Me.Panel2.Controls.Add(Me.lbl_4_2)
        Me.Panel2.Controls.Add(Me.lbl_4_1)
        Me.Panel2.Controls.Add(Me.lbl_3_1)
        Me.Panel2.Controls.Add(Me.lbl_1_2)
        Me.Panel2.Controls.Add(Me.btn_REP_4)
        Me.Panel2.Controls.Add(Me.btn_REP_3)
        Me.Panel2.Controls.Add(Me.btn_REP_1)
        Me.Panel2.Controls.Add(Me.btn_REP_2)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Location = New System.Drawing.Point(619, 506)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(565, 79)
        Me.Panel2.TabIndex = 563
        '
        'lbl_2_1
        '
        Me.lbl_2_1.AutoSize = True
        Me.lbl_2_1.BackColor = System.Drawing.Color.Transparent
        Me.lbl_2_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_2_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_2_1.Location = New System.Drawing.Point(100, 40)
        Me.lbl_2_1.Name = "lbl_2_1"
        Me.lbl_2_1.Size = New System.Drawing.Size(15, 13)
        Me.lbl_2_1.TabIndex = 355
        Me.lbl_2_1.Text = "X"
        '
        'lbl_2_2
        '
        Me.lbl_2_2.AutoSize = True
        Me.lbl_2_2.BackColor = System.Drawing.Color.Transparent
        Me.lbl_2_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_2_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_2_2.Location = New System.Drawing.Point(85, 28)
        Me.lbl_2_2.Name = "lbl_2_2"
        Me.lbl_2_2.Size = New System.Drawing.Size(15, 13)
        Me.lbl_2_2.TabIndex = 356
        Me.lbl_2_2.Text = "Y"
        '
        'lbl_1_1
        '
        Me.lbl_1_1.AutoSize = True
        Me.lbl_1_1.BackColor = System.Drawing.Color.Transparent
        Me.lbl_1_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_1_1.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_1_1.Location = New System.Drawing.Point(37, 28)
        Me.lbl_1_1.Name = "lbl_1_1"
        Me.lbl_1_1.Size = New System.Drawing.Size(15, 13)
        Me.lbl_1_1.TabIndex = 357
        Me.lbl_1_1.Text = "X"
        '
        'lbl_3_2
        '
        Me.lbl_3_2.AutoSize = True
        Me.lbl_3_2.BackColor = System.Drawing.Color.Transparent
        Me.lbl_3_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_3_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_3_2.Location = New System.Drawing.Point(142, 51)
        Me.lbl_3_2.Name = "lbl_3_2"
        Me.lbl_3_2.Size = New System.Drawing.Size(15, 13)
        Me.lbl_3_2.TabIndex = 358
        Me.lbl_3_2.Text = "Y"
        '
        'lbl_4_2
        '
        Me.lbl_4_2.AutoSize = True
        Me.lbl_4_2.BackColor = System.Drawing.Color.Transparent
        Me.lbl_4_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_4_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_4_2.Location = New System.Drawing.Point(203, 39)
        Me.lbl_4_2.Name = "lbl_4_2"
        Me.lbl_4_2.Size = New System.Drawing.Size(15, 13)
        Me.lbl_4_2.TabIndex = 359
        Me.lbl_4_2.Text = "Y"
        '
        'lbl_4_1
        '
        Me.lbl_4_1.AutoSize = True
        Me.lbl_4_1.BackColor = System.Drawing.Color.Transparent
        Me.lbl_4_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_4_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_4_1.Location = New System.Drawing.Point(189, 52)
        Me.lbl_4_1.Name = "lbl_4_1"
        Me.lbl_4_1.Size = New System.Drawing.Size(15, 13)
        Me.lbl_4_1.TabIndex = 360
        Me.lbl_4_1.Text = "X"
        '
        'lbl_3_1
        '
        Me.lbl_3_1.AutoSize = True
        Me.lbl_3_1.BackColor = System.Drawing.Color.Transparent
        Me.lbl_3_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_3_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_3_1.Location = New System.Drawing.Point(127, 39)
        Me.lbl_3_1.Name = "lbl_3_1"
        Me.lbl_3_1.Size = New System.Drawing.Size(15, 13)
        Me.lbl_3_1.TabIndex = 361
        Me.lbl_3_1.Text = "X"
        '
        'lbl_1_2
        '
        Me.lbl_1_2.AutoSize = True
        Me.lbl_1_2.BackColor = System.Drawing.Color.Transparent
        Me.lbl_1_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_1_2.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_1_2.Location = New System.Drawing.Point(23, 40)
        Me.lbl_1_2.Name = "lbl_1_2"
        Me.lbl_1_2.Size = New System.Drawing.Size(15, 13)
        Me.lbl_1_2.TabIndex = 362
        Me.lbl_1_2.Text = "Y"
        '
        'btn_REP_4
        '
        Me.btn_REP_4.BackgroundImage = My.Resources.Resources._4_B
        Me.btn_REP_4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_REP_4.FlatAppearance.BorderSize = 0
        Me.btn_REP_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_REP_4.Location = New System.Drawing.Point(180, 28)
        Me.btn_REP_4.Name = "btn_REP_4"
        Me.btn_REP_4.Size = New System.Drawing.Size(35, 35)
        Me.btn_REP_4.TabIndex = 351
        Me.btn_REP_4.UseVisualStyleBackColor = True
        '
        'btn_REP_3
        '
        Me.btn_REP_3.BackgroundImage = My.Resources.Resources._3_B
        Me.btn_REP_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_REP_3.FlatAppearance.BorderSize = 0
        Me.btn_REP_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_REP_3.Location = New System.Drawing.Point(128, 28)
        Me.btn_REP_3.Name = "btn_REP_3"
        Me.btn_REP_3.Size = New System.Drawing.Size(35, 35)
        Me.btn_REP_3.TabIndex = 352
        Me.btn_REP_3.UseVisualStyleBackColor = True
        '
        'btn_REP_1
        '
        Me.btn_REP_1.BackgroundImage = My.Resources.Resources._1_V
        Me.btn_REP_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_REP_1.FlatAppearance.BorderSize = 0
        Me.btn_REP_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_REP_1.Location = New System.Drawing.Point(25, 28)
        Me.btn_REP_1.Name = "btn_REP_1"
        Me.btn_REP_1.Size = New System.Drawing.Size(35, 35)
        Me.btn_REP_1.TabIndex = 353
        Me.btn_REP_1.UseVisualStyleBackColor = True
        '
        'btn_REP_2
        '
        Me.btn_REP_2.BackgroundImage = My.Resources.Resources._2_B
        Me.btn_REP_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_REP_2.FlatAppearance.BorderSize = 0
        Me.btn_REP_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_REP_2.Location = New System.Drawing.Point(77, 28)
        Me.btn_REP_2.Name = "btn_REP_2"
        Me.btn_REP_2.Size = New System.Drawing.Size(35, 35)
        Me.btn_REP_2.TabIndex = 354
        Me.btn_REP_2.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label14.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label14.Location = New System.Drawing.Point(0, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(565, 19)
        Me.Label14.TabIndex = 42
        Me.Label14.Text = "Projection Frame"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel1.Controls.Add(Me.TB_sim_name)
        Me.Panel1.Controls.Add(Me.Label366)
        Me.Panel1.Controls.Add(Me.btn_loadh5)
        Me.Panel1.Controls.Add(Me.lbl_outputdir)
        Me.Panel1.Controls.Add(Me.btn_folder_output)
        Me.Panel1.Controls.Add(Me.RB_Init_Texture_singleOR)
        Me.Panel1.Controls.Add(Me.Panel_single_orientation_texture)
        Me.Panel1.Controls.Add(Me.Panel_random_texture)
        Me.Panel1.Controls.Add(Me.Panel_load_texture)
        Me.Panel1.Controls.Add(Me.RB_Init_Texture_Laod)
        Me.Panel1.Controls.Add(Me.Panel_texture_ini)
        Me.Panel1.Controls.Add(Me.RB_Init_Texture_random)
        Me.Panel1.Controls.Add(Me.Label28)
        Me.Panel1.Location = New System.Drawing.Point(619, 8)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(565, 495)
        Me.Panel1.TabIndex = 493
        '
        'TB_sim_name
        '
        Me.TB_sim_name.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_sim_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_sim_name.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_sim_name.Location = New System.Drawing.Point(403, 99)
        Me.TB_sim_name.Name = "TB_sim_name"
        Me.TB_sim_name.Size = New System.Drawing.Size(155, 20)
        Me.TB_sim_name.TabIndex = 568
        Me.TB_sim_name.Text = "Simulation 1"
        Me.TB_sim_name.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label366
        '
        Me.Label366.AutoSize = True
        Me.Label366.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label366.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label366.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label366.Location = New System.Drawing.Point(327, 101)
        Me.Label366.Name = "Label366"
        Me.Label366.Size = New System.Drawing.Size(70, 15)
        Me.Label366.TabIndex = 567
        Me.Label366.Text = "Sim. Name:"
        '
        'btn_loadh5
        '
        Me.btn_loadh5.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_loadh5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_loadh5.FlatAppearance.BorderSize = 0
        Me.btn_loadh5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_loadh5.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_loadh5.ForeColor = System.Drawing.Color.White
        Me.btn_loadh5.Location = New System.Drawing.Point(132, 95)
        Me.btn_loadh5.Name = "btn_loadh5"
        Me.btn_loadh5.Size = New System.Drawing.Size(187, 24)
        Me.btn_loadh5.TabIndex = 566
        Me.btn_loadh5.Text = "Load h5atex to store the reuslt"
        Me.btn_loadh5.UseVisualStyleBackColor = False
        '
        'lbl_outputdir
        '
        Me.lbl_outputdir.AutoSize = True
        Me.lbl_outputdir.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_outputdir.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_outputdir.Location = New System.Drawing.Point(24, 127)
        Me.lbl_outputdir.Name = "lbl_outputdir"
        Me.lbl_outputdir.Size = New System.Drawing.Size(102, 15)
        Me.lbl_outputdir.TabIndex = 564
        Me.lbl_outputdir.Text = "Output Directory"
        '
        'btn_folder_output
        '
        Me.btn_folder_output.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_folder_output.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_folder_output.FlatAppearance.BorderSize = 0
        Me.btn_folder_output.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_folder_output.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_folder_output.ForeColor = System.Drawing.Color.White
        Me.btn_folder_output.Location = New System.Drawing.Point(23, 95)
        Me.btn_folder_output.Name = "btn_folder_output"
        Me.btn_folder_output.Size = New System.Drawing.Size(103, 24)
        Me.btn_folder_output.TabIndex = 563
        Me.btn_folder_output.Text = "Output Directory"
        Me.btn_folder_output.UseVisualStyleBackColor = False
        '
        'RB_Init_Texture_singleOR
        '
        Me.RB_Init_Texture_singleOR.AutoSize = True
        Me.RB_Init_Texture_singleOR.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Init_Texture_singleOR.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Init_Texture_singleOR.Location = New System.Drawing.Point(24, 69)
        Me.RB_Init_Texture_singleOR.Name = "RB_Init_Texture_singleOR"
        Me.RB_Init_Texture_singleOR.Size = New System.Drawing.Size(126, 19)
        Me.RB_Init_Texture_singleOR.TabIndex = 562
        Me.RB_Init_Texture_singleOR.Text = "Single Orientation"
        Me.RB_Init_Texture_singleOR.UseVisualStyleBackColor = True
        '
        'Panel_single_orientation_texture
        '
        Me.Panel_single_orientation_texture.Controls.Add(Me.lbl_from_euler)
        Me.Panel_single_orientation_texture.Controls.Add(Me.NUD_phi2)
        Me.Panel_single_orientation_texture.Controls.Add(Me.NUD_phi0)
        Me.Panel_single_orientation_texture.Controls.Add(Me.NUD_phi1)
        Me.Panel_single_orientation_texture.Location = New System.Drawing.Point(294, 14)
        Me.Panel_single_orientation_texture.Name = "Panel_single_orientation_texture"
        Me.Panel_single_orientation_texture.Size = New System.Drawing.Size(379, 53)
        Me.Panel_single_orientation_texture.TabIndex = 561
        '
        'lbl_from_euler
        '
        Me.lbl_from_euler.AutoSize = True
        Me.lbl_from_euler.BackColor = System.Drawing.Color.Transparent
        Me.lbl_from_euler.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_from_euler.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lbl_from_euler.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_from_euler.Location = New System.Drawing.Point(7, 19)
        Me.lbl_from_euler.Name = "lbl_from_euler"
        Me.lbl_from_euler.Size = New System.Drawing.Size(72, 19)
        Me.lbl_from_euler.TabIndex = 558
        Me.lbl_from_euler.Text = "f1, f, f2:"
        Me.lbl_from_euler.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUD_phi2
        '
        Me.NUD_phi2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_phi2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_phi2.DecimalPlaces = 1
        Me.NUD_phi2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_phi2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_phi2.Location = New System.Drawing.Point(273, 19)
        Me.NUD_phi2.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_phi2.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NUD_phi2.Name = "NUD_phi2"
        Me.NUD_phi2.Size = New System.Drawing.Size(90, 20)
        Me.NUD_phi2.TabIndex = 561
        Me.NUD_phi2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_phi0
        '
        Me.NUD_phi0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_phi0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_phi0.DecimalPlaces = 1
        Me.NUD_phi0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_phi0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_phi0.Location = New System.Drawing.Point(178, 19)
        Me.NUD_phi0.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_phi0.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NUD_phi0.Name = "NUD_phi0"
        Me.NUD_phi0.Size = New System.Drawing.Size(90, 20)
        Me.NUD_phi0.TabIndex = 560
        Me.NUD_phi0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_phi0.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'NUD_phi1
        '
        Me.NUD_phi1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_phi1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_phi1.DecimalPlaces = 1
        Me.NUD_phi1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_phi1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_phi1.Location = New System.Drawing.Point(83, 19)
        Me.NUD_phi1.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_phi1.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NUD_phi1.Name = "NUD_phi1"
        Me.NUD_phi1.Size = New System.Drawing.Size(90, 20)
        Me.NUD_phi1.TabIndex = 559
        Me.NUD_phi1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_phi1.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Panel_random_texture
        '
        Me.Panel_random_texture.Controls.Add(Me.Label318)
        Me.Panel_random_texture.Controls.Add(Me.NuD_generate_Random)
        Me.Panel_random_texture.Controls.Add(Me.btn_genare_random)
        Me.Panel_random_texture.Location = New System.Drawing.Point(174, 33)
        Me.Panel_random_texture.Name = "Panel_random_texture"
        Me.Panel_random_texture.Size = New System.Drawing.Size(306, 53)
        Me.Panel_random_texture.TabIndex = 560
        '
        'Label318
        '
        Me.Label318.AutoSize = True
        Me.Label318.Font = New System.Drawing.Font("Candara", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label318.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label318.Location = New System.Drawing.Point(22, 19)
        Me.Label318.Name = "Label318"
        Me.Label318.Size = New System.Drawing.Size(123, 17)
        Me.Label318.TabIndex = 557
        Me.Label318.Text = "Nb of Orientations:"
        '
        'NuD_generate_Random
        '
        Me.NuD_generate_Random.BackColor = System.Drawing.Color.DodgerBlue
        Me.NuD_generate_Random.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NuD_generate_Random.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NuD_generate_Random.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NuD_generate_Random.Location = New System.Drawing.Point(156, 18)
        Me.NuD_generate_Random.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.NuD_generate_Random.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NuD_generate_Random.Name = "NuD_generate_Random"
        Me.NuD_generate_Random.Size = New System.Drawing.Size(81, 20)
        Me.NuD_generate_Random.TabIndex = 558
        Me.NuD_generate_Random.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NuD_generate_Random.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'btn_genare_random
        '
        Me.btn_genare_random.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_genare_random.BackgroundImage = My.Resources.Resources.play3_ghost
        Me.btn_genare_random.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_genare_random.FlatAppearance.BorderSize = 0
        Me.btn_genare_random.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_genare_random.ForeColor = System.Drawing.Color.White
        Me.btn_genare_random.Location = New System.Drawing.Point(259, 2)
        Me.btn_genare_random.Name = "btn_genare_random"
        Me.btn_genare_random.Size = New System.Drawing.Size(44, 48)
        Me.btn_genare_random.TabIndex = 462
        Me.btn_genare_random.UseVisualStyleBackColor = False
        '
        'Panel_load_texture
        '
        Me.Panel_load_texture.Controls.Add(Me.Btn_Open_import)
        Me.Panel_load_texture.Controls.Add(Me.Label_file_input)
        Me.Panel_load_texture.Location = New System.Drawing.Point(145, 17)
        Me.Panel_load_texture.Name = "Panel_load_texture"
        Me.Panel_load_texture.Size = New System.Drawing.Size(374, 59)
        Me.Panel_load_texture.TabIndex = 559
        '
        'Btn_Open_import
        '
        Me.Btn_Open_import.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Btn_Open_import.BackgroundImage = My.Resources.Resources.box_add_bleu
        Me.Btn_Open_import.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Open_import.FlatAppearance.BorderSize = 0
        Me.Btn_Open_import.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Open_import.ForeColor = System.Drawing.Color.White
        Me.Btn_Open_import.Location = New System.Drawing.Point(6, 5)
        Me.Btn_Open_import.Name = "Btn_Open_import"
        Me.Btn_Open_import.Size = New System.Drawing.Size(48, 50)
        Me.Btn_Open_import.TabIndex = 464
        Me.Btn_Open_import.UseVisualStyleBackColor = False
        '
        'RB_Init_Texture_Laod
        '
        Me.RB_Init_Texture_Laod.AutoSize = True
        Me.RB_Init_Texture_Laod.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Init_Texture_Laod.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Init_Texture_Laod.Location = New System.Drawing.Point(24, 48)
        Me.RB_Init_Texture_Laod.Name = "RB_Init_Texture_Laod"
        Me.RB_Init_Texture_Laod.Size = New System.Drawing.Size(98, 19)
        Me.RB_Init_Texture_Laod.TabIndex = 329
        Me.RB_Init_Texture_Laod.Text = "Load Texture"
        Me.RB_Init_Texture_Laod.UseVisualStyleBackColor = True
        '
        'Panel_texture_ini
        '
        Me.Panel_texture_ini.Controls.Add(Me.Label27)
        Me.Panel_texture_ini.Controls.Add(Me.lbl_nbgrain)
        Me.Panel_texture_ini.Controls.Add(Me.PB_exp2)
        Me.Panel_texture_ini.Controls.Add(Me.NUD_exp2_l)
        Me.Panel_texture_ini.Controls.Add(Me.NUD_exp2_h)
        Me.Panel_texture_ini.Controls.Add(Me.NUD_exp2_k)
        Me.Panel_texture_ini.Controls.Add(Me.Label6)
        Me.Panel_texture_ini.Controls.Add(Me.NUD_oneover_exp)
        Me.Panel_texture_ini.Controls.Add(Me.PB_exp1)
        Me.Panel_texture_ini.Controls.Add(Me.NUD_exp1_l)
        Me.Panel_texture_ini.Controls.Add(Me.NUD_exp1_h)
        Me.Panel_texture_ini.Controls.Add(Me.NUD_exp1_k)
        Me.Panel_texture_ini.Controls.Add(Me.Label4)
        Me.Panel_texture_ini.Location = New System.Drawing.Point(6, 150)
        Me.Panel_texture_ini.Name = "Panel_texture_ini"
        Me.Panel_texture_ini.Size = New System.Drawing.Size(552, 340)
        Me.Panel_texture_ini.TabIndex = 556
        Me.Panel_texture_ini.Visible = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label27.Location = New System.Drawing.Point(14, 316)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(63, 15)
        Me.Label27.TabIndex = 555
        Me.Label27.Text = "Plot Every"
        '
        'lbl_nbgrain
        '
        Me.lbl_nbgrain.AutoSize = True
        Me.lbl_nbgrain.BackColor = System.Drawing.Color.Transparent
        Me.lbl_nbgrain.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_nbgrain.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_nbgrain.Location = New System.Drawing.Point(11, 6)
        Me.lbl_nbgrain.Name = "lbl_nbgrain"
        Me.lbl_nbgrain.Size = New System.Drawing.Size(70, 15)
        Me.lbl_nbgrain.TabIndex = 554
        Me.lbl_nbgrain.Text = "5000 grains"
        Me.lbl_nbgrain.Visible = False
        '
        'PB_exp2
        '
        Me.PB_exp2.Location = New System.Drawing.Point(289, 58)
        Me.PB_exp2.Name = "PB_exp2"
        Me.PB_exp2.Size = New System.Drawing.Size(249, 249)
        Me.PB_exp2.TabIndex = 553
        Me.PB_exp2.TabStop = False
        '
        'NUD_exp2_l
        '
        Me.NUD_exp2_l.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_exp2_l.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_exp2_l.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_exp2_l.Location = New System.Drawing.Point(423, 28)
        Me.NUD_exp2_l.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NUD_exp2_l.Minimum = New Decimal(New Integer() {500, 0, 0, -2147483648})
        Me.NUD_exp2_l.Name = "NUD_exp2_l"
        Me.NUD_exp2_l.Size = New System.Drawing.Size(46, 20)
        Me.NUD_exp2_l.TabIndex = 549
        Me.NUD_exp2_l.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_exp2_h
        '
        Me.NUD_exp2_h.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_exp2_h.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_exp2_h.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_exp2_h.Location = New System.Drawing.Point(323, 28)
        Me.NUD_exp2_h.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NUD_exp2_h.Minimum = New Decimal(New Integer() {500, 0, 0, -2147483648})
        Me.NUD_exp2_h.Name = "NUD_exp2_h"
        Me.NUD_exp2_h.Size = New System.Drawing.Size(46, 20)
        Me.NUD_exp2_h.TabIndex = 547
        Me.NUD_exp2_h.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_exp2_h.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_exp2_k
        '
        Me.NUD_exp2_k.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_exp2_k.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_exp2_k.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_exp2_k.Location = New System.Drawing.Point(373, 28)
        Me.NUD_exp2_k.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NUD_exp2_k.Minimum = New Decimal(New Integer() {500, 0, 0, -2147483648})
        Me.NUD_exp2_k.Name = "NUD_exp2_k"
        Me.NUD_exp2_k.Size = New System.Drawing.Size(46, 20)
        Me.NUD_exp2_k.TabIndex = 548
        Me.NUD_exp2_k.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_exp2_k.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(296, 31)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(23, 15)
        Me.Label6.TabIndex = 546
        Me.Label6.Text = "hkl"
        '
        'NUD_oneover_exp
        '
        Me.NUD_oneover_exp.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_oneover_exp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_oneover_exp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_oneover_exp.Location = New System.Drawing.Point(85, 315)
        Me.NUD_oneover_exp.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NUD_oneover_exp.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_oneover_exp.Name = "NUD_oneover_exp"
        Me.NUD_oneover_exp.Size = New System.Drawing.Size(55, 20)
        Me.NUD_oneover_exp.TabIndex = 545
        Me.NUD_oneover_exp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_oneover_exp.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'PB_exp1
        '
        Me.PB_exp1.Location = New System.Drawing.Point(14, 58)
        Me.PB_exp1.Name = "PB_exp1"
        Me.PB_exp1.Size = New System.Drawing.Size(249, 249)
        Me.PB_exp1.TabIndex = 543
        Me.PB_exp1.TabStop = False
        '
        'NUD_exp1_l
        '
        Me.NUD_exp1_l.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_exp1_l.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_exp1_l.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_exp1_l.Location = New System.Drawing.Point(137, 28)
        Me.NUD_exp1_l.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NUD_exp1_l.Minimum = New Decimal(New Integer() {500, 0, 0, -2147483648})
        Me.NUD_exp1_l.Name = "NUD_exp1_l"
        Me.NUD_exp1_l.Size = New System.Drawing.Size(46, 20)
        Me.NUD_exp1_l.TabIndex = 539
        Me.NUD_exp1_l.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_exp1_l.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_exp1_h
        '
        Me.NUD_exp1_h.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_exp1_h.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_exp1_h.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_exp1_h.Location = New System.Drawing.Point(37, 28)
        Me.NUD_exp1_h.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NUD_exp1_h.Minimum = New Decimal(New Integer() {500, 0, 0, -2147483648})
        Me.NUD_exp1_h.Name = "NUD_exp1_h"
        Me.NUD_exp1_h.Size = New System.Drawing.Size(46, 20)
        Me.NUD_exp1_h.TabIndex = 537
        Me.NUD_exp1_h.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_exp1_h.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_exp1_k
        '
        Me.NUD_exp1_k.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_exp1_k.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_exp1_k.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_exp1_k.Location = New System.Drawing.Point(87, 28)
        Me.NUD_exp1_k.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NUD_exp1_k.Minimum = New Decimal(New Integer() {500, 0, 0, -2147483648})
        Me.NUD_exp1_k.Name = "NUD_exp1_k"
        Me.NUD_exp1_k.Size = New System.Drawing.Size(46, 20)
        Me.NUD_exp1_k.TabIndex = 538
        Me.NUD_exp1_k.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_exp1_k.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(10, 31)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 15)
        Me.Label4.TabIndex = 536
        Me.Label4.Text = "hkl"
        '
        'RB_Init_Texture_random
        '
        Me.RB_Init_Texture_random.AutoSize = True
        Me.RB_Init_Texture_random.Checked = True
        Me.RB_Init_Texture_random.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Init_Texture_random.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Init_Texture_random.Location = New System.Drawing.Point(24, 27)
        Me.RB_Init_Texture_random.Name = "RB_Init_Texture_random"
        Me.RB_Init_Texture_random.Size = New System.Drawing.Size(144, 19)
        Me.RB_Init_Texture_random.TabIndex = 329
        Me.RB_Init_Texture_random.TabStop = True
        Me.RB_Init_Texture_random.Text = "Use Random Rexture"
        Me.RB_Init_Texture_random.UseVisualStyleBackColor = True
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label28.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label28.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label28.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label28.Location = New System.Drawing.Point(0, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(565, 19)
        Me.Label28.TabIndex = 42
        Me.Label28.Text = "Load Initial Textures"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_Run_Simu
        '
        Me.Btn_Run_Simu.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Run_Simu.BackgroundImage = My.Resources.Resources.play3_ghost
        Me.Btn_Run_Simu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Run_Simu.FlatAppearance.BorderSize = 0
        Me.Btn_Run_Simu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Run_Simu.ForeColor = System.Drawing.Color.White
        Me.Btn_Run_Simu.Location = New System.Drawing.Point(1192, 22)
        Me.Btn_Run_Simu.Name = "Btn_Run_Simu"
        Me.Btn_Run_Simu.Size = New System.Drawing.Size(90, 563)
        Me.Btn_Run_Simu.TabIndex = 462
        Me.Btn_Run_Simu.UseVisualStyleBackColor = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(324, 563)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 475
        Me.PictureBox1.TabStop = False
        '
        'TP_RESULTS
        '
        Me.TP_RESULTS.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TP_RESULTS.Controls.Add(Me.Panel_Yieldstress_results)
        Me.TP_RESULTS.Controls.Add(Me.Panel_texture_evol)
        Me.TP_RESULTS.Controls.Add(Me.Panel_Lankford_results)
        Me.TP_RESULTS.Controls.Add(Me.Panel_simu_evol)
        Me.TP_RESULTS.Location = New System.Drawing.Point(4, 25)
        Me.TP_RESULTS.Name = "TP_RESULTS"
        Me.TP_RESULTS.Size = New System.Drawing.Size(1298, 599)
        Me.TP_RESULTS.TabIndex = 4
        Me.TP_RESULTS.Text = "RESULTS"
        '
        'Panel_Yieldstress_results
        '
        Me.Panel_Yieldstress_results.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel_Yieldstress_results.Controls.Add(Me.DataGridView_Yieldstress)
        Me.Panel_Yieldstress_results.Controls.Add(Me.Chart_Yieldstress)
        Me.Panel_Yieldstress_results.Location = New System.Drawing.Point(1089, 13)
        Me.Panel_Yieldstress_results.Name = "Panel_Yieldstress_results"
        Me.Panel_Yieldstress_results.Size = New System.Drawing.Size(252, 114)
        Me.Panel_Yieldstress_results.TabIndex = 494
        '
        'DataGridView_Yieldstress
        '
        Me.DataGridView_Yieldstress.AllowUserToAddRows = False
        Me.DataGridView_Yieldstress.AllowUserToDeleteRows = False
        Me.DataGridView_Yieldstress.AllowUserToResizeColumns = False
        Me.DataGridView_Yieldstress.AllowUserToResizeRows = False
        Me.DataGridView_Yieldstress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView_Yieldstress.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.DataGridView_Yieldstress.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView_Yieldstress.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView_Yieldstress.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Yieldstress.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView_Yieldstress.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Yieldstress.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView_Yieldstress.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView_Yieldstress.EnableHeadersVisualStyles = False
        Me.DataGridView_Yieldstress.GridColor = System.Drawing.Color.White
        Me.DataGridView_Yieldstress.Location = New System.Drawing.Point(-259, 20)
        Me.DataGridView_Yieldstress.Name = "DataGridView_Yieldstress"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Yieldstress.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView_Yieldstress.RowHeadersVisible = False
        Me.DataGridView_Yieldstress.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.DataGridView_Yieldstress.RowsDefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridView_Yieldstress.Size = New System.Drawing.Size(400, 68)
        Me.DataGridView_Yieldstress.TabIndex = 492
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle19.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle19
        Me.DataGridViewTextBoxColumn3.HeaderText = "#1"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 50
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle20.ForeColor = System.Drawing.Color.GreenYellow
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle20
        Me.DataGridViewTextBoxColumn4.HeaderText = "#2"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Width = 50
        '
        'Chart_Yieldstress
        '
        Me.Chart_Yieldstress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Chart_Yieldstress.BackColor = System.Drawing.Color.Transparent
        ChartArea1.AlignmentOrientation = System.Windows.Forms.DataVisualization.Charting.AreaAlignmentOrientations.Horizontal
        ChartArea1.AxisX.IsLabelAutoFit = False
        ChartArea1.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea1.AxisX.LabelAutoFitMinFontSize = 8
        ChartArea1.AxisX.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.MajorGrid.Enabled = False
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX2.IsLabelAutoFit = False
        ChartArea1.AxisX2.LabelAutoFitMaxFontSize = 8
        ChartArea1.AxisX2.LabelAutoFitMinFontSize = 8
        ChartArea1.AxisX2.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX2.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX2.MajorGrid.Enabled = False
        ChartArea1.AxisX2.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX2.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX2.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX2.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX2.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.IsLabelAutoFit = False
        ChartArea1.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea1.AxisY.LabelAutoFitMinFontSize = 8
        ChartArea1.AxisY.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea1.AxisY.MajorGrid.LineWidth = 0
        ChartArea1.AxisY.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.MajorTickMark.Size = 0!
        ChartArea1.AxisY.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.MinorGrid.LineWidth = 0
        ChartArea1.AxisY.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.MinorTickMark.Size = 0!
        ChartArea1.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.IsLabelAutoFit = False
        ChartArea1.AxisY2.LabelAutoFitMaxFontSize = 8
        ChartArea1.AxisY2.LabelAutoFitMinFontSize = 8
        ChartArea1.AxisY2.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.MajorGrid.Enabled = False
        ChartArea1.AxisY2.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.BackColor = System.Drawing.Color.Transparent
        ChartArea1.BackSecondaryColor = System.Drawing.Color.Black
        ChartArea1.BorderColor = System.Drawing.Color.Transparent
        ChartArea1.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea1.BorderWidth = 0
        ChartArea1.Name = "ChartArea1"
        ChartArea1.Position.Auto = False
        ChartArea1.Position.Height = 94.0!
        ChartArea1.Position.Width = 94.0!
        ChartArea1.Position.X = 3.0!
        ChartArea1.Position.Y = 5.0!
        Me.Chart_Yieldstress.ChartAreas.Add(ChartArea1)
        Me.Chart_Yieldstress.Location = New System.Drawing.Point(16, 12)
        Me.Chart_Yieldstress.Name = "Chart_Yieldstress"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series1.Name = "Series1"
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series2.Name = "Series2"
        Series3.ChartArea = "ChartArea1"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series3.Name = "Series3"
        Me.Chart_Yieldstress.Series.Add(Series1)
        Me.Chart_Yieldstress.Series.Add(Series2)
        Me.Chart_Yieldstress.Series.Add(Series3)
        Me.Chart_Yieldstress.Size = New System.Drawing.Size(608, 92)
        Me.Chart_Yieldstress.TabIndex = 489
        Me.Chart_Yieldstress.Text = "Chart1"
        Title1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title1.Name = "Title1"
        Me.Chart_Yieldstress.Titles.Add(Title1)
        '
        'TP_Autre_bouton
        '
        Me.TP_Autre_bouton.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TP_Autre_bouton.Controls.Add(Me.Panel13)
        Me.TP_Autre_bouton.Controls.Add(Me.Panel17)
        Me.TP_Autre_bouton.Controls.Add(Me.CB_movie)
        Me.TP_Autre_bouton.Controls.Add(Me.Label24)
        Me.TP_Autre_bouton.Controls.Add(Me.Label16)
        Me.TP_Autre_bouton.Controls.Add(Me.PB_ini1)
        Me.TP_Autre_bouton.Controls.Add(Me.PB_ini2)
        Me.TP_Autre_bouton.Controls.Add(Me.DataGridView1)
        Me.TP_Autre_bouton.Controls.Add(Me.Label_lasym)
        Me.TP_Autre_bouton.Controls.Add(Me.Button1)
        Me.TP_Autre_bouton.Location = New System.Drawing.Point(4, 25)
        Me.TP_Autre_bouton.Name = "TP_Autre_bouton"
        Me.TP_Autre_bouton.Size = New System.Drawing.Size(1298, 599)
        Me.TP_Autre_bouton.TabIndex = 5
        Me.TP_Autre_bouton.Text = "TP_Autre_bouton"
        '
        'Panel13
        '
        Me.Panel13.Controls.Add(Me.NUD_sim2_L)
        Me.Panel13.Controls.Add(Me.Label31)
        Me.Panel13.Controls.Add(Me.NUD_sim2_K)
        Me.Panel13.Controls.Add(Me.NUD_sim2_H)
        Me.Panel13.Controls.Add(Me.PB_FDP2)
        Me.Panel13.Location = New System.Drawing.Point(656, 104)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(463, 377)
        Me.Panel13.TabIndex = 566
        '
        'Panel17
        '
        Me.Panel17.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel17.Controls.Add(Me.Panel_from_disor)
        Me.Panel17.Controls.Add(Me.CB_from_disor)
        Me.Panel17.Controls.Add(Me.Label35)
        Me.Panel17.Controls.Add(Me.CB_add_second_orientation)
        Me.Panel17.Controls.Add(Me.Label36)
        Me.Panel17.Controls.Add(Me.btn_color_face_or2)
        Me.Panel17.Controls.Add(Me.btn_color_face_or1)
        Me.Panel17.Controls.Add(Me.CB_show_sample)
        Me.Panel17.Controls.Add(Me.CB_show_axes)
        Me.Panel17.Controls.Add(Me.NUD_faces_transparency)
        Me.Panel17.Controls.Add(Me.Label37)
        Me.Panel17.Controls.Add(Me.NUD_Atom_Transparency)
        Me.Panel17.Controls.Add(Me.Label38)
        Me.Panel17.Controls.Add(Me.Label80)
        Me.Panel17.Controls.Add(Me.CB_showarrete)
        Me.Panel17.Controls.Add(Me.CB_showface)
        Me.Panel17.Controls.Add(Me.CB_ShowAtoms)
        Me.Panel17.Controls.Add(Me.NUD_Taille_Atome)
        Me.Panel17.Controls.Add(Me.Label39)
        Me.Panel17.Controls.Add(Me.CmB_Draw_Quality)
        Me.Panel17.Controls.Add(Me.Label40)
        Me.Panel17.Controls.Add(Me.NUD_Edges_Size)
        Me.Panel17.Controls.Add(Me.Label41)
        Me.Panel17.Controls.Add(Me.Btn_SaveImage)
        Me.Panel17.Controls.Add(Me.CB_Maille_Multiple)
        Me.Panel17.Controls.Add(Me.Label42)
        Me.Panel17.Location = New System.Drawing.Point(80, 23)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(419, 398)
        Me.Panel17.TabIndex = 567
        Me.Panel17.Visible = False
        '
        'Panel_from_disor
        '
        Me.Panel_from_disor.Controls.Add(Me.Label43)
        Me.Panel_from_disor.Controls.Add(Me.CB_equivalent)
        Me.Panel_from_disor.Controls.Add(Me.NUD_rot_w)
        Me.Panel_from_disor.Controls.Add(Me.NUD_rot_v)
        Me.Panel_from_disor.Controls.Add(Me.NUD_rot_u)
        Me.Panel_from_disor.Controls.Add(Me.NUD_rot_om)
        Me.Panel_from_disor.Location = New System.Drawing.Point(3, 266)
        Me.Panel_from_disor.Name = "Panel_from_disor"
        Me.Panel_from_disor.Size = New System.Drawing.Size(412, 61)
        Me.Panel_from_disor.TabIndex = 560
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label43.Location = New System.Drawing.Point(7, 11)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(105, 15)
        Me.Label43.TabIndex = 524
        Me.Label43.Text = "[u, v, w] , Angle (°):"
        '
        'CB_equivalent
        '
        Me.CB_equivalent.AutoSize = True
        Me.CB_equivalent.BackColor = System.Drawing.Color.Transparent
        Me.CB_equivalent.Checked = True
        Me.CB_equivalent.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_equivalent.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_equivalent.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_equivalent.Location = New System.Drawing.Point(117, 35)
        Me.CB_equivalent.Name = "CB_equivalent"
        Me.CB_equivalent.Size = New System.Drawing.Size(119, 19)
        Me.CB_equivalent.TabIndex = 523
        Me.CB_equivalent.Text = "With equivalents"
        Me.CB_equivalent.UseVisualStyleBackColor = False
        '
        'NUD_rot_w
        '
        Me.NUD_rot_w.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_rot_w.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_rot_w.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_rot_w.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_rot_w.Location = New System.Drawing.Point(220, 9)
        Me.NUD_rot_w.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_rot_w.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_rot_w.Name = "NUD_rot_w"
        Me.NUD_rot_w.Size = New System.Drawing.Size(45, 20)
        Me.NUD_rot_w.TabIndex = 522
        Me.NUD_rot_w.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_rot_w.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_rot_v
        '
        Me.NUD_rot_v.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_rot_v.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_rot_v.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_rot_v.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_rot_v.Location = New System.Drawing.Point(169, 9)
        Me.NUD_rot_v.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_rot_v.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_rot_v.Name = "NUD_rot_v"
        Me.NUD_rot_v.Size = New System.Drawing.Size(45, 20)
        Me.NUD_rot_v.TabIndex = 521
        Me.NUD_rot_v.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_rot_v.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_rot_u
        '
        Me.NUD_rot_u.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_rot_u.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_rot_u.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_rot_u.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_rot_u.Location = New System.Drawing.Point(117, 9)
        Me.NUD_rot_u.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_rot_u.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_rot_u.Name = "NUD_rot_u"
        Me.NUD_rot_u.Size = New System.Drawing.Size(45, 20)
        Me.NUD_rot_u.TabIndex = 520
        Me.NUD_rot_u.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_rot_u.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_rot_om
        '
        Me.NUD_rot_om.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_rot_om.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    End Sub

End Class
