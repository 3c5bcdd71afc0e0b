Partial Class MAIN
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MAIN))
        Me.Panel_Divers.BackColor = System.Drawing.Color.Transparent
        Me.Panel_Divers.Controls.Add(Me.Button2)
        Me.Panel_Divers.Controls.Add(Me.PB_selbevel)
        Me.Panel_Divers.Controls.Add(Me.Btn_Small_licence)
        Me.Panel_Divers.Controls.Add(Me.Btn_Small_update)
        Me.Panel_Divers.Controls.Add(Me.Btn_Small_screen)
        Me.Panel_Divers.Controls.Add(Me.Btn_Small_calculator)
        Me.Panel_Divers.Controls.Add(Me.Btn_Small_ref)
        Me.Panel_Divers.Controls.Add(Me.PB_MELNOVEL)
        Me.Panel_Divers.Controls.Add(Me.Btn_Small_help)
        Me.Panel_Divers.Controls.Add(Me.Btn_Small_about)
        Me.Panel_Divers.Controls.Add(Me.Btn_Small_map)
        Me.Panel_Divers.Controls.Add(Me.PB_UL)
        Me.Panel_Divers.Location = New System.Drawing.Point(6, 711)
        Me.Panel_Divers.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.Panel_Divers.Name = "Panel_Divers"
        Me.Panel_Divers.Size = New System.Drawing.Size(300, 23)
        Me.Panel_Divers.TabIndex = 146
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(63, 67)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(33, 20)
        Me.Button2.TabIndex = 407
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'Btn_Small_screen
        '
        Me.Btn_Small_screen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Small_screen.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Small_screen.BackgroundImage = CType(resources.GetObject("Btn_Small_screen.BackgroundImage"), System.Drawing.Image)
        Me.Btn_Small_screen.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Small_screen.FlatAppearance.BorderSize = 0
        Me.Btn_Small_screen.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Small_screen.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Small_screen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Small_screen.Location = New System.Drawing.Point(68, 44)
        Me.Btn_Small_screen.Name = "Btn_Small_screen"
        Me.Btn_Small_screen.Size = New System.Drawing.Size(17, 17)
        Me.Btn_Small_screen.TabIndex = 115
        Me.Btn_Small_screen.UseVisualStyleBackColor = False
        Me.Btn_Small_screen.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.Button4)
        Me.Panel2.Controls.Add(Me.PB_logo_entreprise)
        Me.Panel2.Controls.Add(Me.lbl_edition)
        Me.Panel2.Controls.Add(Me.lbl_Analysis_tools)
        Me.Panel2.Controls.Add(Me.lbl_version_licence)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.PictureBox2)
        Me.Panel2.Location = New System.Drawing.Point(6, 3)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(306, 61)
        Me.Panel2.TabIndex = 410
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(220, 4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(78, 23)
        Me.Button4.TabIndex = 397
        Me.Button4.Text = "test button"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'PB_logo_entreprise
        '
        Me.PB_logo_entreprise.BackgroundImage = My.Resources.Resources.torrania_fond
        Me.PB_logo_entreprise.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PB_logo_entreprise.Location = New System.Drawing.Point(220, 10)
        Me.PB_logo_entreprise.Name = "PB_logo_entreprise"
        Me.PB_logo_entreprise.Size = New System.Drawing.Size(81, 29)
        Me.PB_logo_entreprise.TabIndex = 0
        Me.PB_logo_entreprise.TabStop = False
        Me.PB_logo_entreprise.Visible = False
        '
        'lbl_edition
        '
        Me.lbl_edition.AutoSize = True
        Me.lbl_edition.BackColor = System.Drawing.Color.Transparent
        Me.lbl_edition.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_edition.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_edition.Location = New System.Drawing.Point(139, 24)
        Me.lbl_edition.Name = "lbl_edition"
        Me.lbl_edition.Size = New System.Drawing.Size(63, 13)
        Me.lbl_edition.TabIndex = 398
        Me.lbl_edition.Text = "Professional"
        '
        'lbl_Analysis_tools
        '
        Me.lbl_Analysis_tools.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Analysis_tools.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Analysis_tools.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_Analysis_tools.Location = New System.Drawing.Point(3, 41)
        Me.lbl_Analysis_tools.Name = "lbl_Analysis_tools"
        Me.lbl_Analysis_tools.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_Analysis_tools.Size = New System.Drawing.Size(299, 16)
        Me.lbl_Analysis_tools.TabIndex = 396
        Me.lbl_Analysis_tools.Text = "Analysis Tools for Electron and X-ray diffraction"
        Me.lbl_Analysis_tools.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(108, Byte), Integer), CType(CType(116, Byte), Integer), CType(CType(124, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(143, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 16)
        Me.Label1.TabIndex = 395
        Me.Label1.Text = "Example University"
        Me.Label1.Visible = False
        '
        'lbl_TORVATRO
        '
        Me.lbl_TORVATRO.AutoSize = True
        Me.lbl_TORVATRO.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_TORVATRO.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_TORVATRO.Location = New System.Drawing.Point(3, 3)
        Me.lbl_TORVATRO.Name = "lbl_TORVATRO"
        Me.lbl_TORVATRO.Size = New System.Drawing.Size(126, 17)
        Me.lbl_TORVATRO.TabIndex = 8
        Me.lbl_TORVATRO.Text = "Welcome in A T E X"
        '
        'Panel_welcome
        '
        Me.Panel_welcome.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel_welcome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_welcome.Controls.Add(Me.Button1)
        Me.Panel_welcome.Controls.Add(Me.Btn_Small_Exit)
        Me.Panel_welcome.Controls.Add(Me.lbl_TORVATRO)
        Me.Panel_welcome.Controls.Add(Me.Btn_Small_maxi)
        Me.Panel_welcome.Controls.Add(Me.Btn_Small_mini)
        Me.Panel_welcome.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Panel_welcome.Location = New System.Drawing.Point(6, 70)
        Me.Panel_welcome.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.Panel_welcome.Name = "Panel_welcome"
        Me.Panel_welcome.Size = New System.Drawing.Size(300, 26)
        Me.Panel_welcome.TabIndex = 411
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.BackColor = System.Drawing.Color.Transparent
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel2)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel_welcome)
        Me.FlowLayoutPanel2.Controls.Add(Me.FlowLayoutPanel1)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel_contributors)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel_Divers)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel_Unregistered)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel_references)
        Me.FlowLayoutPanel2.Controls.Add(Me.btn_apt_get)
        Me.FlowLayoutPanel2.Controls.Add(Me.btn_PUB)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel_IDDN)
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(6, 4)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(313, 1922)
        Me.FlowLayoutPanel2.TabIndex = 412
        '
        'Panel_contributors
        '
        Me.Panel_contributors.BackColor = System.Drawing.Color.Transparent
        Me.Panel_contributors.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel_contributors.Controls.Add(Me.LinkLabel_stephane)
        Me.Panel_contributors.Controls.Add(Me.Label41)
        Me.Panel_contributors.Controls.Add(Me.LinkLabel_marc)
        Me.Panel_contributors.Controls.Add(Me.Label24)
        Me.Panel_contributors.Controls.Add(Me.btn_contributors)
        Me.Panel_contributors.Controls.Add(Me.LinkLabel_vincent)
        Me.Panel_contributors.Controls.Add(Me.LinkLabel_olivier)
        Me.Panel_contributors.Controls.Add(Me.Label2)
        Me.Panel_contributors.Controls.Add(Me.Label363)
        Me.Panel_contributors.Controls.Add(Me.Label39)
        Me.Panel_contributors.Controls.Add(Me.LinkLabel2)
        Me.Panel_contributors.Controls.Add(Me.Label316)
        Me.Panel_contributors.Controls.Add(Me.LinkLabel4)
        Me.Panel_contributors.Controls.Add(Me.LinkLabel_clement)
        Me.Panel_contributors.Controls.Add(Me.Label314)
        Me.Panel_contributors.Location = New System.Drawing.Point(6, 667)
        Me.Panel_contributors.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.Panel_contributors.Name = "Panel_contributors"
        Me.Panel_contributors.Size = New System.Drawing.Size(300, 38)
        Me.Panel_contributors.TabIndex = 414
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label41.Location = New System.Drawing.Point(120, 155)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(130, 15)
        Me.Label41.TabIndex = 413
        Me.Label41.Text = "FDM EVPFTT Modelling"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label24.Location = New System.Drawing.Point(120, 91)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(156, 15)
        Me.Label24.TabIndex = 410
        Me.Label24.Text = "Phases / Tensile Test Module"
        '
        'btn_contributors
        '
        Me.btn_contributors.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_contributors.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_contributors.Dock = System.Windows.Forms.DockStyle.Top
        Me.btn_contributors.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btn_contributors.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_contributors.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_contributors.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_contributors.ForeColor = System.Drawing.Color.Gainsboro
        Me.btn_contributors.Location = New System.Drawing.Point(0, 0)
        Me.btn_contributors.Name = "btn_contributors"
        Me.btn_contributors.Size = New System.Drawing.Size(300, 25)
        Me.btn_contributors.TabIndex = 412
        Me.btn_contributors.Text = "  Authors, contributors..."
        Me.btn_contributors.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_contributors.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label2.Location = New System.Drawing.Point(120, 134)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, 15)
        Me.Label2.TabIndex = 408
        Me.Label2.Text = "FDM EVPFTT Modelling"
        '
        'Panel_Unregistered
        '
        Me.Panel_Unregistered.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel_Unregistered.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Unregistered.Controls.Add(Me.LBL_Computer_Licence)
        Me.Panel_Unregistered.Controls.Add(Me.btn_copy_licence)
        Me.Panel_Unregistered.Controls.Add(Me.Panel1)
        Me.Panel_Unregistered.Controls.Add(Me.panel_activated_module)
        Me.Panel_Unregistered.Controls.Add(Me.lbl_computer)
        Me.Panel_Unregistered.Controls.Add(Me.lbl_licence)
        Me.Panel_Unregistered.Location = New System.Drawing.Point(6, 740)
        Me.Panel_Unregistered.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.Panel_Unregistered.Name = "Panel_Unregistered"
        Me.Panel_Unregistered.Size = New System.Drawing.Size(300, 162)
        Me.Panel_Unregistered.TabIndex = 413
        '
        'LBL_Computer_Licence
        '
        Me.LBL_Computer_Licence.BackColor = System.Drawing.Color.Transparent
        Me.LBL_Computer_Licence.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBL_Computer_Licence.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LBL_Computer_Licence.Location = New System.Drawing.Point(83, 77)
        Me.LBL_Computer_Licence.Name = "LBL_Computer_Licence"
        Me.LBL_Computer_Licence.Size = New System.Drawing.Size(215, 24)
        Me.LBL_Computer_Licence.TabIndex = 422
        Me.LBL_Computer_Licence.Text = "---- unknown ----"
        Me.LBL_Computer_Licence.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.LBL_reg_email)
        Me.Panel1.Controls.Add(Me.Label34)
        Me.Panel1.Controls.Add(Me.LBL_reg_place)
        Me.Panel1.Controls.Add(Me.Label33)
        Me.Panel1.Controls.Add(Me.LBL_reg_from)
        Me.Panel1.Controls.Add(Me.Label32)
        Me.Panel1.Location = New System.Drawing.Point(0, 19)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(299, 55)
        Me.Panel1.TabIndex = 407
        '
        'LBL_reg_email
        '
        Me.LBL_reg_email.AutoSize = True
        Me.LBL_reg_email.BackColor = System.Drawing.Color.Transparent
        Me.LBL_reg_email.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.LBL_reg_email.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LBL_reg_email.Location = New System.Drawing.Point(62, 38)
        Me.LBL_reg_email.Name = "LBL_reg_email"
        Me.LBL_reg_email.Size = New System.Drawing.Size(95, 13)
        Me.LBL_reg_email.TabIndex = 421
        Me.LBL_reg_email.Text = "---- unknown ----"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label34.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label34.Location = New System.Drawing.Point(15, 21)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(51, 13)
        Me.Label34.TabIndex = 405
        Me.Label34.Text = "Address:"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LBL_reg_place
        '
        Me.LBL_reg_place.AutoSize = True
        Me.LBL_reg_place.BackColor = System.Drawing.Color.Transparent
        Me.LBL_reg_place.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.LBL_reg_place.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LBL_reg_place.Location = New System.Drawing.Point(62, 21)
        Me.LBL_reg_place.Name = "LBL_reg_place"
        Me.LBL_reg_place.Size = New System.Drawing.Size(95, 13)
        Me.LBL_reg_place.TabIndex = 420
        Me.LBL_reg_place.Text = "---- unknown ----"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label33.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label33.Location = New System.Drawing.Point(29, 38)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(37, 13)
        Me.Label33.TabIndex = 405
        Me.Label33.Text = "Email:"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LBL_reg_from
        '
        Me.LBL_reg_from.AutoSize = True
        Me.LBL_reg_from.BackColor = System.Drawing.Color.Transparent
        Me.LBL_reg_from.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.LBL_reg_from.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LBL_reg_from.Location = New System.Drawing.Point(62, 4)
        Me.LBL_reg_from.Name = "LBL_reg_from"
        Me.LBL_reg_from.Size = New System.Drawing.Size(95, 13)
        Me.LBL_reg_from.TabIndex = 419
        Me.LBL_reg_from.Text = "---- unknown ----"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label32.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label32.Location = New System.Drawing.Point(5, 4)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(61, 13)
        Me.Label32.TabIndex = 405
        Me.Label32.Text = "Affiliation:"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'panel_activated_module
        '
        Me.panel_activated_module.Controls.Add(Me.lbl_Acti_Mod_EVPFFT)
        Me.panel_activated_module.Controls.Add(Me.lbl_Acti_Mod_EDUC)
        Me.panel_activated_module.Controls.Add(Me.lbl_Acti_Mod_HREBSD)
        Me.panel_activated_module.Controls.Add(Me.Label31)
        Me.panel_activated_module.Controls.Add(Me.lbl_Acti_Mod_EBSD_ADVANCED)
        Me.panel_activated_module.Controls.Add(Me.lbl_Acti_Mod_TENSILE)
        Me.panel_activated_module.Controls.Add(Me.lbl_Acti_Mod_DEVICES)
        Me.panel_activated_module.Controls.Add(Me.lbl_Acti_Mod_XRAY)
        Me.panel_activated_module.Location = New System.Drawing.Point(2, 104)
        Me.panel_activated_module.Name = "panel_activated_module"
        Me.panel_activated_module.Size = New System.Drawing.Size(296, 54)
        Me.panel_activated_module.TabIndex = 404
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.Label31.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label31.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label31.Location = New System.Drawing.Point(3, 4)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(110, 13)
        Me.Label31.TabIndex = 393
        Me.Label31.Text = "Activated Modules:"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Acti_Mod_EBSD_ADVANCED
        '
        Me.lbl_Acti_Mod_EBSD_ADVANCED.AutoSize = True
        Me.lbl_Acti_Mod_EBSD_ADVANCED.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Acti_Mod_EBSD_ADVANCED.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.lbl_Acti_Mod_EBSD_ADVANCED.ForeColor = System.Drawing.Color.DimGray
        Me.lbl_Acti_Mod_EBSD_ADVANCED.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Acti_Mod_EBSD_ADVANCED.Location = New System.Drawing.Point(142, 7)
        Me.lbl_Acti_Mod_EBSD_ADVANCED.Name = "lbl_Acti_Mod_EBSD_ADVANCED"
        Me.lbl_Acti_Mod_EBSD_ADVANCED.Size = New System.Drawing.Size(86, 13)
        Me.lbl_Acti_Mod_EBSD_ADVANCED.TabIndex = 402
        Me.lbl_Acti_Mod_EBSD_ADVANCED.Text = "EBSD Advanced"
        Me.lbl_Acti_Mod_EBSD_ADVANCED.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_Acti_Mod_EBSD_ADVANCED.Visible = False
        '
        'lbl_Acti_Mod_TENSILE
        '
        Me.lbl_Acti_Mod_TENSILE.AutoSize = True
        Me.lbl_Acti_Mod_TENSILE.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Acti_Mod_TENSILE.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.lbl_Acti_Mod_TENSILE.ForeColor = System.Drawing.Color.DimGray
        Me.lbl_Acti_Mod_TENSILE.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Acti_Mod_TENSILE.Location = New System.Drawing.Point(124, 39)
        Me.lbl_Acti_Mod_TENSILE.Name = "lbl_Acti_Mod_TENSILE"
        Me.lbl_Acti_Mod_TENSILE.Size = New System.Drawing.Size(70, 13)
        Me.lbl_Acti_Mod_TENSILE.TabIndex = 402
        Me.lbl_Acti_Mod_TENSILE.Text = "Tensile Tests"
        Me.lbl_Acti_Mod_TENSILE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Acti_Mod_XRAY
        '
        Me.lbl_Acti_Mod_XRAY.AutoSize = True
        Me.lbl_Acti_Mod_XRAY.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Acti_Mod_XRAY.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.lbl_Acti_Mod_XRAY.ForeColor = System.Drawing.Color.DimGray
        Me.lbl_Acti_Mod_XRAY.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Acti_Mod_XRAY.Location = New System.Drawing.Point(26, 20)
        Me.lbl_Acti_Mod_XRAY.Name = "lbl_Acti_Mod_XRAY"
        Me.lbl_Acti_Mod_XRAY.Size = New System.Drawing.Size(88, 13)
        Me.lbl_Acti_Mod_XRAY.TabIndex = 401
        Me.lbl_Acti_Mod_XRAY.Text = "X-Ray Advanced"
        Me.lbl_Acti_Mod_XRAY.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel_references
        '
        Me.Panel_references.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel_references.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_references.Controls.Add(Me.Label42)
        Me.Panel_references.Controls.Add(Me.btn_copy_reference)
        Me.Panel_references.Controls.Add(Me.lbl_ref)
        Me.Panel_references.Controls.Add(Me.LBL_reference)
        Me.Panel_references.Controls.Add(Me.LinkLabel_contact)
        Me.Panel_references.Controls.Add(Me.Label_contact)
        Me.Panel_references.Location = New System.Drawing.Point(6, 908)
        Me.Panel_references.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.Panel_references.Name = "Panel_references"
        Me.Panel_references.Size = New System.Drawing.Size(300, 115)
        Me.Panel_references.TabIndex = 412
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label42.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label42.Location = New System.Drawing.Point(62, 73)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(183, 13)
        Me.Label42.TabIndex = 421
        Me.Label42.Text = "<-- Click here to copy the reference"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LBL_reference
        '
        Me.LBL_reference.BackColor = System.Drawing.Color.Transparent
        Me.LBL_reference.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LBL_reference.ForeColor = System.Drawing.Color.GreenYellow
        Me.LBL_reference.Location = New System.Drawing.Point(7, 25)
        Me.LBL_reference.Name = "LBL_reference"
        Me.LBL_reference.Size = New System.Drawing.Size(287, 64)
        Me.LBL_reference.TabIndex = 419
        Me.LBL_reference.Text = "A. Author and B. Author, Analysis Tools for Electron and X-ray diffracti" &
    "on, TORVATRO-software, www.torvatro-software.example, Example University - Example City, 2017"
        '
        'Panel_IDDN
        '
        Me.Panel_IDDN.BackColor = System.Drawing.Color.Transparent
        Me.Panel_IDDN.Controls.Add(Me.LBL_IDDN)
        Me.Panel_IDDN.Location = New System.Drawing.Point(6, 1148)
        Me.Panel_IDDN.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.Panel_IDDN.Name = "Panel_IDDN"
        Me.Panel_IDDN.Size = New System.Drawing.Size(300, 52)
        Me.Panel_IDDN.TabIndex = 415
        '
        'LBL_IDDN
        '
        Me.LBL_IDDN.BackColor = System.Drawing.Color.Transparent
        Me.LBL_IDDN.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Italic)
        Me.LBL_IDDN.ForeColor = System.Drawing.Color.FromArgb(CType(CType(78, Byte), Integer), CType(CType(86, Byte), Integer), CType(CType(94, Byte), Integer))
        Me.LBL_IDDN.Location = New System.Drawing.Point(3, 4)
        Me.LBL_IDDN.Name = "LBL_IDDN"
        Me.LBL_IDDN.Size = New System.Drawing.Size(295, 43)
        Me.LBL_IDDN.TabIndex = 422
        Me.LBL_IDDN.Text = "A T E X © Software (2018) source codes and documentations are copyrighted. All Ri" &
    "ghts Reserved. (IDDN.FR.001.420015.000.R.P.2014.000.20700). "
        Me.LBL_IDDN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OpenFileDialog_CLMN
        '
        Me.OpenFileDialog_CLMN.FileName = "OpenFileDialog2"
        '
        'OpenFileDialog_raman
        '
        Me.OpenFileDialog_raman.FileName = "OpenFileDialog2"
        '
        'Panel_DROIT
        '
        Me.Panel_DROIT.BackColor = System.Drawing.Color.DodgerBlue
        Me.Panel_DROIT.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel_DROIT.Location = New System.Drawing.Point(325, 0)
        Me.Panel_DROIT.Name = "Panel_DROIT"
        Me.Panel_DROIT.Size = New System.Drawing.Size(1, 966)
        Me.Panel_DROIT.TabIndex = 413
        '
        'Panel_GAUCHE
        '
        Me.Panel_GAUCHE.BackColor = System.Drawing.Color.DodgerBlue
        Me.Panel_GAUCHE.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel_GAUCHE.Location = New System.Drawing.Point(0, 0)
        Me.Panel_GAUCHE.Name = "Panel_GAUCHE"
        Me.Panel_GAUCHE.Size = New System.Drawing.Size(1, 966)
        Me.Panel_GAUCHE.TabIndex = 414
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel9.Location = New System.Drawing.Point(1, 0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(324, 1)
        Me.Panel9.TabIndex = 415
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel11.Location = New System.Drawing.Point(1, 965)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(324, 1)
        Me.Panel11.TabIndex = 417
        '
        'Panel_HAUT
        '
        Me.Panel_HAUT.BackColor = System.Drawing.Color.DodgerBlue
        Me.Panel_HAUT.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel_HAUT.Location = New System.Drawing.Point(1, 1)
        Me.Panel_HAUT.Name = "Panel_HAUT"
        Me.Panel_HAUT.Size = New System.Drawing.Size(324, 1)
        Me.Panel_HAUT.TabIndex = 421
        '
        'Panel_BAS
        '
        Me.Panel_BAS.BackColor = System.Drawing.Color.DodgerBlue
        Me.Panel_BAS.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel_BAS.Location = New System.Drawing.Point(1, 964)
        Me.Panel_BAS.Name = "Panel_BAS"
        Me.Panel_BAS.Size = New System.Drawing.Size(324, 1)
        Me.Panel_BAS.TabIndex = 422
        '
        'MAIN
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(326, 966)
        Me.Controls.Add(Me.Panel_BAS)
        Me.Controls.Add(Me.Panel_HAUT)
        Me.Controls.Add(Me.Panel11)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Panel_GAUCHE)
        Me.Controls.Add(Me.Panel_DROIT)
        Me.Controls.Add(Me.FlowLayoutPanel2)
        Me.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1, 1)
        Me.Name = "MAIN"
        Me.Text = "A T E X"
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_selbevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_MELNOVEL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_UL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.Panel_Nospatial.ResumeLayout(False)
        Me.Panel_Nospatial.PerformLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_tools.ResumeLayout(False)
        Me.Panel_tools.PerformLayout()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Sim.ResumeLayout(False)
        Me.Panel_Sim.PerformLayout()
        CType(Me.PB_diffraction, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_flowlines, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_prop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Generate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_simu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_save_param.ResumeLayout(False)
        Me.Panel_save_param.PerformLayout()
        Me.Panel_Learning.ResumeLayout(False)
        CType(Me.PictureBox26, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox27, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_help.ResumeLayout(False)
        Me.Panel_help.PerformLayout()
        CType(Me.PictureBox28, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox29, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox30, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox31, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_control.ResumeLayout(False)
        Me.Panel_control.PerformLayout()
        CType(Me.PictureBox36, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox37, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox38, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox39, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox32, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox33, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox34, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox35, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Divers.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PB_logo_entreprise, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_welcome.ResumeLayout(False)
        Me.Panel_welcome.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.Panel_contributors.ResumeLayout(False)
        Me.Panel_contributors.PerformLayout()
        Me.Panel_Unregistered.ResumeLayout(False)
        Me.Panel_Unregistered.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.panel_activated_module.ResumeLayout(False)
        Me.panel_activated_module.PerformLayout()
        Me.Panel_references.ResumeLayout(False)
        Me.Panel_references.PerformLayout()
        Me.Panel_IDDN.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
