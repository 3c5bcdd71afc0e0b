Partial Class HR_EBSD
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HR_EBSD))
        Me.Label81.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label81.Location = New System.Drawing.Point(327, 27)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(20, 15)
        Me.Label81.TabIndex = 542
        Me.Label81.Text = "In:"
        Me.ToolTip_HR_EBSD.SetToolTip(Me.Label81, "The pattern centre is localised with respect to the uper left corner of the patter" &
        "n.")
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label13.Location = New System.Drawing.Point(327, 7)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(31, 15)
        Me.Label13.TabIndex = 541
        Me.Label13.Text = "Plot:"
        Me.ToolTip_HR_EBSD.SetToolTip(Me.Label13, "The pattern centre is localised with respect to the uper left corner of the patter" &
        "n.")
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.BackColor = System.Drawing.Color.Transparent
        Me.Label123.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label123.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label123.Location = New System.Drawing.Point(857, 28)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(14, 15)
        Me.Label123.TabIndex = 540
        Me.Label123.Text = "#"
        Me.ToolTip_HR_EBSD.SetToolTip(Me.Label123, "The pattern centre is localised with respect to the uper left corner of the patter" &
        "n.")
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.BackColor = System.Drawing.Color.Transparent
        Me.Label113.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label113.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label113.Location = New System.Drawing.Point(837, 7)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(100, 15)
        Me.Label113.TabIndex = 538
        Me.Label113.Text = "View Ref. of Grain"
        Me.ToolTip_HR_EBSD.SetToolTip(Me.Label113, "The pattern centre is localised with respect to the uper left corner of the patter" &
        "n.")
        '
        'Btn_TAB_DIC_IGCC_Adv
        '
        Me.Btn_TAB_DIC_IGCC_Adv.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_TAB_DIC_IGCC_Adv.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_TAB_DIC_IGCC_Adv.BackgroundImage = Global.TORVATRO.My.Resources.Resources._0jtex_options
        Me.Btn_TAB_DIC_IGCC_Adv.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_TAB_DIC_IGCC_Adv.FlatAppearance.BorderSize = 0
        Me.Btn_TAB_DIC_IGCC_Adv.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_TAB_DIC_IGCC_Adv.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_TAB_DIC_IGCC_Adv.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_DIC_IGCC_Adv.Location = New System.Drawing.Point(244, 58)
        Me.Btn_TAB_DIC_IGCC_Adv.Name = "Btn_TAB_DIC_IGCC_Adv"
        Me.Btn_TAB_DIC_IGCC_Adv.Size = New System.Drawing.Size(40, 40)
        Me.Btn_TAB_DIC_IGCC_Adv.TabIndex = 431
        Me.ToolTip_HR_EBSD.SetToolTip(Me.Btn_TAB_DIC_IGCC_Adv, "Open help")
        Me.Btn_TAB_DIC_IGCC_Adv.UseVisualStyleBackColor = False
        '
        'Button17
        '
        Me.Button17.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button17.BackColor = System.Drawing.Color.Transparent
        Me.Button17.BackgroundImage = Global.TORVATRO.My.Resources.Resources.help_21439
        Me.Button17.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button17.FlatAppearance.BorderSize = 0
        Me.Button17.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button17.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button17.Location = New System.Drawing.Point(275, 2)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(17, 17)
        Me.Button17.TabIndex = 569
        Me.ToolTip_HR_EBSD.SetToolTip(Me.Button17, resources.GetString("Button17.ToolTip"))
        Me.Button17.UseVisualStyleBackColor = False
        Me.Button17.Visible = False
        '
        'Lbl_TAB_Map_ShowKiku_XY
        '
        Me.Lbl_TAB_Map_ShowKiku_XY.AutoSize = True
        Me.Lbl_TAB_Map_ShowKiku_XY.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Map_ShowKiku_XY.Font = New System.Drawing.Font("Segoe UI Semibold", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_TAB_Map_ShowKiku_XY.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_TAB_Map_ShowKiku_XY.Location = New System.Drawing.Point(12, 56)
        Me.Lbl_TAB_Map_ShowKiku_XY.Name = "Lbl_TAB_Map_ShowKiku_XY"
        Me.Lbl_TAB_Map_ShowKiku_XY.Size = New System.Drawing.Size(43, 25)
        Me.Lbl_TAB_Map_ShowKiku_XY.TabIndex = 478
        Me.Lbl_TAB_Map_ShowKiku_XY.Text = "X-Y"
        Me.ToolTip_HR_EBSD.SetToolTip(Me.Lbl_TAB_Map_ShowKiku_XY, "The pattern centre is localised with respect to the uper left corner of the patter" &
        "n.")
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = Global.TORVATRO.My.Resources.Resources.help_21439
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(275, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(17, 17)
        Me.Button1.TabIndex = 280
        Me.ToolTip_HR_EBSD.SetToolTip(Me.Button1, resources.GetString("Button1.ToolTip"))
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Visible = False
        '
        'OpenFileDialog_HR_EBSD
        '
        Me.OpenFileDialog_HR_EBSD.FileName = "OpenFileDialog_HR_EBSD"
        '
        'ImgList_Colorbar
        '
        ' The stream's three colour-bar images are not in the sources: blank placeholders stand for them.
        Me.ImgList_Colorbar.Images.AddRange({New Bitmap(100, 16), New Bitmap(100, 16), New Bitmap(100, 16)})
        Me.ImgList_Colorbar.TransparentColor = System.Drawing.Color.Transparent
        Me.ImgList_Colorbar.Images.SetKeyName(0, "COLORBAR_TORVATRO_100.jpg")
        Me.ImgList_Colorbar.Images.SetKeyName(1, "COLORBAR_TORVATRO_JET_100.jpg")
        Me.ImgList_Colorbar.Images.SetKeyName(2, "COLORBAR_TORVATRO_GRAY_100.jpg")
        '
        'Label153
        '
        Me.Label153.AutoSize = True
        Me.Label153.BackColor = System.Drawing.Color.Transparent
        Me.Label153.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label153.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label153.Location = New System.Drawing.Point(394, 5)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(20, 15)
        Me.Label153.TabIndex = 662
        Me.Label153.Text = "[°]"
        Me.Label153.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TAB_Home
        '
        Me.TAB_Home.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Home.Controls.Add(Me.Label42)
        Me.TAB_Home.Controls.Add(Me.Label50)
        Me.TAB_Home.Controls.Add(Me.Panel_Home_LogoLarge)
        Me.TAB_Home.Controls.Add(Me.PictureBox3)
        Me.TAB_Home.Controls.Add(Me.PictureBox2)
        Me.TAB_Home.Controls.Add(Me.PB_TAB_Home_Logo_Analysis)
        Me.TAB_Home.Controls.Add(Me.Btn_Home_AboutThisModule)
        Me.TAB_Home.Controls.Add(Me.Btn_Home_Tutorial)
        Me.TAB_Home.Controls.Add(Me.Lbl_Home_ButtonDescription)
        Me.TAB_Home.Controls.Add(Me.Label72)
        Me.TAB_Home.Controls.Add(Me.Label48)
        Me.TAB_Home.Controls.Add(Me.Label49)
        Me.TAB_Home.Controls.Add(Me.Btn_Home_Reindexing)
        Me.TAB_Home.Controls.Add(Me.Btn_Home_ResumeCmp)
        Me.TAB_Home.Controls.Add(Me.Btn_Home_LoadResults)
        Me.TAB_Home.Controls.Add(Me.Btn_Home_SolRecmp)
        Me.TAB_Home.Controls.Add(Me.Btn_Home_AnalysisOnPrev)
        Me.TAB_Home.Controls.Add(Me.Btn_Home_NewAnalysis)
        Me.TAB_Home.Controls.Add(Me.lbl_import_dic)
        Me.TAB_Home.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TAB_Home.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Home.Name = "TAB_Home"
        Me.TAB_Home.Size = New System.Drawing.Size(1241, 704)
        Me.TAB_Home.TabIndex = 28
        Me.TAB_Home.Text = "Home"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Candara", 20.0!, System.Drawing.FontStyle.Bold)
        Me.Label42.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label42.Location = New System.Drawing.Point(256, 12)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(587, 33)
        Me.Label42.TabIndex = 500
        Me.Label42.Text = "Module for High-Angular Resolution EBSD or TKD"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Font = New System.Drawing.Font("Candara Light", 14.0!)
        Me.Label50.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label50.Location = New System.Drawing.Point(260, 48)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(359, 23)
        Me.Label50.TabIndex = 503
        Me.Label50.Text = "Version 2.0 (Developed by Jane Doe)"
        '
        'Panel_Home_LogoLarge
        '
        Me.Panel_Home_LogoLarge.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Panel_Home_LogoLarge.Image = Global.TORVATRO.My.Resources.Resources.TORVATRO_LOGO_1
        Me.Panel_Home_LogoLarge.Location = New System.Drawing.Point(4, 4)
        Me.Panel_Home_LogoLarge.Name = "Panel_Home_LogoLarge"
        Me.Panel_Home_LogoLarge.Size = New System.Drawing.Size(273, 76)
        Me.Panel_Home_LogoLarge.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Panel_Home_LogoLarge.TabIndex = 558
        Me.Panel_Home_LogoLarge.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.PictureBox3.BackgroundImage = Global.TORVATRO.My.Resources.Resources.HR_EBSD_home_help_petit
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox3.Location = New System.Drawing.Point(33, 547)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(55, 55)
        Me.PictureBox3.TabIndex = 525
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.PictureBox2.BackgroundImage = Global.TORVATRO.My.Resources.Resources.HR_EBSD_home_results_petit
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox2.Location = New System.Drawing.Point(33, 359)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(55, 55)
        Me.PictureBox2.TabIndex = 524
        Me.PictureBox2.TabStop = False
        '
        'PB_TAB_Home_Logo_Analysis
        '
        Me.PB_TAB_Home_Logo_Analysis.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.PB_TAB_Home_Logo_Analysis.BackgroundImage = Global.TORVATRO.My.Resources.Resources.HR_EBSD_home_analysis_petit
        Me.PB_TAB_Home_Logo_Analysis.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PB_TAB_Home_Logo_Analysis.Location = New System.Drawing.Point(33, 168)
        Me.PB_TAB_Home_Logo_Analysis.Name = "PB_TAB_Home_Logo_Analysis"
        Me.PB_TAB_Home_Logo_Analysis.Size = New System.Drawing.Size(55, 55)
        Me.PB_TAB_Home_Logo_Analysis.TabIndex = 523
        Me.PB_TAB_Home_Logo_Analysis.TabStop = False
        '
        'Btn_Home_AboutThisModule
        '
        Me.Btn_Home_AboutThisModule.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Home_AboutThisModule.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Home_AboutThisModule.FlatAppearance.BorderSize = 0
        Me.Btn_Home_AboutThisModule.FlatAppearance.MouseDownBackColor = System.Drawing.Color.YellowGreen
        Me.Btn_Home_AboutThisModule.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Home_AboutThisModule.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Home_AboutThisModule.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Home_AboutThisModule.Location = New System.Drawing.Point(406, 539)
        Me.Btn_Home_AboutThisModule.Name = "Btn_Home_AboutThisModule"
        Me.Btn_Home_AboutThisModule.Size = New System.Drawing.Size(180, 180)
        Me.Btn_Home_AboutThisModule.TabIndex = 522
        Me.Btn_Home_AboutThisModule.Text = "Related" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "publications"
        Me.Btn_Home_AboutThisModule.UseVisualStyleBackColor = False
        '
        'Btn_Home_Tutorial
        '
        Me.Btn_Home_Tutorial.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Home_Tutorial.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Home_Tutorial.FlatAppearance.BorderSize = 0
        Me.Btn_Home_Tutorial.FlatAppearance.MouseDownBackColor = System.Drawing.Color.YellowGreen
        Me.Btn_Home_Tutorial.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Home_Tutorial.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Home_Tutorial.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Home_Tutorial.Location = New System.Drawing.Point(216, 539)
        Me.Btn_Home_Tutorial.Name = "Btn_Home_Tutorial"
        Me.Btn_Home_Tutorial.Size = New System.Drawing.Size(180, 180)
        Me.Btn_Home_Tutorial.TabIndex = 521
        Me.Btn_Home_Tutorial.Text = "Tutorial /" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Getting Started"
        Me.Btn_Home_Tutorial.UseVisualStyleBackColor = False
        '
        'Lbl_Home_ButtonDescription
        '
        Me.Lbl_Home_ButtonDescription.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Home_ButtonDescription.Font = New System.Drawing.Font("Candara", 14.0!)
        Me.Lbl_Home_ButtonDescription.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Home_ButtonDescription.Location = New System.Drawing.Point(314, 99)
        Me.Lbl_Home_ButtonDescription.Name = "Lbl_Home_ButtonDescription"
        Me.Lbl_Home_ButtonDescription.Size = New System.Drawing.Size(754, 48)
        Me.Lbl_Home_ButtonDescription.TabIndex = 520
        Me.Lbl_Home_ButtonDescription.Text = "Here is a description of the button (changes according to mouse position)"
        Me.Lbl_Home_ButtonDescription.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Lbl_Home_ButtonDescription.Visible = False
        '
        'Label72
        '
        Me.Label72.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label72.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label72.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label72.Location = New System.Drawing.Point(26, 539)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(180, 180)
        Me.Label72.TabIndex = 519
        Me.Label72.Text = "Help"
        Me.Label72.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label48.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label48.Location = New System.Drawing.Point(26, 349)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(180, 180)
        Me.Label48.TabIndex = 518
        Me.Label48.Text = "Results"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Font = New System.Drawing.Font("Candara", 16.0!, System.Drawing.FontStyle.Bold)
        Me.Label49.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label49.Location = New System.Drawing.Point(26, 110)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(272, 27)
        Me.Label49.TabIndex = 502
        Me.Label49.Text = "What would you like to do ?"
        '
        'Btn_Home_Reindexing
        '
        Me.Btn_Home_Reindexing.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Home_Reindexing.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Home_Reindexing.FlatAppearance.BorderSize = 0
        Me.Btn_Home_Reindexing.FlatAppearance.MouseDownBackColor = System.Drawing.Color.YellowGreen
        Me.Btn_Home_Reindexing.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Home_Reindexing.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Home_Reindexing.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Home_Reindexing.Location = New System.Drawing.Point(406, 349)
        Me.Btn_Home_Reindexing.Name = "Btn_Home_Reindexing"
        Me.Btn_Home_Reindexing.Size = New System.Drawing.Size(180, 180)
        Me.Btn_Home_Reindexing.TabIndex = 496
        Me.Btn_Home_Reindexing.Text = "Re-index the map" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "from HR-EBSD/TKD" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "measurements"
        Me.Btn_Home_Reindexing.UseVisualStyleBackColor = False
        '
        'Btn_Home_ResumeCmp
        '
        Me.Btn_Home_ResumeCmp.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Home_ResumeCmp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Home_ResumeCmp.FlatAppearance.BorderSize = 0
        Me.Btn_Home_ResumeCmp.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Tomato
        Me.Btn_Home_ResumeCmp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Home_ResumeCmp.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Home_ResumeCmp.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Home_ResumeCmp.Location = New System.Drawing.Point(786, 159)
        Me.Btn_Home_ResumeCmp.Name = "Btn_Home_ResumeCmp"
        Me.Btn_Home_ResumeCmp.Size = New System.Drawing.Size(180, 180)
        Me.Btn_Home_ResumeCmp.TabIndex = 495
        Me.Btn_Home_ResumeCmp.Text = "Resume the last" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "running analysis"
        Me.Btn_Home_ResumeCmp.UseVisualStyleBackColor = False
        '
        'Btn_Home_LoadResults
        '
        Me.Btn_Home_LoadResults.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Home_LoadResults.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Home_LoadResults.FlatAppearance.BorderSize = 0
        Me.Btn_Home_LoadResults.FlatAppearance.MouseDownBackColor = System.Drawing.Color.YellowGreen
        Me.Btn_Home_LoadResults.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Home_LoadResults.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Home_LoadResults.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Home_LoadResults.Location = New System.Drawing.Point(216, 349)
        Me.Btn_Home_LoadResults.Name = "Btn_Home_LoadResults"
        Me.Btn_Home_LoadResults.Size = New System.Drawing.Size(180, 180)
        Me.Btn_Home_LoadResults.TabIndex = 491
        Me.Btn_Home_LoadResults.Text = "Load results"
        Me.Btn_Home_LoadResults.UseVisualStyleBackColor = False
        '
        'Btn_Home_SolRecmp
        '
        Me.Btn_Home_SolRecmp.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Home_SolRecmp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Home_SolRecmp.FlatAppearance.BorderSize = 0
        Me.Btn_Home_SolRecmp.FlatAppearance.MouseDownBackColor = System.Drawing.Color.YellowGreen
        Me.Btn_Home_SolRecmp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Home_SolRecmp.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Home_SolRecmp.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Home_SolRecmp.Location = New System.Drawing.Point(596, 159)
        Me.Btn_Home_SolRecmp.Name = "Btn_Home_SolRecmp"
        Me.Btn_Home_SolRecmp.Size = New System.Drawing.Size(180, 180)
        Me.Btn_Home_SolRecmp.TabIndex = 490
        Me.Btn_Home_SolRecmp.Text = "Recompute" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the solution"
        Me.Btn_Home_SolRecmp.UseVisualStyleBackColor = False
        '
        'Btn_Home_AnalysisOnPrev
        '
        Me.Btn_Home_AnalysisOnPrev.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Home_AnalysisOnPrev.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Home_AnalysisOnPrev.FlatAppearance.BorderSize = 0
        Me.Btn_Home_AnalysisOnPrev.FlatAppearance.MouseDownBackColor = System.Drawing.Color.YellowGreen
        Me.Btn_Home_AnalysisOnPrev.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Home_AnalysisOnPrev.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Home_AnalysisOnPrev.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Home_AnalysisOnPrev.Location = New System.Drawing.Point(406, 159)
        Me.Btn_Home_AnalysisOnPrev.Name = "Btn_Home_AnalysisOnPrev"
        Me.Btn_Home_AnalysisOnPrev.Size = New System.Drawing.Size(180, 180)
        Me.Btn_Home_AnalysisOnPrev.TabIndex = 489
        Me.Btn_Home_AnalysisOnPrev.Text = "New analysis" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "with the settings" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "from a previous one"
        Me.Btn_Home_AnalysisOnPrev.UseVisualStyleBackColor = False
        '
        'Btn_Home_NewAnalysis
        '
        Me.Btn_Home_NewAnalysis.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Home_NewAnalysis.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Home_NewAnalysis.FlatAppearance.BorderSize = 0
        Me.Btn_Home_NewAnalysis.FlatAppearance.MouseDownBackColor = System.Drawing.Color.YellowGreen
        Me.Btn_Home_NewAnalysis.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Home_NewAnalysis.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Home_NewAnalysis.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Home_NewAnalysis.Location = New System.Drawing.Point(216, 159)
        Me.Btn_Home_NewAnalysis.Name = "Btn_Home_NewAnalysis"
        Me.Btn_Home_NewAnalysis.Size = New System.Drawing.Size(180, 180)
        Me.Btn_Home_NewAnalysis.TabIndex = 488
        Me.Btn_Home_NewAnalysis.Text = "New analysis" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "from scratch"
        Me.Btn_Home_NewAnalysis.UseVisualStyleBackColor = False
        '
        'lbl_import_dic
        '
        Me.lbl_import_dic.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.lbl_import_dic.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_import_dic.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_import_dic.Location = New System.Drawing.Point(26, 159)
        Me.lbl_import_dic.Name = "lbl_import_dic"
        Me.lbl_import_dic.Size = New System.Drawing.Size(180, 180)
        Me.lbl_import_dic.TabIndex = 431
        Me.lbl_import_dic.Text = "Analysis"
        Me.lbl_import_dic.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TAB_Config
        '
        Me.TAB_Config.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Config.Controls.Add(Me.Btn_TAB_Config_LoadCali)
        Me.TAB_Config.Controls.Add(Me.Lbl_TAB_Config_Mat02)
        Me.TAB_Config.Controls.Add(Me.Lbl_TAB_Config_Mat12)
        Me.TAB_Config.Controls.Add(Me.Lbl_TAB_Config_Mat22)
        Me.TAB_Config.Controls.Add(Me.Label92)
        Me.TAB_Config.Controls.Add(Me.Label99)
        Me.TAB_Config.Controls.Add(Me.Label102)
        Me.TAB_Config.Controls.Add(Me.Lbl_TAB_Config_Mat01)
        Me.TAB_Config.Controls.Add(Me.Lbl_TAB_Config_Mat11)
        Me.TAB_Config.Controls.Add(Me.Lbl_TAB_Config_Mat21)
        Me.TAB_Config.Controls.Add(Me.Label10)
        Me.TAB_Config.Controls.Add(Me.Label61)
        Me.TAB_Config.Controls.Add(Me.Label84)
        Me.TAB_Config.Controls.Add(Me.Lbl_TAB_Config_SEMConfig)
        Me.TAB_Config.Controls.Add(Me.Btn_TAB_Config_GenerateCali)
        Me.TAB_Config.Controls.Add(Me.Label37)
        Me.TAB_Config.Controls.Add(Me.Panel_Lbl_CS3_XYZ)
        Me.TAB_Config.Controls.Add(Me.CB_TAB_Config_CS3_Plot)
        Me.TAB_Config.Controls.Add(Me.Label139)
        Me.TAB_Config.Controls.Add(Me.Lbl_TAB_Config_Mat00)
        Me.TAB_Config.Controls.Add(Me.Lbl_TAB_Config_Mat10)
        Me.TAB_Config.Controls.Add(Me.Lbl_TAB_Config_Mat20)
        Me.TAB_Config.Controls.Add(Me.Label1)
        Me.TAB_Config.Controls.Add(Me.Panel_TAB_Config_PlotCS3_Orientation)
        Me.TAB_Config.Controls.Add(Me.Btn_TAB_Config_Camera_DefaultView)
        Me.TAB_Config.Controls.Add(Me.Panel_TAB_Config_BackNext)
        Me.TAB_Config.Controls.Add(Me.Lbl_TAB_Config_CameraZ)
        Me.TAB_Config.Controls.Add(Me.TrB_TAB_Config_CameraZ)
        Me.TAB_Config.Controls.Add(Me.TrB_TAB_Config_Camera_Zoom)
        Me.TAB_Config.Controls.Add(Me.Lbl_TAB_Config_CameraY)
        Me.TAB_Config.Controls.Add(Me.TAB_Config_ElementHost)
        Me.TAB_Config.Controls.Add(Me.Lbl_TAB_Config_Camera_Zoom)
        Me.TAB_Config.Controls.Add(Me.TrB_TAB_Config_CameraY)
        Me.TAB_Config.Controls.Add(Me.FlowLayoutPanel1)
        Me.TAB_Config.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TAB_Config.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Config.Name = "TAB_Config"
        Me.TAB_Config.Size = New System.Drawing.Size(1241, 704)
        Me.TAB_Config.TabIndex = 24
        Me.TAB_Config.Text = "1. SEM Configuration"
        '
        'Btn_TAB_Config_LoadCali
        '
        Me.Btn_TAB_Config_LoadCali.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_TAB_Config_LoadCali.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_TAB_Config_LoadCali.FlatAppearance.BorderSize = 0
        Me.Btn_TAB_Config_LoadCali.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_Config_LoadCali.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_TAB_Config_LoadCali.ForeColor = System.Drawing.Color.White
        Me.Btn_TAB_Config_LoadCali.Location = New System.Drawing.Point(329, 7)
        Me.Btn_TAB_Config_LoadCali.Name = "Btn_TAB_Config_LoadCali"
        Me.Btn_TAB_Config_LoadCali.Size = New System.Drawing.Size(132, 39)
        Me.Btn_TAB_Config_LoadCali.TabIndex = 635
        Me.Btn_TAB_Config_LoadCali.Text = " Load calibration file (.cali.torvatro)"
        Me.Btn_TAB_Config_LoadCali.UseVisualStyleBackColor = False
        '
        'Lbl_TAB_Config_Mat02
        '
        Me.Lbl_TAB_Config_Mat02.AutoSize = True
        Me.Lbl_TAB_Config_Mat02.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Config_Mat02.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_TAB_Config_Mat02.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_TAB_Config_Mat02.Location = New System.Drawing.Point(479, 109)
        Me.Lbl_TAB_Config_Mat02.Name = "Lbl_TAB_Config_Mat02"
        Me.Lbl_TAB_Config_Mat02.Size = New System.Drawing.Size(52, 15)
        Me.Lbl_TAB_Config_Mat02.TabIndex = 632
        Me.Lbl_TAB_Config_Mat02.Text = "+0.0000"
        Me.Lbl_TAB_Config_Mat02.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_TAB_Config_Mat12
        '
        Me.Lbl_TAB_Config_Mat12.AutoSize = True
        Me.Lbl_TAB_Config_Mat12.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Config_Mat12.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Lbl_TAB_Config_Mat12.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_TAB_Config_Mat12.Location = New System.Drawing.Point(479, 128)
        Me.Lbl_TAB_Config_Mat12.Name = "Lbl_TAB_Config_Mat12"
        Me.Lbl_TAB_Config_Mat12.Size = New System.Drawing.Size(52, 15)
        Me.Lbl_TAB_Config_Mat12.TabIndex = 633
        Me.Lbl_TAB_Config_Mat12.Text = "+0.0000"
        Me.Lbl_TAB_Config_Mat12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_TAB_Config_Mat22
        '
        Me.Lbl_TAB_Config_Mat22.AutoSize = True
        Me.Lbl_TAB_Config_Mat22.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Config_Mat22.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Lbl_TAB_Config_Mat22.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_TAB_Config_Mat22.Location = New System.Drawing.Point(479, 147)
        Me.Lbl_TAB_Config_Mat22.Name = "Lbl_TAB_Config_Mat22"
        Me.Lbl_TAB_Config_Mat22.Size = New System.Drawing.Size(52, 15)
        Me.Lbl_TAB_Config_Mat22.TabIndex = 634
        Me.Lbl_TAB_Config_Mat22.Text = "+0.0000"
        Me.Lbl_TAB_Config_Mat22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label92
        '
        Me.Label92.AutoSize = True
        Me.Label92.BackColor = System.Drawing.Color.Transparent
        Me.Label92.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label92.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label92.Location = New System.Drawing.Point(467, 108)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(11, 17)
        Me.Label92.TabIndex = 629
        Me.Label92.Text = "|"
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.BackColor = System.Drawing.Color.Transparent
        Me.Label99.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label99.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label99.Location = New System.Drawing.Point(467, 127)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(11, 17)
        Me.Label99.TabIndex = 630
        Me.Label99.Text = "|"
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.BackColor = System.Drawing.Color.Transparent
        Me.Label102.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label102.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label102.Location = New System.Drawing.Point(467, 146)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(11, 17)
        Me.Label102.TabIndex = 631
        Me.Label102.Text = "|"
        '
        'Lbl_TAB_Config_Mat01
        '
        Me.Lbl_TAB_Config_Mat01.AutoSize = True
        Me.Lbl_TAB_Config_Mat01.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Config_Mat01.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_TAB_Config_Mat01.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_TAB_Config_Mat01.Location = New System.Drawing.Point(414, 109)
        Me.Lbl_TAB_Config_Mat01.Name = "Lbl_TAB_Config_Mat01"
        Me.Lbl_TAB_Config_Mat01.Size = New System.Drawing.Size(52, 15)
        Me.Lbl_TAB_Config_Mat01.TabIndex = 626
        Me.Lbl_TAB_Config_Mat01.Text = "+0.0000"
        Me.Lbl_TAB_Config_Mat01.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_TAB_Config_Mat11
        '
        Me.Lbl_TAB_Config_Mat11.AutoSize = True
        Me.Lbl_TAB_Config_Mat11.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Config_Mat11.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Lbl_TAB_Config_Mat11.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_TAB_Config_Mat11.Location = New System.Drawing.Point(414, 128)
        Me.Lbl_TAB_Config_Mat11.Name = "Lbl_TAB_Config_Mat11"
        Me.Lbl_TAB_Config_Mat11.Size = New System.Drawing.Size(52, 15)
        Me.Lbl_TAB_Config_Mat11.TabIndex = 627
        Me.Lbl_TAB_Config_Mat11.Text = "+0.0000"
        Me.Lbl_TAB_Config_Mat11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_TAB_Config_Mat21
        '
        Me.Lbl_TAB_Config_Mat21.AutoSize = True
        Me.Lbl_TAB_Config_Mat21.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Config_Mat21.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Lbl_TAB_Config_Mat21.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_TAB_Config_Mat21.Location = New System.Drawing.Point(414, 147)
        Me.Lbl_TAB_Config_Mat21.Name = "Lbl_TAB_Config_Mat21"
        Me.Lbl_TAB_Config_Mat21.Size = New System.Drawing.Size(52, 15)
        Me.Lbl_TAB_Config_Mat21.TabIndex = 628
        Me.Lbl_TAB_Config_Mat21.Text = "+0.0000"
        Me.Lbl_TAB_Config_Mat21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label10.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label10.Location = New System.Drawing.Point(402, 108)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(11, 17)
        Me.Label10.TabIndex = 623
        Me.Label10.Text = "|"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label61.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label61.Location = New System.Drawing.Point(402, 127)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(11, 17)
        Me.Label61.TabIndex = 624
        Me.Label61.Text = "|"
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.BackColor = System.Drawing.Color.Transparent
        Me.Label84.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label84.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label84.Location = New System.Drawing.Point(402, 146)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(11, 17)
        Me.Label84.TabIndex = 625
        Me.Label84.Text = "|"
        '
        'Lbl_TAB_Config_SEMConfig
        '
        Me.Lbl_TAB_Config_SEMConfig.AutoSize = True
        Me.Lbl_TAB_Config_SEMConfig.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Config_SEMConfig.Font = New System.Drawing.Font("Segoe UI Semibold", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_TAB_Config_SEMConfig.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_TAB_Config_SEMConfig.Location = New System.Drawing.Point(348, 60)
        Me.Lbl_TAB_Config_SEMConfig.Name = "Lbl_TAB_Config_SEMConfig"
        Me.Lbl_TAB_Config_SEMConfig.Size = New System.Drawing.Size(90, 20)
        Me.Lbl_TAB_Config_SEMConfig.TabIndex = 622
        Me.Lbl_TAB_Config_SEMConfig.Text = "Config Type"
        Me.Lbl_TAB_Config_SEMConfig.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Btn_TAB_Config_GenerateCali
        '
        Me.Btn_TAB_Config_GenerateCali.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_TAB_Config_GenerateCali.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_TAB_Config_GenerateCali.FlatAppearance.BorderSize = 0
        Me.Btn_TAB_Config_GenerateCali.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_Config_GenerateCali.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_TAB_Config_GenerateCali.ForeColor = System.Drawing.Color.White
        Me.Btn_TAB_Config_GenerateCali.Location = New System.Drawing.Point(470, 7)
        Me.Btn_TAB_Config_GenerateCali.Name = "Btn_TAB_Config_GenerateCali"
        Me.Btn_TAB_Config_GenerateCali.Size = New System.Drawing.Size(97, 39)
        Me.Btn_TAB_Config_GenerateCali.TabIndex = 621
        Me.Btn_TAB_Config_GenerateCali.Text = "Generate a Calibration File"
        Me.Btn_TAB_Config_GenerateCali.UseVisualStyleBackColor = False
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Segoe UI Light", 24.0!)
        Me.Label37.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label37.Location = New System.Drawing.Point(939, -2)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(27, 45)
        Me.Label37.TabIndex = 620
        Me.Label37.Text = "|"
        '
        'Panel_Lbl_CS3_XYZ
        '
        Me.Panel_Lbl_CS3_XYZ.Controls.Add(Me.Lbl_TAB_Config_X3)
        Me.Panel_Lbl_CS3_XYZ.Controls.Add(Me.Lbl_TAB_Config_Z3)
        Me.Panel_Lbl_CS3_XYZ.Controls.Add(Me.Lbl_TAB_Config_Y3)
        Me.Panel_Lbl_CS3_XYZ.Location = New System.Drawing.Point(866, 0)
        Me.Panel_Lbl_CS3_XYZ.Name = "Panel_Lbl_CS3_XYZ"
        Me.Panel_Lbl_CS3_XYZ.Size = New System.Drawing.Size(72, 19)
        Me.Panel_Lbl_CS3_XYZ.TabIndex = 619
        '
        'Lbl_TAB_Config_X3
        '
        Me.Lbl_TAB_Config_X3.AutoSize = True
        Me.Lbl_TAB_Config_X3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_TAB_Config_X3.ForeColor = System.Drawing.Color.Silver
        Me.Lbl_TAB_Config_X3.Location = New System.Drawing.Point(6, 3)
        Me.Lbl_TAB_Config_X3.Name = "Lbl_TAB_Config_X3"
        Me.Lbl_TAB_Config_X3.Size = New System.Drawing.Size(22, 15)
        Me.Lbl_TAB_Config_X3.TabIndex = 616
        Me.Lbl_TAB_Config_X3.Text = "X3"
        '
        'Lbl_TAB_Config_Z3
        '
        Me.Lbl_TAB_Config_Z3.AutoSize = True
        Me.Lbl_TAB_Config_Z3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_TAB_Config_Z3.ForeColor = System.Drawing.Color.White
        Me.Lbl_TAB_Config_Z3.Location = New System.Drawing.Point(47, 3)
        Me.Lbl_TAB_Config_Z3.Name = "Lbl_TAB_Config_Z3"
        Me.Lbl_TAB_Config_Z3.Size = New System.Drawing.Size(21, 15)
        Me.Lbl_TAB_Config_Z3.TabIndex = 618
        Me.Lbl_TAB_Config_Z3.Text = "Z3"
        '
        'Lbl_TAB_Config_Y3
        '
        Me.Lbl_TAB_Config_Y3.AutoSize = True
        Me.Lbl_TAB_Config_Y3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_TAB_Config_Y3.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Lbl_TAB_Config_Y3.Location = New System.Drawing.Point(27, 3)
        Me.Lbl_TAB_Config_Y3.Name = "Lbl_TAB_Config_Y3"
        Me.Lbl_TAB_Config_Y3.Size = New System.Drawing.Size(21, 15)
        Me.Lbl_TAB_Config_Y3.TabIndex = 617
        Me.Lbl_TAB_Config_Y3.Text = "Y3"
        '
        'CB_TAB_Config_CS3_Plot
        '
        Me.CB_TAB_Config_CS3_Plot.AutoSize = True
        Me.CB_TAB_Config_CS3_Plot.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Config_CS3_Plot.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CB_TAB_Config_CS3_Plot.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Config_CS3_Plot.Location = New System.Drawing.Point(592, 2)
        Me.CB_TAB_Config_CS3_Plot.Name = "CB_TAB_Config_CS3_Plot"
        Me.CB_TAB_Config_CS3_Plot.Size = New System.Drawing.Size(285, 19)
        Me.CB_TAB_Config_CS3_Plot.TabIndex = 615
        Me.CB_TAB_Config_CS3_Plot.Text = "Show CONSTRUCTNAME's Detector Frame (CS3):"
        Me.CB_TAB_Config_CS3_Plot.UseVisualStyleBackColor = False
        '
        'Label139
        '
        Me.Label139.AutoSize = True
        Me.Label139.BackColor = System.Drawing.Color.Transparent
        Me.Label139.Font = New System.Drawing.Font("Segoe UI Semibold", 9.5!, System.Drawing.FontStyle.Bold)
        Me.Label139.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label139.Location = New System.Drawing.Point(349, 86)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(181, 17)
        Me.Label139.TabIndex = 611
        Me.Label139.Text = "CS1 to CSd Transition Matrix:"
        '
        'Lbl_TAB_Config_Mat00
        '
        Me.Lbl_TAB_Config_Mat00.AutoSize = True
        Me.Lbl_TAB_Config_Mat00.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Config_Mat00.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_TAB_Config_Mat00.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_TAB_Config_Mat00.Location = New System.Drawing.Point(349, 109)
        Me.Lbl_TAB_Config_Mat00.Name = "Lbl_TAB_Config_Mat00"
        Me.Lbl_TAB_Config_Mat00.Size = New System.Drawing.Size(52, 15)
        Me.Lbl_TAB_Config_Mat00.TabIndex = 612
        Me.Lbl_TAB_Config_Mat00.Text = "+0.0000"
        Me.Lbl_TAB_Config_Mat00.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_TAB_Config_Mat10
        '
        Me.Lbl_TAB_Config_Mat10.AutoSize = True
        Me.Lbl_TAB_Config_Mat10.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Config_Mat10.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Lbl_TAB_Config_Mat10.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_TAB_Config_Mat10.Location = New System.Drawing.Point(349, 128)
        Me.Lbl_TAB_Config_Mat10.Name = "Lbl_TAB_Config_Mat10"
        Me.Lbl_TAB_Config_Mat10.Size = New System.Drawing.Size(52, 15)
        Me.Lbl_TAB_Config_Mat10.TabIndex = 613
        Me.Lbl_TAB_Config_Mat10.Text = "+0.0000"
        Me.Lbl_TAB_Config_Mat10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_TAB_Config_Mat20
        '
        Me.Lbl_TAB_Config_Mat20.AutoSize = True
        Me.Lbl_TAB_Config_Mat20.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Config_Mat20.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Lbl_TAB_Config_Mat20.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_TAB_Config_Mat20.Location = New System.Drawing.Point(349, 147)
        Me.Lbl_TAB_Config_Mat20.Name = "Lbl_TAB_Config_Mat20"
        Me.Lbl_TAB_Config_Mat20.Size = New System.Drawing.Size(52, 15)
        Me.Lbl_TAB_Config_Mat20.TabIndex = 614
        Me.Lbl_TAB_Config_Mat20.Text = "+0.0000"
        Me.Lbl_TAB_Config_Mat20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Segoe UI Light", 24.0!)
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(569, -2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(27, 45)
        Me.Label1.TabIndex = 602
        Me.Label1.Text = "|"
        '
        'Panel_TAB_Config_PlotCS3_Orientation
        '
        Me.Panel_TAB_Config_PlotCS3_Orientation.Controls.Add(Me.Label85)
        Me.Panel_TAB_Config_PlotCS3_Orientation.Controls.Add(Me.NUD_TAB_Config_CS3_Offset_E2)
        Me.Panel_TAB_Config_PlotCS3_Orientation.Controls.Add(Me.NUD_TAB_Config_CS3_Offset_E3)
        Me.Panel_TAB_Config_PlotCS3_Orientation.Controls.Add(Me.NUD_TAB_Config_CS3_Offset_E1)
        Me.Panel_TAB_Config_PlotCS3_Orientation.Location = New System.Drawing.Point(604, 20)
        Me.Panel_TAB_Config_PlotCS3_Orientation.Name = "Panel_TAB_Config_PlotCS3_Orientation"
        Me.Panel_TAB_Config_PlotCS3_Orientation.Size = New System.Drawing.Size(332, 26)
        Me.Panel_TAB_Config_PlotCS3_Orientation.TabIndex = 601
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.BackColor = System.Drawing.Color.Transparent
        Me.Label85.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label85.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label85.Location = New System.Drawing.Point(5, 6)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(126, 15)
        Me.Label85.TabIndex = 592
        Me.Label85.Text = "Orient. w.r.t. to CSd [°]"
        '
        'NUD_TAB_Config_CS3_Offset_E2
        '
        Me.NUD_TAB_Config_CS3_Offset_E2.BackColor = System.Drawing.Color.LightGray
        Me.NUD_TAB_Config_CS3_Offset_E2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Config_CS3_Offset_E2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Config_CS3_Offset_E2.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_TAB_Config_CS3_Offset_E2.Location = New System.Drawing.Point(203, 3)
        Me.NUD_TAB_Config_CS3_Offset_E2.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_TAB_Config_CS3_Offset_E2.Name = "NUD_TAB_Config_CS3_Offset_E2"
        Me.NUD_TAB_Config_CS3_Offset_E2.Size = New System.Drawing.Size(60, 20)
        Me.NUD_TAB_Config_CS3_Offset_E2.TabIndex = 514
        Me.NUD_TAB_Config_CS3_Offset_E2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_TAB_Config_CS3_Offset_E3
        '
        Me.NUD_TAB_Config_CS3_Offset_E3.BackColor = System.Drawing.Color.LightGray
        Me.NUD_TAB_Config_CS3_Offset_E3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Config_CS3_Offset_E3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Config_CS3_Offset_E3.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_TAB_Config_CS3_Offset_E3.Location = New System.Drawing.Point(269, 3)
        Me.NUD_TAB_Config_CS3_Offset_E3.Maximum = New Decimal(New Integer() {359999, 0, 0, 196608})
        Me.NUD_TAB_Config_CS3_Offset_E3.Name = "NUD_TAB_Config_CS3_Offset_E3"
        Me.NUD_TAB_Config_CS3_Offset_E3.Size = New System.Drawing.Size(60, 20)
        Me.NUD_TAB_Config_CS3_Offset_E3.TabIndex = 515
        Me.NUD_TAB_Config_CS3_Offset_E3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_TAB_Config_CS3_Offset_E1
        '
        Me.NUD_TAB_Config_CS3_Offset_E1.BackColor = System.Drawing.Color.LightGray
        Me.NUD_TAB_Config_CS3_Offset_E1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Config_CS3_Offset_E1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Config_CS3_Offset_E1.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_TAB_Config_CS3_Offset_E1.Location = New System.Drawing.Point(137, 3)
        Me.NUD_TAB_Config_CS3_Offset_E1.Maximum = New Decimal(New Integer() {359999, 0, 0, 196608})
        Me.NUD_TAB_Config_CS3_Offset_E1.Name = "NUD_TAB_Config_CS3_Offset_E1"
        Me.NUD_TAB_Config_CS3_Offset_E1.Size = New System.Drawing.Size(60, 20)
        Me.NUD_TAB_Config_CS3_Offset_E1.TabIndex = 513
        Me.NUD_TAB_Config_CS3_Offset_E1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Btn_TAB_Config_Camera_DefaultView
        '
        Me.Btn_TAB_Config_Camera_DefaultView.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_TAB_Config_Camera_DefaultView.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_TAB_Config_Camera_DefaultView.FlatAppearance.BorderSize = 0
        Me.Btn_TAB_Config_Camera_DefaultView.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_Config_Camera_DefaultView.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_TAB_Config_Camera_DefaultView.ForeColor = System.Drawing.Color.White
        Me.Btn_TAB_Config_Camera_DefaultView.Location = New System.Drawing.Point(1021, 61)
        Me.Btn_TAB_Config_Camera_DefaultView.Name = "Btn_TAB_Config_Camera_DefaultView"
        Me.Btn_TAB_Config_Camera_DefaultView.Size = New System.Drawing.Size(71, 39)
        Me.Btn_TAB_Config_Camera_DefaultView.TabIndex = 585
        Me.Btn_TAB_Config_Camera_DefaultView.Text = "Default View"
        Me.Btn_TAB_Config_Camera_DefaultView.UseVisualStyleBackColor = False
        '
        'Panel_TAB_Config_BackNext
        '
        Me.Panel_TAB_Config_BackNext.Controls.Add(Me.TAB_Config_BackPnl)
        Me.Panel_TAB_Config_BackNext.Controls.Add(Me.TAB_Config_NextPnl)
        Me.Panel_TAB_Config_BackNext.Location = New System.Drawing.Point(980, 0)
        Me.Panel_TAB_Config_BackNext.Name = "Panel_TAB_Config_BackNext"
        Me.Panel_TAB_Config_BackNext.Size = New System.Drawing.Size(190, 45)
        Me.Panel_TAB_Config_BackNext.TabIndex = 501
        '
        'TAB_Config_BackPnl
        '
        Me.TAB_Config_BackPnl.BackColor = System.Drawing.Color.DodgerBlue
        Me.TAB_Config_BackPnl.Controls.Add(Me.TAB_Config_BackLbl)
        Me.TAB_Config_BackPnl.Controls.Add(Me.TAB_Config_BackIcon)
        Me.TAB_Config_BackPnl.Location = New System.Drawing.Point(1, 5)
        Me.TAB_Config_BackPnl.Name = "TAB_Config_BackPnl"
        Me.TAB_Config_BackPnl.Size = New System.Drawing.Size(90, 35)
        Me.TAB_Config_BackPnl.TabIndex = 500
        '
        'TAB_Config_BackLbl
        '
        Me.TAB_Config_BackLbl.AutoSize = True
        Me.TAB_Config_BackLbl.BackColor = System.Drawing.Color.Transparent
        Me.TAB_Config_BackLbl.Font = New System.Drawing.Font("Candara", 14.0!, System.Drawing.FontStyle.Bold)
        Me.TAB_Config_BackLbl.ForeColor = System.Drawing.Color.GhostWhite
        Me.TAB_Config_BackLbl.Location = New System.Drawing.Point(36, 6)
        Me.TAB_Config_BackLbl.Name = "TAB_Config_BackLbl"
        Me.TAB_Config_BackLbl.Size = New System.Drawing.Size(48, 23)
        Me.TAB_Config_BackLbl.TabIndex = 498
        Me.TAB_Config_BackLbl.Text = "Back"
        Me.TAB_Config_BackLbl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TAB_Config_BackIcon
        '
        Me.TAB_Config_BackIcon.BackgroundImage = Global.TORVATRO.My.Resources.Resources.previous2_blanc
        Me.TAB_Config_BackIcon.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.TAB_Config_BackIcon.Location = New System.Drawing.Point(0, 0)
        Me.TAB_Config_BackIcon.Name = "TAB_Config_BackIcon"
        Me.TAB_Config_BackIcon.Size = New System.Drawing.Size(35, 35)
        Me.TAB_Config_BackIcon.TabIndex = 499
        '
        'TAB_Config_NextPnl
        '
        Me.TAB_Config_NextPnl.BackColor = System.Drawing.Color.DodgerBlue
        Me.TAB_Config_NextPnl.Controls.Add(Me.TAB_Config_NextLbl)
        Me.TAB_Config_NextPnl.Controls.Add(Me.TAB_Config_NextIcon)
        Me.TAB_Config_NextPnl.Location = New System.Drawing.Point(96, 5)
        Me.TAB_Config_NextPnl.Name = "TAB_Config_NextPnl"
        Me.TAB_Config_NextPnl.Size = New System.Drawing.Size(90, 35)
        Me.TAB_Config_NextPnl.TabIndex = 499
        '
        'TAB_Config_NextLbl
        '
        Me.TAB_Config_NextLbl.AutoSize = True
        Me.TAB_Config_NextLbl.BackColor = System.Drawing.Color.Transparent
        Me.TAB_Config_NextLbl.Font = New System.Drawing.Font("Candara", 14.0!, System.Drawing.FontStyle.Bold)
        Me.TAB_Config_NextLbl.ForeColor = System.Drawing.Color.GhostWhite
        Me.TAB_Config_NextLbl.Location = New System.Drawing.Point(5, 6)
        Me.TAB_Config_NextLbl.Name = "TAB_Config_NextLbl"
        Me.TAB_Config_NextLbl.Size = New System.Drawing.Size(50, 23)
        Me.TAB_Config_NextLbl.TabIndex = 498
    End Sub


End Class
