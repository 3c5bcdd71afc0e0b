Partial Class MAIN
    Inherits System.Windows.Forms.Form

    'REQUIRED BY THE WINDOWS FORM DESIGNER
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MAIN))
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_Sim)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_save_param)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_Learning)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_help)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_control)
        Me.FlowLayoutPanel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 99)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 0, 0, 0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(309, 565)
        Me.FlowLayoutPanel1.TabIndex = 140
        '
        'btn_Custom_USER
        '
        Me.btn_Custom_USER.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btn_Custom_USER.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_Custom_USER.BackgroundImage = My.Resources.Resources.JALROTEC_blanc_button_custom3
        Me.btn_Custom_USER.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_Custom_USER.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Custom_USER.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btn_Custom_USER.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_Custom_USER.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Custom_USER.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Custom_USER.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btn_Custom_USER.ForeColor = System.Drawing.Color.Gainsboro
        Me.btn_Custom_USER.Location = New System.Drawing.Point(3, 3)
        Me.btn_Custom_USER.Name = "btn_Custom_USER"
        Me.btn_Custom_USER.Size = New System.Drawing.Size(300, 35)
        Me.btn_Custom_USER.TabIndex = 147
        Me.btn_Custom_USER.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Custom_USER.UseVisualStyleBackColor = False
        Me.btn_Custom_USER.Visible = False
        '
        'Btn_Open_TORVATRO2
        '
        Me.Btn_Open_TORVATRO2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Btn_Open_TORVATRO2.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Open_TORVATRO2.BackgroundImage = My.Resources.Resources.MAIN_OPEN
        Me.Btn_Open_TORVATRO2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Open_TORVATRO2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Open_TORVATRO2.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Btn_Open_TORVATRO2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_Open_TORVATRO2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Open_TORVATRO2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Open_TORVATRO2.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Btn_Open_TORVATRO2.ForeColor = System.Drawing.Color.Gainsboro
        Me.Btn_Open_TORVATRO2.Location = New System.Drawing.Point(3, 44)
        Me.Btn_Open_TORVATRO2.Name = "Btn_Open_TORVATRO2"
        Me.Btn_Open_TORVATRO2.Size = New System.Drawing.Size(276, 35)
        Me.Btn_Open_TORVATRO2.TabIndex = 137
        Me.Btn_Open_TORVATRO2.Text = "              Open TORVATRO files"
        Me.Btn_Open_TORVATRO2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Open_TORVATRO2.UseVisualStyleBackColor = False
        '
        'btn_unfold_h5
        '
        Me.btn_unfold_h5.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.btn_unfold_h5.BackColor = System.Drawing.Color.Transparent
        Me.btn_unfold_h5.BackgroundImage = My.Resources.Resources.file_h5_green
        Me.btn_unfold_h5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_unfold_h5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_unfold_h5.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btn_unfold_h5.FlatAppearance.BorderSize = 0
        Me.btn_unfold_h5.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_unfold_h5.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_unfold_h5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_unfold_h5.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btn_unfold_h5.ForeColor = System.Drawing.Color.Gainsboro
        Me.btn_unfold_h5.Location = New System.Drawing.Point(285, 44)
        Me.btn_unfold_h5.Name = "btn_unfold_h5"
        Me.btn_unfold_h5.Size = New System.Drawing.Size(17, 35)
        Me.btn_unfold_h5.TabIndex = 424
        Me.btn_unfold_h5.Text = "              Open TORVATRO files"
        Me.btn_unfold_h5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_unfold_h5.UseVisualStyleBackColor = False
        '
        'Panel_Nospatial
        '
        Me.Panel_Nospatial.BackColor = System.Drawing.Color.Transparent
        Me.Panel_Nospatial.Controls.Add(Me.PictureBox11)
        Me.Panel_Nospatial.Controls.Add(Me.btn_tensile_test)
        Me.Panel_Nospatial.Controls.Add(Me.PictureBox10)
        Me.Panel_Nospatial.Controls.Add(Me.PictureBox9)
        Me.Panel_Nospatial.Controls.Add(Me.PictureBox8)
        Me.Panel_Nospatial.Controls.Add(Me.PictureBox7)
        Me.Panel_Nospatial.Controls.Add(Me.PictureBox6)
        Me.Panel_Nospatial.Controls.Add(Me.PictureBox5)
        Me.Panel_Nospatial.Controls.Add(Me.PictureBox4)
        Me.Panel_Nospatial.Controls.Add(Me.PictureBox3)
        Me.Panel_Nospatial.Controls.Add(Me.btn_Importdata)
        Me.Panel_Nospatial.Controls.Add(Me.Btn_Open_PATX)
        Me.Panel_Nospatial.Controls.Add(Me.Btn_Open_EB3D)
        Me.Panel_Nospatial.Controls.Add(Me.Btn_Open_PAT_)
        Me.Panel_Nospatial.Controls.Add(Me.Btn_Open_RAMA)
        Me.Panel_Nospatial.Controls.Add(Me.Btn_Open_PROF)
        Me.Panel_Nospatial.Controls.Add(Me.Label3)
        Me.Panel_Nospatial.Controls.Add(Me.Btn_Open_X2D_)
        Me.Panel_Nospatial.Controls.Add(Me.Label8)
        Me.Panel_Nospatial.Controls.Add(Me.Label9)
        Me.Panel_Nospatial.Controls.Add(Me.Label13)
        Me.Panel_Nospatial.Controls.Add(Me.Btn_Open_GRLI)
        Me.Panel_Nospatial.Controls.Add(Me.Label11)
        Me.Panel_Nospatial.Controls.Add(Me.Label10)
        Me.Panel_Nospatial.Controls.Add(Me.Btn_Open_EBSD)
        Me.Panel_Nospatial.Controls.Add(Me.Btn_Open_X2DX)
        Me.Panel_Nospatial.Controls.Add(Me.Label12)
        Me.Panel_Nospatial.Controls.Add(Me.Btn_Open_ORLI)
        Me.Panel_Nospatial.Controls.Add(Me.Label97)
        Me.Panel_Nospatial.Controls.Add(Me.Label14)
        Me.Panel_Nospatial.Controls.Add(Me.Btn_Open_CLMN)
        Me.Panel_Nospatial.Controls.Add(Me.Label4)
        Me.Panel_Nospatial.Controls.Add(Me.Label17)
        Me.Panel_Nospatial.Controls.Add(Me.Label18)
        Me.Panel_Nospatial.Controls.Add(Me.Btn_Open_XIPF)
        Me.Panel_Nospatial.Location = New System.Drawing.Point(3, 85)
        Me.Panel_Nospatial.Name = "Panel_Nospatial"
        Me.Panel_Nospatial.Size = New System.Drawing.Size(300, 234)
        Me.Panel_Nospatial.TabIndex = 15
        Me.Panel_Nospatial.Visible = False
        '
        'PictureBox11
        '
        Me.PictureBox11.BackgroundImage = My.Resources.Resources.tensiletesticon
        Me.PictureBox11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox11.Location = New System.Drawing.Point(0, 329)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(61, 30)
        Me.PictureBox11.TabIndex = 480
        Me.PictureBox11.TabStop = False
        '
        'btn_tensile_test
        '
        Me.btn_tensile_test.BackColor = System.Drawing.Color.Transparent
        Me.btn_tensile_test.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_tensile_test.FlatAppearance.BorderSize = 0
        Me.btn_tensile_test.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_tensile_test.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btn_tensile_test.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_tensile_test.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_tensile_test.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_tensile_test.Location = New System.Drawing.Point(66, 329)
        Me.btn_tensile_test.Name = "btn_tensile_test"
        Me.btn_tensile_test.Size = New System.Drawing.Size(234, 30)
        Me.btn_tensile_test.TabIndex = 479
        Me.btn_tensile_test.Text = "Tensile Test"
        Me.btn_tensile_test.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_tensile_test.UseVisualStyleBackColor = False
        '
        'PictureBox10
        '
        Me.PictureBox10.BackgroundImage = My.Resources.Resources.RAMAN_40p4
        Me.PictureBox10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox10.Location = New System.Drawing.Point(0, 293)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(61, 30)
        Me.PictureBox10.TabIndex = 141
        Me.PictureBox10.TabStop = False
        '
        'PictureBox9
        '
        Me.PictureBox9.BackgroundImage = My.Resources.Resources.orilist
        Me.PictureBox9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox9.Location = New System.Drawing.Point(0, 257)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(61, 30)
        Me.PictureBox9.TabIndex = 141
        Me.PictureBox9.TabStop = False
        '
        'PictureBox8
        '
        Me.PictureBox8.BackgroundImage = My.Resources.Resources._3DEBSD_40
        Me.PictureBox8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox8.Location = New System.Drawing.Point(0, 221)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(61, 30)
        Me.PictureBox8.TabIndex = 141
        Me.PictureBox8.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.BackgroundImage = My.Resources.Resources.EBSD_40p3
        Me.PictureBox7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox7.Location = New System.Drawing.Point(0, 185)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(61, 30)
        Me.PictureBox7.TabIndex = 141
        Me.PictureBox7.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.BackgroundImage = My.Resources.Resources.HARMONICS_40p
        Me.PictureBox6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox6.Location = New System.Drawing.Point(0, 149)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(61, 30)
        Me.PictureBox6.TabIndex = 141
        Me.PictureBox6.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.BackgroundImage = My.Resources.Resources.XRD2D_40p
        Me.PictureBox5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox5.Location = New System.Drawing.Point(0, 113)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(61, 30)
        Me.PictureBox5.TabIndex = 141
        Me.PictureBox5.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.BackgroundImage = My.Resources.Resources.Diffraction_greenyellow
        Me.PictureBox4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox4.Location = New System.Drawing.Point(0, 77)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(61, 30)
        Me.PictureBox4.TabIndex = 141
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackgroundImage = My.Resources.Resources.XIPF_40p4
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox3.Location = New System.Drawing.Point(0, 41)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(61, 30)
        Me.PictureBox3.TabIndex = 141
        Me.PictureBox3.TabStop = False
        '
        'btn_Importdata
        '
        Me.btn_Importdata.AutoSize = True
        Me.btn_Importdata.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_Importdata.BackgroundImage = My.Resources.Resources.MAIN_IMPORTS
        Me.btn_Importdata.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_Importdata.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Importdata.Dock = System.Windows.Forms.DockStyle.Top
        Me.btn_Importdata.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btn_Importdata.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_Importdata.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Importdata.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Importdata.Font = New System.Drawing.Font("Segoe UI", 11.0!, System.Drawing.FontStyle.Bold)
        Me.btn_Importdata.ForeColor = System.Drawing.Color.Gainsboro
        Me.btn_Importdata.Location = New System.Drawing.Point(0, 0)
        Me.btn_Importdata.Margin = New System.Windows.Forms.Padding(0)
        Me.btn_Importdata.Name = "btn_Importdata"
        Me.btn_Importdata.Size = New System.Drawing.Size(300, 35)
        Me.btn_Importdata.TabIndex = 140
        Me.btn_Importdata.Text = "              Import data"
        Me.btn_Importdata.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Importdata.UseVisualStyleBackColor = False
        '
        'Btn_Open_PATX
        '
        Me.Btn_Open_PATX.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_Open_PATX.BackgroundImage = CType(resources.GetObject("Btn_Open_PATX.BackgroundImage"), System.Drawing.Image)
        Me.Btn_Open_PATX.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Open_PATX.FlatAppearance.BorderSize = 0
        Me.Btn_Open_PATX.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Open_PATX.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Open_PATX.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Open_PATX.Location = New System.Drawing.Point(210, 480)
        Me.Btn_Open_PATX.Name = "Btn_Open_PATX"
        Me.Btn_Open_PATX.Size = New System.Drawing.Size(55, 55)
        Me.Btn_Open_PATX.TabIndex = 11
        Me.Btn_Open_PATX.UseVisualStyleBackColor = False
        Me.Btn_Open_PATX.Visible = False
        '
        'Btn_Open_EB3D
        '
        Me.Btn_Open_EB3D.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Open_EB3D.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Open_EB3D.FlatAppearance.BorderSize = 0
        Me.Btn_Open_EB3D.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Open_EB3D.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.Btn_Open_EB3D.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Open_EB3D.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Open_EB3D.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Open_EB3D.Location = New System.Drawing.Point(66, 221)
        Me.Btn_Open_EB3D.Name = "Btn_Open_EB3D"
        Me.Btn_Open_EB3D.Size = New System.Drawing.Size(234, 30)
        Me.Btn_Open_EB3D.TabIndex = 16
        Me.Btn_Open_EB3D.Text = "3D Electron BackScatter Diffraction"
        Me.Btn_Open_EB3D.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Open_EB3D.UseVisualStyleBackColor = False
        '
        'Btn_Open_PAT_
        '
        Me.Btn_Open_PAT_.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_Open_PAT_.BackgroundImage = CType(resources.GetObject("Btn_Open_PAT_.BackgroundImage"), System.Drawing.Image)
        Me.Btn_Open_PAT_.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Open_PAT_.FlatAppearance.BorderSize = 0
        Me.Btn_Open_PAT_.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Open_PAT_.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Open_PAT_.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Open_PAT_.Location = New System.Drawing.Point(19, 480)
        Me.Btn_Open_PAT_.Name = "Btn_Open_PAT_"
        Me.Btn_Open_PAT_.Size = New System.Drawing.Size(65, 65)
        Me.Btn_Open_PAT_.TabIndex = 13
        Me.Btn_Open_PAT_.UseVisualStyleBackColor = False
        Me.Btn_Open_PAT_.Visible = False
        '
        'Btn_Open_RAMA
        '
        Me.Btn_Open_RAMA.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Open_RAMA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Open_RAMA.FlatAppearance.BorderSize = 0
        Me.Btn_Open_RAMA.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Open_RAMA.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.Btn_Open_RAMA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Open_RAMA.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Open_RAMA.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Open_RAMA.Location = New System.Drawing.Point(66, 293)
        Me.Btn_Open_RAMA.Name = "Btn_Open_RAMA"
        Me.Btn_Open_RAMA.Size = New System.Drawing.Size(234, 30)
        Me.Btn_Open_RAMA.TabIndex = 18
        Me.Btn_Open_RAMA.Text = "Raman Spectrosocpy"
        Me.Btn_Open_RAMA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Open_RAMA.UseVisualStyleBackColor = False
        '
        'Btn_Open_PROF
        '
        Me.Btn_Open_PROF.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Open_PROF.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Open_PROF.FlatAppearance.BorderSize = 0
        Me.Btn_Open_PROF.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Open_PROF.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.Btn_Open_PROF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Open_PROF.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Open_PROF.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Open_PROF.Location = New System.Drawing.Point(66, 77)
        Me.Btn_Open_PROF.Name = "Btn_Open_PROF"
        Me.Btn_Open_PROF.Size = New System.Drawing.Size(234, 30)
        Me.Btn_Open_PROF.TabIndex = 12
        Me.Btn_Open_PROF.Text = "X-Ray Diffraction Profiles"
        Me.Btn_Open_PROF.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Open_PROF.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label3.Location = New System.Drawing.Point(13, 457)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 17)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "EBSD"
        Me.Label3.Visible = False
        '
        'Btn_Open_X2D_
        '
        Me.Btn_Open_X2D_.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Open_X2D_.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Open_X2D_.FlatAppearance.BorderSize = 0
        Me.Btn_Open_X2D_.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Open_X2D_.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.Btn_Open_X2D_.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Open_X2D_.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Open_X2D_.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Open_X2D_.Location = New System.Drawing.Point(66, 113)
        Me.Btn_Open_X2D_.Name = "Btn_Open_X2D_"
        Me.Btn_Open_X2D_.Size = New System.Drawing.Size(234, 30)
        Me.Btn_Open_X2D_.TabIndex = 13
        Me.Btn_Open_X2D_.Text = "X-Ray Diffracton 2D Detector"
        Me.Btn_Open_X2D_.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Open_X2D_.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Location = New System.Drawing.Point(11, 436)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 17)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "XRD P.F."
        Me.Label8.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label9.Location = New System.Drawing.Point(233, 457)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 17)
        Me.Label9.TabIndex = 8
        Me.Label9.Text = "Raman"
        Me.Label9.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label13.Location = New System.Drawing.Point(114, 539)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(78, 19)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "XRD 2D(x)"
        Me.Label13.Visible = False
        '
        'Btn_Open_GRLI
        '
        Me.Btn_Open_GRLI.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_Open_GRLI.BackgroundImage = CType(resources.GetObject("Btn_Open_GRLI.BackgroundImage"), System.Drawing.Image)
        Me.Btn_Open_GRLI.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Open_GRLI.FlatAppearance.BorderSize = 0
        Me.Btn_Open_GRLI.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Open_GRLI.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Open_GRLI.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Open_GRLI.Location = New System.Drawing.Point(90, 480)
        Me.Btn_Open_GRLI.Name = "Btn_Open_GRLI"
        Me.Btn_Open_GRLI.Size = New System.Drawing.Size(65, 65)
        Me.Btn_Open_GRLI.TabIndex = 11
        Me.Btn_Open_GRLI.UseVisualStyleBackColor = False
        Me.Btn_Open_GRLI.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label11.Location = New System.Drawing.Point(200, 541)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 19)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "Patterns(x)"
        Me.Label11.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(82, 436)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(64, 17)
        Me.Label10.TabIndex = 8
        Me.Label10.Text = "XRD Prof."
        Me.Label10.Visible = False
        '
        'Btn_Open_EBSD
        '
        Me.Btn_Open_EBSD.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Open_EBSD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Open_EBSD.FlatAppearance.BorderSize = 0
        Me.Btn_Open_EBSD.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Open_EBSD.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.Btn_Open_EBSD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Open_EBSD.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Open_EBSD.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Open_EBSD.Location = New System.Drawing.Point(66, 185)
        Me.Btn_Open_EBSD.Name = "Btn_Open_EBSD"
        Me.Btn_Open_EBSD.Size = New System.Drawing.Size(234, 30)
        Me.Btn_Open_EBSD.TabIndex = 15
        Me.Btn_Open_EBSD.Text = "Electron BackScatter Diffraction"
        Me.Btn_Open_EBSD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Open_EBSD.UseVisualStyleBackColor = False
        '
        'Btn_Open_X2DX
        '
        Me.Btn_Open_X2DX.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_Open_X2DX.BackgroundImage = CType(resources.GetObject("Btn_Open_X2DX.BackgroundImage"), System.Drawing.Image)
        Me.Btn_Open_X2DX.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Open_X2DX.FlatAppearance.BorderSize = 0
        Me.Btn_Open_X2DX.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Open_X2DX.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Open_X2DX.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Open_X2DX.Location = New System.Drawing.Point(124, 482)
        Me.Btn_Open_X2DX.Name = "Btn_Open_X2DX"
        Me.Btn_Open_X2DX.Size = New System.Drawing.Size(65, 65)
        Me.Btn_Open_X2DX.TabIndex = 11
        Me.Btn_Open_X2DX.UseVisualStyleBackColor = False
        Me.Btn_Open_X2DX.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.Location = New System.Drawing.Point(163, 436)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 17)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "XRD 2D"
        Me.Label12.Visible = False
        '
        'Btn_Open_ORLI
        '
        Me.Btn_Open_ORLI.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Open_ORLI.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Open_ORLI.FlatAppearance.BorderSize = 0
        Me.Btn_Open_ORLI.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Open_ORLI.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.Btn_Open_ORLI.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Open_ORLI.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Open_ORLI.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Open_ORLI.Location = New System.Drawing.Point(66, 257)
        Me.Btn_Open_ORLI.Name = "Btn_Open_ORLI"
        Me.Btn_Open_ORLI.Size = New System.Drawing.Size(234, 30)
        Me.Btn_Open_ORLI.TabIndex = 17
        Me.Btn_Open_ORLI.Text = "Orientation List"
        Me.Btn_Open_ORLI.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Open_ORLI.UseVisualStyleBackColor = False
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label97.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label97.Location = New System.Drawing.Point(78, 457)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(58, 17)
        Me.Label97.TabIndex = 8
        Me.Label97.Text = "3D EBSD"
        Me.Label97.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label14.Location = New System.Drawing.Point(15, 540)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(68, 19)
        Me.Label14.TabIndex = 8
        Me.Label14.Text = "Patterns"
        Me.Label14.Visible = False
        '
        'Btn_Open_CLMN
        '
        Me.Btn_Open_CLMN.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Open_CLMN.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Open_CLMN.FlatAppearance.BorderSize = 0
        Me.Btn_Open_CLMN.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Open_CLMN.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.Btn_Open_CLMN.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Open_CLMN.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Open_CLMN.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Open_CLMN.Location = New System.Drawing.Point(66, 149)
        Me.Btn_Open_CLMN.Name = "Btn_Open_CLMN"
        Me.Btn_Open_CLMN.Size = New System.Drawing.Size(234, 30)
        Me.Btn_Open_CLMN.TabIndex = 14
        Me.Btn_Open_CLMN.Text = "Orientation Density Function"
        Me.Btn_Open_CLMN.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Open_CLMN.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(156, 457)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(52, 17)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Ori. List"
        Me.Label4.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label17.Location = New System.Drawing.Point(73, 511)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(72, 19)
        Me.Label17.TabIndex = 8
        Me.Label17.Text = "Grain List"
        Me.Label17.Visible = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label18.Location = New System.Drawing.Point(243, 436)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(42, 17)
        Me.Label18.TabIndex = 8
        Me.Label18.Text = "O.D.F."
        Me.Label18.Visible = False
        '
        'Btn_Open_XIPF
        '
        Me.Btn_Open_XIPF.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Open_XIPF.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Open_XIPF.FlatAppearance.BorderSize = 0
        Me.Btn_Open_XIPF.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Open_XIPF.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.Btn_Open_XIPF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Open_XIPF.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Open_XIPF.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Open_XIPF.Location = New System.Drawing.Point(66, 41)
        Me.Btn_Open_XIPF.Name = "Btn_Open_XIPF"
        Me.Btn_Open_XIPF.Size = New System.Drawing.Size(234, 30)
        Me.Btn_Open_XIPF.TabIndex = 11
        Me.Btn_Open_XIPF.Text = "X-Ray Incomplete Pole Figures"
        Me.Btn_Open_XIPF.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Btn_Open_XIPF.UseVisualStyleBackColor = False
        '
        'Panel_tools
        '
        Me.Panel_tools.BackColor = System.Drawing.Color.Transparent
        Me.Panel_tools.Controls.Add(Me.PictureBox12)
        Me.Panel_tools.Controls.Add(Me.PictureBox1)
        Me.Panel_tools.Controls.Add(Me.btn_two_beams)
        Me.Panel_tools.Controls.Add(Me.btn_Movie)
        Me.Panel_tools.Controls.Add(Me.PictureBox21)
        Me.Panel_tools.Controls.Add(Me.PictureBox22)
        Me.Panel_tools.Controls.Add(Me.PictureBox23)
        Me.Panel_tools.Controls.Add(Me.PictureBox24)
        Me.Panel_tools.Controls.Add(Me.PictureBox25)
        Me.Panel_tools.Controls.Add(Me.PictureBox16)
        Me.Panel_tools.Controls.Add(Me.PictureBox17)
        Me.Panel_tools.Controls.Add(Me.PictureBox18)
        Me.Panel_tools.Controls.Add(Me.PictureBox19)
        Me.Panel_tools.Controls.Add(Me.PictureBox20)
        Me.Panel_tools.Controls.Add(Me.btn_phases)
        Me.Panel_tools.Controls.Add(Me.Label44)
        Me.Panel_tools.Controls.Add(Me.Label275)
        Me.Panel_tools.Controls.Add(Me.btn_Internal_length_FFT)
        Me.Panel_tools.Controls.Add(Me.btn_ECCI)
        Me.Panel_tools.Controls.Add(Me.Label38)
        Me.Panel_tools.Controls.Add(Me.btn_plotter)
        Me.Panel_tools.Controls.Add(Me.Label35)
        Me.Panel_tools.Controls.Add(Me.btn_Optical_Image_Analysis)
        Me.Panel_tools.Controls.Add(Me.lbl_mic_optique)
        Me.Panel_tools.Controls.Add(Me.btn_tab_per)
        Me.Panel_tools.Controls.Add(Me.Label30)
        Me.Panel_tools.Controls.Add(Me.btn_TICTAC)
        Me.Panel_tools.Controls.Add(Me.Label23)
        Me.Panel_tools.Controls.Add(Me.Btn_DIC)
        Me.Panel_tools.Controls.Add(Me.Label15)
        Me.Panel_tools.Controls.Add(Me.btn_tools_calculator)
        Me.Panel_tools.Controls.Add(Me.Label340)
        Me.Panel_tools.Controls.Add(Me.btn_tools_merge)
        Me.Panel_tools.Controls.Add(Me.btn_tools_discretize)
        Me.Panel_tools.Controls.Add(Me.Label337)
        Me.Panel_tools.Controls.Add(Me.Label338)
        Me.Panel_tools.Controls.Add(Me.Label339)
        Me.Panel_tools.Controls.Add(Me.btn_tools_compare)
        Me.Panel_tools.Controls.Add(Me.btn_tools)
        Me.Panel_tools.Location = New System.Drawing.Point(3, 325)
        Me.Panel_tools.Name = "Panel_tools"
        Me.Panel_tools.Size = New System.Drawing.Size(300, 53)
        Me.Panel_tools.TabIndex = 142
        '
        'PictureBox12
        '
        Me.PictureBox12.BackgroundImage = My.Resources.Resources.TEM_2ondes
        Me.PictureBox12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox12.Location = New System.Drawing.Point(0, 221)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(61, 30)
        Me.PictureBox12.TabIndex = 480
        Me.PictureBox12.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.movie
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Location = New System.Drawing.Point(0, 401)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(61, 30)
        Me.PictureBox1.TabIndex = 478
        Me.PictureBox1.TabStop = False
        '
        'btn_two_beams
        '
        Me.btn_two_beams.BackColor = System.Drawing.Color.Transparent
        Me.btn_two_beams.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_two_beams.FlatAppearance.BorderSize = 0
        Me.btn_two_beams.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_two_beams.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btn_two_beams.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_two_beams.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_two_beams.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_two_beams.Location = New System.Drawing.Point(66, 221)
        Me.btn_two_beams.Name = "btn_two_beams"
        Me.btn_two_beams.Size = New System.Drawing.Size(234, 30)
        Me.btn_two_beams.TabIndex = 479
        Me.btn_two_beams.Text = "T.E.M. Aligner"
        Me.btn_two_beams.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_two_beams.UseVisualStyleBackColor = False
        '
        'btn_Movie
        '
        Me.btn_Movie.BackColor = System.Drawing.Color.Transparent
        Me.btn_Movie.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_Movie.FlatAppearance.BorderSize = 0
        Me.btn_Movie.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_Movie.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btn_Movie.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Movie.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Movie.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_Movie.Location = New System.Drawing.Point(66, 401)
        Me.btn_Movie.Name = "btn_Movie"
        Me.btn_Movie.Size = New System.Drawing.Size(234, 30)
        Me.btn_Movie.TabIndex = 477
        Me.btn_Movie.Text = "Movie Maker"
        Me.btn_Movie.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Movie.UseVisualStyleBackColor = False
        '
        'PictureBox21
        '
        Me.PictureBox21.BackgroundImage = My.Resources.Resources.tictactoe
        Me.PictureBox21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox21.Location = New System.Drawing.Point(0, 437)
        Me.PictureBox21.Name = "PictureBox21"
        Me.PictureBox21.Size = New System.Drawing.Size(61, 30)
        Me.PictureBox21.TabIndex = 472
        Me.PictureBox21.TabStop = False
        '
        'PictureBox22
        '
        Me.PictureBox22.BackgroundImage = My.Resources.Resources.Aluminium_3D
        Me.PictureBox22.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox22.Location = New System.Drawing.Point(0, 365)
        Me.PictureBox22.Name = "PictureBox22"
        Me.PictureBox22.Size = New System.Drawing.Size(61, 30)
        Me.PictureBox22.TabIndex = 473
        Me.PictureBox22.TabStop = False
        '
        'PictureBox23
        '
        Me.PictureBox23.BackgroundImage = My.Resources.Resources.images_icon
        Me.PictureBox23.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox23.Location = New System.Drawing.Point(0, 329)
        Me.PictureBox23.Name = "PictureBox23"
        Me.PictureBox23.Size = New System.Drawing.Size(61, 30)
        Me.PictureBox23.TabIndex = 474
        Me.PictureBox23.TabStop = False
        '
        'PictureBox24
        '
        Me.PictureBox24.BackgroundImage = My.Resources.Resources.FFT_bleu_petit
        Me.PictureBox24.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox24.Location = New System.Drawing.Point(0, 293)
        Me.PictureBox24.Name = "PictureBox24"
        Me.PictureBox24.Size = New System.Drawing.Size(61, 30)
        Me.PictureBox24.TabIndex = 475
        Me.PictureBox24.TabStop = False
        '
        'PictureBox25
        '
        Me.PictureBox25.BackgroundImage = My.Resources.Resources.tableau_periodique_200
        Me.PictureBox25.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox25.Location = New System.Drawing.Point(0, 257)
        Me.PictureBox25.Name = "PictureBox25"
        Me.PictureBox25.Size = New System.Drawing.Size(61, 30)
        Me.PictureBox25.TabIndex = 476
        Me.PictureBox25.TabStop = False
        '
        'PictureBox16
        '
        Me.PictureBox16.BackgroundImage = My.Resources.Resources.ECCI
        Me.PictureBox16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox16.Location = New System.Drawing.Point(0, 185)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(61, 30)
        Me.PictureBox16.TabIndex = 467
        Me.PictureBox16.TabStop = False
        '
        'PictureBox17
        '
        Me.PictureBox17.BackgroundImage = My.Resources.Resources.discretize
        Me.PictureBox17.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox17.Location = New System.Drawing.Point(0, 113)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(61, 30)
        Me.PictureBox17.TabIndex = 468
        Me.PictureBox17.TabStop = False
        '
        'PictureBox18
        '
        Me.PictureBox18.BackgroundImage = My.Resources.Resources.calculator_2
        Me.PictureBox18.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox18.Location = New System.Drawing.Point(0, 149)
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.Size = New System.Drawing.Size(61, 30)
        Me.PictureBox18.TabIndex = 469
        Me.PictureBox18.TabStop = False
        '
        'PictureBox19
        '
        Me.PictureBox19.BackgroundImage = My.Resources.Resources.merge
        Me.PictureBox19.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox19.Location = New System.Drawing.Point(0, 77)
        Me.PictureBox19.Name = "PictureBox19"
        Me.PictureBox19.Size = New System.Drawing.Size(61, 30)
        Me.PictureBox19.TabIndex = 470
        Me.PictureBox19.TabStop = False
        '
        'PictureBox20
        '
        Me.PictureBox20.BackgroundImage = My.Resources.Resources.comparison
        Me.PictureBox20.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox20.Location = New System.Drawing.Point(0, 41)
        Me.PictureBox20.Name = "PictureBox20"
        Me.PictureBox20.Size = New System.Drawing.Size(61, 30)
        Me.PictureBox20.TabIndex = 471
        Me.PictureBox20.TabStop = False
        '
        'btn_phases
        '
        Me.btn_phases.BackColor = System.Drawing.Color.Transparent
        Me.btn_phases.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_phases.FlatAppearance.BorderSize = 0
        Me.btn_phases.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_phases.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btn_phases.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_phases.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_phases.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_phases.Location = New System.Drawing.Point(66, 365)
        Me.btn_phases.Name = "btn_phases"
        Me.btn_phases.Size = New System.Drawing.Size(234, 30)
        Me.btn_phases.TabIndex = 466
        Me.btn_phases.Text = "Phases Editor"
        Me.btn_phases.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_phases.UseVisualStyleBackColor = False
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label44.Location = New System.Drawing.Point(84, 606)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(48, 17)
        Me.Label44.TabIndex = 465
        Me.Label44.Text = "Phases"
        '
        'Label275
        '
        Me.Label275.AutoSize = True
        Me.Label275.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label275.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label275.Location = New System.Drawing.Point(156, 572)
        Me.Label275.Name = "Label275"
        Me.Label275.Size = New System.Drawing.Size(68, 34)
        Me.Label275.TabIndex = 464
        Me.Label275.Text = "Int. Length" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "by FFT"
        Me.Label275.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label275.Visible = False
        '
        'btn_Internal_length_FFT
        '
        Me.btn_Internal_length_FFT.BackColor = System.Drawing.Color.Transparent
        Me.btn_Internal_length_FFT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_Internal_length_FFT.FlatAppearance.BorderSize = 0
        Me.btn_Internal_length_FFT.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_Internal_length_FFT.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btn_Internal_length_FFT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Internal_length_FFT.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Internal_length_FFT.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_Internal_length_FFT.Location = New System.Drawing.Point(66, 293)
        Me.btn_Internal_length_FFT.Name = "btn_Internal_length_FFT"
        Me.btn_Internal_length_FFT.Size = New System.Drawing.Size(234, 30)
        Me.btn_Internal_length_FFT.TabIndex = 164
        Me.btn_Internal_length_FFT.Text = "Internal Length by F.F.T."
        Me.btn_Internal_length_FFT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Internal_length_FFT.UseVisualStyleBackColor = False
        '
        'btn_ECCI
        '
        Me.btn_ECCI.BackColor = System.Drawing.Color.Transparent
        Me.btn_ECCI.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_ECCI.FlatAppearance.BorderSize = 0
        Me.btn_ECCI.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_ECCI.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btn_ECCI.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ECCI.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_ECCI.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_ECCI.Location = New System.Drawing.Point(66, 185)
        Me.btn_ECCI.Name = "btn_ECCI"
        Me.btn_ECCI.Size = New System.Drawing.Size(234, 30)
        Me.btn_ECCI.TabIndex = 162
        Me.btn_ECCI.Text = "E.C.C.I Conditions"
        Me.btn_ECCI.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_ECCI.UseVisualStyleBackColor = False
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label38.Location = New System.Drawing.Point(14, 584)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(46, 17)
        Me.Label38.TabIndex = 161
        Me.Label38.Text = "E.C.C.I."
        Me.Label38.Visible = False
        '
        'btn_plotter
        '
        Me.btn_plotter.BackColor = System.Drawing.Color.Transparent
        Me.btn_plotter.BackgroundImage = CType(resources.GetObject("btn_plotter.BackgroundImage"), System.Drawing.Image)
        Me.btn_plotter.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_plotter.FlatAppearance.BorderSize = 0
        Me.btn_plotter.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_plotter.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_plotter.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_plotter.Location = New System.Drawing.Point(221, 554)
        Me.btn_plotter.Name = "btn_plotter"
        Me.btn_plotter.Size = New System.Drawing.Size(55, 55)
        Me.btn_plotter.TabIndex = 160
        Me.btn_plotter.UseVisualStyleBackColor = False
        Me.btn_plotter.Visible = False
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label35.Location = New System.Drawing.Point(236, 606)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(46, 17)
        Me.Label35.TabIndex = 159
        Me.Label35.Text = "Plotter"
        Me.Label35.Visible = False
        '
        'btn_Optical_Image_Analysis
        '
        Me.btn_Optical_Image_Analysis.BackColor = System.Drawing.Color.Transparent
        Me.btn_Optical_Image_Analysis.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_Optical_Image_Analysis.FlatAppearance.BorderSize = 0
        Me.btn_Optical_Image_Analysis.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_Optical_Image_Analysis.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btn_Optical_Image_Analysis.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Optical_Image_Analysis.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Optical_Image_Analysis.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_Optical_Image_Analysis.Location = New System.Drawing.Point(66, 329)
        Me.btn_Optical_Image_Analysis.Name = "btn_Optical_Image_Analysis"
        Me.btn_Optical_Image_Analysis.Size = New System.Drawing.Size(234, 30)
        Me.btn_Optical_Image_Analysis.TabIndex = 158
        Me.btn_Optical_Image_Analysis.Text = "Tools for Images"
        Me.btn_Optical_Image_Analysis.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_Optical_Image_Analysis.UseVisualStyleBackColor = False
        '
        'lbl_mic_optique
        '
        Me.lbl_mic_optique.AutoSize = True
        Me.lbl_mic_optique.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_mic_optique.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_mic_optique.Location = New System.Drawing.Point(237, 584)
        Me.lbl_mic_optique.Name = "lbl_mic_optique"
        Me.lbl_mic_optique.Size = New System.Drawing.Size(50, 17)
        Me.lbl_mic_optique.TabIndex = 157
        Me.lbl_mic_optique.Text = "Images"
        Me.lbl_mic_optique.Visible = False
        '
        'btn_tab_per
        '
        Me.btn_tab_per.BackColor = System.Drawing.Color.Transparent
        Me.btn_tab_per.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_tab_per.FlatAppearance.BorderSize = 0
        Me.btn_tab_per.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_tab_per.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btn_tab_per.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_tab_per.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_tab_per.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_tab_per.Location = New System.Drawing.Point(66, 257)
        Me.btn_tab_per.Name = "btn_tab_per"
        Me.btn_tab_per.Size = New System.Drawing.Size(234, 30)
        Me.btn_tab_per.TabIndex = 156
        Me.btn_tab_per.Text = "Periodic Table of the elements"
        Me.btn_tab_per.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_tab_per.UseVisualStyleBackColor = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label30.Location = New System.Drawing.Point(75, 584)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(75, 17)
        Me.Label30.TabIndex = 155
        Me.Label30.Text = "Mendeleiev"
        Me.Label30.Visible = False
        '
        'btn_TICTAC
        '
        Me.btn_TICTAC.BackColor = System.Drawing.Color.Transparent
        Me.btn_TICTAC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_TICTAC.FlatAppearance.BorderSize = 0
        Me.btn_TICTAC.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_TICTAC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btn_TICTAC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_TICTAC.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_TICTAC.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_TICTAC.Location = New System.Drawing.Point(66, 437)
        Me.btn_TICTAC.Name = "btn_TICTAC"
        Me.btn_TICTAC.Size = New System.Drawing.Size(234, 30)
        Me.btn_TICTAC.TabIndex = 154
        Me.btn_TICTAC.Text = "Relax"
        Me.btn_TICTAC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_TICTAC.UseVisualStyleBackColor = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label23.Location = New System.Drawing.Point(14, 606)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(39, 17)
        Me.Label23.TabIndex = 153
        Me.Label23.Text = "Relax"
        '
        'Btn_DIC
        '
        Me.Btn_DIC.BackColor = System.Drawing.Color.Transparent
        Me.Btn_DIC.BackgroundImage = CType(resources.GetObject("Btn_DIC.BackgroundImage"), System.Drawing.Image)
        Me.Btn_DIC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_DIC.FlatAppearance.BorderSize = 0
        Me.Btn_DIC.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_DIC.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_DIC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_DIC.Location = New System.Drawing.Point(146, 554)
        Me.Btn_DIC.Name = "Btn_DIC"
        Me.Btn_DIC.Size = New System.Drawing.Size(55, 55)
        Me.Btn_DIC.TabIndex = 149
        Me.Btn_DIC.UseVisualStyleBackColor = False
        Me.Btn_DIC.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label15.Location = New System.Drawing.Point(161, 606)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(45, 17)
        Me.Label15.TabIndex = 148
        Me.Label15.Text = "D. I. C."
        Me.Label15.Visible = False
        '
        'btn_tools_calculator
        '
        Me.btn_tools_calculator.BackColor = System.Drawing.Color.Transparent
        Me.btn_tools_calculator.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_tools_calculator.FlatAppearance.BorderSize = 0
        Me.btn_tools_calculator.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_tools_calculator.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(66, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btn_tools_calculator.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_tools_calculator.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_tools_calculator.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_tools_calculator.Location = New System.Drawing.Point(66, 149)
        Me.btn_tools_calculator.Name = "btn_tools_calculator"
        Me.btn_tools_calculator.Size = New System.Drawing.Size(234, 30)
        Me.btn_tools_calculator.TabIndex = 147
        Me.btn_tools_calculator.Text = "Calculator"
        Me.btn_tools_calculator.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_tools_calculator.UseVisualStyleBackColor = False
        '
        'Label340
        '
        Me.Label340.AutoSize = True
        Me.Label340.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label340.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label340.Location = New System.Drawing.Point(157, 554)
        Me.Label340.Name = "Label340"
        Me.Label340.Size = New System.Drawing.Size(66, 17)
        Me.Label340.TabIndex = 146
        Me.Label340.Text = "Calculator"
        Me.Label340.Visible = False
    End Sub

End Class
