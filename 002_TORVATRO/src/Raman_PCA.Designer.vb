<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Raman_PCA
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea6 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series8 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea7 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series9 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea8 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series10 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Raman_PCA))
        Me.lbl_data_file = New System.Windows.Forms.Label()
        Me.btn_load_data_file = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.BTN_ANALYSE = New System.Windows.Forms.Button()
        Me.OpenFileDialog_data = New System.Windows.Forms.OpenFileDialog()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.btn_make_map = New System.Windows.Forms.Button()
        Me.lbl_nb_wave = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.lbl_nb_prof = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel_results = New System.Windows.Forms.Panel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.NuD_nb_compo_display = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_Scale = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.CB_color_data_by = New System.Windows.Forms.CheckBox()
        Me.Panel_color_data_by = New System.Windows.Forms.Panel()
        Me.CMB_color_data = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.btn_colorbar_contributions = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NUD_CPA_Y_axis = New System.Windows.Forms.NumericUpDown()
        Me.NUD_CPA_X_axis = New System.Windows.Forms.NumericUpDown()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.CB_show_comp_label = New System.Windows.Forms.CheckBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.CB_show_data_label = New System.Windows.Forms.CheckBox()
        Me.CB_show_Components = New System.Windows.Forms.CheckBox()
        Me.CB_show_data = New System.Windows.Forms.CheckBox()
        Me.Chart_ACP_pourcentage = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart_PCA = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ContextMenuStrip_PCA = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ExportValuesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.btn_redraw_graph = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.btn_analyseold = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Panel_clusters = New System.Windows.Forms.Panel()
        Me.CB_map_contrib = New System.Windows.Forms.CheckBox()
        Me.CB_map_quality = New System.Windows.Forms.CheckBox()
        Me.NuD_Smooth = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ContextMenuStrip_pcaprof = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ExportValuesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsImageToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn_redraw_maps = New System.Windows.Forms.Button()
        Me.TreeView_data_info = New System.Windows.Forms.TreeView()
        Me.NUD_nb_clusters = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SaveFileDialog_PCA = New System.Windows.Forms.SaveFileDialog()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_results.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.NuD_nb_compo_display, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.Panel_color_data_by.SuspendLayout()
        CType(Me.NUD_CPA_Y_axis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_CPA_X_axis, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart_ACP_pourcentage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart_PCA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip_PCA.SuspendLayout()
        Me.Panel_clusters.SuspendLayout()
        CType(Me.NuD_Smooth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip_pcaprof.SuspendLayout()
        CType(Me.NUD_nb_clusters, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_data_file
        '
        Me.lbl_data_file.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_data_file.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_data_file.Location = New System.Drawing.Point(502, 776)
        Me.lbl_data_file.Name = "lbl_data_file"
        Me.lbl_data_file.Size = New System.Drawing.Size(103, 30)
        Me.lbl_data_file.TabIndex = 489
        Me.lbl_data_file.Text = "Load Data File"
        Me.lbl_data_file.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lbl_data_file.Visible = False
        '
        'btn_load_data_file
        '
        Me.btn_load_data_file.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_load_data_file.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_load_data_file.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_load_data_file.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_load_data_file.Location = New System.Drawing.Point(357, 778)
        Me.btn_load_data_file.Name = "btn_load_data_file"
        Me.btn_load_data_file.Size = New System.Drawing.Size(125, 29)
        Me.btn_load_data_file.TabIndex = 490
        Me.btn_load_data_file.Text = "Open Data File"
        Me.btn_load_data_file.UseVisualStyleBackColor = False
        Me.btn_load_data_file.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label1.Location = New System.Drawing.Point(12, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(246, 36)
        Me.Label1.TabIndex = 501
        Me.Label1.Text = "Principal Component Analysis Module" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "For Ra" &
    "man Spectroscopy"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.LOGO_TORVATRO_GRIS
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Location = New System.Drawing.Point(33, 13)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(200, 47)
        Me.PictureBox1.TabIndex = 500
        Me.PictureBox1.TabStop = False
        '
        'BTN_ANALYSE
        '
        Me.BTN_ANALYSE.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTN_ANALYSE.BackColor = System.Drawing.Color.DodgerBlue
        Me.BTN_ANALYSE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BTN_ANALYSE.FlatAppearance.BorderSize = 0
        Me.BTN_ANALYSE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTN_ANALYSE.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN_ANALYSE.ForeColor = System.Drawing.Color.GhostWhite
        Me.BTN_ANALYSE.Location = New System.Drawing.Point(254, 44)
        Me.BTN_ANALYSE.Name = "BTN_ANALYSE"
        Me.BTN_ANALYSE.Size = New System.Drawing.Size(712, 47)
        Me.BTN_ANALYSE.TabIndex = 498
        Me.BTN_ANALYSE.Text = "Launch Analysis"
        Me.BTN_ANALYSE.UseVisualStyleBackColor = False
        '
        'OpenFileDialog_data
        '
        Me.OpenFileDialog_data.FileName = "OpenFileDialog1"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(1, 739)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1248, 1)
        Me.Panel3.TabIndex = 497
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(1249, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 740)
        Me.Panel4.TabIndex = 496
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 740)
        Me.Panel5.TabIndex = 495
        '
        'btn_make_map
        '
        Me.btn_make_map.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_make_map.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_make_map.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn_make_map.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_make_map.Location = New System.Drawing.Point(4, 80)
        Me.btn_make_map.Name = "btn_make_map"
        Me.btn_make_map.Size = New System.Drawing.Size(280, 31)
        Me.btn_make_map.TabIndex = 503
        Me.btn_make_map.Text = "Detect Clusters"
        Me.btn_make_map.UseVisualStyleBackColor = False
        '
        'lbl_nb_wave
        '
        Me.lbl_nb_wave.AutoSize = True
        Me.lbl_nb_wave.BackColor = System.Drawing.Color.Transparent
        Me.lbl_nb_wave.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_nb_wave.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_nb_wave.Location = New System.Drawing.Point(195, 46)
        Me.lbl_nb_wave.Name = "lbl_nb_wave"
        Me.lbl_nb_wave.Size = New System.Drawing.Size(33, 19)
        Me.lbl_nb_wave.TabIndex = 524
        Me.lbl_nb_wave.Text = "639"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label40.Location = New System.Drawing.Point(9, 46)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(183, 19)
        Me.Label40.TabIndex = 524
        Me.Label40.Text = "Number of Wavenumber:"
        '
        'lbl_nb_prof
        '
        Me.lbl_nb_prof.AutoSize = True
        Me.lbl_nb_prof.BackColor = System.Drawing.Color.Transparent
        Me.lbl_nb_prof.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_nb_prof.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_nb_prof.Location = New System.Drawing.Point(195, 69)
        Me.lbl_nb_prof.Name = "lbl_nb_prof"
        Me.lbl_nb_prof.Size = New System.Drawing.Size(40, 19)
        Me.lbl_nb_prof.TabIndex = 524
        Me.lbl_nb_prof.Text = "1240"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label3.Location = New System.Drawing.Point(50, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(142, 19)
        Me.Label3.TabIndex = 524
        Me.Label3.Text = "Number of Profiles:"
        '
        'Panel_results
        '
        Me.Panel_results.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_results.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_results.Controls.Add(Me.SplitContainer1)
        Me.Panel_results.Controls.Add(Me.Label94)
        Me.Panel_results.Location = New System.Drawing.Point(6, 110)
        Me.Panel_results.Name = "Panel_results"
        Me.Panel_results.Size = New System.Drawing.Size(944, 626)
        Me.Panel_results.TabIndex = 522
        Me.Panel_results.Visible = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 39)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.NuD_nb_compo_display)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Lbl_Scale)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel6)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Chart_ACP_pourcentage)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Chart_PCA)
        Me.SplitContainer1.Size = New System.Drawing.Size(942, 585)
        Me.SplitContainer1.SplitterDistance = 349
        Me.SplitContainer1.TabIndex = 442
        '
        'NuD_nb_compo_display
        '
        Me.NuD_nb_compo_display.BackColor = System.Drawing.Color.DodgerBlue
        Me.NuD_nb_compo_display.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NuD_nb_compo_display.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NuD_nb_compo_display.Location = New System.Drawing.Point(238, 332)
        Me.NuD_nb_compo_display.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NuD_nb_compo_display.Name = "NuD_nb_compo_display"
        Me.NuD_nb_compo_display.Size = New System.Drawing.Size(79, 20)
        Me.NuD_nb_compo_display.TabIndex = 448
        Me.NuD_nb_compo_display.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NuD_nb_compo_display.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Lbl_Scale
        '
        Me.Lbl_Scale.AutoSize = True
        Me.Lbl_Scale.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Lbl_Scale.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Scale.Location = New System.Drawing.Point(20, 334)
        Me.Lbl_Scale.Name = "Lbl_Scale"
        Me.Lbl_Scale.Size = New System.Drawing.Size(214, 15)
        Me.Lbl_Scale.TabIndex = 449
        Me.Lbl_Scale.Text = "Number of components to be display:"
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.CB_color_data_by)
        Me.Panel6.Controls.Add(Me.Panel_color_data_by)
        Me.Panel6.Controls.Add(Me.NUD_CPA_Y_axis)
        Me.Panel6.Controls.Add(Me.NUD_CPA_X_axis)
        Me.Panel6.Controls.Add(Me.Label43)
        Me.Panel6.Controls.Add(Me.Label80)
        Me.Panel6.Controls.Add(Me.CB_show_comp_label)
        Me.Panel6.Controls.Add(Me.Label41)
        Me.Panel6.Controls.Add(Me.CB_show_data_label)
        Me.Panel6.Controls.Add(Me.CB_show_Components)
        Me.Panel6.Controls.Add(Me.CB_show_data)
        Me.Panel6.Location = New System.Drawing.Point(3, 360)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(340, 220)
        Me.Panel6.TabIndex = 447
        '
        'CB_color_data_by
        '
        Me.CB_color_data_by.AutoSize = True
        Me.CB_color_data_by.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_color_data_by.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_color_data_by.Location = New System.Drawing.Point(14, 132)
        Me.CB_color_data_by.Name = "CB_color_data_by"
        Me.CB_color_data_by.Size = New System.Drawing.Size(101, 19)
        Me.CB_color_data_by.TabIndex = 453
        Me.CB_color_data_by.Text = "Color Data by:"
        Me.CB_color_data_by.UseVisualStyleBackColor = True
        '
        'Panel_color_data_by
        '
        Me.Panel_color_data_by.Controls.Add(Me.CMB_color_data)
        Me.Panel_color_data_by.Controls.Add(Me.Label19)
        Me.Panel_color_data_by.Controls.Add(Me.btn_colorbar_contributions)
        Me.Panel_color_data_by.Controls.Add(Me.Label5)
        Me.Panel_color_data_by.Enabled = False
        Me.Panel_color_data_by.Location = New System.Drawing.Point(6, 145)
        Me.Panel_color_data_by.Name = "Panel_color_data_by"
        Me.Panel_color_data_by.Size = New System.Drawing.Size(329, 73)
        Me.Panel_color_data_by.TabIndex = 452
        '
        'CMB_color_data
        '
        Me.CMB_color_data.BackColor = System.Drawing.Color.DodgerBlue
        Me.CMB_color_data.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMB_color_data.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CMB_color_data.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CMB_color_data.FormattingEnabled = True
        Me.CMB_color_data.Location = New System.Drawing.Point(72, 11)
        Me.CMB_color_data.Name = "CMB_color_data"
        Me.CMB_color_data.Size = New System.Drawing.Size(246, 23)
        Me.CMB_color_data.TabIndex = 444
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label19.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label19.Location = New System.Drawing.Point(13, 13)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(55, 15)
        Me.Label19.TabIndex = 443
        Me.Label19.Text = "Color by:"
        '
        'btn_colorbar_contributions
        '
        Me.btn_colorbar_contributions.Location = New System.Drawing.Point(72, 43)
        Me.btn_colorbar_contributions.Name = "btn_colorbar_contributions"
        Me.btn_colorbar_contributions.Size = New System.Drawing.Size(246, 19)
        Me.btn_colorbar_contributions.TabIndex = 441
        Me.btn_colorbar_contributions.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(12, 44)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 15)
        Me.Label5.TabIndex = 440
        Me.Label5.Text = "Colorbar:"
        '
        'NUD_CPA_Y_axis
        '
        Me.NUD_CPA_Y_axis.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_CPA_Y_axis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_CPA_Y_axis.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NUD_CPA_Y_axis.Location = New System.Drawing.Point(198, 52)
        Me.NUD_CPA_Y_axis.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_CPA_Y_axis.Name = "NUD_CPA_Y_axis"
        Me.NUD_CPA_Y_axis.Size = New System.Drawing.Size(64, 20)
        Me.NUD_CPA_Y_axis.TabIndex = 450
        Me.NUD_CPA_Y_axis.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_CPA_Y_axis.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NUD_CPA_X_axis
        '
        Me.NUD_CPA_X_axis.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_CPA_X_axis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_CPA_X_axis.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NUD_CPA_X_axis.Location = New System.Drawing.Point(198, 26)
        Me.NUD_CPA_X_axis.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_CPA_X_axis.Name = "NUD_CPA_X_axis"
        Me.NUD_CPA_X_axis.Size = New System.Drawing.Size(64, 20)
        Me.NUD_CPA_X_axis.TabIndex = 450
        Me.NUD_CPA_X_axis.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_CPA_X_axis.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label43.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label43.Location = New System.Drawing.Point(11, 53)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(181, 15)
        Me.Label43.TabIndex = 451
        Me.Label43.Text = "Principal Components on Y-axis:"
        '
        'Label80
        '
        Me.Label80.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label80.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label80.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label80.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label80.Location = New System.Drawing.Point(0, 0)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(338, 19)
        Me.Label80.TabIndex = 42
        Me.Label80.Text = "Plotting Options"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CB_show_comp_label
        '
        Me.CB_show_comp_label.AutoSize = True
        Me.CB_show_comp_label.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_show_comp_label.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_show_comp_label.Location = New System.Drawing.Point(14, 104)
        Me.CB_show_comp_label.Name = "CB_show_comp_label"
        Me.CB_show_comp_label.Size = New System.Drawing.Size(158, 19)
        Me.CB_show_comp_label.TabIndex = 442
        Me.CB_show_comp_label.Text = "Show Component Labels"
        Me.CB_show_comp_label.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label41.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label41.Location = New System.Drawing.Point(11, 27)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(181, 15)
        Me.Label41.TabIndex = 451
        Me.Label41.Text = "Principal Components on X-axis:"
        '
        'CB_show_data_label
        '
        Me.CB_show_data_label.AutoSize = True
        Me.CB_show_data_label.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_show_data_label.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_show_data_label.Location = New System.Drawing.Point(180, 104)
        Me.CB_show_data_label.Name = "CB_show_data_label"
        Me.CB_show_data_label.Size = New System.Drawing.Size(118, 19)
        Me.CB_show_data_label.TabIndex = 442
        Me.CB_show_data_label.Text = "Show Data Labels"
        Me.CB_show_data_label.UseVisualStyleBackColor = True
        '
        'CB_show_Components
        '
        Me.CB_show_Components.AutoSize = True
        Me.CB_show_Components.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_show_Components.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_show_Components.Location = New System.Drawing.Point(14, 79)
        Me.CB_show_Components.Name = "CB_show_Components"
        Me.CB_show_Components.Size = New System.Drawing.Size(127, 19)
        Me.CB_show_Components.TabIndex = 442
        Me.CB_show_Components.Text = "Show Components"
        Me.CB_show_Components.UseVisualStyleBackColor = True
        '
        'CB_show_data
        '
        Me.CB_show_data.AutoSize = True
        Me.CB_show_data.Checked = True
        Me.CB_show_data.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_show_data.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_show_data.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_show_data.Location = New System.Drawing.Point(180, 79)
        Me.CB_show_data.Name = "CB_show_data"
        Me.CB_show_data.Size = New System.Drawing.Size(82, 19)
        Me.CB_show_data.TabIndex = 442
        Me.CB_show_data.Text = "Show Data"
        Me.CB_show_data.UseVisualStyleBackColor = True
        '
        'Chart_ACP_pourcentage
        '
        Me.Chart_ACP_pourcentage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart_ACP_pourcentage.BackColor = System.Drawing.Color.Transparent
        ChartArea6.AxisX.IsLabelAutoFit = False
        ChartArea6.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        ChartArea6.AxisX.LabelStyle.ForeColor = System.Drawing.Color.DodgerBlue
        ChartArea6.AxisX.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea6.AxisX.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea6.AxisX.MajorTickMark.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea6.AxisX.MinorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea6.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea6.AxisX.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea6.AxisX2.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea6.AxisY.IsLabelAutoFit = False
        ChartArea6.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        ChartArea6.AxisY.LabelStyle.ForeColor = System.Drawing.Color.DodgerBlue
        ChartArea6.AxisY.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea6.AxisY.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea6.AxisY.MajorTickMark.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea6.AxisY.MinorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea6.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea6.AxisY.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea6.BackColor = System.Drawing.Color.Transparent
        ChartArea6.Name = "ChartArea1"
        Me.Chart_ACP_pourcentage.ChartAreas.Add(ChartArea6)
        Me.Chart_ACP_pourcentage.Location = New System.Drawing.Point(3, 3)
        Me.Chart_ACP_pourcentage.Name = "Chart_ACP_pourcentage"
        Series8.ChartArea = "ChartArea1"
        Series8.Name = "Series1"
        Me.Chart_ACP_pourcentage.Series.Add(Series8)
        Me.Chart_ACP_pourcentage.Size = New System.Drawing.Size(338, 324)
        Me.Chart_ACP_pourcentage.TabIndex = 439
        Me.Chart_ACP_pourcentage.Text = "Chart_ACP_pourcentage"
        '
        'Chart_PCA
        '
        Me.Chart_PCA.BackColor = System.Drawing.Color.Transparent
        ChartArea7.AxisX.IsLabelAutoFit = False
        ChartArea7.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        ChartArea7.AxisX.LabelStyle.ForeColor = System.Drawing.Color.DodgerBlue
        ChartArea7.AxisX.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea7.AxisX.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea7.AxisX.MajorTickMark.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea7.AxisX.MinorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea7.AxisX.TitleAlignment = System.Drawing.StringAlignment.Far
        ChartArea7.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea7.AxisX.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea7.AxisX2.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea7.AxisY.IsLabelAutoFit = False
        ChartArea7.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        ChartArea7.AxisY.LabelStyle.ForeColor = System.Drawing.Color.DodgerBlue
        ChartArea7.AxisY.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea7.AxisY.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea7.AxisY.MajorTickMark.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea7.AxisY.MinorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea7.AxisY.TitleAlignment = System.Drawing.StringAlignment.Far
        ChartArea7.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea7.AxisY.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea7.BackColor = System.Drawing.Color.Transparent
        ChartArea7.Name = "ChartArea1"
        Me.Chart_PCA.ChartAreas.Add(ChartArea7)
        Me.Chart_PCA.ContextMenuStrip = Me.ContextMenuStrip_PCA
        Me.Chart_PCA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Chart_PCA.Location = New System.Drawing.Point(0, 0)
        Me.Chart_PCA.Name = "Chart_PCA"
        Series9.ChartArea = "ChartArea1"
        Series9.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series9.Name = "Series1"
        Me.Chart_PCA.Series.Add(Series9)
        Me.Chart_PCA.Size = New System.Drawing.Size(587, 583)
        Me.Chart_PCA.TabIndex = 438
        Me.Chart_PCA.Text = "Chart_PCA"
        '
        'ContextMenuStrip_PCA
        '
        Me.ContextMenuStrip_PCA.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportValuesToolStripMenuItem, Me.SaveAsImageToolStripMenuItem})
        Me.ContextMenuStrip_PCA.Name = "ContextMenuStrip_PCA"
        Me.ContextMenuStrip_PCA.Size = New System.Drawing.Size(158, 48)
        '
        'ExportValuesToolStripMenuItem
        '
        Me.ExportValuesToolStripMenuItem.Name = "ExportValuesToolStripMenuItem"
        Me.ExportValuesToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.ExportValuesToolStripMenuItem.Text = "Export Values..."
        '
        'SaveAsImageToolStripMenuItem
        '
        Me.SaveAsImageToolStripMenuItem.Name = "SaveAsImageToolStripMenuItem"
        Me.SaveAsImageToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.SaveAsImageToolStripMenuItem.Text = "Save as Image..."
        Me.SaveAsImageToolStripMenuItem.Visible = False
        '
        'Label94
        '
        Me.Label94.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label94.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label94.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label94.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label94.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label94.Location = New System.Drawing.Point(0, 0)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(942, 39)
        Me.Label94.TabIndex = 42
        Me.Label94.Text = "Main Results"
        Me.Label94.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_redraw_graph
        '
        Me.btn_redraw_graph.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw_graph.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_redraw_graph.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_redraw_graph.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_redraw_graph.Location = New System.Drawing.Point(246, 757)
        Me.btn_redraw_graph.Name = "btn_redraw_graph"
        Me.btn_redraw_graph.Size = New System.Drawing.Size(61, 29)
        Me.btn_redraw_graph.TabIndex = 491
        Me.btn_redraw_graph.Text = "Redraw Graphs"
        Me.btn_redraw_graph.UseVisualStyleBackColor = False
        Me.btn_redraw_graph.Visible = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button5.Location = New System.Drawing.Point(925, 784)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(118, 33)
        Me.Button5.TabIndex = 491
        Me.Button5.Text = "Analyse"
        Me.Button5.UseVisualStyleBackColor = False
        Me.Button5.Visible = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button4.Location = New System.Drawing.Point(847, 770)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(72, 47)
        Me.Button4.TabIndex = 491
        Me.Button4.Text = "Analyse"
        Me.Button4.UseVisualStyleBackColor = False
        Me.Button4.Visible = False
        '
        'btn_analyseold
        '
        Me.btn_analyseold.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_analyseold.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_analyseold.FlatAppearance.BorderSize = 0
        Me.btn_analyseold.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_analyseold.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_analyseold.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_analyseold.Location = New System.Drawing.Point(611, 770)
        Me.btn_analyseold.Name = "btn_analyseold"
        Me.btn_analyseold.Size = New System.Drawing.Size(72, 47)
        Me.btn_analyseold.TabIndex = 437
        Me.btn_analyseold.Text = "Analyse"
        Me.btn_analyseold.UseVisualStyleBackColor = False
        Me.btn_analyseold.Visible = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button1.Location = New System.Drawing.Point(691, 770)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(72, 47)
        Me.Button1.TabIndex = 437
        Me.Button1.Text = "Analyse"
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Visible = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button2.Location = New System.Drawing.Point(769, 770)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(72, 47)
        Me.Button2.TabIndex = 437
        Me.Button2.Text = "Analyse"
        Me.Button2.UseVisualStyleBackColor = False
        Me.Button2.Visible = False
        '
        'Panel_clusters
        '
        Me.Panel_clusters.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_clusters.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_clusters.Controls.Add(Me.CB_map_contrib)
        Me.Panel_clusters.Controls.Add(Me.CB_map_quality)
        Me.Panel_clusters.Controls.Add(Me.NuD_Smooth)
        Me.Panel_clusters.Controls.Add(Me.Label6)
        Me.Panel_clusters.Controls.Add(Me.Chart1)
        Me.Panel_clusters.Controls.Add(Me.btn_redraw_maps)
        Me.Panel_clusters.Controls.Add(Me.TreeView_data_info)
        Me.Panel_clusters.Controls.Add(Me.NUD_nb_clusters)
        Me.Panel_clusters.Controls.Add(Me.Label4)
        Me.Panel_clusters.Controls.Add(Me.btn_make_map)
        Me.Panel_clusters.Controls.Add(Me.Label10)
        Me.Panel_clusters.Location = New System.Drawing.Point(954, 110)
        Me.Panel_clusters.Name = "Panel_clusters"
        Me.Panel_clusters.Size = New System.Drawing.Size(291, 626)
        Me.Panel_clusters.TabIndex = 525
        Me.Panel_clusters.Visible = False
        '
        'CB_map_contrib
        '
        Me.CB_map_contrib.AutoSize = True
        Me.CB_map_contrib.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_map_contrib.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_map_contrib.Location = New System.Drawing.Point(12, 601)
        Me.CB_map_contrib.Name = "CB_map_contrib"
        Me.CB_map_contrib.Size = New System.Drawing.Size(183, 19)
        Me.CB_map_contrib.TabIndex = 508
        Me.CB_map_contrib.Text = "Weight map by Contributions"
        Me.CB_map_contrib.UseVisualStyleBackColor = True
        '
        'CB_map_quality
        '
        Me.CB_map_quality.AutoSize = True
        Me.CB_map_quality.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_map_quality.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_map_quality.Location = New System.Drawing.Point(12, 576)
        Me.CB_map_quality.Name = "CB_map_quality"
        Me.CB_map_quality.Size = New System.Drawing.Size(148, 19)
        Me.CB_map_quality.TabIndex = 509
        Me.CB_map_quality.Text = "Weight map by Quality"
        Me.CB_map_quality.UseVisualStyleBackColor = True
        '
        'NuD_Smooth
        '
        Me.NuD_Smooth.BackColor = System.Drawing.Color.DodgerBlue
        Me.NuD_Smooth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NuD_Smooth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NuD_Smooth.Location = New System.Drawing.Point(210, 598)
        Me.NuD_Smooth.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NuD_Smooth.Name = "NuD_Smooth"
        Me.NuD_Smooth.Size = New System.Drawing.Size(72, 20)
        Me.NuD_Smooth.TabIndex = 506
        Me.NuD_Smooth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(213, 577)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(54, 15)
        Me.Label6.TabIndex = 507
        Me.Label6.Text = "Smooth:"
        '
        'Chart1
        '
        Me.Chart1.BackColor = System.Drawing.Color.Transparent
        ChartArea8.AxisY.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[False]
        ChartArea8.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea8)
        Me.Chart1.ContextMenuStrip = Me.ContextMenuStrip_pcaprof
        Me.Chart1.Location = New System.Drawing.Point(3, 333)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Series10.ChartArea = "ChartArea1"
        Series10.Name = "Series1"
        Me.Chart1.Series.Add(Series10)
        Me.Chart1.Size = New System.Drawing.Size(279, 186)
        Me.Chart1.TabIndex = 505
        '
        'ContextMenuStrip_pcaprof
        '
        Me.ContextMenuStrip_pcaprof.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportValuesToolStripMenuItem1, Me.SaveAsImageToolStripMenuItem1})
        Me.ContextMenuStrip_pcaprof.Name = "ContextMenuStrip_pcaprof"
        Me.ContextMenuStrip_pcaprof.Size = New System.Drawing.Size(158, 48)
        '
        'ExportValuesToolStripMenuItem1
        '
        Me.ExportValuesToolStripMenuItem1.Name = "ExportValuesToolStripMenuItem1"
        Me.ExportValuesToolStripMenuItem1.Size = New System.Drawing.Size(157, 22)
        Me.ExportValuesToolStripMenuItem1.Text = "Export Values..."
        '
        'SaveAsImageToolStripMenuItem1
        '
        Me.SaveAsImageToolStripMenuItem1.Name = "SaveAsImageToolStripMenuItem1"
        Me.SaveAsImageToolStripMenuItem1.Size = New System.Drawing.Size(157, 22)
        Me.SaveAsImageToolStripMenuItem1.Text = "Save as Image..."
        Me.SaveAsImageToolStripMenuItem1.Visible = False
        '
        'btn_redraw_maps
        '
        Me.btn_redraw_maps.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw_maps.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_redraw_maps.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn_redraw_maps.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_redraw_maps.Location = New System.Drawing.Point(2, 525)
        Me.btn_redraw_maps.Name = "btn_redraw_maps"
        Me.btn_redraw_maps.Size = New System.Drawing.Size(280, 38)
        Me.btn_redraw_maps.TabIndex = 504
        Me.btn_redraw_maps.Text = "Draw Corresponding Maps"
        Me.btn_redraw_maps.UseVisualStyleBackColor = False
        '
        'TreeView_data_info
        '
        Me.TreeView_data_info.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TreeView_data_info.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView_data_info.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView_data_info.ForeColor = System.Drawing.Color.GreenYellow
        Me.TreeView_data_info.LineColor = System.Drawing.Color.Honeydew
        Me.TreeView_data_info.Location = New System.Drawing.Point(4, 117)
        Me.TreeView_data_info.Name = "TreeView_data_info"
        Me.TreeView_data_info.Size = New System.Drawing.Size(280, 210)
        Me.TreeView_data_info.TabIndex = 454
        '
        'NUD_nb_clusters
        '
        Me.NUD_nb_clusters.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_nb_clusters.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_nb_clusters.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NUD_nb_clusters.Location = New System.Drawing.Point(168, 49)
        Me.NUD_nb_clusters.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NUD_nb_clusters.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_nb_clusters.Name = "NUD_nb_clusters"
        Me.NUD_nb_clusters.Size = New System.Drawing.Size(64, 20)
        Me.NUD_nb_clusters.TabIndex = 452
        Me.NUD_nb_clusters.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_nb_clusters.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(7, 51)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(155, 15)
        Me.Label4.TabIndex = 453
        Me.Label4.Text = "Number of clusters to find:"
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label10.Location = New System.Drawing.Point(0, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(289, 39)
        Me.Label10.TabIndex = 42
        Me.Label10.Text = "Clusters Detection"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label40)
        Me.Panel2.Controls.Add(Me.lbl_nb_wave)
        Me.Panel2.Controls.Add(Me.lbl_nb_prof)
        Me.Panel2.Controls.Add(Me.BTN_ANALYSE)
        Me.Panel2.Location = New System.Drawing.Point(273, 7)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(972, 97)
        Me.Panel2.TabIndex = 526
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(970, 39)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "My Data"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Raman_PCA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1250, 740)
        Me.Controls.Add(Me.btn_redraw_graph)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel_clusters)
        Me.Controls.Add(Me.Panel_results)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btn_analyseold)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lbl_data_file)
        Me.Controls.Add(Me.btn_load_data_file)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel5)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Raman_PCA"
        Me.Text = " - Raman PCA"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_results.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.NuD_nb_compo_display, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel_color_data_by.ResumeLayout(False)
        Me.Panel_color_data_by.PerformLayout()
        CType(Me.NUD_CPA_Y_axis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_CPA_X_axis, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart_ACP_pourcentage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart_PCA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip_PCA.ResumeLayout(False)
        Me.Panel_clusters.ResumeLayout(False)
        Me.Panel_clusters.PerformLayout()
        CType(Me.NuD_Smooth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip_pcaprof.ResumeLayout(False)
        CType(Me.NUD_nb_clusters, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CMB_color_data As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents CB_show_comp_label As System.Windows.Forms.CheckBox
    Friend WithEvents CB_show_data_label As System.Windows.Forms.CheckBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents btn_colorbar_contributions As System.Windows.Forms.Button
    Friend WithEvents CB_show_data As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CB_show_Components As System.Windows.Forms.CheckBox
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Chart_ACP_pourcentage As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Chart_PCA As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Panel_results As System.Windows.Forms.Panel
    Friend WithEvents Label94 As System.Windows.Forms.Label
    Friend WithEvents lbl_data_file As System.Windows.Forms.Label
    Friend WithEvents btn_load_data_file As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents BTN_ANALYSE As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog_data As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents btn_analyseold As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents lbl_nb_wave As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents lbl_nb_prof As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NuD_nb_compo_display As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Scale As System.Windows.Forms.Label
    Friend WithEvents NUD_CPA_Y_axis As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_CPA_X_axis As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents btn_redraw_graph As System.Windows.Forms.Button
    Friend WithEvents btn_make_map As System.Windows.Forms.Button
    Friend WithEvents Panel_clusters As System.Windows.Forms.Panel
    Friend WithEvents NUD_nb_clusters As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TreeView_data_info As System.Windows.Forms.TreeView
    Friend WithEvents btn_redraw_maps As System.Windows.Forms.Button
    Friend WithEvents CB_color_data_by As System.Windows.Forms.CheckBox
    Friend WithEvents Panel_color_data_by As System.Windows.Forms.Panel
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents NuD_Smooth As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip_PCA As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ExportValuesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialog_PCA As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ContextMenuStrip_pcaprof As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ExportValuesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsImageToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CB_map_contrib As System.Windows.Forms.CheckBox
    Friend WithEvents CB_map_quality As System.Windows.Forms.CheckBox
End Class
