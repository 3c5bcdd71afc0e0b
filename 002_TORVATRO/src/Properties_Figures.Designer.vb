Partial Class Properties_Figures
    Inherits System.Windows.Forms.Form

    'NOTE: THE FOLLOWING PROCEDURE IS REQUIRED BY THE WINDOWS FORM DESIGNER
    'IT CAN BE MODIFIED USING THE WINDOWS FORM DESIGNER.  
    'DO NOT MODIFY IT USING THE CODE EDITOR.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Properties_Figures))
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Pict_PF_1 = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStrip_XRay = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.toolstrip_btn_save = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip_clipboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip_Add_Report = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip_btn_save_all = New System.Windows.Forms.ToolStripMenuItem()
        Me.Save_All_to_One = New System.Windows.Forms.ToolStripMenuItem()
        Me.Save_All_to_several = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip_Add_Report_all = New System.Windows.Forms.ToolStripMenuItem()
        Me.Pict_PF_2 = New System.Windows.Forms.PictureBox()
        Me.Pict_PF_3 = New System.Windows.Forms.PictureBox()
        Me.Pict_PF_4 = New System.Windows.Forms.PictureBox()
        Me.Pict_PF_5 = New System.Windows.Forms.PictureBox()
        Me.Pict_PF_6 = New System.Windows.Forms.PictureBox()
        Me.Pict_PF_7 = New System.Windows.Forms.PictureBox()
        Me.Pict_PF_8 = New System.Windows.Forms.PictureBox()
        Me.Pict_PF_9 = New System.Windows.Forms.PictureBox()
        Me.Pict_PF_10 = New System.Windows.Forms.PictureBox()
        Me.Pict_PF_11 = New System.Windows.Forms.PictureBox()
        Me.Pict_PF_12 = New System.Windows.Forms.PictureBox()
        Me.Pict_PF_13 = New System.Windows.Forms.PictureBox()
        Me.Pict_PF_14 = New System.Windows.Forms.PictureBox()
        Me.Pict_PF_15 = New System.Windows.Forms.PictureBox()
        Me.Pict_PF_16 = New System.Windows.Forms.PictureBox()
        Me.Pict_PF_17 = New System.Windows.Forms.PictureBox()
        Me.Pict_PF_18 = New System.Windows.Forms.PictureBox()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripBtn_Redraw = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Xray_Zoom_Plus = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_Xray_Zoom_moins = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_Xray_Zoom_Resize = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtn_RefSys = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip_MinMax = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtn_colorbar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtn_axes = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtn_Wulf = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripBtn_Boule = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip_InstantPlot = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripBtn_help = New System.Windows.Forms.ToolStripButton()
        Me.lbl_localval = New System.Windows.Forms.Label()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.SaveFileDialog_PF = New System.Windows.Forms.SaveFileDialog()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.NUD_taille_wulf = New System.Windows.Forms.NumericUpDown()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.TB_Wulfax1 = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.TB_Wulfax2 = New System.Windows.Forms.TextBox()
        Me.TB_Wulfrot = New System.Windows.Forms.TextBox()
        Me.TB_Wulfax3 = New System.Windows.Forms.TextBox()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.CB_circle = New System.Windows.Forms.CheckBox()
        Me.RBtn_Equal_Area = New System.Windows.Forms.RadioButton()
        Me.CB_Isolines = New System.Windows.Forms.CheckBox()
        Me.CB_Filled = New System.Windows.Forms.CheckBox()
        Me.CB_west = New System.Windows.Forms.CheckBox()
        Me.CB_north = New System.Windows.Forms.CheckBox()
        Me.TB_lbl_Y = New System.Windows.Forms.TextBox()
        Me.TB_lbl_X = New System.Windows.Forms.TextBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.RBtn_Stereo = New System.Windows.Forms.RadioButton()
        Me.NUD_Font_Size = New System.Windows.Forms.NumericUpDown()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btn_colorbar_PoleFig = New System.Windows.Forms.Button()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.btn_colorbar_PoleFig_Levels = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Btn_Reset_Levels = New System.Windows.Forms.Button()
        Me.CB_All_Same_Level = New System.Windows.Forms.CheckBox()
        Me.NUD_maxlevel = New System.Windows.Forms.NumericUpDown()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.NUD_minlevel = New System.Windows.Forms.NumericUpDown()
        Me.Btn_ADPlevel = New System.Windows.Forms.Button()
        Me.NUD_Increment = New System.Windows.Forms.NumericUpDown()
        Me.NUD_nblevel = New System.Windows.Forms.NumericUpDown()
        Me.CB_evol_Textures = New System.Windows.Forms.ComboBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.NUD_LineThick = New System.Windows.Forms.NumericUpDown()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.CB_levelcolor_Textures = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.Pict_PF_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip_XRay.SuspendLayout()
        CType(Me.Pict_PF_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_PF_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_PF_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_PF_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_PF_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_PF_7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_PF_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_PF_9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_PF_10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_PF_11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_PF_12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_PF_13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_PF_14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_PF_15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_PF_16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_PF_17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_PF_18, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel10.SuspendLayout()
        CType(Me.NUD_taille_wulf, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel19.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.NUD_Font_Size, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel12.SuspendLayout()
        CType(Me.NUD_maxlevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_minlevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Increment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_nblevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_LineThick, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Controls.Add(Me.Panel3)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(1329, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 689)
        Me.Panel4.TabIndex = 392
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 688)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1, 1)
        Me.Panel3.TabIndex = 391
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Controls.Add(Me.Panel18)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 689)
        Me.Panel5.TabIndex = 393
        '
        'Panel18
        '
        Me.Panel18.Location = New System.Drawing.Point(0, 689)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(323, 8)
        Me.Panel18.TabIndex = 0
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(1, 688)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1328, 1)
        Me.Panel6.TabIndex = 394
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.AutoScroll = True
        Me.FlowLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_PF_1)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_PF_2)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_PF_3)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_PF_4)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_PF_5)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_PF_6)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_PF_7)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_PF_8)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_PF_9)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_PF_10)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_PF_11)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_PF_12)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_PF_13)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_PF_14)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_PF_15)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_PF_16)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_PF_17)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_PF_18)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(35, 9)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(960, 639)
        Me.FlowLayoutPanel1.TabIndex = 396
        '
        'Pict_PF_1
        '
        Me.Pict_PF_1.BackColor = System.Drawing.Color.Transparent
        Me.Pict_PF_1.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.Pict_PF_1.Location = New System.Drawing.Point(3, 3)
        Me.Pict_PF_1.Name = "Pict_PF_1"
        Me.Pict_PF_1.Size = New System.Drawing.Size(100, 50)
        Me.Pict_PF_1.TabIndex = 347
        Me.Pict_PF_1.TabStop = False
        '
        'ContextMenuStrip_XRay
        '
        Me.ContextMenuStrip_XRay.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolstrip_btn_save, Me.ToolStrip_clipboard, Me.ToolStrip_Add_Report, Me.ToolStripSeparator5, Me.ToolStrip_btn_save_all, Me.ToolStrip_Add_Report_all})
        Me.ContextMenuStrip_XRay.Name = "ContextMenuStrip_XRay"
        Me.ContextMenuStrip_XRay.Size = New System.Drawing.Size(172, 120)
        '
        'toolstrip_btn_save
        '
        Me.toolstrip_btn_save.Name = "toolstrip_btn_save"
        Me.toolstrip_btn_save.Size = New System.Drawing.Size(171, 22)
        Me.toolstrip_btn_save.Text = "Save as Image"
        '
        'ToolStrip_clipboard
        '
        Me.ToolStrip_clipboard.Name = "ToolStrip_clipboard"
        Me.ToolStrip_clipboard.Size = New System.Drawing.Size(171, 22)
        Me.ToolStrip_clipboard.Text = "Copy to Clipboard"
        '
        'ToolStrip_Add_Report
        '
        Me.ToolStrip_Add_Report.Name = "ToolStrip_Add_Report"
        Me.ToolStrip_Add_Report.Size = New System.Drawing.Size(171, 22)
        Me.ToolStrip_Add_Report.Text = "Add to Report"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(168, 6)
        '
        'ToolStrip_btn_save_all
        '
        Me.ToolStrip_btn_save_all.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Save_All_to_One, Me.Save_All_to_several})
        Me.ToolStrip_btn_save_all.Name = "ToolStrip_btn_save_all"
        Me.ToolStrip_btn_save_all.Size = New System.Drawing.Size(171, 22)
        Me.ToolStrip_btn_save_all.Text = "Save all as Image"
        '
        'Save_All_to_One
        '
        Me.Save_All_to_One.Name = "Save_All_to_One"
        Me.Save_All_to_One.Size = New System.Drawing.Size(192, 22)
        Me.Save_All_to_One.Text = "Save to one image"
        '
        'Save_All_to_several
        '
        Me.Save_All_to_several.Name = "Save_All_to_several"
        Me.Save_All_to_several.Size = New System.Drawing.Size(192, 22)
        Me.Save_All_to_several.Text = "Save to several images"
        '
        'ToolStrip_Add_Report_all
        '
        Me.ToolStrip_Add_Report_all.Name = "ToolStrip_Add_Report_all"
        Me.ToolStrip_Add_Report_all.Size = New System.Drawing.Size(171, 22)
        Me.ToolStrip_Add_Report_all.Text = "Add all to Report"
        '
        'Pict_PF_2
        '
        Me.Pict_PF_2.BackColor = System.Drawing.Color.Transparent
        Me.Pict_PF_2.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.Pict_PF_2.Location = New System.Drawing.Point(109, 3)
        Me.Pict_PF_2.Name = "Pict_PF_2"
        Me.Pict_PF_2.Size = New System.Drawing.Size(100, 50)
        Me.Pict_PF_2.TabIndex = 348
        Me.Pict_PF_2.TabStop = False
        '
        'Pict_PF_3
        '
        Me.Pict_PF_3.BackColor = System.Drawing.Color.Transparent
        Me.Pict_PF_3.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.Pict_PF_3.Location = New System.Drawing.Point(215, 3)
        Me.Pict_PF_3.Name = "Pict_PF_3"
        Me.Pict_PF_3.Size = New System.Drawing.Size(100, 50)
        Me.Pict_PF_3.TabIndex = 349
        Me.Pict_PF_3.TabStop = False
        '
        'Pict_PF_4
        '
        Me.Pict_PF_4.BackColor = System.Drawing.Color.Transparent
        Me.Pict_PF_4.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.Pict_PF_4.Location = New System.Drawing.Point(321, 3)
        Me.Pict_PF_4.Name = "Pict_PF_4"
        Me.Pict_PF_4.Size = New System.Drawing.Size(100, 50)
        Me.Pict_PF_4.TabIndex = 350
        Me.Pict_PF_4.TabStop = False
        '
        'Pict_PF_5
        '
        Me.Pict_PF_5.BackColor = System.Drawing.Color.Transparent
        Me.Pict_PF_5.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.Pict_PF_5.Location = New System.Drawing.Point(427, 3)
        Me.Pict_PF_5.Name = "Pict_PF_5"
        Me.Pict_PF_5.Size = New System.Drawing.Size(100, 50)
        Me.Pict_PF_5.TabIndex = 351
        Me.Pict_PF_5.TabStop = False
        '
        'Pict_PF_6
        '
        Me.Pict_PF_6.BackColor = System.Drawing.Color.Transparent
        Me.Pict_PF_6.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.Pict_PF_6.Location = New System.Drawing.Point(533, 3)
        Me.Pict_PF_6.Name = "Pict_PF_6"
        Me.Pict_PF_6.Size = New System.Drawing.Size(100, 50)
        Me.Pict_PF_6.TabIndex = 352
        Me.Pict_PF_6.TabStop = False
        '
        'Pict_PF_7
        '
        Me.Pict_PF_7.BackColor = System.Drawing.Color.Transparent
        Me.Pict_PF_7.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.Pict_PF_7.Location = New System.Drawing.Point(639, 3)
        Me.Pict_PF_7.Name = "Pict_PF_7"
        Me.Pict_PF_7.Size = New System.Drawing.Size(100, 50)
        Me.Pict_PF_7.TabIndex = 353
        Me.Pict_PF_7.TabStop = False
        '
        'Pict_PF_8
        '
        Me.Pict_PF_8.BackColor = System.Drawing.Color.Transparent
        Me.Pict_PF_8.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.Pict_PF_8.Location = New System.Drawing.Point(745, 3)
        Me.Pict_PF_8.Name = "Pict_PF_8"
        Me.Pict_PF_8.Size = New System.Drawing.Size(100, 50)
        Me.Pict_PF_8.TabIndex = 354
        Me.Pict_PF_8.TabStop = False
        '
        'Pict_PF_9
        '
        Me.Pict_PF_9.BackColor = System.Drawing.Color.Transparent
        Me.Pict_PF_9.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.Pict_PF_9.Location = New System.Drawing.Point(851, 3)
        Me.Pict_PF_9.Name = "Pict_PF_9"
        Me.Pict_PF_9.Size = New System.Drawing.Size(100, 50)
        Me.Pict_PF_9.TabIndex = 355
        Me.Pict_PF_9.TabStop = False
        '
        'Pict_PF_10
        '
        Me.Pict_PF_10.BackColor = System.Drawing.Color.Transparent
        Me.Pict_PF_10.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.Pict_PF_10.Location = New System.Drawing.Point(3, 59)
        Me.Pict_PF_10.Name = "Pict_PF_10"
        Me.Pict_PF_10.Size = New System.Drawing.Size(100, 50)
        Me.Pict_PF_10.TabIndex = 356
        Me.Pict_PF_10.TabStop = False
        '
        'Pict_PF_11
        '
        Me.Pict_PF_11.BackColor = System.Drawing.Color.Transparent
        Me.Pict_PF_11.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.Pict_PF_11.Location = New System.Drawing.Point(109, 59)
        Me.Pict_PF_11.Name = "Pict_PF_11"
        Me.Pict_PF_11.Size = New System.Drawing.Size(100, 50)
        Me.Pict_PF_11.TabIndex = 357
        Me.Pict_PF_11.TabStop = False
        '
        'Pict_PF_12
        '
        Me.Pict_PF_12.BackColor = System.Drawing.Color.Transparent
        Me.Pict_PF_12.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.Pict_PF_12.Location = New System.Drawing.Point(215, 59)
        Me.Pict_PF_12.Name = "Pict_PF_12"
        Me.Pict_PF_12.Size = New System.Drawing.Size(100, 50)
        Me.Pict_PF_12.TabIndex = 358
        Me.Pict_PF_12.TabStop = False
        '
        'Pict_PF_13
        '
        Me.Pict_PF_13.BackColor = System.Drawing.Color.Transparent
        Me.Pict_PF_13.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.Pict_PF_13.Location = New System.Drawing.Point(321, 59)
        Me.Pict_PF_13.Name = "Pict_PF_13"
        Me.Pict_PF_13.Size = New System.Drawing.Size(100, 50)
        Me.Pict_PF_13.TabIndex = 359
        Me.Pict_PF_13.TabStop = False
        '
        'Pict_PF_14
        '
        Me.Pict_PF_14.BackColor = System.Drawing.Color.Transparent
        Me.Pict_PF_14.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.Pict_PF_14.Location = New System.Drawing.Point(427, 59)
        Me.Pict_PF_14.Name = "Pict_PF_14"
        Me.Pict_PF_14.Size = New System.Drawing.Size(100, 50)
        Me.Pict_PF_14.TabIndex = 360
        Me.Pict_PF_14.TabStop = False
        '
        'Pict_PF_15
        '
        Me.Pict_PF_15.BackColor = System.Drawing.Color.Transparent
        Me.Pict_PF_15.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.Pict_PF_15.Location = New System.Drawing.Point(533, 59)
        Me.Pict_PF_15.Name = "Pict_PF_15"
        Me.Pict_PF_15.Size = New System.Drawing.Size(100, 50)
        Me.Pict_PF_15.TabIndex = 361
        Me.Pict_PF_15.TabStop = False
        '
        'Pict_PF_16
        '
        Me.Pict_PF_16.BackColor = System.Drawing.Color.Transparent
        Me.Pict_PF_16.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.Pict_PF_16.Location = New System.Drawing.Point(639, 59)
        Me.Pict_PF_16.Name = "Pict_PF_16"
        Me.Pict_PF_16.Size = New System.Drawing.Size(100, 50)
        Me.Pict_PF_16.TabIndex = 362
        Me.Pict_PF_16.TabStop = False
        '
        'Pict_PF_17
        '
        Me.Pict_PF_17.BackColor = System.Drawing.Color.Transparent
        Me.Pict_PF_17.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.Pict_PF_17.Location = New System.Drawing.Point(745, 59)
        Me.Pict_PF_17.Name = "Pict_PF_17"
        Me.Pict_PF_17.Size = New System.Drawing.Size(100, 50)
        Me.Pict_PF_17.TabIndex = 363
        Me.Pict_PF_17.TabStop = False
        '
        'Pict_PF_18
        '
        Me.Pict_PF_18.BackColor = System.Drawing.Color.Transparent
        Me.Pict_PF_18.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.Pict_PF_18.Location = New System.Drawing.Point(851, 59)
        Me.Pict_PF_18.Name = "Pict_PF_18"
        Me.Pict_PF_18.Size = New System.Drawing.Size(100, 50)
        Me.Pict_PF_18.TabIndex = 364
        Me.Pict_PF_18.TabStop = False
        '
        'ToolStrip2
        '
        Me.ToolStrip2.AutoSize = False
        Me.ToolStrip2.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Left
        Me.ToolStrip2.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripBtn_Redraw, Me.ToolStripSeparator1, Me.ToolStripButton_Xray_Zoom_Plus, Me.ToolStripButton_Xray_Zoom_moins, Me.ToolStripButton_Xray_Zoom_Resize, Me.ToolStripBtn_RefSys, Me.ToolStrip_MinMax, Me.ToolStripBtn_colorbar, Me.ToolStripBtn_axes, Me.ToolStripBtn_Wulf, Me.ToolStripSeparator2, Me.ToolStripBtn_Boule, Me.ToolStrip_InstantPlot, Me.ToolStripSeparator4, Me.ToolStripBtn_help})
        Me.ToolStrip2.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStrip2.Size = New System.Drawing.Size(35, 652)
        Me.ToolStrip2.TabIndex = 399
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripBtn_Redraw
        '
        Me.ToolStripBtn_Redraw.AutoSize = False
        Me.ToolStripBtn_Redraw.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtn_Redraw.BackgroundImage = My.Resources.Resources.redo_bleu
        Me.ToolStripBtn_Redraw.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtn_Redraw.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtn_Redraw.Font = New System.Drawing.Font("Webdings", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtn_Redraw.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtn_Redraw.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtn_Redraw.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtn_Redraw.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtn_Redraw.Name = "ToolStripBtn_Redraw"
        Me.ToolStripBtn_Redraw.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtn_Redraw.Text = ChrW(&HF07C)
        Me.ToolStripBtn_Redraw.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripBtn_Redraw.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical90
        Me.ToolStripBtn_Redraw.ToolTipText = "Redraw"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(33, 6)
        '
        'ToolStripButton_Xray_Zoom_Plus
        '
        Me.ToolStripButton_Xray_Zoom_Plus.AutoSize = False
        Me.ToolStripButton_Xray_Zoom_Plus.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButton_Xray_Zoom_Plus.BackgroundImage = My.Resources.Resources.zoom_in
        Me.ToolStripButton_Xray_Zoom_Plus.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripButton_Xray_Zoom_Plus.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripButton_Xray_Zoom_Plus.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton_Xray_Zoom_Plus.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Xray_Zoom_Plus.Margin = New System.Windows.Forms.Padding(0, 10, 0, 5)
        Me.ToolStripButton_Xray_Zoom_Plus.Name = "ToolStripButton_Xray_Zoom_Plus"
        Me.ToolStripButton_Xray_Zoom_Plus.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripButton_Xray_Zoom_Plus.Text = "ToolStripButton_Xray_Zoom_Plus"
        Me.ToolStripButton_Xray_Zoom_Plus.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripButton_Xray_Zoom_Plus.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical90
        Me.ToolStripButton_Xray_Zoom_Plus.ToolTipText = "Zoom In"
        '
        'ToolStripButton_Xray_Zoom_moins
        '
        Me.ToolStripButton_Xray_Zoom_moins.AutoSize = False
        Me.ToolStripButton_Xray_Zoom_moins.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButton_Xray_Zoom_moins.BackgroundImage = My.Resources.Resources.zoom_out
        Me.ToolStripButton_Xray_Zoom_moins.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripButton_Xray_Zoom_moins.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripButton_Xray_Zoom_moins.Font = New System.Drawing.Font("Webdings", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripButton_Xray_Zoom_moins.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripButton_Xray_Zoom_moins.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton_Xray_Zoom_moins.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Xray_Zoom_moins.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripButton_Xray_Zoom_moins.Name = "ToolStripButton_Xray_Zoom_moins"
        Me.ToolStripButton_Xray_Zoom_moins.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripButton_Xray_Zoom_moins.Text = ChrW(&HF07C)
        Me.ToolStripButton_Xray_Zoom_moins.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripButton_Xray_Zoom_moins.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical90
        Me.ToolStripButton_Xray_Zoom_moins.ToolTipText = "Zoom Out"
        '
        'ToolStripButton_Xray_Zoom_Resize
        '
        Me.ToolStripButton_Xray_Zoom_Resize.AutoSize = False
        Me.ToolStripButton_Xray_Zoom_Resize.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButton_Xray_Zoom_Resize.BackgroundImage = My.Resources.Resources.enlarge
        Me.ToolStripButton_Xray_Zoom_Resize.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripButton_Xray_Zoom_Resize.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripButton_Xray_Zoom_Resize.Font = New System.Drawing.Font("Webdings", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripButton_Xray_Zoom_Resize.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripButton_Xray_Zoom_Resize.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton_Xray_Zoom_Resize.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_Xray_Zoom_Resize.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripButton_Xray_Zoom_Resize.Name = "ToolStripButton_Xray_Zoom_Resize"
        Me.ToolStripButton_Xray_Zoom_Resize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStripButton_Xray_Zoom_Resize.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripButton_Xray_Zoom_Resize.Text = ChrW(&HF060)
        Me.ToolStripButton_Xray_Zoom_Resize.ToolTipText = "Resize"
        '
        'ToolStripBtn_RefSys
        '
        Me.ToolStripBtn_RefSys.AutoSize = False
        Me.ToolStripBtn_RefSys.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtn_RefSys.BackgroundImage = My.Resources.Resources.refsys_bleu
        Me.ToolStripBtn_RefSys.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtn_RefSys.Checked = True
        Me.ToolStripBtn_RefSys.CheckOnClick = True
        Me.ToolStripBtn_RefSys.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripBtn_RefSys.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripBtn_RefSys.Font = New System.Drawing.Font("Webdings", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtn_RefSys.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtn_RefSys.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtn_RefSys.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtn_RefSys.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtn_RefSys.Name = "ToolStripBtn_RefSys"
        Me.ToolStripBtn_RefSys.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStripBtn_RefSys.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtn_RefSys.Text = ChrW(&HF060)
        Me.ToolStripBtn_RefSys.ToolTipText = "Show/Hide Ref. Sys."
        '
        'ToolStrip_MinMax
        '
        Me.ToolStrip_MinMax.AutoSize = False
        Me.ToolStrip_MinMax.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip_MinMax.BackgroundImage = My.Resources.Resources.info_gb
        Me.ToolStrip_MinMax.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip_MinMax.Checked = True
        Me.ToolStrip_MinMax.CheckOnClick = True
        Me.ToolStrip_MinMax.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStrip_MinMax.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStrip_MinMax.Font = New System.Drawing.Font("Wingdings 2", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStrip_MinMax.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStrip_MinMax.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStrip_MinMax.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_MinMax.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStrip_MinMax.Name = "ToolStrip_MinMax"
        Me.ToolStrip_MinMax.Size = New System.Drawing.Size(25, 25)
        Me.ToolStrip_MinMax.Text = ChrW(&HF04E)
        Me.ToolStrip_MinMax.ToolTipText = "Show/Hide Info"
        '
        'ToolStripBtn_colorbar
        '
        Me.ToolStripBtn_colorbar.AutoSize = False
        Me.ToolStripBtn_colorbar.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtn_colorbar.BackgroundImage = My.Resources.Resources.colobar2
        Me.ToolStripBtn_colorbar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ToolStripBtn_colorbar.Checked = True
        Me.ToolStripBtn_colorbar.CheckOnClick = True
        Me.ToolStripBtn_colorbar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripBtn_colorbar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtn_colorbar.Font = New System.Drawing.Font("Wingdings 2", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtn_colorbar.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtn_colorbar.Image = CType(resources.GetObject("ToolStripBtn_colorbar.Image"), System.Drawing.Image)
        Me.ToolStripBtn_colorbar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtn_colorbar.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtn_colorbar.Name = "ToolStripBtn_colorbar"
        Me.ToolStripBtn_colorbar.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtn_colorbar.Text = ChrW(&HF050)
        Me.ToolStripBtn_colorbar.ToolTipText = "Show/Hide Colorbar"
        '
        'ToolStripBtn_axes
        '
        Me.ToolStripBtn_axes.AutoSize = False
        Me.ToolStripBtn_axes.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtn_axes.BackgroundImage = My.Resources.Resources.axis_bleu
        Me.ToolStripBtn_axes.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtn_axes.Checked = True
        Me.ToolStripBtn_axes.CheckOnClick = True
        Me.ToolStripBtn_axes.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripBtn_axes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtn_axes.Font = New System.Drawing.Font("Webdings", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtn_axes.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtn_axes.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtn_axes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtn_axes.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtn_axes.Name = "ToolStripBtn_axes"
        Me.ToolStripBtn_axes.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtn_axes.ToolTipText = "Show/Hide Axes"
        '
        'ToolStripBtn_Wulf
        '
        Me.ToolStripBtn_Wulf.AutoSize = False
        Me.ToolStripBtn_Wulf.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtn_Wulf.BackgroundImage = My.Resources.Resources.world
        Me.ToolStripBtn_Wulf.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtn_Wulf.Checked = True
        Me.ToolStripBtn_Wulf.CheckOnClick = True
        Me.ToolStripBtn_Wulf.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripBtn_Wulf.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtn_Wulf.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripBtn_Wulf.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtn_Wulf.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtn_Wulf.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtn_Wulf.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtn_Wulf.Name = "ToolStripBtn_Wulf"
        Me.ToolStripBtn_Wulf.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtn_Wulf.ToolTipText = "Show/Hide Wulf Net"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(33, 6)
        '
        'ToolStripBtn_Boule
        '
        Me.ToolStripBtn_Boule.AutoSize = False
        Me.ToolStripBtn_Boule.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtn_Boule.BackgroundImage = My.Resources.Resources.Sphere_bleu
        Me.ToolStripBtn_Boule.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtn_Boule.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtn_Boule.Image = CType(resources.GetObject("ToolStripBtn_Boule.Image"), System.Drawing.Image)
        Me.ToolStripBtn_Boule.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtn_Boule.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtn_Boule.Name = "ToolStripBtn_Boule"
        Me.ToolStripBtn_Boule.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtn_Boule.ToolTipText = "Show 3D figure"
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
        Me.ToolStripBtn_help.ToolTipText = "Help"
        '
        'lbl_localval
        '
        Me.lbl_localval.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_localval.AutoSize = True
        Me.lbl_localval.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_localval.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_localval.Location = New System.Drawing.Point(339, 669)
        Me.lbl_localval.Name = "lbl_localval"
        Me.lbl_localval.Size = New System.Drawing.Size(67, 15)
        Me.lbl_localval.TabIndex = 400
        Me.lbl_localval.Text = "lbl_localval"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel10.Controls.Add(Me.NUD_taille_wulf)
        Me.Panel10.Controls.Add(Me.Label33)
        Me.Panel10.Controls.Add(Me.Label4)
        Me.Panel10.Controls.Add(Me.Label51)
        Me.Panel10.Controls.Add(Me.TB_Wulfax1)
        Me.Panel10.Controls.Add(Me.Label50)
        Me.Panel10.Controls.Add(Me.TB_Wulfax2)
        Me.Panel10.Controls.Add(Me.TB_Wulfrot)
        Me.Panel10.Controls.Add(Me.TB_Wulfax3)
        Me.Panel10.Location = New System.Drawing.Point(7, 550)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(300, 124)
        Me.Panel10.TabIndex = 401
        '
        'NUD_taille_wulf
        '
        Me.NUD_taille_wulf.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_taille_wulf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_taille_wulf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_taille_wulf.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_taille_wulf.Location = New System.Drawing.Point(243, 31)
        Me.NUD_taille_wulf.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_taille_wulf.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_taille_wulf.Name = "NUD_taille_wulf"
        Me.NUD_taille_wulf.Size = New System.Drawing.Size(34, 20)
        Me.NUD_taille_wulf.TabIndex = 325
        Me.NUD_taille_wulf.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_taille_wulf.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label33.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label33.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label33.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label33.Location = New System.Drawing.Point(0, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(300, 19)
        Me.Label33.TabIndex = 42
        Me.Label33.Text = "Wulff Net Options"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(149, 31)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(92, 15)
        Me.Label4.TabIndex = 324
        Me.Label4.Text = "Line Thickness:"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label51.Location = New System.Drawing.Point(36, 89)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(133, 15)
        Me.Label51.TabIndex = 321
        Me.Label51.Text = "Wulff Net Rotation Axis:"
        '
        'TB_Wulfax1
        '
        Me.TB_Wulfax1.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Wulfax1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Wulfax1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Wulfax1.Location = New System.Drawing.Point(175, 88)
        Me.TB_Wulfax1.Name = "TB_Wulfax1"
        Me.TB_Wulfax1.Size = New System.Drawing.Size(24, 20)
        Me.TB_Wulfax1.TabIndex = 320
        Me.TB_Wulfax1.Text = "0"
        Me.TB_Wulfax1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label50.Location = New System.Drawing.Point(12, 61)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(158, 15)
        Me.Label50.TabIndex = 323
        Me.Label50.Text = "Wulff Net Rotation Angle (°):"
        '
        'TB_Wulfax2
        '
        Me.TB_Wulfax2.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Wulfax2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Wulfax2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Wulfax2.Location = New System.Drawing.Point(205, 88)
        Me.TB_Wulfax2.Name = "TB_Wulfax2"
        Me.TB_Wulfax2.Size = New System.Drawing.Size(24, 20)
        Me.TB_Wulfax2.TabIndex = 319
        Me.TB_Wulfax2.Text = "0"
        Me.TB_Wulfax2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Wulfrot
        '
        Me.TB_Wulfrot.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Wulfrot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Wulfrot.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Wulfrot.Location = New System.Drawing.Point(175, 60)
        Me.TB_Wulfrot.Name = "TB_Wulfrot"
        Me.TB_Wulfrot.Size = New System.Drawing.Size(34, 20)
        Me.TB_Wulfrot.TabIndex = 322
        Me.TB_Wulfrot.Text = "0"
        Me.TB_Wulfrot.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Wulfax3
        '
        Me.TB_Wulfax3.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Wulfax3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Wulfax3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Wulfax3.Location = New System.Drawing.Point(235, 88)
        Me.TB_Wulfax3.Name = "TB_Wulfax3"
        Me.TB_Wulfax3.Size = New System.Drawing.Size(24, 20)
        Me.TB_Wulfax3.TabIndex = 318
        Me.TB_Wulfax3.Text = "1"
        Me.TB_Wulfax3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel19
        '
        Me.Panel19.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel19.Controls.Add(Me.CB_circle)
        Me.Panel19.Controls.Add(Me.RBtn_Equal_Area)
        Me.Panel19.Controls.Add(Me.CB_Isolines)
        Me.Panel19.Controls.Add(Me.CB_Filled)
        Me.Panel19.Controls.Add(Me.CB_west)
        Me.Panel19.Controls.Add(Me.CB_north)
        Me.Panel19.Controls.Add(Me.TB_lbl_Y)
        Me.Panel19.Controls.Add(Me.TB_lbl_X)
        Me.Panel19.Controls.Add(Me.Panel8)
        Me.Panel19.Controls.Add(Me.NUD_Font_Size)
        Me.Panel19.Controls.Add(Me.Label56)
        Me.Panel19.Controls.Add(Me.Label99)
        Me.Panel19.Controls.Add(Me.Label1)
        Me.Panel19.Controls.Add(Me.btn_colorbar_PoleFig)
        Me.Panel19.Location = New System.Drawing.Point(6, 8)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(300, 162)
        Me.Panel19.TabIndex = 400
        '
        'CB_circle
        '
        Me.CB_circle.AutoSize = True
        Me.CB_circle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_circle.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_circle.Location = New System.Drawing.Point(143, 79)
        Me.CB_circle.Name = "CB_circle"
        Me.CB_circle.Size = New System.Drawing.Size(63, 19)
        Me.CB_circle.TabIndex = 337
        Me.CB_circle.Text = "Circles"
        Me.CB_circle.UseVisualStyleBackColor = True
        '
        'RBtn_Equal_Area
        '
        Me.RBtn_Equal_Area.AutoSize = True
        Me.RBtn_Equal_Area.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBtn_Equal_Area.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RBtn_Equal_Area.Location = New System.Drawing.Point(11, 50)
        Me.RBtn_Equal_Area.Name = "RBtn_Equal_Area"
        Me.RBtn_Equal_Area.Size = New System.Drawing.Size(85, 19)
        Me.RBtn_Equal_Area.TabIndex = 58
        Me.RBtn_Equal_Area.Text = "Equal Area"
        Me.RBtn_Equal_Area.UseVisualStyleBackColor = True
        '
        'CB_Isolines
        '
        Me.CB_Isolines.AutoSize = True
        Me.CB_Isolines.Checked = True
        Me.CB_Isolines.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Isolines.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Isolines.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Isolines.Location = New System.Drawing.Point(71, 79)
        Me.CB_Isolines.Name = "CB_Isolines"
        Me.CB_Isolines.Size = New System.Drawing.Size(68, 19)
        Me.CB_Isolines.TabIndex = 338
        Me.CB_Isolines.Text = "Isolines"
        Me.CB_Isolines.UseVisualStyleBackColor = True
        '
        'CB_Filled
        '
        Me.CB_Filled.AutoSize = True
        Me.CB_Filled.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Filled.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Filled.Location = New System.Drawing.Point(11, 79)
        Me.CB_Filled.Name = "CB_Filled"
        Me.CB_Filled.Size = New System.Drawing.Size(56, 19)
        Me.CB_Filled.TabIndex = 339
        Me.CB_Filled.Text = "Filled"
        Me.CB_Filled.UseVisualStyleBackColor = True
        '
        'CB_west
        '
        Me.CB_west.AutoSize = True
        Me.CB_west.Checked = True
        Me.CB_west.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_west.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_west.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_west.Location = New System.Drawing.Point(205, 137)
        Me.CB_west.Name = "CB_west"
        Me.CB_west.Size = New System.Drawing.Size(53, 19)
        Me.CB_west.TabIndex = 334
        Me.CB_west.Text = "West"
        Me.CB_west.UseVisualStyleBackColor = True
        '
        'CB_north
        '
        Me.CB_north.AutoSize = True
        Me.CB_north.Checked = True
        Me.CB_north.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_north.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_north.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_north.Location = New System.Drawing.Point(104, 138)
        Me.CB_north.Name = "CB_north"
        Me.CB_north.Size = New System.Drawing.Size(56, 19)
        Me.CB_north.TabIndex = 333
        Me.CB_north.Text = "North"
        Me.CB_north.UseVisualStyleBackColor = True
        '
        'TB_lbl_Y
        '
        Me.TB_lbl_Y.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_lbl_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_lbl_Y.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_lbl_Y.Location = New System.Drawing.Point(163, 136)
        Me.TB_lbl_Y.Name = "TB_lbl_Y"
        Me.TB_lbl_Y.Size = New System.Drawing.Size(38, 20)
        Me.TB_lbl_Y.TabIndex = 332
        Me.TB_lbl_Y.Text = "Y"
        Me.TB_lbl_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_lbl_X
        '
        Me.TB_lbl_X.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_lbl_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_lbl_X.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_lbl_X.Location = New System.Drawing.Point(63, 137)
        Me.TB_lbl_X.Name = "TB_lbl_X"
        Me.TB_lbl_X.Size = New System.Drawing.Size(38, 20)
        Me.TB_lbl_X.TabIndex = 331
        Me.TB_lbl_X.Text = "X"
        Me.TB_lbl_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.RBtn_Stereo)
        Me.Panel8.Location = New System.Drawing.Point(4, 25)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(119, 48)
        Me.Panel8.TabIndex = 327
        '
        'RBtn_Stereo
        '
        Me.RBtn_Stereo.AutoSize = True
        Me.RBtn_Stereo.Checked = True
        Me.RBtn_Stereo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBtn_Stereo.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RBtn_Stereo.Location = New System.Drawing.Point(7, 5)
        Me.RBtn_Stereo.Name = "RBtn_Stereo"
        Me.RBtn_Stereo.Size = New System.Drawing.Size(102, 19)
        Me.RBtn_Stereo.TabIndex = 57
        Me.RBtn_Stereo.TabStop = True
        Me.RBtn_Stereo.Text = "Stereographic"
        Me.RBtn_Stereo.UseVisualStyleBackColor = True
        '
        'NUD_Font_Size
        '
        Me.NUD_Font_Size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Font_Size.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Font_Size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Font_Size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Font_Size.Location = New System.Drawing.Point(254, 32)
        Me.NUD_Font_Size.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.NUD_Font_Size.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_Font_Size.Name = "NUD_Font_Size"
        Me.NUD_Font_Size.Size = New System.Drawing.Size(34, 20)
        Me.NUD_Font_Size.TabIndex = 326
        Me.NUD_Font_Size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Font_Size.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label56.Location = New System.Drawing.Point(189, 33)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(64, 15)
        Me.Label56.TabIndex = 325
        Me.Label56.Text = "Font Size :"
        '
        'Label99
        '
        Me.Label99.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label99.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label99.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label99.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label99.Location = New System.Drawing.Point(0, 0)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(300, 19)
        Me.Label99.TabIndex = 42
        Me.Label99.Text = "Plotting Options"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(6, 106)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 15)
        Me.Label1.TabIndex = 335
        Me.Label1.Text = "Colorbar:"
        '
        'btn_colorbar_PoleFig
        '
        Me.btn_colorbar_PoleFig.Location = New System.Drawing.Point(63, 107)
        Me.btn_colorbar_PoleFig.Name = "btn_colorbar_PoleFig"
        Me.btn_colorbar_PoleFig.Size = New System.Drawing.Size(225, 19)
        Me.btn_colorbar_PoleFig.TabIndex = 336
        Me.btn_colorbar_PoleFig.UseVisualStyleBackColor = True
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel12.Controls.Add(Me.btn_colorbar_PoleFig_Levels)
        Me.Panel12.Controls.Add(Me.Label2)
        Me.Panel12.Controls.Add(Me.Btn_Reset_Levels)
        Me.Panel12.Controls.Add(Me.CB_All_Same_Level)
        Me.Panel12.Controls.Add(Me.NUD_maxlevel)
        Me.Panel12.Controls.Add(Me.TextBox5)
        Me.Panel12.Controls.Add(Me.Label35)
        Me.Panel12.Controls.Add(Me.NUD_minlevel)
        Me.Panel12.Controls.Add(Me.Btn_ADPlevel)
        Me.Panel12.Controls.Add(Me.NUD_Increment)
        Me.Panel12.Controls.Add(Me.NUD_nblevel)
        Me.Panel12.Controls.Add(Me.CB_evol_Textures)
        Me.Panel12.Controls.Add(Me.TextBox3)
        Me.Panel12.Controls.Add(Me.Label13)
        Me.Panel12.Controls.Add(Me.TextBox1)
        Me.Panel12.Controls.Add(Me.Label43)
        Me.Panel12.Controls.Add(Me.TextBox4)
        Me.Panel12.Controls.Add(Me.NUD_LineThick)
        Me.Panel12.Controls.Add(Me.Button6)
        Me.Panel12.Controls.Add(Me.Label12)
        Me.Panel12.Controls.Add(Me.Button3)
        Me.Panel12.Controls.Add(Me.Label44)
        Me.Panel12.Controls.Add(Me.Button7)
        Me.Panel12.Controls.Add(Me.Label10)
        Me.Panel12.Controls.Add(Me.Label28)
        Me.Panel12.Controls.Add(Me.CB_levelcolor_Textures)
        Me.Panel12.Controls.Add(Me.Label11)
        Me.Panel12.Controls.Add(Me.Label16)
        Me.Panel12.Controls.Add(Me.Label22)
        Me.Panel12.Controls.Add(Me.TextBox12)
        Me.Panel12.Controls.Add(Me.Button5)
        Me.Panel12.Controls.Add(Me.Label17)
        Me.Panel12.Controls.Add(Me.Label21)
        Me.Panel12.Controls.Add(Me.Button8)
        Me.Panel12.Controls.Add(Me.Label20)
        Me.Panel12.Controls.Add(Me.Label18)
        Me.Panel12.Controls.Add(Me.TextBox6)
        Me.Panel12.Controls.Add(Me.TextBox11)
        Me.Panel12.Controls.Add(Me.Label27)
        Me.Panel12.Controls.Add(Me.Button1)
        Me.Panel12.Controls.Add(Me.Button4)
        Me.Panel12.Controls.Add(Me.Button9)
        Me.Panel12.Controls.Add(Me.Label23)
        Me.Panel12.Controls.Add(Me.TextBox2)
        Me.Panel12.Controls.Add(Me.TextBox7)
        Me.Panel12.Controls.Add(Me.TextBox10)
        Me.Panel12.Controls.Add(Me.Button12)
        Me.Panel12.Controls.Add(Me.Label19)
        Me.Panel12.Controls.Add(Me.Label26)
        Me.Panel12.Controls.Add(Me.Button10)
        Me.Panel12.Controls.Add(Me.TextBox8)
        Me.Panel12.Controls.Add(Me.Label25)
        Me.Panel12.Controls.Add(Me.Label24)
        Me.Panel12.Controls.Add(Me.TextBox9)
        Me.Panel12.Controls.Add(Me.Button11)
        Me.Panel12.Controls.Add(Me.Button2)
        Me.Panel12.Location = New System.Drawing.Point(7, 178)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(300, 366)
        Me.Panel12.TabIndex = 399
        '
        'btn_colorbar_PoleFig_Levels
        '
        Me.btn_colorbar_PoleFig_Levels.Location = New System.Drawing.Point(59, 299)
        Me.btn_colorbar_PoleFig_Levels.Name = "btn_colorbar_PoleFig_Levels"
        Me.btn_colorbar_PoleFig_Levels.Size = New System.Drawing.Size(123, 19)
        Me.btn_colorbar_PoleFig_Levels.TabIndex = 350
        Me.btn_colorbar_PoleFig_Levels.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(3, 300)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 15)
        Me.Label2.TabIndex = 349
        Me.Label2.Text = "Colorbar:"
        '
        'Btn_Reset_Levels
        '
        Me.Btn_Reset_Levels.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Reset_Levels.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Reset_Levels.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Reset_Levels.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_Reset_Levels.Location = New System.Drawing.Point(188, 325)
        Me.Btn_Reset_Levels.Name = "Btn_Reset_Levels"
        Me.Btn_Reset_Levels.Size = New System.Drawing.Size(96, 24)
        Me.Btn_Reset_Levels.TabIndex = 347
        Me.Btn_Reset_Levels.Text = "Reset levels"
        Me.Btn_Reset_Levels.UseVisualStyleBackColor = False
        '
        'CB_All_Same_Level
        '
        Me.CB_All_Same_Level.AutoSize = True
        Me.CB_All_Same_Level.BackColor = System.Drawing.Color.Transparent
        Me.CB_All_Same_Level.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_All_Same_Level.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_All_Same_Level.Location = New System.Drawing.Point(173, 40)
        Me.CB_All_Same_Level.Name = "CB_All_Same_Level"
        Me.CB_All_Same_Level.Size = New System.Drawing.Size(111, 19)
        Me.CB_All_Same_Level.TabIndex = 346
        Me.CB_All_Same_Level.Text = "All Same Levels"
        Me.CB_All_Same_Level.UseVisualStyleBackColor = False
        Me.CB_All_Same_Level.Visible = False
        '
        'NUD_maxlevel
        '
        Me.NUD_maxlevel.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_maxlevel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_maxlevel.DecimalPlaces = 2
        Me.NUD_maxlevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_maxlevel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_maxlevel.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_maxlevel.Location = New System.Drawing.Point(205, 266)
        Me.NUD_maxlevel.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_maxlevel.Minimum = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_maxlevel.Name = "NUD_maxlevel"
        Me.NUD_maxlevel.Size = New System.Drawing.Size(74, 20)
        Me.NUD_maxlevel.TabIndex = 316
        Me.NUD_maxlevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_maxlevel.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox5.Location = New System.Drawing.Point(54, 169)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(45, 20)
        Me.TextBox5.TabIndex = 259
        Me.TextBox5.Text = "5"
        Me.TextBox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label35.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label35.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label35.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label35.Location = New System.Drawing.Point(0, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(300, 19)
        Me.Label35.TabIndex = 42
        Me.Label35.Text = "Levels"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUD_minlevel
        '
        Me.NUD_minlevel.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_minlevel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_minlevel.DecimalPlaces = 2
        Me.NUD_minlevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_minlevel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_minlevel.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_minlevel.Location = New System.Drawing.Point(205, 235)
        Me.NUD_minlevel.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_minlevel.Minimum = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_minlevel.Name = "NUD_minlevel"
        Me.NUD_minlevel.Size = New System.Drawing.Size(74, 20)
        Me.NUD_minlevel.TabIndex = 316
        Me.NUD_minlevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_minlevel.Value = New Decimal(New Integer() {7, 0, 0, 65536})
        '
        'Btn_ADPlevel
        '
        Me.Btn_ADPlevel.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_ADPlevel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_ADPlevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_ADPlevel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_ADPlevel.Location = New System.Drawing.Point(188, 296)
        Me.Btn_ADPlevel.Name = "Btn_ADPlevel"
        Me.Btn_ADPlevel.Size = New System.Drawing.Size(96, 23)
        Me.Btn_ADPlevel.TabIndex = 315
        Me.Btn_ADPlevel.Text = "Adapt levels"
        Me.Btn_ADPlevel.UseVisualStyleBackColor = False
        '
        'NUD_Increment
        '
        Me.NUD_Increment.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Increment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Increment.DecimalPlaces = 2
        Me.NUD_Increment.Enabled = False
        Me.NUD_Increment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Increment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Increment.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_Increment.Location = New System.Drawing.Point(75, 267)
        Me.NUD_Increment.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.NUD_Increment.Minimum = New Decimal(New Integer() {1, 0, 0, 393216})
        Me.NUD_Increment.Name = "NUD_Increment"
        Me.NUD_Increment.Size = New System.Drawing.Size(76, 20)
        Me.NUD_Increment.TabIndex = 316
        Me.NUD_Increment.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Increment.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'NUD_nblevel
        '
        Me.NUD_nblevel.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_nblevel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_nblevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_nblevel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_nblevel.Location = New System.Drawing.Point(123, 30)
        Me.NUD_nblevel.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.NUD_nblevel.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_nblevel.Name = "NUD_nblevel"
        Me.NUD_nblevel.Size = New System.Drawing.Size(40, 20)
        Me.NUD_nblevel.TabIndex = 236
        Me.NUD_nblevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_nblevel.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'CB_evol_Textures
        '
        Me.CB_evol_Textures.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_evol_Textures.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_evol_Textures.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_evol_Textures.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_evol_Textures.FormattingEnabled = True
        Me.CB_evol_Textures.Items.AddRange(New Object() {"Linear", "Sqrt(2)", "Sqrt(3)", "Fixed"})
        Me.CB_evol_Textures.Location = New System.Drawing.Point(75, 235)
        Me.CB_evol_Textures.Name = "CB_evol_Textures"
        Me.CB_evol_Textures.Size = New System.Drawing.Size(76, 21)
        Me.CB_evol_Textures.TabIndex = 237
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox3.Location = New System.Drawing.Point(54, 117)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(45, 20)
        Me.TextBox3.TabIndex = 242
        Me.TextBox3.Text = "5"
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label13.Location = New System.Drawing.Point(4, 267)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(65, 15)
        Me.Label13.TabIndex = 315
        Me.Label13.Text = "Increment:"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox1.Location = New System.Drawing.Point(54, 65)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(45, 20)
        Me.TextBox1.TabIndex = 229
        Me.TextBox1.Text = "5"
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label43.Location = New System.Drawing.Point(9, 236)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(60, 15)
        Me.Label43.TabIndex = 230
        Me.Label43.Text = "Evolution:"
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox4.Location = New System.Drawing.Point(54, 143)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(45, 20)
        Me.TextBox4.TabIndex = 252
        Me.TextBox4.Text = "5"
        Me.TextBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_LineThick
        '
        Me.NUD_LineThick.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_LineThick.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_LineThick.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_LineThick.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_LineThick.Location = New System.Drawing.Point(148, 329)
        Me.NUD_LineThick.Maximum = New Decimal(New Integer() {36, 0, 0, 0})
        Me.NUD_LineThick.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_LineThick.Name = "NUD_LineThick"
        Me.NUD_LineThick.Size = New System.Drawing.Size(34, 20)
        Me.NUD_LineThick.TabIndex = 316
        Me.NUD_LineThick.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_LineThick.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Silver
        Me.Button6.FlatAppearance.BorderSize = 0
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button6.Location = New System.Drawing.Point(109, 200)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(26, 10)
        Me.Button6.TabIndex = 292
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.Location = New System.Drawing.Point(168, 236)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(31, 15)
        Me.Label12.TabIndex = 232
        Me.Label12.Text = "min:"
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Silver
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button3.Location = New System.Drawing.Point(109, 122)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(26, 10)
        Me.Button3.TabIndex = 298
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label44.Location = New System.Drawing.Point(52, 333)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(86, 15)
        Me.Label44.TabIndex = 315
        Me.Label44.Text = "Line Tichness:"
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.Silver
        Me.Button7.FlatAppearance.BorderSize = 0
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button7.Location = New System.Drawing.Point(228, 70)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(26, 10)
        Me.Button7.TabIndex = 289
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(238, 52)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(56, 15)
        Me.Label10.TabIndex = 308
        Me.Label10.Text = "Coloring:"
        Me.Label10.Visible = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label28.Location = New System.Drawing.Point(149, 197)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(22, 13)
        Me.Label28.TabIndex = 274
        Me.Label28.Text = "12:"
        '
        'CB_levelcolor_Textures
        '
        Me.CB_levelcolor_Textures.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_levelcolor_Textures.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_levelcolor_Textures.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_levelcolor_Textures.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_levelcolor_Textures.FormattingEnabled = True
        Me.CB_levelcolor_Textures.Items.AddRange(New Object() {"Rainbow", "Gray Scale", "Inv. Gray", "All Blacks"})
        Me.CB_levelcolor_Textures.Location = New System.Drawing.Point(218, 22)
        Me.CB_levelcolor_Textures.Name = "CB_levelcolor_Textures"
        Me.CB_levelcolor_Textures.Size = New System.Drawing.Size(76, 21)
        Me.CB_levelcolor_Textures.TabIndex = 309
        Me.CB_levelcolor_Textures.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label11.Location = New System.Drawing.Point(166, 267)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(34, 15)
        Me.Label11.TabIndex = 231
        Me.Label11.Text = "max:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label16.Location = New System.Drawing.Point(20, 32)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(102, 15)
        Me.Label16.TabIndex = 235
        Me.Label16.Text = "Number of levels:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label22.Location = New System.Drawing.Point(36, 197)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(16, 13)
        Me.Label22.TabIndex = 282
        Me.Label22.Text = "6:"
        '
        'TextBox12
        '
        Me.TextBox12.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox12.Location = New System.Drawing.Point(173, 195)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(45, 20)
        Me.TextBox12.TabIndex = 256
        Me.TextBox12.Text = "5"
        Me.TextBox12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Silver
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button5.Location = New System.Drawing.Point(109, 174)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(26, 10)
        Me.Button5.TabIndex = 306
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label17.Location = New System.Drawing.Point(36, 67)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(16, 13)
        Me.Label17.TabIndex = 234
        Me.Label17.Text = "1:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label21.Location = New System.Drawing.Point(36, 171)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(16, 13)
        Me.Label21.TabIndex = 280
        Me.Label21.Text = "5:"
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.Silver
        Me.Button8.FlatAppearance.BorderSize = 0
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button8.Location = New System.Drawing.Point(228, 96)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(26, 10)
        Me.Button8.TabIndex = 287
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label20.Location = New System.Drawing.Point(36, 145)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(16, 13)
        Me.Label20.TabIndex = 273
        Me.Label20.Text = "4:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label18.Location = New System.Drawing.Point(36, 93)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(16, 13)
        Me.Label18.TabIndex = 233
        Me.Label18.Text = "2:"
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox6.Location = New System.Drawing.Point(54, 195)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(45, 20)
        Me.TextBox6.TabIndex = 248
        Me.TextBox6.Text = "5"
        Me.TextBox6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox11
        '
        Me.TextBox11.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox11.Location = New System.Drawing.Point(173, 169)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(45, 20)
        Me.TextBox11.TabIndex = 263
        Me.TextBox11.Text = "5"
        Me.TextBox11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label27.Location = New System.Drawing.Point(149, 171)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(22, 13)
        Me.Label27.TabIndex = 276
        Me.Label27.Text = "11:"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Silver
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Location = New System.Drawing.Point(109, 70)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(26, 10)
        Me.Button1.TabIndex = 238
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Silver
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button4.Location = New System.Drawing.Point(109, 148)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(26, 10)
        Me.Button4.TabIndex = 299
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.Silver
        Me.Button9.FlatAppearance.BorderSize = 0
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button9.Location = New System.Drawing.Point(228, 122)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(26, 10)
        Me.Button9.TabIndex = 303
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label23.Location = New System.Drawing.Point(155, 67)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(16, 13)
        Me.Label23.TabIndex = 279
        Me.Label23.Text = "7:"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox2.Location = New System.Drawing.Point(54, 91)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(45, 20)
        Me.TextBox2.TabIndex = 239
        Me.TextBox2.Text = "5"
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox7
        '
        Me.TextBox7.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox7.Location = New System.Drawing.Point(173, 65)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(45, 20)
        Me.TextBox7.TabIndex = 249
        Me.TextBox7.Text = "5"
        Me.TextBox7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox10
        '
        Me.TextBox10.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox10.Location = New System.Drawing.Point(173, 143)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(45, 20)
        Me.TextBox10.TabIndex = 245
        Me.TextBox10.Text = "5"
        Me.TextBox10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.Color.Silver
        Me.Button12.FlatAppearance.BorderSize = 0
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button12.Location = New System.Drawing.Point(228, 200)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(26, 10)
        Me.Button12.TabIndex = 296
        Me.Button12.UseVisualStyleBackColor = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label19.Location = New System.Drawing.Point(36, 119)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(16, 13)
        Me.Label19.TabIndex = 240
        Me.Label19.Text = "3:"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label26.Location = New System.Drawing.Point(149, 145)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(22, 13)
        Me.Label26.TabIndex = 284
        Me.Label26.Text = "10:"
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.Silver
        Me.Button10.FlatAppearance.BorderSize = 0
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button10.Location = New System.Drawing.Point(228, 148)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(26, 10)
        Me.Button10.TabIndex = 304
        Me.Button10.UseVisualStyleBackColor = False
        '
        'TextBox8
        '
        Me.TextBox8.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox8.Location = New System.Drawing.Point(173, 91)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(45, 20)
        Me.TextBox8.TabIndex = 250
        Me.TextBox8.Text = "5"
        Me.TextBox8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label25.Location = New System.Drawing.Point(155, 119)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(16, 13)
        Me.Label25.TabIndex = 277
        Me.Label25.Text = "9:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label24.Location = New System.Drawing.Point(155, 93)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(16, 13)
        Me.Label24.TabIndex = 278
        Me.Label24.Text = "8:"
        '
        'TextBox9
        '
        Me.TextBox9.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox9.Location = New System.Drawing.Point(173, 117)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(45, 20)
        Me.TextBox9.TabIndex = 244
        Me.TextBox9.Text = "5"
        Me.TextBox9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.Silver
        Me.Button11.FlatAppearance.BorderSize = 0
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button11.Location = New System.Drawing.Point(228, 174)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(26, 10)
        Me.Button11.TabIndex = 305
        Me.Button11.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Silver
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button2.Location = New System.Drawing.Point(109, 96)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(26, 10)
        Me.Button2.TabIndex = 241
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Panel7
        '
        Me.Panel7.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel7.Controls.Add(Me.Panel15)
        Me.Panel7.Controls.Add(Me.FlowLayoutPanel1)
        Me.Panel7.Controls.Add(Me.ToolStrip2)
        Me.Panel7.Location = New System.Drawing.Point(314, 10)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1006, 652)
        Me.Panel7.TabIndex = 402
        '
        'Panel15
        '
        Me.Panel15.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel15.Location = New System.Drawing.Point(0, 633)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(41, 22)
        Me.Panel15.TabIndex = 403
        '
        'Properties_Figures
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1330, 689)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.Panel19)
        Me.Controls.Add(Me.Panel12)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.lbl_localval)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1330, 715)
        Me.Name = "Properties_Figures"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "- Properties Figures"
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        CType(Me.Pict_PF_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip_XRay.ResumeLayout(False)
        CType(Me.Pict_PF_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_PF_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_PF_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_PF_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_PF_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_PF_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_PF_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_PF_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_PF_10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_PF_11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_PF_12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_PF_13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_PF_14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_PF_15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_PF_16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_PF_17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_PF_18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        CType(Me.NUD_taille_wulf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.NUD_Font_Size, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        CType(Me.NUD_maxlevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_minlevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Increment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_nblevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_LineThick, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
