Partial Class IPF
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(IPF))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.Tab_Control_IPF = New System.Windows.Forms.TabControl()
        Me.Tab_Plotting = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.RB_ODF = New System.Windows.Forms.RadioButton()
        Me.RB_DirProj = New System.Windows.Forms.RadioButton()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.btn_Calculate = New System.Windows.Forms.Button()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.NUDNbPole = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.DataGridView_IPF = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Panel_PlotOptions_ODF = New System.Windows.Forms.Panel()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.CB_All_Same_Level = New System.Windows.Forms.CheckBox()
        Me.Btn_Reset_Levels = New System.Windows.Forms.Button()
        Me.NUD_maxlevel = New System.Windows.Forms.NumericUpDown()
        Me.Btn_ADPlevel = New System.Windows.Forms.Button()
        Me.NUD_Increment = New System.Windows.Forms.NumericUpDown()
        Me.NUD_minlevel = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CB_evol = New System.Windows.Forms.ComboBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.btn_redraw_1 = New System.Windows.Forms.Button()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Panel80 = New System.Windows.Forms.Panel()
        Me.btn_colorbar_InvPoleFig = New System.Windows.Forms.Button()
        Me.CB_circle = New System.Windows.Forms.CheckBox()
        Me.CB_Isolines = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CB_Filled = New System.Windows.Forms.CheckBox()
        Me.Panel_levels = New System.Windows.Forms.Panel()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.btn_colorbar_InvPoleFig_Levels = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.NUD_LineThick = New System.Windows.Forms.NumericUpDown()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.NUD_nblevel = New System.Windows.Forms.NumericUpDown()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Panel_PlotOptions_DirProj = New System.Windows.Forms.Panel()
        Me.btn_colorbar_InvPoleFig_Direct_Proj = New System.Windows.Forms.Button()
        Me.Lbl_Colorbar_DirectProj = New System.Windows.Forms.Label()
        Me.btn_redraw_2 = New System.Windows.Forms.Button()
        Me.CB_colorchannel = New System.Windows.Forms.ComboBox()
        Me.NUD_DirtProj_StepSize = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.NUD_directSize = New System.Windows.Forms.NumericUpDown()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Tab_Options = New System.Windows.Forms.TabPage()
        Me.Panel_Select_ORLI = New System.Windows.Forms.Panel()
        Me.CB_keep_scale = New System.Windows.Forms.CheckBox()
        Me.btn_makemovie = New System.Windows.Forms.Button()
        Me.CB_make_movie = New System.Windows.Forms.CheckBox()
        Me.CB_add_images_in_h5 = New System.Windows.Forms.CheckBox()
        Me.btn_plot_list = New System.Windows.Forms.Button()
        Me.NUD_Orientation_Set_Frames_per_sec = New System.Windows.Forms.NumericUpDown()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.NUD_Select_Orientation_Set = New System.Windows.Forms.NumericUpDown()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Panel25 = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.btn_redraw_4 = New System.Windows.Forms.Button()
        Me.NUD_inc = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.NUD_azi = New System.Windows.Forms.NumericUpDown()
        Me.RBtn_Stereo = New System.Windows.Forms.RadioButton()
        Me.RBtn_Equal_Area = New System.Windows.Forms.RadioButton()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.NUD_Font_Size = New System.Windows.Forms.NumericUpDown()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.btn_redraw_3 = New System.Windows.Forms.Button()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.CB_ShowCompo = New System.Windows.Forms.CheckBox()
        Me.btn_redraw_6 = New System.Windows.Forms.Button()
        Me.CB_ShowCompo_Only = New System.Windows.Forms.CheckBox()
        Me.RB_symbol = New System.Windows.Forms.RadioButton()
        Me.RB_letter = New System.Windows.Forms.RadioButton()
        Me.RB_Points = New System.Windows.Forms.RadioButton()
        Me.NUD_compsize = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripBtn_EXE = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtn_Redraw = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Xray_Zoom_Plus = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_Xray_Zoom_moins = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_Xray_Zoom_Resize = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtn_RefSys = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip_MinMax = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtn_colorbar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip_Compo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtn_Boule = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip_InstantPlot = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripBtn_help = New System.Windows.Forms.ToolStripButton()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Pict_IPF_1 = New System.Windows.Forms.PictureBox()
        Me.ContextMenu_IPF = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SaveAsImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyClipboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Add2ReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToPowerpointToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.Save_All_Image = New System.Windows.Forms.ToolStripMenuItem()
        Me.Save_All_One_Image = New System.Windows.Forms.ToolStripMenuItem()
        Me.Save_All_Images = New System.Windows.Forms.ToolStripMenuItem()
        Me.Add_All_Report = New System.Windows.Forms.ToolStripMenuItem()
        Me.Add_all_one_image = New System.Windows.Forms.ToolStripMenuItem()
        Me.Add_all_several_images = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsTextFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Pict_IPF_2 = New System.Windows.Forms.PictureBox()
        Me.Pict_IPF_3 = New System.Windows.Forms.PictureBox()
        Me.Pict_IPF_4 = New System.Windows.Forms.PictureBox()
        Me.Pict_IPF_5 = New System.Windows.Forms.PictureBox()
        Me.lbl_localval = New System.Windows.Forms.Label()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.SaveFileDialog_IPF = New System.Windows.Forms.SaveFileDialog()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FlowLayoutPanel10 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Btn_menu_Plotting = New System.Windows.Forms.Button()
        Me.Btn_menu_Options = New System.Windows.Forms.Button()
        Me.Panel4.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Tab_Control_IPF.SuspendLayout()
        Me.Tab_Plotting.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.Panel9.SuspendLayout()
        CType(Me.NUDNbPole, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        CType(Me.DataGridView_IPF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_PlotOptions_ODF.SuspendLayout()
        Me.Panel23.SuspendLayout()
        CType(Me.NUD_maxlevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Increment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_minlevel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel80.SuspendLayout()
        Me.Panel_levels.SuspendLayout()
        CType(Me.NUD_LineThick, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_nblevel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_PlotOptions_DirProj.SuspendLayout()
        CType(Me.NUD_DirtProj_StepSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_directSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Options.SuspendLayout()
        Me.Panel_Select_ORLI.SuspendLayout()
        CType(Me.NUD_Orientation_Set_Frames_per_sec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Select_Orientation_Set, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel25.SuspendLayout()
        CType(Me.NUD_inc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_azi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel24.SuspendLayout()
        CType(Me.NUD_Font_Size, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel13.SuspendLayout()
        CType(Me.NUD_compsize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel11.SuspendLayout()
        Me.Panel15.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.Pict_IPF_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenu_IPF.SuspendLayout()
        CType(Me.Pict_IPF_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_IPF_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_IPF_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_IPF_5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel10.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Controls.Add(Me.Panel3)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(1266, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 742)
        Me.Panel4.TabIndex = 393
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 741)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1, 1)
        Me.Panel3.TabIndex = 391
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 742)
        Me.Panel5.TabIndex = 394
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(1, 741)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1265, 1)
        Me.Panel6.TabIndex = 396
        '
        'Panel17
        '
        Me.Panel17.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel17.Controls.Add(Me.Panel20)
        Me.Panel17.Location = New System.Drawing.Point(4, 29)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(5, 816)
        Me.Panel17.TabIndex = 403
        '
        'Panel20
        '
        Me.Panel20.Location = New System.Drawing.Point(7, 694)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(312, 10)
        Me.Panel20.TabIndex = 0
        '
        'Panel16
        '
        Me.Panel16.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel16.Location = New System.Drawing.Point(323, 29)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(10, 713)
        Me.Panel16.TabIndex = 402
        '
        'Tab_Control_IPF
        '
        Me.Tab_Control_IPF.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Tab_Control_IPF.Controls.Add(Me.Tab_Plotting)
        Me.Tab_Control_IPF.Controls.Add(Me.Tab_Options)
        Me.Tab_Control_IPF.Location = New System.Drawing.Point(4, 32)
        Me.Tab_Control_IPF.Name = "Tab_Control_IPF"
        Me.Tab_Control_IPF.SelectedIndex = 0
        Me.Tab_Control_IPF.Size = New System.Drawing.Size(325, 748)
        Me.Tab_Control_IPF.TabIndex = 401
        '
        'Tab_Plotting
        '
        Me.Tab_Plotting.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Tab_Plotting.Controls.Add(Me.FlowLayoutPanel2)
        Me.Tab_Plotting.Location = New System.Drawing.Point(4, 22)
        Me.Tab_Plotting.Name = "Tab_Plotting"
        Me.Tab_Plotting.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_Plotting.Size = New System.Drawing.Size(317, 722)
        Me.Tab_Plotting.TabIndex = 0
        Me.Tab_Plotting.Text = "Plotting Parameters"
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel22)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel9)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel_PlotOptions_ODF)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel_PlotOptions_DirProj)
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(1, 2)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(313, 671)
        Me.FlowLayoutPanel2.TabIndex = 0
        '
        'Panel22
        '
        Me.Panel22.Controls.Add(Me.RB_ODF)
        Me.Panel22.Controls.Add(Me.RB_DirProj)
        Me.Panel22.Location = New System.Drawing.Point(3, 3)
        Me.Panel22.Name = "Panel22"
        Me.Panel22.Size = New System.Drawing.Size(308, 31)
        Me.Panel22.TabIndex = 140
        '
        'RB_ODF
        '
        Me.RB_ODF.AutoSize = True
        Me.RB_ODF.Checked = True
        Me.RB_ODF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_ODF.ForeColor = System.Drawing.Color.GreenYellow
        Me.RB_ODF.Location = New System.Drawing.Point(2, 6)
        Me.RB_ODF.Name = "RB_ODF"
        Me.RB_ODF.Size = New System.Drawing.Size(178, 19)
        Me.RB_ODF.TabIndex = 138
        Me.RB_ODF.TabStop = True
        Me.RB_ODF.Text = "Orientation Density Function"
        Me.RB_ODF.UseVisualStyleBackColor = True
        '
        'RB_DirProj
        '
        Me.RB_DirProj.AutoSize = True
        Me.RB_DirProj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_DirProj.ForeColor = System.Drawing.Color.GreenYellow
        Me.RB_DirProj.Location = New System.Drawing.Point(183, 6)
        Me.RB_DirProj.Name = "RB_DirProj"
        Me.RB_DirProj.Size = New System.Drawing.Size(121, 19)
        Me.RB_DirProj.TabIndex = 138
        Me.RB_DirProj.Text = "Direct Projections"
        Me.RB_DirProj.UseVisualStyleBackColor = True
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel9.Controls.Add(Me.btn_Calculate)
        Me.Panel9.Controls.Add(Me.Label29)
        Me.Panel9.Controls.Add(Me.NUDNbPole)
        Me.Panel9.Controls.Add(Me.Label8)
        Me.Panel9.Controls.Add(Me.Label9)
        Me.Panel9.Controls.Add(Me.Panel7)
        Me.Panel9.Controls.Add(Me.Label6)
        Me.Panel9.Controls.Add(Me.Label7)
        Me.Panel9.Controls.Add(Me.Label32)
        Me.Panel9.Location = New System.Drawing.Point(3, 40)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(308, 174)
        Me.Panel9.TabIndex = 398
        '
        'btn_Calculate
        '
        Me.btn_Calculate.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Calculate.BackgroundImage = CType(resources.GetObject("btn_Calculate.BackgroundImage"), System.Drawing.Image)
        Me.btn_Calculate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_Calculate.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_Calculate.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_Calculate.FlatAppearance.BorderSize = 0
        Me.btn_Calculate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Calculate.Location = New System.Drawing.Point(284, 19)
        Me.btn_Calculate.Name = "btn_Calculate"
        Me.btn_Calculate.Size = New System.Drawing.Size(24, 155)
        Me.btn_Calculate.TabIndex = 145
        Me.ToolTip1.SetToolTip(Me.btn_Calculate, "Calculate")
        Me.btn_Calculate.UseVisualStyleBackColor = False
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Honeydew
        Me.Label29.Location = New System.Drawing.Point(155, 21)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(128, 32)
        Me.Label29.TabIndex = 144
        Me.Label29.Text = "If you change the IPFs" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "you need to recalculate"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUDNbPole
        '
        Me.NUDNbPole.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUDNbPole.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUDNbPole.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUDNbPole.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUDNbPole.Location = New System.Drawing.Point(120, 28)
        Me.NUDNbPole.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.NUDNbPole.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDNbPole.Name = "NUDNbPole"
        Me.NUDNbPole.Size = New System.Drawing.Size(34, 20)
        Me.NUDNbPole.TabIndex = 142
        Me.NUDNbPole.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDNbPole.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Location = New System.Drawing.Point(1, 100)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(17, 15)
        Me.Label8.TabIndex = 138
        Me.Label8.Text = "Y:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label9.Location = New System.Drawing.Point(1, 123)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(17, 15)
        Me.Label9.TabIndex = 141
        Me.Label9.Text = "Z:"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.DataGridView_IPF)
        Me.Panel7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel7.Location = New System.Drawing.Point(18, 56)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(262, 111)
        Me.Panel7.TabIndex = 143
        '
        'DataGridView_IPF
        '
        Me.DataGridView_IPF.AllowUserToAddRows = False
        Me.DataGridView_IPF.AllowUserToDeleteRows = False
        Me.DataGridView_IPF.AllowUserToResizeColumns = False
        Me.DataGridView_IPF.AllowUserToResizeRows = False
        Me.DataGridView_IPF.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.DataGridView_IPF.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView_IPF.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView_IPF.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_IPF.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView_IPF.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_IPF.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView_IPF.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView_IPF.EnableHeadersVisualStyles = False
        Me.DataGridView_IPF.GridColor = System.Drawing.Color.White
        Me.DataGridView_IPF.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.DataGridView_IPF.Location = New System.Drawing.Point(3, 4)
        Me.DataGridView_IPF.Name = "DataGridView_IPF"
        Me.DataGridView_IPF.RowHeadersVisible = False
        Me.DataGridView_IPF.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView_IPF.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView_IPF.Size = New System.Drawing.Size(252, 101)
        Me.DataGridView_IPF.TabIndex = 115
        '
        'Column1
        '
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.Black
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column1.HeaderText = "#1"
        Me.Column1.Name = "Column1"
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.Width = 50
        '
        'Column2
        '
        Me.Column2.HeaderText = "#2"
        Me.Column2.Name = "Column2"
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 50
        '
        'Column3
        '
        Me.Column3.HeaderText = "#3"
        Me.Column3.Name = "Column3"
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.Width = 50
        '
        'Column4
        '
        Me.Column4.HeaderText = "#4"
        Me.Column4.Name = "Column4"
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.Width = 50
        '
        'Column5
        '
        Me.Column5.HeaderText = "#5"
        Me.Column5.Name = "Column5"
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.Width = 50
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(5, 29)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(113, 15)
        Me.Label6.TabIndex = 140
        Me.Label6.Text = "# Inv . Pole Figures:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Location = New System.Drawing.Point(1, 78)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(18, 15)
        Me.Label7.TabIndex = 139
        Me.Label7.Text = "X:"
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label32.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label32.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label32.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label32.Location = New System.Drawing.Point(0, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(308, 19)
        Me.Label32.TabIndex = 42
        Me.Label32.Text = "Select Inverse Pole Figures"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_PlotOptions_ODF
        '
        Me.Panel_PlotOptions_ODF.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_PlotOptions_ODF.Controls.Add(Me.Label40)
        Me.Panel_PlotOptions_ODF.Controls.Add(Me.Label39)
        Me.Panel_PlotOptions_ODF.Controls.Add(Me.Panel23)
        Me.Panel_PlotOptions_ODF.Controls.Add(Me.Label42)
        Me.Panel_PlotOptions_ODF.Controls.Add(Me.btn_redraw_1)
        Me.Panel_PlotOptions_ODF.Controls.Add(Me.Label45)
        Me.Panel_PlotOptions_ODF.Controls.Add(Me.Panel80)
        Me.Panel_PlotOptions_ODF.Controls.Add(Me.Panel_levels)
        Me.Panel_PlotOptions_ODF.Location = New System.Drawing.Point(3, 220)
        Me.Panel_PlotOptions_ODF.Name = "Panel_PlotOptions_ODF"
        Me.Panel_PlotOptions_ODF.Size = New System.Drawing.Size(308, 416)
        Me.Panel_PlotOptions_ODF.TabIndex = 400
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label40.Location = New System.Drawing.Point(9, 95)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(89, 15)
        Me.Label40.TabIndex = 469
        Me.Label40.Text = "Plotting Range"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label39.Location = New System.Drawing.Point(9, 229)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(94, 15)
        Me.Label39.TabIndex = 469
        Me.Label39.Text = "Isolines Options"
        '
        'Panel23
        '
        Me.Panel23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel23.Controls.Add(Me.CB_All_Same_Level)
        Me.Panel23.Controls.Add(Me.Btn_Reset_Levels)
        Me.Panel23.Controls.Add(Me.NUD_maxlevel)
        Me.Panel23.Controls.Add(Me.Btn_ADPlevel)
        Me.Panel23.Controls.Add(Me.NUD_Increment)
        Me.Panel23.Controls.Add(Me.NUD_minlevel)
        Me.Panel23.Controls.Add(Me.Label4)
        Me.Panel23.Controls.Add(Me.Label11)
        Me.Panel23.Controls.Add(Me.Label12)
        Me.Panel23.Controls.Add(Me.CB_evol)
        Me.Panel23.Controls.Add(Me.Label43)
        Me.Panel23.Location = New System.Drawing.Point(2, 104)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(278, 123)
        Me.Panel23.TabIndex = 468
        '
        'CB_All_Same_Level
        '
        Me.CB_All_Same_Level.AutoSize = True
        Me.CB_All_Same_Level.BackColor = System.Drawing.Color.Transparent
        Me.CB_All_Same_Level.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_All_Same_Level.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_All_Same_Level.Location = New System.Drawing.Point(9, 96)
        Me.CB_All_Same_Level.Name = "CB_All_Same_Level"
        Me.CB_All_Same_Level.Size = New System.Drawing.Size(252, 19)
        Me.CB_All_Same_Level.TabIndex = 346
        Me.CB_All_Same_Level.Text = "Plot Pole figures with their own Min/Max"
        Me.CB_All_Same_Level.UseVisualStyleBackColor = False
        '
        'Btn_Reset_Levels
        '
        Me.Btn_Reset_Levels.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Reset_Levels.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Reset_Levels.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Reset_Levels.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_Reset_Levels.Location = New System.Drawing.Point(168, 66)
        Me.Btn_Reset_Levels.Name = "Btn_Reset_Levels"
        Me.Btn_Reset_Levels.Size = New System.Drawing.Size(103, 23)
        Me.Btn_Reset_Levels.TabIndex = 358
        Me.Btn_Reset_Levels.Text = "Reset levels"
        Me.Btn_Reset_Levels.UseVisualStyleBackColor = False
        '
        'NUD_maxlevel
        '
        Me.NUD_maxlevel.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_maxlevel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_maxlevel.DecimalPlaces = 2
        Me.NUD_maxlevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_maxlevel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_maxlevel.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_maxlevel.Location = New System.Drawing.Point(170, 10)
        Me.NUD_maxlevel.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_maxlevel.Minimum = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_maxlevel.Name = "NUD_maxlevel"
        Me.NUD_maxlevel.Size = New System.Drawing.Size(74, 20)
        Me.NUD_maxlevel.TabIndex = 354
        Me.NUD_maxlevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_maxlevel.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Btn_ADPlevel
        '
        Me.Btn_ADPlevel.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_ADPlevel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_ADPlevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_ADPlevel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_ADPlevel.Location = New System.Drawing.Point(168, 38)
        Me.Btn_ADPlevel.Name = "Btn_ADPlevel"
        Me.Btn_ADPlevel.Size = New System.Drawing.Size(103, 23)
        Me.Btn_ADPlevel.TabIndex = 357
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
        Me.NUD_Increment.Location = New System.Drawing.Point(79, 67)
        Me.NUD_Increment.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.NUD_Increment.Minimum = New Decimal(New Integer() {1, 0, 0, 393216})
        Me.NUD_Increment.Name = "NUD_Increment"
        Me.NUD_Increment.Size = New System.Drawing.Size(76, 20)
        Me.NUD_Increment.TabIndex = 355
        Me.NUD_Increment.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Increment.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'NUD_minlevel
        '
        Me.NUD_minlevel.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_minlevel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_minlevel.DecimalPlaces = 2
        Me.NUD_minlevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_minlevel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_minlevel.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_minlevel.Location = New System.Drawing.Point(47, 10)
        Me.NUD_minlevel.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.NUD_minlevel.Minimum = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_minlevel.Name = "NUD_minlevel"
        Me.NUD_minlevel.Size = New System.Drawing.Size(74, 20)
        Me.NUD_minlevel.TabIndex = 356
        Me.NUD_minlevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_minlevel.Value = New Decimal(New Integer() {7, 0, 0, 65536})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(9, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(65, 15)
        Me.Label4.TabIndex = 353
        Me.Label4.Text = "Increment:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label11.Location = New System.Drawing.Point(133, 11)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(34, 15)
        Me.Label11.TabIndex = 346
        Me.Label11.Text = "max:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.Location = New System.Drawing.Point(13, 11)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(31, 15)
        Me.Label12.TabIndex = 347
        Me.Label12.Text = "min:"
        '
        'CB_evol
        '
        Me.CB_evol.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_evol.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_evol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_evol.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_evol.FormattingEnabled = True
        Me.CB_evol.Items.AddRange(New Object() {"Linear", "Sqrt(2)", "Sqrt(3)", "Fixed"})
        Me.CB_evol.Location = New System.Drawing.Point(79, 39)
        Me.CB_evol.Name = "CB_evol"
        Me.CB_evol.Size = New System.Drawing.Size(76, 21)
        Me.CB_evol.TabIndex = 348
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label43.Location = New System.Drawing.Point(13, 40)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(60, 15)
        Me.Label43.TabIndex = 345
        Me.Label43.Text = "Evolution:"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label42.Location = New System.Drawing.Point(9, 20)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(107, 15)
        Me.Label42.TabIndex = 467
        Me.Label42.Text = "Coloring and Style"
        '
        'btn_redraw_1
        '
        Me.btn_redraw_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw_1.BackgroundImage = My.Resources.Resources.pencil2_ghostwhite2
        Me.btn_redraw_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_redraw_1.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_redraw_1.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw_1.FlatAppearance.BorderSize = 0
        Me.btn_redraw_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_redraw_1.Location = New System.Drawing.Point(284, 19)
        Me.btn_redraw_1.Name = "btn_redraw_1"
        Me.btn_redraw_1.Size = New System.Drawing.Size(24, 397)
        Me.btn_redraw_1.TabIndex = 349
        Me.ToolTip1.SetToolTip(Me.btn_redraw_1, "Redraw")
        Me.btn_redraw_1.UseVisualStyleBackColor = False
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label45.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label45.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label45.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label45.Location = New System.Drawing.Point(0, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(308, 19)
        Me.Label45.TabIndex = 42
        Me.Label45.Text = "Plotting Options"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel80
        '
        Me.Panel80.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel80.Controls.Add(Me.btn_colorbar_InvPoleFig)
        Me.Panel80.Controls.Add(Me.CB_circle)
        Me.Panel80.Controls.Add(Me.CB_Isolines)
        Me.Panel80.Controls.Add(Me.Label5)
        Me.Panel80.Controls.Add(Me.CB_Filled)
        Me.Panel80.Location = New System.Drawing.Point(2, 29)
        Me.Panel80.Name = "Panel80"
        Me.Panel80.Size = New System.Drawing.Size(278, 64)
        Me.Panel80.TabIndex = 466
        '
        'btn_colorbar_InvPoleFig
        '
        Me.btn_colorbar_InvPoleFig.Location = New System.Drawing.Point(68, 36)
        Me.btn_colorbar_InvPoleFig.Name = "btn_colorbar_InvPoleFig"
        Me.btn_colorbar_InvPoleFig.Size = New System.Drawing.Size(203, 19)
        Me.btn_colorbar_InvPoleFig.TabIndex = 353
        Me.btn_colorbar_InvPoleFig.UseVisualStyleBackColor = True
        '
        'CB_circle
        '
        Me.CB_circle.AutoSize = True
        Me.CB_circle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_circle.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_circle.Location = New System.Drawing.Point(145, 12)
        Me.CB_circle.Name = "CB_circle"
        Me.CB_circle.Size = New System.Drawing.Size(63, 19)
        Me.CB_circle.TabIndex = 139
        Me.CB_circle.Text = "Circles"
        Me.CB_circle.UseVisualStyleBackColor = True
        '
        'CB_Isolines
        '
        Me.CB_Isolines.AutoSize = True
        Me.CB_Isolines.Checked = True
        Me.CB_Isolines.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Isolines.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Isolines.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Isolines.Location = New System.Drawing.Point(73, 12)
        Me.CB_Isolines.Name = "CB_Isolines"
        Me.CB_Isolines.Size = New System.Drawing.Size(68, 19)
        Me.CB_Isolines.TabIndex = 139
        Me.CB_Isolines.Text = "Isolines"
        Me.CB_Isolines.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(8, 37)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 15)
        Me.Label5.TabIndex = 349
        Me.Label5.Text = "Colorbar:"
        '
        'CB_Filled
        '
        Me.CB_Filled.AutoSize = True
        Me.CB_Filled.Checked = True
        Me.CB_Filled.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Filled.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Filled.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Filled.Location = New System.Drawing.Point(13, 12)
        Me.CB_Filled.Name = "CB_Filled"
        Me.CB_Filled.Size = New System.Drawing.Size(56, 19)
        Me.CB_Filled.TabIndex = 139
        Me.CB_Filled.Text = "Filled"
        Me.CB_Filled.UseVisualStyleBackColor = True
        '
        'Panel_levels
        '
        Me.Panel_levels.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_levels.Controls.Add(Me.Button9)
        Me.Panel_levels.Controls.Add(Me.Button7)
        Me.Panel_levels.Controls.Add(Me.Button10)
        Me.Panel_levels.Controls.Add(Me.Button11)
        Me.Panel_levels.Controls.Add(Me.Button6)
        Me.Panel_levels.Controls.Add(Me.Button12)
        Me.Panel_levels.Controls.Add(Me.Button8)
        Me.Panel_levels.Controls.Add(Me.TextBox5)
        Me.Panel_levels.Controls.Add(Me.btn_colorbar_InvPoleFig_Levels)
        Me.Panel_levels.Controls.Add(Me.Label17)
        Me.Panel_levels.Controls.Add(Me.Button1)
        Me.Panel_levels.Controls.Add(Me.TextBox12)
        Me.Panel_levels.Controls.Add(Me.TextBox1)
        Me.Panel_levels.Controls.Add(Me.Label18)
        Me.Panel_levels.Controls.Add(Me.Button5)
        Me.Panel_levels.Controls.Add(Me.Button2)
        Me.Panel_levels.Controls.Add(Me.Label25)
        Me.Panel_levels.Controls.Add(Me.Label10)
        Me.Panel_levels.Controls.Add(Me.NUD_LineThick)
        Me.Panel_levels.Controls.Add(Me.Button4)
        Me.Panel_levels.Controls.Add(Me.Label44)
        Me.Panel_levels.Controls.Add(Me.Label26)
        Me.Panel_levels.Controls.Add(Me.Button3)
        Me.Panel_levels.Controls.Add(Me.Label24)
        Me.Panel_levels.Controls.Add(Me.Label19)
        Me.Panel_levels.Controls.Add(Me.TextBox11)
        Me.Panel_levels.Controls.Add(Me.Label27)
        Me.Panel_levels.Controls.Add(Me.Label23)
        Me.Panel_levels.Controls.Add(Me.Label28)
        Me.Panel_levels.Controls.Add(Me.TextBox10)
        Me.Panel_levels.Controls.Add(Me.NUD_nblevel)
        Me.Panel_levels.Controls.Add(Me.Label21)
        Me.Panel_levels.Controls.Add(Me.TextBox2)
        Me.Panel_levels.Controls.Add(Me.TextBox9)
        Me.Panel_levels.Controls.Add(Me.Label22)
        Me.Panel_levels.Controls.Add(Me.Label16)
        Me.Panel_levels.Controls.Add(Me.TextBox8)
        Me.Panel_levels.Controls.Add(Me.Label20)
        Me.Panel_levels.Controls.Add(Me.TextBox7)
        Me.Panel_levels.Controls.Add(Me.TextBox3)
        Me.Panel_levels.Controls.Add(Me.TextBox6)
        Me.Panel_levels.Controls.Add(Me.TextBox4)
        Me.Panel_levels.Location = New System.Drawing.Point(2, 238)
        Me.Panel_levels.Name = "Panel_levels"
        Me.Panel_levels.Size = New System.Drawing.Size(278, 172)
        Me.Panel_levels.TabIndex = 468
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.Silver
        Me.Button9.FlatAppearance.BorderSize = 0
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button9.Location = New System.Drawing.Point(252, 40)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(20, 20)
        Me.Button9.TabIndex = 341
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.Silver
        Me.Button7.FlatAppearance.BorderSize = 0
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button7.Location = New System.Drawing.Point(156, 92)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(20, 20)
        Me.Button7.TabIndex = 336
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.Silver
        Me.Button10.FlatAppearance.BorderSize = 0
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button10.Location = New System.Drawing.Point(252, 66)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(20, 20)
        Me.Button10.TabIndex = 342
        Me.Button10.UseVisualStyleBackColor = False
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.Silver
        Me.Button11.FlatAppearance.BorderSize = 0
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button11.Location = New System.Drawing.Point(252, 92)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(20, 20)
        Me.Button11.TabIndex = 343
        Me.Button11.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Silver
        Me.Button6.FlatAppearance.BorderSize = 0
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button6.Location = New System.Drawing.Point(156, 66)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(20, 20)
        Me.Button6.TabIndex = 337
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.Color.Silver
        Me.Button12.FlatAppearance.BorderSize = 0
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button12.Location = New System.Drawing.Point(252, 118)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(20, 20)
        Me.Button12.TabIndex = 338
        Me.Button12.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.Silver
        Me.Button8.FlatAppearance.BorderSize = 0
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button8.Location = New System.Drawing.Point(156, 118)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(20, 20)
        Me.Button8.TabIndex = 335
        Me.Button8.UseVisualStyleBackColor = False
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox5.Location = New System.Drawing.Point(108, 40)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(45, 20)
        Me.TextBox5.TabIndex = 324
        Me.TextBox5.Text = "5"
        Me.TextBox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btn_colorbar_InvPoleFig_Levels
        '
        Me.btn_colorbar_InvPoleFig_Levels.Location = New System.Drawing.Point(67, 144)
        Me.btn_colorbar_InvPoleFig_Levels.Name = "btn_colorbar_InvPoleFig_Levels"
        Me.btn_colorbar_InvPoleFig_Levels.Size = New System.Drawing.Size(205, 19)
        Me.btn_colorbar_InvPoleFig_Levels.TabIndex = 359
        Me.btn_colorbar_InvPoleFig_Levels.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label17.Location = New System.Drawing.Point(2, 44)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(16, 13)
        Me.Label17.TabIndex = 309
        Me.Label17.Text = "1:"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Silver
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Location = New System.Drawing.Point(67, 40)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(20, 20)
        Me.Button1.TabIndex = 312
        Me.Button1.UseVisualStyleBackColor = False
        '
        'TextBox12
        '
        Me.TextBox12.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox12.Location = New System.Drawing.Point(204, 118)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(45, 20)
        Me.TextBox12.TabIndex = 323
        Me.TextBox12.Text = "5"
        Me.TextBox12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox1.Location = New System.Drawing.Point(19, 40)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(45, 20)
        Me.TextBox1.TabIndex = 307
        Me.TextBox1.Text = "5"
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label18.Location = New System.Drawing.Point(2, 70)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(16, 13)
        Me.Label18.TabIndex = 308
        Me.Label18.Text = "2:"
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Silver
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button5.Location = New System.Drawing.Point(156, 40)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(20, 20)
        Me.Button5.TabIndex = 344
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Silver
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button2.Location = New System.Drawing.Point(67, 66)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(20, 20)
        Me.Button2.TabIndex = 315
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label25.Location = New System.Drawing.Point(186, 44)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(16, 13)
        Me.Label25.TabIndex = 329
        Me.Label25.Text = "9:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(8, 145)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(57, 15)
        Me.Label10.TabIndex = 349
        Me.Label10.Text = "Colorbar:"
        '
        'NUD_LineThick
        '
        Me.NUD_LineThick.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_LineThick.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_LineThick.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_LineThick.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_LineThick.Location = New System.Drawing.Point(224, 10)
        Me.NUD_LineThick.Maximum = New Decimal(New Integer() {36, 0, 0, 0})
        Me.NUD_LineThick.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_LineThick.Name = "NUD_LineThick"
        Me.NUD_LineThick.Size = New System.Drawing.Size(48, 20)
        Me.NUD_LineThick.TabIndex = 352
        Me.NUD_LineThick.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_LineThick.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Silver
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button4.Location = New System.Drawing.Point(67, 118)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(20, 20)
        Me.Button4.TabIndex = 340
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label44.Location = New System.Drawing.Point(157, 12)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(65, 15)
        Me.Label44.TabIndex = 351
        Me.Label44.Text = "Thickness:"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label26.Location = New System.Drawing.Point(180, 70)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(22, 13)
        Me.Label26.TabIndex = 334
        Me.Label26.Text = "10:"
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Silver
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button3.Location = New System.Drawing.Point(67, 92)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(20, 20)
        Me.Button3.TabIndex = 339
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label24.Location = New System.Drawing.Point(91, 122)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(16, 13)
        Me.Label24.TabIndex = 330
        Me.Label24.Text = "8:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label19.Location = New System.Drawing.Point(2, 96)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(16, 13)
        Me.Label19.TabIndex = 314
        Me.Label19.Text = "3:"
        '
        'TextBox11
        '
        Me.TextBox11.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox11.Location = New System.Drawing.Point(204, 92)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(45, 20)
        Me.TextBox11.TabIndex = 325
        Me.TextBox11.Text = "5"
        Me.TextBox11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label27.Location = New System.Drawing.Point(180, 96)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(22, 13)
        Me.Label27.TabIndex = 328
        Me.Label27.Text = "11:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label23.Location = New System.Drawing.Point(91, 96)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(16, 13)
        Me.Label23.TabIndex = 331
        Me.Label23.Text = "7:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label28.Location = New System.Drawing.Point(180, 122)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(22, 13)
        Me.Label28.TabIndex = 327
        Me.Label28.Text = "12:"
        '
        'TextBox10
        '
        Me.TextBox10.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox10.Location = New System.Drawing.Point(204, 66)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(45, 20)
        Me.TextBox10.TabIndex = 318
        Me.TextBox10.Text = "5"
        Me.TextBox10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_nblevel
        '
        Me.NUD_nblevel.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_nblevel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_nblevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_nblevel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_nblevel.Location = New System.Drawing.Point(110, 10)
        Me.NUD_nblevel.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.NUD_nblevel.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_nblevel.Name = "NUD_nblevel"
        Me.NUD_nblevel.Size = New System.Drawing.Size(44, 20)
        Me.NUD_nblevel.TabIndex = 311
        Me.NUD_nblevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_nblevel.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label21.Location = New System.Drawing.Point(91, 44)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(16, 13)
        Me.Label21.TabIndex = 332
        Me.Label21.Text = "5:"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox2.Location = New System.Drawing.Point(19, 66)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(45, 20)
        Me.TextBox2.TabIndex = 313
        Me.TextBox2.Text = "5"
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox9
        '
        Me.TextBox9.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox9.Location = New System.Drawing.Point(204, 40)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(45, 20)
        Me.TextBox9.TabIndex = 317
        Me.TextBox9.Text = "5"
        Me.TextBox9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label22.Location = New System.Drawing.Point(91, 70)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(16, 13)
        Me.Label22.TabIndex = 333
        Me.Label22.Text = "6:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label16.Location = New System.Drawing.Point(7, 12)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(102, 15)
        Me.Label16.TabIndex = 310
        Me.Label16.Text = "Number of levels:"
        '
        'TextBox8
        '
        Me.TextBox8.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox8.Location = New System.Drawing.Point(108, 118)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(45, 20)
        Me.TextBox8.TabIndex = 321
        Me.TextBox8.Text = "5"
        Me.TextBox8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label20.Location = New System.Drawing.Point(2, 122)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(16, 13)
        Me.Label20.TabIndex = 326
        Me.Label20.Text = "4:"
        '
        'TextBox7
        '
        Me.TextBox7.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox7.Location = New System.Drawing.Point(108, 92)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(45, 20)
        Me.TextBox7.TabIndex = 320
        Me.TextBox7.Text = "5"
        Me.TextBox7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox3.Location = New System.Drawing.Point(19, 92)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(45, 20)
        Me.TextBox3.TabIndex = 316
        Me.TextBox3.Text = "5"
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox6.Location = New System.Drawing.Point(108, 66)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(45, 20)
        Me.TextBox6.TabIndex = 319
        Me.TextBox6.Text = "5"
        Me.TextBox6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox4.Location = New System.Drawing.Point(19, 118)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(45, 20)
        Me.TextBox4.TabIndex = 322
        Me.TextBox4.Text = "5"
        Me.TextBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel_PlotOptions_DirProj
        '
        Me.Panel_PlotOptions_DirProj.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_PlotOptions_DirProj.Controls.Add(Me.btn_colorbar_InvPoleFig_Direct_Proj)
        Me.Panel_PlotOptions_DirProj.Controls.Add(Me.Lbl_Colorbar_DirectProj)
        Me.Panel_PlotOptions_DirProj.Controls.Add(Me.btn_redraw_2)
        Me.Panel_PlotOptions_DirProj.Controls.Add(Me.CB_colorchannel)
        Me.Panel_PlotOptions_DirProj.Controls.Add(Me.NUD_DirtProj_StepSize)
        Me.Panel_PlotOptions_DirProj.Controls.Add(Me.Label2)
        Me.Panel_PlotOptions_DirProj.Controls.Add(Me.Label30)
        Me.Panel_PlotOptions_DirProj.Controls.Add(Me.NUD_directSize)
        Me.Panel_PlotOptions_DirProj.Controls.Add(Me.Label33)
        Me.Panel_PlotOptions_DirProj.Controls.Add(Me.Label13)
        Me.Panel_PlotOptions_DirProj.Location = New System.Drawing.Point(3, 642)
        Me.Panel_PlotOptions_DirProj.Name = "Panel_PlotOptions_DirProj"
        Me.Panel_PlotOptions_DirProj.Size = New System.Drawing.Size(308, 88)
        Me.Panel_PlotOptions_DirProj.TabIndex = 401
        Me.Panel_PlotOptions_DirProj.Visible = False
        '
        'btn_colorbar_InvPoleFig_Direct_Proj
        '
        Me.btn_colorbar_InvPoleFig_Direct_Proj.Location = New System.Drawing.Point(184, 57)
        Me.btn_colorbar_InvPoleFig_Direct_Proj.Name = "btn_colorbar_InvPoleFig_Direct_Proj"
        Me.btn_colorbar_InvPoleFig_Direct_Proj.Size = New System.Drawing.Size(95, 19)
        Me.btn_colorbar_InvPoleFig_Direct_Proj.TabIndex = 350
        Me.btn_colorbar_InvPoleFig_Direct_Proj.UseVisualStyleBackColor = True
        '
        'Lbl_Colorbar_DirectProj
        '
        Me.Lbl_Colorbar_DirectProj.AutoSize = True
        Me.Lbl_Colorbar_DirectProj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Colorbar_DirectProj.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Colorbar_DirectProj.Location = New System.Drawing.Point(122, 58)
        Me.Lbl_Colorbar_DirectProj.Name = "Lbl_Colorbar_DirectProj"
        Me.Lbl_Colorbar_DirectProj.Size = New System.Drawing.Size(57, 15)
        Me.Lbl_Colorbar_DirectProj.TabIndex = 241
        Me.Lbl_Colorbar_DirectProj.Text = "Colorbar:"
        '
        'btn_redraw_2
        '
        Me.btn_redraw_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw_2.BackgroundImage = My.Resources.Resources.pencil2_ghostwhite2
        Me.btn_redraw_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_redraw_2.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_redraw_2.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw_2.FlatAppearance.BorderSize = 0
        Me.btn_redraw_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_redraw_2.Location = New System.Drawing.Point(284, 19)
        Me.btn_redraw_2.Name = "btn_redraw_2"
        Me.btn_redraw_2.Size = New System.Drawing.Size(24, 69)
        Me.btn_redraw_2.TabIndex = 350
        Me.ToolTip1.SetToolTip(Me.btn_redraw_2, "Redraw")
        Me.btn_redraw_2.UseVisualStyleBackColor = False
        '
        'CB_colorchannel
        '
        Me.CB_colorchannel.AllowDrop = True
        Me.CB_colorchannel.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_colorchannel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_colorchannel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_colorchannel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_colorchannel.FormattingEnabled = True
        Me.CB_colorchannel.Items.AddRange(New Object() {"Current Map", "Phi1", "Phi", "Phi2", "Vol. Fraction", "Channel 1", "Channel 2", "Channel 3", "Channel 4", "Channel 5"})
        Me.CB_colorchannel.Location = New System.Drawing.Point(185, 28)
        Me.CB_colorchannel.Name = "CB_colorchannel"
        Me.CB_colorchannel.Size = New System.Drawing.Size(93, 21)
        Me.CB_colorchannel.TabIndex = 238
        '
        'NUD_DirtProj_StepSize
        '
        Me.NUD_DirtProj_StepSize.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_DirtProj_StepSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_DirtProj_StepSize.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_DirtProj_StepSize.Location = New System.Drawing.Point(47, 55)
        Me.NUD_DirtProj_StepSize.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_DirtProj_StepSize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_DirtProj_StepSize.Name = "NUD_DirtProj_StepSize"
        Me.NUD_DirtProj_StepSize.Size = New System.Drawing.Size(71, 20)
        Me.NUD_DirtProj_StepSize.TabIndex = 244
        Me.NUD_DirtProj_StepSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_DirtProj_StepSize.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(127, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 15)
        Me.Label2.TabIndex = 236
        Me.Label2.Text = "Color by:"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label30.Location = New System.Drawing.Point(5, 56)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(38, 15)
        Me.Label30.TabIndex = 243
        Me.Label30.Text = "Step :"
        '
        'NUD_directSize
        '
        Me.NUD_directSize.AllowDrop = True
        Me.NUD_directSize.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_directSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_directSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_directSize.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_directSize.Location = New System.Drawing.Point(76, 28)
        Me.NUD_directSize.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_directSize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_directSize.Name = "NUD_directSize"
        Me.NUD_directSize.Size = New System.Drawing.Size(42, 20)
        Me.NUD_directSize.TabIndex = 240
        Me.NUD_directSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_directSize.Value = New Decimal(New Integer() {3, 0, 0, 0})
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
        Me.Label33.Size = New System.Drawing.Size(308, 19)
        Me.Label33.TabIndex = 42
        Me.Label33.Text = "Plotting Options"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label13.Location = New System.Drawing.Point(5, 29)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(71, 15)
        Me.Label13.TabIndex = 239
        Me.Label13.Text = "Points Size:"
        '
        'Tab_Options
        '
        Me.Tab_Options.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Tab_Options.Controls.Add(Me.Panel_Select_ORLI)
        Me.Tab_Options.Controls.Add(Me.Panel25)
        Me.Tab_Options.Controls.Add(Me.Panel24)
        Me.Tab_Options.Controls.Add(Me.Panel13)
        Me.Tab_Options.Location = New System.Drawing.Point(4, 22)
        Me.Tab_Options.Name = "Tab_Options"
        Me.Tab_Options.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_Options.Size = New System.Drawing.Size(317, 722)
        Me.Tab_Options.TabIndex = 1
        Me.Tab_Options.Text = "Other Plotting Options"
        '
        'Panel_Select_ORLI
        '
        Me.Panel_Select_ORLI.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Select_ORLI.Controls.Add(Me.CB_keep_scale)
        Me.Panel_Select_ORLI.Controls.Add(Me.btn_makemovie)
        Me.Panel_Select_ORLI.Controls.Add(Me.CB_make_movie)
        Me.Panel_Select_ORLI.Controls.Add(Me.CB_add_images_in_h5)
        Me.Panel_Select_ORLI.Controls.Add(Me.btn_plot_list)
        Me.Panel_Select_ORLI.Controls.Add(Me.NUD_Orientation_Set_Frames_per_sec)
        Me.Panel_Select_ORLI.Controls.Add(Me.Label54)
        Me.Panel_Select_ORLI.Controls.Add(Me.Label49)
        Me.Panel_Select_ORLI.Controls.Add(Me.NUD_Select_Orientation_Set)
        Me.Panel_Select_ORLI.Controls.Add(Me.Label53)
        Me.Panel_Select_ORLI.Location = New System.Drawing.Point(3, 298)
        Me.Panel_Select_ORLI.Name = "Panel_Select_ORLI"
        Me.Panel_Select_ORLI.Size = New System.Drawing.Size(309, 123)
        Me.Panel_Select_ORLI.TabIndex = 404
        '
        'CB_keep_scale
        '
        Me.CB_keep_scale.AutoSize = True
        Me.CB_keep_scale.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_keep_scale.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_keep_scale.Location = New System.Drawing.Point(5, 78)
        Me.CB_keep_scale.Name = "CB_keep_scale"
        Me.CB_keep_scale.Size = New System.Drawing.Size(90, 19)
        Me.CB_keep_scale.TabIndex = 528
        Me.CB_keep_scale.Text = "Fixed Scale"
        Me.CB_keep_scale.UseVisualStyleBackColor = True
        '
        'btn_makemovie
        '
        Me.btn_makemovie.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_makemovie.BackgroundImage = CType(resources.GetObject("btn_makemovie.BackgroundImage"), System.Drawing.Image)
        Me.btn_makemovie.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_makemovie.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_makemovie.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_makemovie.FlatAppearance.BorderSize = 0
        Me.btn_makemovie.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_makemovie.Location = New System.Drawing.Point(285, 19)
        Me.btn_makemovie.Name = "btn_makemovie"
        Me.btn_makemovie.Size = New System.Drawing.Size(24, 104)
        Me.btn_makemovie.TabIndex = 524
        Me.ToolTip1.SetToolTip(Me.btn_makemovie, "Calculate")
        Me.btn_makemovie.UseVisualStyleBackColor = False
        '
        'CB_make_movie
        '
        Me.CB_make_movie.AutoSize = True
        Me.CB_make_movie.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_make_movie.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_make_movie.Location = New System.Drawing.Point(154, 58)
        Me.CB_make_movie.Name = "CB_make_movie"
        Me.CB_make_movie.Size = New System.Drawing.Size(93, 19)
        Me.CB_make_movie.TabIndex = 527
        Me.CB_make_movie.Text = "Make Movie"
        Me.CB_make_movie.UseVisualStyleBackColor = True
        '
        'CB_add_images_in_h5
        '
        Me.CB_add_images_in_h5.AutoSize = True
        Me.CB_add_images_in_h5.Checked = True
        Me.CB_add_images_in_h5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_add_images_in_h5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_add_images_in_h5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_add_images_in_h5.Location = New System.Drawing.Point(5, 99)
        Me.CB_add_images_in_h5.Name = "CB_add_images_in_h5"
        Me.CB_add_images_in_h5.Size = New System.Drawing.Size(283, 19)
        Me.CB_add_images_in_h5.TabIndex = 523
        Me.CB_add_images_in_h5.Text = "Add Images in h5 to be opened in Movie Maker"
        Me.CB_add_images_in_h5.UseVisualStyleBackColor = True
        '
        'btn_plot_list
        '
        Me.btn_plot_list.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_plot_list.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_plot_list.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_plot_list.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_plot_list.Location = New System.Drawing.Point(153, 27)
        Me.btn_plot_list.Name = "btn_plot_list"
        Me.btn_plot_list.Size = New System.Drawing.Size(97, 23)
        Me.btn_plot_list.TabIndex = 525
        Me.btn_plot_list.Text = "Preview List"
        Me.btn_plot_list.UseVisualStyleBackColor = False
        '
        'NUD_Orientation_Set_Frames_per_sec
        '
        Me.NUD_Orientation_Set_Frames_per_sec.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Orientation_Set_Frames_per_sec.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Orientation_Set_Frames_per_sec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Orientation_Set_Frames_per_sec.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Orientation_Set_Frames_per_sec.Location = New System.Drawing.Point(85, 54)
        Me.NUD_Orientation_Set_Frames_per_sec.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Orientation_Set_Frames_per_sec.Name = "NUD_Orientation_Set_Frames_per_sec"
        Me.NUD_Orientation_Set_Frames_per_sec.Size = New System.Drawing.Size(50, 20)
        Me.NUD_Orientation_Set_Frames_per_sec.TabIndex = 522
        Me.NUD_Orientation_Set_Frames_per_sec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Orientation_Set_Frames_per_sec.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label54.Location = New System.Drawing.Point(13, 55)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(67, 15)
        Me.Label54.TabIndex = 521
        Me.Label54.Text = "Frames / s:"
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label49.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label49.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label49.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label49.Location = New System.Drawing.Point(0, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(309, 19)
        Me.Label49.TabIndex = 42
        Me.Label49.Text = "Movie / Select Orientation List"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUD_Select_Orientation_Set
        '
        Me.NUD_Select_Orientation_Set.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Select_Orientation_Set.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Select_Orientation_Set.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Select_Orientation_Set.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Select_Orientation_Set.Location = New System.Drawing.Point(85, 27)
        Me.NUD_Select_Orientation_Set.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Select_Orientation_Set.Name = "NUD_Select_Orientation_Set"
        Me.NUD_Select_Orientation_Set.Size = New System.Drawing.Size(50, 20)
        Me.NUD_Select_Orientation_Set.TabIndex = 138
        Me.NUD_Select_Orientation_Set.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Select_Orientation_Set.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label53.Location = New System.Drawing.Point(4, 27)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(76, 15)
        Me.Label53.TabIndex = 134
        Me.Label53.Text = "Selected list:"
        '
        'Panel25
        '
        Me.Panel25.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel25.Controls.Add(Me.Label14)
        Me.Panel25.Controls.Add(Me.btn_redraw_4)
        Me.Panel25.Controls.Add(Me.NUD_inc)
        Me.Panel25.Controls.Add(Me.Label15)
        Me.Panel25.Controls.Add(Me.Label41)
        Me.Panel25.Controls.Add(Me.NUD_azi)
        Me.Panel25.Controls.Add(Me.RBtn_Stereo)
        Me.Panel25.Controls.Add(Me.RBtn_Equal_Area)
        Me.Panel25.Location = New System.Drawing.Point(4, 74)
        Me.Panel25.Name = "Panel25"
        Me.Panel25.Size = New System.Drawing.Size(308, 111)
        Me.Panel25.TabIndex = 402
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label14.Location = New System.Drawing.Point(38, 54)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(96, 15)
        Me.Label14.TabIndex = 145
        Me.Label14.Text = "Azimuth step (°):"
        '
        'btn_redraw_4
        '
        Me.btn_redraw_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw_4.BackgroundImage = My.Resources.Resources.pencil2_ghostwhite2
        Me.btn_redraw_4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_redraw_4.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_redraw_4.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw_4.FlatAppearance.BorderSize = 0
        Me.btn_redraw_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_redraw_4.Location = New System.Drawing.Point(284, 19)
        Me.btn_redraw_4.Name = "btn_redraw_4"
        Me.btn_redraw_4.Size = New System.Drawing.Size(24, 92)
        Me.btn_redraw_4.TabIndex = 350
        Me.ToolTip1.SetToolTip(Me.btn_redraw_4, "Redraw")
        Me.btn_redraw_4.UseVisualStyleBackColor = False
        '
        'NUD_inc
        '
        Me.NUD_inc.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_inc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_inc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_inc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_inc.Location = New System.Drawing.Point(136, 80)
        Me.NUD_inc.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_inc.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_inc.Name = "NUD_inc"
        Me.NUD_inc.Size = New System.Drawing.Size(45, 20)
        Me.NUD_inc.TabIndex = 144
        Me.NUD_inc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_inc.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label15.Location = New System.Drawing.Point(26, 80)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(108, 15)
        Me.Label15.TabIndex = 142
        Me.Label15.Text = "Inclination step (°):"
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label41.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label41.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label41.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label41.Location = New System.Drawing.Point(0, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(308, 19)
        Me.Label41.TabIndex = 42
        Me.Label41.Text = "Plotting Options"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUD_azi
        '
        Me.NUD_azi.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_azi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_azi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_azi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_azi.Location = New System.Drawing.Point(136, 54)
        Me.NUD_azi.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_azi.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_azi.Name = "NUD_azi"
        Me.NUD_azi.Size = New System.Drawing.Size(45, 20)
        Me.NUD_azi.TabIndex = 143
        Me.NUD_azi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_azi.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'RBtn_Stereo
        '
        Me.RBtn_Stereo.AutoSize = True
        Me.RBtn_Stereo.Checked = True
        Me.RBtn_Stereo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBtn_Stereo.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RBtn_Stereo.Location = New System.Drawing.Point(12, 28)
        Me.RBtn_Stereo.Name = "RBtn_Stereo"
        Me.RBtn_Stereo.Size = New System.Drawing.Size(102, 19)
        Me.RBtn_Stereo.TabIndex = 140
        Me.RBtn_Stereo.TabStop = True
        Me.RBtn_Stereo.Text = "Stereographic"
        Me.RBtn_Stereo.UseVisualStyleBackColor = True
        '
        'RBtn_Equal_Area
        '
        Me.RBtn_Equal_Area.AutoSize = True
        Me.RBtn_Equal_Area.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBtn_Equal_Area.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RBtn_Equal_Area.Location = New System.Drawing.Point(121, 28)
        Me.RBtn_Equal_Area.Name = "RBtn_Equal_Area"
        Me.RBtn_Equal_Area.Size = New System.Drawing.Size(85, 19)
        Me.RBtn_Equal_Area.TabIndex = 141
        Me.RBtn_Equal_Area.Text = "Equal Area"
        Me.RBtn_Equal_Area.UseVisualStyleBackColor = True
        '
        'Panel24
        '
        Me.Panel24.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel24.Controls.Add(Me.NUD_Font_Size)
        Me.Panel24.Controls.Add(Me.Label56)
        Me.Panel24.Controls.Add(Me.btn_redraw_3)
        Me.Panel24.Controls.Add(Me.Label38)
        Me.Panel24.Location = New System.Drawing.Point(4, 5)
        Me.Panel24.Name = "Panel24"
        Me.Panel24.Size = New System.Drawing.Size(308, 64)
        Me.Panel24.TabIndex = 397
        '
        'NUD_Font_Size
        '
        Me.NUD_Font_Size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Font_Size.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Font_Size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Font_Size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Font_Size.Location = New System.Drawing.Point(80, 30)
        Me.NUD_Font_Size.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.NUD_Font_Size.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_Font_Size.Name = "NUD_Font_Size"
        Me.NUD_Font_Size.Size = New System.Drawing.Size(51, 20)
        Me.NUD_Font_Size.TabIndex = 328
        Me.NUD_Font_Size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Font_Size.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label56.Location = New System.Drawing.Point(13, 30)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(64, 15)
        Me.Label56.TabIndex = 327
        Me.Label56.Text = "Font Size :"
        '
        'btn_redraw_3
        '
        Me.btn_redraw_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw_3.BackgroundImage = My.Resources.Resources.pencil2_ghostwhite2
        Me.btn_redraw_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_redraw_3.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_redraw_3.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw_3.FlatAppearance.BorderSize = 0
        Me.btn_redraw_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_redraw_3.Location = New System.Drawing.Point(284, 19)
        Me.btn_redraw_3.Name = "btn_redraw_3"
        Me.btn_redraw_3.Size = New System.Drawing.Size(24, 45)
        Me.btn_redraw_3.TabIndex = 350
        Me.ToolTip1.SetToolTip(Me.btn_redraw_3, "Redraw")
        Me.btn_redraw_3.UseVisualStyleBackColor = False
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label38.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label38.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label38.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label38.Location = New System.Drawing.Point(0, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(308, 19)
        Me.Label38.TabIndex = 42
        Me.Label38.Text = "Legend Options"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel13.Controls.Add(Me.CB_ShowCompo)
        Me.Panel13.Controls.Add(Me.btn_redraw_6)
        Me.Panel13.Controls.Add(Me.CB_ShowCompo_Only)
        Me.Panel13.Controls.Add(Me.RB_symbol)
        Me.Panel13.Controls.Add(Me.RB_letter)
        Me.Panel13.Controls.Add(Me.RB_Points)
        Me.Panel13.Controls.Add(Me.NUD_compsize)
        Me.Panel13.Controls.Add(Me.Label1)
        Me.Panel13.Controls.Add(Me.Label36)
        Me.Panel13.Location = New System.Drawing.Point(3, 189)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(309, 103)
        Me.Panel13.TabIndex = 399
        '
        'CB_ShowCompo
        '
        Me.CB_ShowCompo.AutoSize = True
        Me.CB_ShowCompo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_ShowCompo.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_ShowCompo.Location = New System.Drawing.Point(12, 26)
        Me.CB_ShowCompo.Name = "CB_ShowCompo"
        Me.CB_ShowCompo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_ShowCompo.Size = New System.Drawing.Size(120, 19)
        Me.CB_ShowCompo.TabIndex = 352
        Me.CB_ShowCompo.Text = "Plot Components"
        Me.CB_ShowCompo.UseVisualStyleBackColor = True
        '
        'btn_redraw_6
        '
        Me.btn_redraw_6.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw_6.BackgroundImage = My.Resources.Resources.pencil2_ghostwhite2
        Me.btn_redraw_6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_redraw_6.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_redraw_6.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw_6.FlatAppearance.BorderSize = 0
        Me.btn_redraw_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_redraw_6.Location = New System.Drawing.Point(285, 19)
        Me.btn_redraw_6.Name = "btn_redraw_6"
        Me.btn_redraw_6.Size = New System.Drawing.Size(24, 84)
        Me.btn_redraw_6.TabIndex = 351
        Me.ToolTip1.SetToolTip(Me.btn_redraw_6, "Redraw")
        Me.btn_redraw_6.UseVisualStyleBackColor = False
        '
        'CB_ShowCompo_Only
        '
        Me.CB_ShowCompo_Only.AutoSize = True
        Me.CB_ShowCompo_Only.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_ShowCompo_Only.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_ShowCompo_Only.Location = New System.Drawing.Point(12, 49)
        Me.CB_ShowCompo_Only.Name = "CB_ShowCompo_Only"
        Me.CB_ShowCompo_Only.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_ShowCompo_Only.Size = New System.Drawing.Size(123, 19)
        Me.CB_ShowCompo_Only.TabIndex = 146
        Me.CB_ShowCompo_Only.Text = "Components Only"
        Me.CB_ShowCompo_Only.UseVisualStyleBackColor = True
        '
        'RB_symbol
        '
        Me.RB_symbol.AutoSize = True
        Me.RB_symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_symbol.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_symbol.Location = New System.Drawing.Point(199, 72)
        Me.RB_symbol.Name = "RB_symbol"
        Me.RB_symbol.Size = New System.Drawing.Size(72, 19)
        Me.RB_symbol.TabIndex = 140
        Me.RB_symbol.Text = "Symbols"
        Me.RB_symbol.UseVisualStyleBackColor = True
        '
        'RB_letter
        '
        Me.RB_letter.AutoSize = True
        Me.RB_letter.Checked = True
        Me.RB_letter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_letter.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_letter.Location = New System.Drawing.Point(199, 49)
        Me.RB_letter.Name = "RB_letter"
        Me.RB_letter.Size = New System.Drawing.Size(65, 19)
        Me.RB_letter.TabIndex = 141
        Me.RB_letter.TabStop = True
        Me.RB_letter.Text = "Names"
        Me.RB_letter.UseVisualStyleBackColor = True
        '
        'RB_Points
        '
        Me.RB_Points.AutoSize = True
        Me.RB_Points.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Points.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Points.Location = New System.Drawing.Point(199, 26)
        Me.RB_Points.Name = "RB_Points"
        Me.RB_Points.Size = New System.Drawing.Size(59, 19)
        Me.RB_Points.TabIndex = 145
        Me.RB_Points.Text = "Points"
        Me.RB_Points.UseVisualStyleBackColor = True
        '
        'NUD_compsize
        '
        Me.NUD_compsize.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_compsize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_compsize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_compsize.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_compsize.Location = New System.Drawing.Point(121, 73)
        Me.NUD_compsize.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NUD_compsize.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_compsize.Name = "NUD_compsize"
        Me.NUD_compsize.Size = New System.Drawing.Size(52, 20)
        Me.NUD_compsize.TabIndex = 143
        Me.NUD_compsize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_compsize.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(11, 74)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(107, 15)
        Me.Label1.TabIndex = 142
        Me.Label1.Text = "Components Size:"
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label36.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label36.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label36.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label36.Location = New System.Drawing.Point(0, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(309, 19)
        Me.Label36.TabIndex = 42
        Me.Label36.Text = "Components Plotting Options"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel11.Controls.Add(Me.Panel18)
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel11.Location = New System.Drawing.Point(1, 0)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(1, 741)
        Me.Panel11.TabIndex = 400
        '
        'Panel18
        '
        Me.Panel18.Location = New System.Drawing.Point(0, 689)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(323, 8)
        Me.Panel18.TabIndex = 0
        '
        'Panel15
        '
        Me.Panel15.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel15.Controls.Add(Me.ToolStrip2)
        Me.Panel15.Controls.Add(Me.FlowLayoutPanel1)
        Me.Panel15.Location = New System.Drawing.Point(334, 12)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(929, 705)
        Me.Panel15.TabIndex = 404
        '
        'ToolStrip2
        '
        Me.ToolStrip2.AutoSize = False
        Me.ToolStrip2.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.Left
        Me.ToolStrip2.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip2.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripBtn_EXE, Me.ToolStripBtn_Redraw, Me.ToolStripSeparator1, Me.ToolStripButton_Xray_Zoom_Plus, Me.ToolStripButton_Xray_Zoom_moins, Me.ToolStripButton_Xray_Zoom_Resize, Me.ToolStripBtn_RefSys, Me.ToolStrip_MinMax, Me.ToolStripBtn_colorbar, Me.ToolStripSeparator2, Me.ToolStrip_Compo, Me.ToolStripSeparator3, Me.ToolStripButton2, Me.ToolStripBtn_Boule, Me.ToolStrip_InstantPlot, Me.ToolStripSeparator4, Me.ToolStripBtn_help})
        Me.ToolStrip2.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStrip2.Size = New System.Drawing.Size(35, 705)
        Me.ToolStrip2.TabIndex = 400
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripBtn_EXE
        '
        Me.ToolStripBtn_EXE.AutoSize = False
        Me.ToolStripBtn_EXE.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtn_EXE.BackgroundImage = My.Resources.Resources.power_bleu
        Me.ToolStripBtn_EXE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtn_EXE.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtn_EXE.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtn_EXE.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtn_EXE.Margin = New System.Windows.Forms.Padding(0, 10, 0, 5)
        Me.ToolStripBtn_EXE.Name = "ToolStripBtn_EXE"
        Me.ToolStripBtn_EXE.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtn_EXE.Text = "ToolStripButtonexe"
        Me.ToolStripBtn_EXE.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripBtn_EXE.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical90
        Me.ToolStripBtn_EXE.ToolTipText = "Calculate"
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
        Me.ToolStripBtn_Redraw.Text = Global.Microsoft.VisualBasic.ChrW(61564)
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
        Me.ToolStripButton_Xray_Zoom_moins.Text = Global.Microsoft.VisualBasic.ChrW(61564)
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
        Me.ToolStripButton_Xray_Zoom_Resize.Text = Global.Microsoft.VisualBasic.ChrW(61536)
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
        Me.ToolStripBtn_RefSys.Text = Global.Microsoft.VisualBasic.ChrW(61536)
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
        Me.ToolStrip_MinMax.Text = Global.Microsoft.VisualBasic.ChrW(61518)
        Me.ToolStrip_MinMax.ToolTipText = "Show/Hide Info"
        Me.ToolStrip_MinMax.Visible = False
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
        Me.ToolStripBtn_colorbar.Text = Global.Microsoft.VisualBasic.ChrW(61520)
        Me.ToolStripBtn_colorbar.ToolTipText = "Show/Hide Colorbar"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(33, 6)
        '
        'ToolStrip_Compo
        '
        Me.ToolStrip_Compo.AutoSize = False
        Me.ToolStrip_Compo.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip_Compo.BackgroundImage = My.Resources.Resources.spinner7_bleu
        Me.ToolStrip_Compo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip_Compo.CheckOnClick = True
        Me.ToolStrip_Compo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStrip_Compo.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStrip_Compo.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStrip_Compo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStrip_Compo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_Compo.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.ToolStrip_Compo.Name = "ToolStrip_Compo"
        Me.ToolStrip_Compo.Size = New System.Drawing.Size(25, 25)
        Me.ToolStrip_Compo.Text = Global.Microsoft.VisualBasic.ChrW(61489)
        Me.ToolStrip_Compo.ToolTipText = "Show/Hide Components"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(33, 6)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.AutoSize = False
        Me.ToolStripButton2.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButton2.BackgroundImage = My.Resources.Resources.codepen
        Me.ToolStripButton2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripButton2.ToolTipText = "View crystal cell "
        Me.ToolStripButton2.Visible = False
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
        Me.ToolStripBtn_Boule.ToolTipText = "Show 3D Inverse Pole Figure"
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
        Me.ToolStrip_InstantPlot.ToolTipText = "Plot Instant Graph"
        Me.ToolStrip_InstantPlot.Visible = False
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
        Me.ToolStripBtn_help.Text = Global.Microsoft.VisualBasic.ChrW(61489)
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.AutoScroll = True
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_IPF_1)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_IPF_2)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_IPF_3)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_IPF_4)
        Me.FlowLayoutPanel1.Controls.Add(Me.Pict_IPF_5)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(38, 3)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(888, 699)
        Me.FlowLayoutPanel1.TabIndex = 396
        '
        'Pict_IPF_1
        '
        Me.Pict_IPF_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_IPF_1.ContextMenuStrip = Me.ContextMenu_IPF
        Me.Pict_IPF_1.Location = New System.Drawing.Point(3, 3)
        Me.Pict_IPF_1.Name = "Pict_IPF_1"
        Me.Pict_IPF_1.Size = New System.Drawing.Size(100, 50)
        Me.Pict_IPF_1.TabIndex = 348
        Me.Pict_IPF_1.TabStop = False
        '
        'ContextMenu_IPF
        '
        Me.ContextMenu_IPF.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveAsImageToolStripMenuItem, Me.CopyClipboardToolStripMenuItem, Me.Add2ReportToolStripMenuItem, Me.ExportToPowerpointToolStripMenuItem, Me.ToolStripSeparator5, Me.Save_All_Image, Me.Add_All_Report, Me.SaveAsTextFileToolStripMenuItem})
        Me.ContextMenu_IPF.Name = "ContextMenu_IPF"
        Me.ContextMenu_IPF.Size = New System.Drawing.Size(187, 164)
        '
        'SaveAsImageToolStripMenuItem
        '
        Me.SaveAsImageToolStripMenuItem.Name = "SaveAsImageToolStripMenuItem"
        Me.SaveAsImageToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.SaveAsImageToolStripMenuItem.Text = "Save As Image"
        '
        'CopyClipboardToolStripMenuItem
        '
        Me.CopyClipboardToolStripMenuItem.Name = "CopyClipboardToolStripMenuItem"
        Me.CopyClipboardToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.CopyClipboardToolStripMenuItem.Text = "Copy to Clipboard"
        '
        'Add2ReportToolStripMenuItem
        '
        Me.Add2ReportToolStripMenuItem.Name = "Add2ReportToolStripMenuItem"
        Me.Add2ReportToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.Add2ReportToolStripMenuItem.Text = "Add to Report"
        '
        'ExportToPowerpointToolStripMenuItem
        '
        Me.ExportToPowerpointToolStripMenuItem.Name = "ExportToPowerpointToolStripMenuItem"
        Me.ExportToPowerpointToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.ExportToPowerpointToolStripMenuItem.Text = "Export to Powerpoint"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(183, 6)
        '
        'Save_All_Image
        '
        Me.Save_All_Image.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Save_All_One_Image, Me.Save_All_Images})
        Me.Save_All_Image.Name = "Save_All_Image"
        Me.Save_All_Image.Size = New System.Drawing.Size(186, 22)
        Me.Save_All_Image.Text = "Save all as image"
        '
        'Save_All_One_Image
        '
        Me.Save_All_One_Image.Name = "Save_All_One_Image"
        Me.Save_All_One_Image.Size = New System.Drawing.Size(207, 22)
        Me.Save_All_One_Image.Text = "Save all to one image"
        '
        'Save_All_Images
        '
        Me.Save_All_Images.Name = "Save_All_Images"
        Me.Save_All_Images.Size = New System.Drawing.Size(207, 22)
        Me.Save_All_Images.Text = "Save all to several images"
        '
        'Add_All_Report
        '
        Me.Add_All_Report.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Add_all_one_image, Me.Add_all_several_images})
        Me.Add_All_Report.Name = "Add_All_Report"
        Me.Add_All_Report.Size = New System.Drawing.Size(186, 22)
        Me.Add_All_Report.Text = "Add all to report"
        '
        'Add_all_one_image
        '
        Me.Add_all_one_image.Name = "Add_all_one_image"
        Me.Add_all_one_image.Size = New System.Drawing.Size(205, 22)
        Me.Add_all_one_image.Text = "Add all to one image"
        '
        'Add_all_several_images
        '
        Me.Add_all_several_images.Name = "Add_all_several_images"
        Me.Add_all_several_images.Size = New System.Drawing.Size(205, 22)
        Me.Add_all_several_images.Text = "Add all to several images"
        '
        'SaveAsTextFileToolStripMenuItem
        '
        Me.SaveAsTextFileToolStripMenuItem.Name = "SaveAsTextFileToolStripMenuItem"
        Me.SaveAsTextFileToolStripMenuItem.Size = New System.Drawing.Size(186, 22)
        Me.SaveAsTextFileToolStripMenuItem.Text = "Save as text file"
        '
        'Pict_IPF_2
        '
        Me.Pict_IPF_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_IPF_2.ContextMenuStrip = Me.ContextMenu_IPF
        Me.Pict_IPF_2.Location = New System.Drawing.Point(109, 3)
        Me.Pict_IPF_2.Name = "Pict_IPF_2"
        Me.Pict_IPF_2.Size = New System.Drawing.Size(100, 50)
        Me.Pict_IPF_2.TabIndex = 349
        Me.Pict_IPF_2.TabStop = False
        '
        'Pict_IPF_3
        '
        Me.Pict_IPF_3.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_IPF_3.ContextMenuStrip = Me.ContextMenu_IPF
        Me.Pict_IPF_3.Location = New System.Drawing.Point(215, 3)
        Me.Pict_IPF_3.Name = "Pict_IPF_3"
        Me.Pict_IPF_3.Size = New System.Drawing.Size(100, 50)
        Me.Pict_IPF_3.TabIndex = 350
        Me.Pict_IPF_3.TabStop = False
        '
        'Pict_IPF_4
        '
        Me.Pict_IPF_4.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_IPF_4.ContextMenuStrip = Me.ContextMenu_IPF
        Me.Pict_IPF_4.Location = New System.Drawing.Point(321, 3)
        Me.Pict_IPF_4.Name = "Pict_IPF_4"
        Me.Pict_IPF_4.Size = New System.Drawing.Size(100, 50)
        Me.Pict_IPF_4.TabIndex = 351
        Me.Pict_IPF_4.TabStop = False
        '
        'Pict_IPF_5
        '
        Me.Pict_IPF_5.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Pict_IPF_5.ContextMenuStrip = Me.ContextMenu_IPF
        Me.Pict_IPF_5.Location = New System.Drawing.Point(427, 3)
        Me.Pict_IPF_5.Name = "Pict_IPF_5"
        Me.Pict_IPF_5.Size = New System.Drawing.Size(100, 50)
        Me.Pict_IPF_5.TabIndex = 352
        Me.Pict_IPF_5.TabStop = False
        '
        'lbl_localval
        '
        Me.lbl_localval.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_localval.AutoSize = True
        Me.lbl_localval.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_localval.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_localval.Location = New System.Drawing.Point(335, 726)
        Me.lbl_localval.Name = "lbl_localval"
        Me.lbl_localval.Size = New System.Drawing.Size(67, 15)
        Me.lbl_localval.TabIndex = 405
        Me.lbl_localval.Text = "lbl_localval"
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel10.Location = New System.Drawing.Point(2, 740)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(1264, 1)
        Me.Panel10.TabIndex = 406
        '
        'Panel21
        '
        Me.Panel21.Location = New System.Drawing.Point(331, 696)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(41, 22)
        Me.Panel21.TabIndex = 407
        '
        'FlowLayoutPanel10
        '
        Me.FlowLayoutPanel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Plotting)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Options)
        Me.FlowLayoutPanel10.ForeColor = System.Drawing.Color.DimGray
        Me.FlowLayoutPanel10.Location = New System.Drawing.Point(2, 0)
        Me.FlowLayoutPanel10.Name = "FlowLayoutPanel10"
        Me.FlowLayoutPanel10.Size = New System.Drawing.Size(331, 40)
        Me.FlowLayoutPanel10.TabIndex = 546
        '
        'Btn_menu_Plotting
        '
        Me.Btn_menu_Plotting.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Plotting.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Plotting.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Plotting.ForeColor = System.Drawing.Color.GreenYellow
        Me.Btn_menu_Plotting.Location = New System.Drawing.Point(3, 3)
        Me.Btn_menu_Plotting.Name = "Btn_menu_Plotting"
        Me.Btn_menu_Plotting.Size = New System.Drawing.Size(155, 27)
        Me.Btn_menu_Plotting.TabIndex = 0
        Me.Btn_menu_Plotting.Text = "Plotting Paramaters"
        Me.Btn_menu_Plotting.UseVisualStyleBackColor = True
        '
        'Btn_menu_Options
        '
        Me.Btn_menu_Options.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Options.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Options.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Options.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Btn_menu_Options.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Options.Location = New System.Drawing.Point(164, 3)
        Me.Btn_menu_Options.Name = "Btn_menu_Options"
        Me.Btn_menu_Options.Size = New System.Drawing.Size(155, 27)
        Me.Btn_menu_Options.TabIndex = 4
        Me.Btn_menu_Options.Text = "Other Plotting Options"
        Me.Btn_menu_Options.UseVisualStyleBackColor = True
        '
        'IPF
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1267, 742)
        Me.Controls.Add(Me.FlowLayoutPanel10)
        Me.Controls.Add(Me.Panel21)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.lbl_localval)
        Me.Controls.Add(Me.Panel15)
        Me.Controls.Add(Me.Panel17)
        Me.Controls.Add(Me.Panel16)
        Me.Controls.Add(Me.Tab_Control_IPF)
        Me.Controls.Add(Me.Panel11)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "IPF"
        Me.Text = "- Inverse Pole Figures"
        Me.Panel4.ResumeLayout(False)
        Me.Panel17.ResumeLayout(False)
        Me.Tab_Control_IPF.ResumeLayout(False)
        Me.Tab_Plotting.ResumeLayout(False)
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.Panel22.ResumeLayout(False)
        Me.Panel22.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        CType(Me.NUDNbPole, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel7.ResumeLayout(False)
        CType(Me.DataGridView_IPF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_PlotOptions_ODF.ResumeLayout(False)
        Me.Panel_PlotOptions_ODF.PerformLayout()
        Me.Panel23.ResumeLayout(False)
        Me.Panel23.PerformLayout()
        CType(Me.NUD_maxlevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Increment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_minlevel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel80.ResumeLayout(False)
        Me.Panel80.PerformLayout()
        Me.Panel_levels.ResumeLayout(False)
        Me.Panel_levels.PerformLayout()
        CType(Me.NUD_LineThick, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_nblevel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_PlotOptions_DirProj.ResumeLayout(False)
        Me.Panel_PlotOptions_DirProj.PerformLayout()
        CType(Me.NUD_DirtProj_StepSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_directSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tab_Options.ResumeLayout(False)
        Me.Panel_Select_ORLI.ResumeLayout(False)
        Me.Panel_Select_ORLI.PerformLayout()
        CType(Me.NUD_Orientation_Set_Frames_per_sec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Select_Orientation_Set, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel25.ResumeLayout(False)
        Me.Panel25.PerformLayout()
        CType(Me.NUD_inc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_azi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel24.ResumeLayout(False)
        Me.Panel24.PerformLayout()
        CType(Me.NUD_Font_Size, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        CType(Me.NUD_compsize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel11.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        CType(Me.Pict_IPF_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenu_IPF.ResumeLayout(False)
        CType(Me.Pict_IPF_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_IPF_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_IPF_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pict_IPF_5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel10.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
