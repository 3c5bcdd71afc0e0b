Partial Class Euler_Sections
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(Euler_Sections))
        Me.ToolStripBtn_Boule.BackgroundImage = My.Resources.Resources.Sphere_bleu
        Me.ToolStripBtn_Boule.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtn_Boule.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtn_Boule.Image = CType(resources.GetObject("ToolStripBtn_Boule.Image"), System.Drawing.Image)
        Me.ToolStripBtn_Boule.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtn_Boule.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtn_Boule.Name = "ToolStripBtn_Boule"
        Me.ToolStripBtn_Boule.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtn_Boule.ToolTipText = "ODF in 3D view"
        '
        'ToolStrip_InstantPlot
        '
        Me.ToolStrip_InstantPlot.AutoSize = False
        Me.ToolStrip_InstantPlot.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip_InstantPlot.BackgroundImage = My.Resources.Resources.stats_dots_bleu
        Me.ToolStrip_InstantPlot.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip_InstantPlot.CheckOnClick = True
        Me.ToolStrip_InstantPlot.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStrip_InstantPlot.Font = New System.Drawing.Font("Webdings", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStrip_InstantPlot.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStrip_InstantPlot.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_InstantPlot.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStrip_InstantPlot.Name = "ToolStrip_InstantPlot"
        Me.ToolStrip_InstantPlot.Size = New System.Drawing.Size(25, 25)
        Me.ToolStrip_InstantPlot.ToolTipText = "Instant Plot"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(33, 6)
        '
        'ToolStripBtn_help
        '
        Me.ToolStripBtn_help.AutoSize = False
        Me.ToolStripBtn_help.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtn_help.BackgroundImage = My.Resources.Resources.help
        Me.ToolStripBtn_help.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtn_help.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtn_help.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtn_help.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtn_help.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtn_help.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtn_help.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtn_help.Name = "ToolStripBtn_help"
        Me.ToolStripBtn_help.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtn_help.Text = ChrW(&HF031)
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AllowDrop = True
        Me.FlowLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.AutoScroll = True
        Me.FlowLayoutPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_1)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_2)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_3)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_4)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_5)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_6)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_7)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_8)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_9)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_10)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_11)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_12)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_13)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_14)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_15)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_16)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_17)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_18)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_19)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_20)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_21)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_22)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_23)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_24)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_25)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_26)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_27)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_28)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_29)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_30)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_31)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_32)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_33)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_34)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_35)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_36)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_37)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_38)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_39)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_40)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_41)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_42)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_43)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_44)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_45)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_46)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_47)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_48)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_49)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_50)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_51)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_52)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_53)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_54)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_55)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_56)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_57)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_58)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_59)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_60)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_61)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_62)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_63)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_64)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_65)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_66)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_67)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_68)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_69)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_70)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_71)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_72)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_73)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_74)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_75)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_76)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_77)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_78)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_79)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_80)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_81)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_82)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_83)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_84)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_85)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_86)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_87)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_88)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_89)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_90)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_91)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_92)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_93)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_94)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_95)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_96)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_97)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_98)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_99)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_100)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_101)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_102)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_103)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_104)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_105)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_106)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_107)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_108)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_109)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_110)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_111)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_112)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_113)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_114)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_115)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_116)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_117)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_118)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_119)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_120)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_121)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_122)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_ODF_Ref_Sys)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(38, 3)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(887, 782)
        Me.FlowLayoutPanel1.TabIndex = 396
        '
        'Pict_ODF_1
        '
        Me.Pict_ODF_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_1.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_1.Location = New System.Drawing.Point(3, 3)
        Me.Pict_ODF_1.Name = "Pict_ODF_1"
        Me.Pict_ODF_1.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_1.TabIndex = 347
        Me.Pict_ODF_1.TabStop = False
        '
        'ContextMenuStrip_Euler
        '
        Me.ContextMenuStrip_Euler.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStrip_Add_Component, Me.ToolStripSeparator6, Me.Toolstrip_Btn_Save, Me.ToolStrip_clipboard, Me.ToolStrip_Add_Report, Me.ExportToPowerpointToolStripMenuItem, Me.ToolStripSeparator5, Me.ToolStrip_Btn_Save_All, Me.ToolStrip_Clipboard_All, Me.ToolStrip_Add_Report_All, Me.ToolStripSeparator7, Me.ToolStripodfexport, Me.ExportODFToBinaryFileToolStripMenuItem})
        Me.ContextMenuStrip_Euler.Name = "ContextMenuStrip_XRay"
        Me.ContextMenuStrip_Euler.Size = New System.Drawing.Size(206, 242)
        '
        'ToolStrip_Add_Component
        '
        Me.ToolStrip_Add_Component.Name = "ToolStrip_Add_Component"
        Me.ToolStrip_Add_Component.Size = New System.Drawing.Size(205, 22)
        Me.ToolStrip_Add_Component.Text = "Add to Component"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(202, 6)
        '
        'Toolstrip_Btn_Save
        '
        Me.Toolstrip_Btn_Save.Name = "Toolstrip_Btn_Save"
        Me.Toolstrip_Btn_Save.Size = New System.Drawing.Size(205, 22)
        Me.Toolstrip_Btn_Save.Text = "Save as Image"
        '
        'ToolStrip_clipboard
        '
        Me.ToolStrip_clipboard.Name = "ToolStrip_clipboard"
        Me.ToolStrip_clipboard.Size = New System.Drawing.Size(205, 22)
        Me.ToolStrip_clipboard.Text = "Copy to Clipboard"
        '
        'ToolStrip_Add_Report
        '
        Me.ToolStrip_Add_Report.Name = "ToolStrip_Add_Report"
        Me.ToolStrip_Add_Report.Size = New System.Drawing.Size(205, 22)
        Me.ToolStrip_Add_Report.Text = "Add to Report"
        '
        'ExportToPowerpointToolStripMenuItem
        '
        Me.ExportToPowerpointToolStripMenuItem.Name = "ExportToPowerpointToolStripMenuItem"
        Me.ExportToPowerpointToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.ExportToPowerpointToolStripMenuItem.Text = "Export to Powerpoint"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(202, 6)
        '
        'ToolStrip_Btn_Save_All
        '
        Me.ToolStrip_Btn_Save_All.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Save_All_One_Image, Me.Save_All_Several_Images})
        Me.ToolStrip_Btn_Save_All.Name = "ToolStrip_Btn_Save_All"
        Me.ToolStrip_Btn_Save_All.Size = New System.Drawing.Size(205, 22)
        Me.ToolStrip_Btn_Save_All.Text = "Save all as Image"
        '
        'Save_All_One_Image
        '
        Me.Save_All_One_Image.Name = "Save_All_One_Image"
        Me.Save_All_One_Image.Size = New System.Drawing.Size(206, 22)
        Me.Save_All_One_Image.Text = "Save all in one image"
        '
        'Save_All_Several_Images
        '
        Me.Save_All_Several_Images.Name = "Save_All_Several_Images"
        Me.Save_All_Several_Images.Size = New System.Drawing.Size(206, 22)
        Me.Save_All_Several_Images.Text = "Save all in several images"
        '
        'ToolStrip_Clipboard_All
        '
        Me.ToolStrip_Clipboard_All.Name = "ToolStrip_Clipboard_All"
        Me.ToolStrip_Clipboard_All.Size = New System.Drawing.Size(205, 22)
        Me.ToolStrip_Clipboard_All.Text = "Copy all to Clipboard"
        '
        'ToolStrip_Add_Report_All
        '
        Me.ToolStrip_Add_Report_All.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Add_All_One_Image, Me.Add_All_Several_Image})
        Me.ToolStrip_Add_Report_All.Name = "ToolStrip_Add_Report_All"
        Me.ToolStrip_Add_Report_All.Size = New System.Drawing.Size(205, 22)
        Me.ToolStrip_Add_Report_All.Text = "Add all to Report"
        '
        'Add_All_One_Image
        '
        Me.Add_All_One_Image.Name = "Add_All_One_Image"
        Me.Add_All_One_Image.Size = New System.Drawing.Size(204, 22)
        Me.Add_All_One_Image.Text = "Add all in one image"
        '
        'Add_All_Several_Image
        '
        Me.Add_All_Several_Image.Name = "Add_All_Several_Image"
        Me.Add_All_Several_Image.Size = New System.Drawing.Size(204, 22)
        Me.Add_All_Several_Image.Text = "Add all in several images"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(202, 6)
        '
        'ToolStripodfexport
        '
        Me.ToolStripodfexport.Name = "ToolStripodfexport"
        Me.ToolStripodfexport.Size = New System.Drawing.Size(205, 22)
        Me.ToolStripodfexport.Text = "Export ODF to Text File"
        '
        'ExportODFToBinaryFileToolStripMenuItem
        '
        Me.ExportODFToBinaryFileToolStripMenuItem.Name = "ExportODFToBinaryFileToolStripMenuItem"
        Me.ExportODFToBinaryFileToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.ExportODFToBinaryFileToolStripMenuItem.Text = "Export ODF to Binary File"
        '
        'Pict_ODF_2
        '
        Me.Pict_ODF_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_2.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_2.Location = New System.Drawing.Point(109, 3)
        Me.Pict_ODF_2.Name = "Pict_ODF_2"
        Me.Pict_ODF_2.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_2.TabIndex = 348
        Me.Pict_ODF_2.TabStop = False
        '
        'Pict_ODF_3
        '
        Me.Pict_ODF_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_3.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_3.Location = New System.Drawing.Point(215, 3)
        Me.Pict_ODF_3.Name = "Pict_ODF_3"
        Me.Pict_ODF_3.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_3.TabIndex = 349
        Me.Pict_ODF_3.TabStop = False
        '
        'Pict_ODF_4
        '
        Me.Pict_ODF_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_4.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_4.Location = New System.Drawing.Point(321, 3)
        Me.Pict_ODF_4.Name = "Pict_ODF_4"
        Me.Pict_ODF_4.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_4.TabIndex = 350
        Me.Pict_ODF_4.TabStop = False
        '
        'Pict_ODF_5
        '
        Me.Pict_ODF_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_5.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_5.Location = New System.Drawing.Point(427, 3)
        Me.Pict_ODF_5.Name = "Pict_ODF_5"
        Me.Pict_ODF_5.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_5.TabIndex = 351
        Me.Pict_ODF_5.TabStop = False
        '
        'Pict_ODF_6
        '
        Me.Pict_ODF_6.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_6.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_6.Location = New System.Drawing.Point(533, 3)
        Me.Pict_ODF_6.Name = "Pict_ODF_6"
        Me.Pict_ODF_6.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_6.TabIndex = 352
        Me.Pict_ODF_6.TabStop = False
        '
        'Pict_ODF_7
        '
        Me.Pict_ODF_7.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_7.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_7.Location = New System.Drawing.Point(639, 3)
        Me.Pict_ODF_7.Name = "Pict_ODF_7"
        Me.Pict_ODF_7.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_7.TabIndex = 353
        Me.Pict_ODF_7.TabStop = False
        '
        'Pict_ODF_8
        '
        Me.Pict_ODF_8.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_8.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_8.Location = New System.Drawing.Point(745, 3)
        Me.Pict_ODF_8.Name = "Pict_ODF_8"
        Me.Pict_ODF_8.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_8.TabIndex = 354
        Me.Pict_ODF_8.TabStop = False
        '
        'Pict_ODF_9
        '
        Me.Pict_ODF_9.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_9.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_9.Location = New System.Drawing.Point(3, 59)
        Me.Pict_ODF_9.Name = "Pict_ODF_9"
        Me.Pict_ODF_9.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_9.TabIndex = 355
        Me.Pict_ODF_9.TabStop = False
        '
        'Pict_ODF_10
        '
        Me.Pict_ODF_10.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_10.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_10.Location = New System.Drawing.Point(109, 59)
        Me.Pict_ODF_10.Name = "Pict_ODF_10"
        Me.Pict_ODF_10.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_10.TabIndex = 356
        Me.Pict_ODF_10.TabStop = False
        '
        'Pict_ODF_11
        '
        Me.Pict_ODF_11.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_11.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_11.Location = New System.Drawing.Point(215, 59)
        Me.Pict_ODF_11.Name = "Pict_ODF_11"
        Me.Pict_ODF_11.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_11.TabIndex = 357
        Me.Pict_ODF_11.TabStop = False
        '
        'Pict_ODF_12
        '
        Me.Pict_ODF_12.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_12.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_12.Location = New System.Drawing.Point(321, 59)
        Me.Pict_ODF_12.Name = "Pict_ODF_12"
        Me.Pict_ODF_12.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_12.TabIndex = 358
        Me.Pict_ODF_12.TabStop = False
        '
        'Pict_ODF_13
        '
        Me.Pict_ODF_13.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_13.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_13.Location = New System.Drawing.Point(427, 59)
        Me.Pict_ODF_13.Name = "Pict_ODF_13"
        Me.Pict_ODF_13.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_13.TabIndex = 359
        Me.Pict_ODF_13.TabStop = False
        '
        'Pict_ODF_14
        '
        Me.Pict_ODF_14.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_14.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_14.Location = New System.Drawing.Point(533, 59)
        Me.Pict_ODF_14.Name = "Pict_ODF_14"
        Me.Pict_ODF_14.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_14.TabIndex = 360
        Me.Pict_ODF_14.TabStop = False
        '
        'Pict_ODF_15
        '
        Me.Pict_ODF_15.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_15.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_15.Location = New System.Drawing.Point(639, 59)
        Me.Pict_ODF_15.Name = "Pict_ODF_15"
        Me.Pict_ODF_15.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_15.TabIndex = 361
        Me.Pict_ODF_15.TabStop = False
        '
        'Pict_ODF_16
        '
        Me.Pict_ODF_16.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_16.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_16.Location = New System.Drawing.Point(745, 59)
        Me.Pict_ODF_16.Name = "Pict_ODF_16"
        Me.Pict_ODF_16.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_16.TabIndex = 362
        Me.Pict_ODF_16.TabStop = False
        '
        'Pict_ODF_17
        '
        Me.Pict_ODF_17.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_17.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_17.Location = New System.Drawing.Point(3, 115)
        Me.Pict_ODF_17.Name = "Pict_ODF_17"
        Me.Pict_ODF_17.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_17.TabIndex = 363
        Me.Pict_ODF_17.TabStop = False
        '
        'Pict_ODF_18
        '
        Me.Pict_ODF_18.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_18.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_18.Location = New System.Drawing.Point(109, 115)
        Me.Pict_ODF_18.Name = "Pict_ODF_18"
        Me.Pict_ODF_18.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_18.TabIndex = 364
        Me.Pict_ODF_18.TabStop = False
        '
        'Pict_ODF_19
        '
        Me.Pict_ODF_19.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_19.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_19.Location = New System.Drawing.Point(215, 115)
        Me.Pict_ODF_19.Name = "Pict_ODF_19"
        Me.Pict_ODF_19.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_19.TabIndex = 365
        Me.Pict_ODF_19.TabStop = False
        '
        'Pict_ODF_20
        '
        Me.Pict_ODF_20.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_20.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_20.Location = New System.Drawing.Point(321, 115)
        Me.Pict_ODF_20.Name = "Pict_ODF_20"
        Me.Pict_ODF_20.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_20.TabIndex = 366
        Me.Pict_ODF_20.TabStop = False
        '
        'Pict_ODF_21
        '
        Me.Pict_ODF_21.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_21.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_21.Location = New System.Drawing.Point(427, 115)
        Me.Pict_ODF_21.Name = "Pict_ODF_21"
        Me.Pict_ODF_21.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_21.TabIndex = 367
        Me.Pict_ODF_21.TabStop = False
        '
        'Pict_ODF_22
        '
        Me.Pict_ODF_22.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_22.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_22.Location = New System.Drawing.Point(533, 115)
        Me.Pict_ODF_22.Name = "Pict_ODF_22"
        Me.Pict_ODF_22.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_22.TabIndex = 368
        Me.Pict_ODF_22.TabStop = False
        '
        'Pict_ODF_23
        '
        Me.Pict_ODF_23.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_23.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_23.Location = New System.Drawing.Point(639, 115)
        Me.Pict_ODF_23.Name = "Pict_ODF_23"
        Me.Pict_ODF_23.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_23.TabIndex = 369
        Me.Pict_ODF_23.TabStop = False
        '
        'Pict_ODF_24
        '
        Me.Pict_ODF_24.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_24.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_24.Location = New System.Drawing.Point(745, 115)
        Me.Pict_ODF_24.Name = "Pict_ODF_24"
        Me.Pict_ODF_24.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_24.TabIndex = 370
        Me.Pict_ODF_24.TabStop = False
        '
        'Pict_ODF_25
        '
        Me.Pict_ODF_25.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_25.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_25.Location = New System.Drawing.Point(3, 171)
        Me.Pict_ODF_25.Name = "Pict_ODF_25"
        Me.Pict_ODF_25.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_25.TabIndex = 371
        Me.Pict_ODF_25.TabStop = False
        '
        'Pict_ODF_26
        '
        Me.Pict_ODF_26.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_26.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_26.Location = New System.Drawing.Point(109, 171)
        Me.Pict_ODF_26.Name = "Pict_ODF_26"
        Me.Pict_ODF_26.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_26.TabIndex = 372
        Me.Pict_ODF_26.TabStop = False
        '
        'Pict_ODF_27
        '
        Me.Pict_ODF_27.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_27.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_27.Location = New System.Drawing.Point(215, 171)
        Me.Pict_ODF_27.Name = "Pict_ODF_27"
        Me.Pict_ODF_27.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_27.TabIndex = 373
        Me.Pict_ODF_27.TabStop = False
        '
        'Pict_ODF_28
        '
        Me.Pict_ODF_28.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_28.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_28.Location = New System.Drawing.Point(321, 171)
        Me.Pict_ODF_28.Name = "Pict_ODF_28"
        Me.Pict_ODF_28.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_28.TabIndex = 374
        Me.Pict_ODF_28.TabStop = False
        '
        'Pict_ODF_29
        '
        Me.Pict_ODF_29.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_29.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_29.Location = New System.Drawing.Point(427, 171)
        Me.Pict_ODF_29.Name = "Pict_ODF_29"
        Me.Pict_ODF_29.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_29.TabIndex = 375
        Me.Pict_ODF_29.TabStop = False
        '
        'Pict_ODF_30
        '
        Me.Pict_ODF_30.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_30.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_30.Location = New System.Drawing.Point(533, 171)
        Me.Pict_ODF_30.Name = "Pict_ODF_30"
        Me.Pict_ODF_30.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_30.TabIndex = 376
        Me.Pict_ODF_30.TabStop = False
        '
        'Pict_ODF_31
        '
        Me.Pict_ODF_31.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_31.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_31.Location = New System.Drawing.Point(639, 171)
        Me.Pict_ODF_31.Name = "Pict_ODF_31"
        Me.Pict_ODF_31.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_31.TabIndex = 377
        Me.Pict_ODF_31.TabStop = False
        '
        'Pict_ODF_32
        '
        Me.Pict_ODF_32.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_32.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_32.Location = New System.Drawing.Point(745, 171)
        Me.Pict_ODF_32.Name = "Pict_ODF_32"
        Me.Pict_ODF_32.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_32.TabIndex = 378
        Me.Pict_ODF_32.TabStop = False
        '
        'Pict_ODF_33
        '
        Me.Pict_ODF_33.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_33.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_33.Location = New System.Drawing.Point(3, 227)
        Me.Pict_ODF_33.Name = "Pict_ODF_33"
        Me.Pict_ODF_33.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_33.TabIndex = 379
        Me.Pict_ODF_33.TabStop = False
        '
        'Pict_ODF_34
        '
        Me.Pict_ODF_34.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_34.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_34.Location = New System.Drawing.Point(109, 227)
        Me.Pict_ODF_34.Name = "Pict_ODF_34"
        Me.Pict_ODF_34.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_34.TabIndex = 380
        Me.Pict_ODF_34.TabStop = False
        '
        'Pict_ODF_35
        '
        Me.Pict_ODF_35.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_35.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_35.Location = New System.Drawing.Point(215, 227)
        Me.Pict_ODF_35.Name = "Pict_ODF_35"
        Me.Pict_ODF_35.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_35.TabIndex = 381
        Me.Pict_ODF_35.TabStop = False
        '
        'Pict_ODF_36
        '
        Me.Pict_ODF_36.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_36.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_36.Location = New System.Drawing.Point(321, 227)
        Me.Pict_ODF_36.Name = "Pict_ODF_36"
        Me.Pict_ODF_36.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_36.TabIndex = 382
        Me.Pict_ODF_36.TabStop = False
        '
        'Pict_ODF_37
        '
        Me.Pict_ODF_37.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_37.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_37.Location = New System.Drawing.Point(427, 227)
        Me.Pict_ODF_37.Name = "Pict_ODF_37"
        Me.Pict_ODF_37.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_37.TabIndex = 383
        Me.Pict_ODF_37.TabStop = False
        '
        'Pict_ODF_38
        '
        Me.Pict_ODF_38.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_38.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_38.Location = New System.Drawing.Point(533, 227)
        Me.Pict_ODF_38.Name = "Pict_ODF_38"
        Me.Pict_ODF_38.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_38.TabIndex = 384
        Me.Pict_ODF_38.TabStop = False
        '
        'Pict_ODF_39
        '
        Me.Pict_ODF_39.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_39.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_39.Location = New System.Drawing.Point(639, 227)
        Me.Pict_ODF_39.Name = "Pict_ODF_39"
        Me.Pict_ODF_39.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_39.TabIndex = 385
        Me.Pict_ODF_39.TabStop = False
        '
        'Pict_ODF_40
        '
        Me.Pict_ODF_40.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_40.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_40.Location = New System.Drawing.Point(745, 227)
        Me.Pict_ODF_40.Name = "Pict_ODF_40"
        Me.Pict_ODF_40.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_40.TabIndex = 386
        Me.Pict_ODF_40.TabStop = False
        '
        'Pict_ODF_41
        '
        Me.Pict_ODF_41.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_41.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_41.Location = New System.Drawing.Point(3, 283)
        Me.Pict_ODF_41.Name = "Pict_ODF_41"
        Me.Pict_ODF_41.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_41.TabIndex = 387
        Me.Pict_ODF_41.TabStop = False
        '
        'Pict_ODF_42
        '
        Me.Pict_ODF_42.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_42.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_42.Location = New System.Drawing.Point(109, 283)
        Me.Pict_ODF_42.Name = "Pict_ODF_42"
        Me.Pict_ODF_42.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_42.TabIndex = 388
        Me.Pict_ODF_42.TabStop = False
        '
        'Pict_ODF_43
        '
        Me.Pict_ODF_43.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_43.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_43.Location = New System.Drawing.Point(215, 283)
        Me.Pict_ODF_43.Name = "Pict_ODF_43"
        Me.Pict_ODF_43.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_43.TabIndex = 389
        Me.Pict_ODF_43.TabStop = False
        '
        'Pict_ODF_44
        '
        Me.Pict_ODF_44.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_44.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_44.Location = New System.Drawing.Point(321, 283)
        Me.Pict_ODF_44.Name = "Pict_ODF_44"
        Me.Pict_ODF_44.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_44.TabIndex = 390
        Me.Pict_ODF_44.TabStop = False
        '
        'Pict_ODF_45
        '
        Me.Pict_ODF_45.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_45.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_45.Location = New System.Drawing.Point(427, 283)
        Me.Pict_ODF_45.Name = "Pict_ODF_45"
        Me.Pict_ODF_45.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_45.TabIndex = 391
        Me.Pict_ODF_45.TabStop = False
        '
        'Pict_ODF_46
        '
        Me.Pict_ODF_46.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_46.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_46.Location = New System.Drawing.Point(533, 283)
        Me.Pict_ODF_46.Name = "Pict_ODF_46"
        Me.Pict_ODF_46.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_46.TabIndex = 392
        Me.Pict_ODF_46.TabStop = False
        '
        'Pict_ODF_47
        '
        Me.Pict_ODF_47.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_47.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_47.Location = New System.Drawing.Point(639, 283)
        Me.Pict_ODF_47.Name = "Pict_ODF_47"
        Me.Pict_ODF_47.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_47.TabIndex = 393
        Me.Pict_ODF_47.TabStop = False
        '
        'Pict_ODF_48
        '
        Me.Pict_ODF_48.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_48.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_48.Location = New System.Drawing.Point(745, 283)
        Me.Pict_ODF_48.Name = "Pict_ODF_48"
        Me.Pict_ODF_48.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_48.TabIndex = 394
        Me.Pict_ODF_48.TabStop = False
        '
        'Pict_ODF_49
        '
        Me.Pict_ODF_49.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_49.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_49.Location = New System.Drawing.Point(3, 339)
        Me.Pict_ODF_49.Name = "Pict_ODF_49"
        Me.Pict_ODF_49.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_49.TabIndex = 395
        Me.Pict_ODF_49.TabStop = False
        '
        'Pict_ODF_50
        '
        Me.Pict_ODF_50.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_50.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_50.Location = New System.Drawing.Point(109, 339)
        Me.Pict_ODF_50.Name = "Pict_ODF_50"
        Me.Pict_ODF_50.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_50.TabIndex = 396
        Me.Pict_ODF_50.TabStop = False
        '
        'Pict_ODF_51
        '
        Me.Pict_ODF_51.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_51.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_51.Location = New System.Drawing.Point(215, 339)
        Me.Pict_ODF_51.Name = "Pict_ODF_51"
        Me.Pict_ODF_51.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_51.TabIndex = 397
        Me.Pict_ODF_51.TabStop = False
        '
        'Pict_ODF_52
        '
        Me.Pict_ODF_52.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_52.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_52.Location = New System.Drawing.Point(321, 339)
        Me.Pict_ODF_52.Name = "Pict_ODF_52"
        Me.Pict_ODF_52.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_52.TabIndex = 398
        Me.Pict_ODF_52.TabStop = False
        '
        'Pict_ODF_53
        '
        Me.Pict_ODF_53.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_53.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_53.Location = New System.Drawing.Point(427, 339)
        Me.Pict_ODF_53.Name = "Pict_ODF_53"
        Me.Pict_ODF_53.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_53.TabIndex = 399
        Me.Pict_ODF_53.TabStop = False
        '
        'Pict_ODF_54
        '
        Me.Pict_ODF_54.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_54.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_54.Location = New System.Drawing.Point(533, 339)
        Me.Pict_ODF_54.Name = "Pict_ODF_54"
        Me.Pict_ODF_54.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_54.TabIndex = 400
        Me.Pict_ODF_54.TabStop = False
        '
        'Pict_ODF_55
        '
        Me.Pict_ODF_55.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_55.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_55.Location = New System.Drawing.Point(639, 339)
        Me.Pict_ODF_55.Name = "Pict_ODF_55"
        Me.Pict_ODF_55.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_55.TabIndex = 401
        Me.Pict_ODF_55.TabStop = False
        '
        'Pict_ODF_56
        '
        Me.Pict_ODF_56.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_56.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_56.Location = New System.Drawing.Point(745, 339)
        Me.Pict_ODF_56.Name = "Pict_ODF_56"
        Me.Pict_ODF_56.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_56.TabIndex = 402
        Me.Pict_ODF_56.TabStop = False
        '
        'Pict_ODF_57
        '
        Me.Pict_ODF_57.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_57.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_57.Location = New System.Drawing.Point(3, 395)
        Me.Pict_ODF_57.Name = "Pict_ODF_57"
        Me.Pict_ODF_57.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_57.TabIndex = 403
        Me.Pict_ODF_57.TabStop = False
        '
        'Pict_ODF_58
        '
        Me.Pict_ODF_58.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_58.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_58.Location = New System.Drawing.Point(109, 395)
        Me.Pict_ODF_58.Name = "Pict_ODF_58"
        Me.Pict_ODF_58.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_58.TabIndex = 404
        Me.Pict_ODF_58.TabStop = False
        '
        'Pict_ODF_59
        '
        Me.Pict_ODF_59.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_59.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_59.Location = New System.Drawing.Point(215, 395)
        Me.Pict_ODF_59.Name = "Pict_ODF_59"
        Me.Pict_ODF_59.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_59.TabIndex = 405
        Me.Pict_ODF_59.TabStop = False
        '
        'Pict_ODF_60
        '
        Me.Pict_ODF_60.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_60.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_60.Location = New System.Drawing.Point(321, 395)
        Me.Pict_ODF_60.Name = "Pict_ODF_60"
        Me.Pict_ODF_60.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_60.TabIndex = 406
        Me.Pict_ODF_60.TabStop = False
        '
        'Pict_ODF_61
        '
        Me.Pict_ODF_61.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_61.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_61.Location = New System.Drawing.Point(427, 395)
        Me.Pict_ODF_61.Name = "Pict_ODF_61"
        Me.Pict_ODF_61.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_61.TabIndex = 407
        Me.Pict_ODF_61.TabStop = False
        '
        'Pict_ODF_62
        '
        Me.Pict_ODF_62.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_62.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_62.Location = New System.Drawing.Point(533, 395)
        Me.Pict_ODF_62.Name = "Pict_ODF_62"
        Me.Pict_ODF_62.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_62.TabIndex = 408
        Me.Pict_ODF_62.TabStop = False
        '
        'Pict_ODF_63
        '
        Me.Pict_ODF_63.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_63.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_63.Location = New System.Drawing.Point(639, 395)
        Me.Pict_ODF_63.Name = "Pict_ODF_63"
        Me.Pict_ODF_63.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_63.TabIndex = 409
        Me.Pict_ODF_63.TabStop = False
        '
        'Pict_ODF_64
        '
        Me.Pict_ODF_64.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_64.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_64.Location = New System.Drawing.Point(745, 395)
        Me.Pict_ODF_64.Name = "Pict_ODF_64"
        Me.Pict_ODF_64.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_64.TabIndex = 410
        Me.Pict_ODF_64.TabStop = False
        '
        'Pict_ODF_65
        '
        Me.Pict_ODF_65.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_65.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_65.Location = New System.Drawing.Point(3, 451)
        Me.Pict_ODF_65.Name = "Pict_ODF_65"
        Me.Pict_ODF_65.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_65.TabIndex = 411
        Me.Pict_ODF_65.TabStop = False
        '
        'Pict_ODF_66
        '
        Me.Pict_ODF_66.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_66.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_66.Location = New System.Drawing.Point(109, 451)
        Me.Pict_ODF_66.Name = "Pict_ODF_66"
        Me.Pict_ODF_66.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_66.TabIndex = 412
        Me.Pict_ODF_66.TabStop = False
        '
        'Pict_ODF_67
        '
        Me.Pict_ODF_67.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_67.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_67.Location = New System.Drawing.Point(215, 451)
        Me.Pict_ODF_67.Name = "Pict_ODF_67"
        Me.Pict_ODF_67.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_67.TabIndex = 413
        Me.Pict_ODF_67.TabStop = False
        '
        'Pict_ODF_68
        '
        Me.Pict_ODF_68.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_68.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_68.Location = New System.Drawing.Point(321, 451)
        Me.Pict_ODF_68.Name = "Pict_ODF_68"
        Me.Pict_ODF_68.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_68.TabIndex = 414
        Me.Pict_ODF_68.TabStop = False
        '
        'Pict_ODF_69
        '
        Me.Pict_ODF_69.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_69.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_69.Location = New System.Drawing.Point(427, 451)
        Me.Pict_ODF_69.Name = "Pict_ODF_69"
        Me.Pict_ODF_69.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_69.TabIndex = 415
        Me.Pict_ODF_69.TabStop = False
        '
        'Pict_ODF_70
        '
        Me.Pict_ODF_70.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_70.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_70.Location = New System.Drawing.Point(533, 451)
        Me.Pict_ODF_70.Name = "Pict_ODF_70"
        Me.Pict_ODF_70.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_70.TabIndex = 416
        Me.Pict_ODF_70.TabStop = False
        '
        'Pict_ODF_71
        '
        Me.Pict_ODF_71.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_71.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_71.Location = New System.Drawing.Point(639, 451)
        Me.Pict_ODF_71.Name = "Pict_ODF_71"
        Me.Pict_ODF_71.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_71.TabIndex = 417
        Me.Pict_ODF_71.TabStop = False
        '
        'Pict_ODF_72
        '
        Me.Pict_ODF_72.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_72.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_72.Location = New System.Drawing.Point(745, 451)
        Me.Pict_ODF_72.Name = "Pict_ODF_72"
        Me.Pict_ODF_72.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_72.TabIndex = 418
        Me.Pict_ODF_72.TabStop = False
        '
        'Pict_ODF_73
        '
        Me.Pict_ODF_73.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_73.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_73.Location = New System.Drawing.Point(3, 507)
        Me.Pict_ODF_73.Name = "Pict_ODF_73"
        Me.Pict_ODF_73.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_73.TabIndex = 419
        Me.Pict_ODF_73.TabStop = False
        '
        'Pict_ODF_74
        '
        Me.Pict_ODF_74.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_74.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_74.Location = New System.Drawing.Point(109, 507)
        Me.Pict_ODF_74.Name = "Pict_ODF_74"
        Me.Pict_ODF_74.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_74.TabIndex = 420
        Me.Pict_ODF_74.TabStop = False
        '
        'Pict_ODF_75
        '
        Me.Pict_ODF_75.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_75.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_75.Location = New System.Drawing.Point(215, 507)
        Me.Pict_ODF_75.Name = "Pict_ODF_75"
        Me.Pict_ODF_75.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_75.TabIndex = 421
        Me.Pict_ODF_75.TabStop = False
        '
        'Pict_ODF_76
        '
        Me.Pict_ODF_76.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_76.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_76.Location = New System.Drawing.Point(321, 507)
        Me.Pict_ODF_76.Name = "Pict_ODF_76"
        Me.Pict_ODF_76.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_76.TabIndex = 422
        Me.Pict_ODF_76.TabStop = False
        '
        'Pict_ODF_77
        '
        Me.Pict_ODF_77.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_77.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_77.Location = New System.Drawing.Point(427, 507)
        Me.Pict_ODF_77.Name = "Pict_ODF_77"
        Me.Pict_ODF_77.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_77.TabIndex = 423
        Me.Pict_ODF_77.TabStop = False
        '
        'Pict_ODF_78
        '
        Me.Pict_ODF_78.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_78.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_78.Location = New System.Drawing.Point(533, 507)
        Me.Pict_ODF_78.Name = "Pict_ODF_78"
        Me.Pict_ODF_78.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_78.TabIndex = 424
        Me.Pict_ODF_78.TabStop = False
        '
        'Pict_ODF_79
        '
        Me.Pict_ODF_79.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_79.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_79.Location = New System.Drawing.Point(639, 507)
        Me.Pict_ODF_79.Name = "Pict_ODF_79"
        Me.Pict_ODF_79.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_79.TabIndex = 425
        Me.Pict_ODF_79.TabStop = False
        '
        'Pict_ODF_80
        '
        Me.Pict_ODF_80.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_80.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_80.Location = New System.Drawing.Point(745, 507)
        Me.Pict_ODF_80.Name = "Pict_ODF_80"
        Me.Pict_ODF_80.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_80.TabIndex = 426
        Me.Pict_ODF_80.TabStop = False
        '
        'Pict_ODF_81
        '
        Me.Pict_ODF_81.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_81.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_81.Location = New System.Drawing.Point(3, 563)
        Me.Pict_ODF_81.Name = "Pict_ODF_81"
        Me.Pict_ODF_81.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_81.TabIndex = 427
        Me.Pict_ODF_81.TabStop = False
        '
        'Pict_ODF_82
        '
        Me.Pict_ODF_82.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_82.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_82.Location = New System.Drawing.Point(109, 563)
        Me.Pict_ODF_82.Name = "Pict_ODF_82"
        Me.Pict_ODF_82.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_82.TabIndex = 428
        Me.Pict_ODF_82.TabStop = False
        '
        'Pict_ODF_83
        '
        Me.Pict_ODF_83.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_83.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_83.Location = New System.Drawing.Point(215, 563)
        Me.Pict_ODF_83.Name = "Pict_ODF_83"
        Me.Pict_ODF_83.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_83.TabIndex = 429
        Me.Pict_ODF_83.TabStop = False
        '
        'Pict_ODF_84
        '
        Me.Pict_ODF_84.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_84.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_84.Location = New System.Drawing.Point(321, 563)
        Me.Pict_ODF_84.Name = "Pict_ODF_84"
        Me.Pict_ODF_84.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_84.TabIndex = 430
        Me.Pict_ODF_84.TabStop = False
        '
        'Pict_ODF_85
        '
        Me.Pict_ODF_85.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_85.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_85.Location = New System.Drawing.Point(427, 563)
        Me.Pict_ODF_85.Name = "Pict_ODF_85"
        Me.Pict_ODF_85.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_85.TabIndex = 431
        Me.Pict_ODF_85.TabStop = False
        '
        'Pict_ODF_86
        '
        Me.Pict_ODF_86.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_86.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_86.Location = New System.Drawing.Point(533, 563)
        Me.Pict_ODF_86.Name = "Pict_ODF_86"
        Me.Pict_ODF_86.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_86.TabIndex = 432
        Me.Pict_ODF_86.TabStop = False
        '
        'Pict_ODF_87
        '
        Me.Pict_ODF_87.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_87.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_87.Location = New System.Drawing.Point(639, 563)
        Me.Pict_ODF_87.Name = "Pict_ODF_87"
        Me.Pict_ODF_87.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_87.TabIndex = 433
        Me.Pict_ODF_87.TabStop = False
        '
        'Pict_ODF_88
        '
        Me.Pict_ODF_88.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_88.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_88.Location = New System.Drawing.Point(745, 563)
        Me.Pict_ODF_88.Name = "Pict_ODF_88"
        Me.Pict_ODF_88.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_88.TabIndex = 434
        Me.Pict_ODF_88.TabStop = False
        '
        'Pict_ODF_89
        '
        Me.Pict_ODF_89.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_89.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_89.Location = New System.Drawing.Point(3, 619)
        Me.Pict_ODF_89.Name = "Pict_ODF_89"
        Me.Pict_ODF_89.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_89.TabIndex = 435
        Me.Pict_ODF_89.TabStop = False
        '
        'Pict_ODF_90
        '
        Me.Pict_ODF_90.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_90.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_90.Location = New System.Drawing.Point(109, 619)
        Me.Pict_ODF_90.Name = "Pict_ODF_90"
        Me.Pict_ODF_90.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_90.TabIndex = 436
        Me.Pict_ODF_90.TabStop = False
        '
        'Pict_ODF_91
        '
        Me.Pict_ODF_91.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_91.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_91.Location = New System.Drawing.Point(215, 619)
        Me.Pict_ODF_91.Name = "Pict_ODF_91"
        Me.Pict_ODF_91.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_91.TabIndex = 437
        Me.Pict_ODF_91.TabStop = False
        '
        'Pict_ODF_92
        '
        Me.Pict_ODF_92.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_92.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_92.Location = New System.Drawing.Point(321, 619)
        Me.Pict_ODF_92.Name = "Pict_ODF_92"
        Me.Pict_ODF_92.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_92.TabIndex = 438
        Me.Pict_ODF_92.TabStop = False
        '
        'Pict_ODF_93
        '
        Me.Pict_ODF_93.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_93.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_93.Location = New System.Drawing.Point(427, 619)
        Me.Pict_ODF_93.Name = "Pict_ODF_93"
        Me.Pict_ODF_93.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_93.TabIndex = 439
        Me.Pict_ODF_93.TabStop = False
        '
        'Pict_ODF_94
        '
        Me.Pict_ODF_94.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_94.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_94.Location = New System.Drawing.Point(533, 619)
        Me.Pict_ODF_94.Name = "Pict_ODF_94"
        Me.Pict_ODF_94.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_94.TabIndex = 440
        Me.Pict_ODF_94.TabStop = False
        '
        'Pict_ODF_95
        '
        Me.Pict_ODF_95.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_95.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_95.Location = New System.Drawing.Point(639, 619)
        Me.Pict_ODF_95.Name = "Pict_ODF_95"
        Me.Pict_ODF_95.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_95.TabIndex = 441
        Me.Pict_ODF_95.TabStop = False
        '
        'Pict_ODF_96
        '
        Me.Pict_ODF_96.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_96.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_96.Location = New System.Drawing.Point(745, 619)
        Me.Pict_ODF_96.Name = "Pict_ODF_96"
        Me.Pict_ODF_96.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_96.TabIndex = 442
        Me.Pict_ODF_96.TabStop = False
        '
        'Pict_ODF_97
        '
        Me.Pict_ODF_97.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_97.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_97.Location = New System.Drawing.Point(3, 675)
        Me.Pict_ODF_97.Name = "Pict_ODF_97"
        Me.Pict_ODF_97.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_97.TabIndex = 443
        Me.Pict_ODF_97.TabStop = False
        '
        'Pict_ODF_98
        '
        Me.Pict_ODF_98.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_98.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_98.Location = New System.Drawing.Point(109, 675)
        Me.Pict_ODF_98.Name = "Pict_ODF_98"
        Me.Pict_ODF_98.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_98.TabIndex = 444
        Me.Pict_ODF_98.TabStop = False
        '
        'Pict_ODF_99
        '
        Me.Pict_ODF_99.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_99.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_99.Location = New System.Drawing.Point(215, 675)
        Me.Pict_ODF_99.Name = "Pict_ODF_99"
        Me.Pict_ODF_99.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_99.TabIndex = 445
        Me.Pict_ODF_99.TabStop = False
        '
        'Pict_ODF_100
        '
        Me.Pict_ODF_100.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_ODF_100.ContextMenuStrip = Me.ContextMenuStrip_Euler
        Me.Pict_ODF_100.Location = New System.Drawing.Point(321, 675)
        Me.Pict_ODF_100.Name = "Pict_ODF_100"
        Me.Pict_ODF_100.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_100.TabIndex = 446
        Me.Pict_ODF_100.TabStop = False
        '
    End Sub

End Class
