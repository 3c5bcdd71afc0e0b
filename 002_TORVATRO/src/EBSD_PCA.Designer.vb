Partial Class EBSD_PCA
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EBSD_PCA))
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.btn_redraw_graph = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btn_analyseold = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbl_data_file = New System.Windows.Forms.Label()
        Me.btn_load_data_file = New System.Windows.Forms.Button()
        Me.OpenFileDialog_data = New System.Windows.Forms.OpenFileDialog()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.PictureBox_torvatro = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel_batch_pca = New System.Windows.Forms.Panel()
        Me.RB_CLUSTERS = New System.Windows.Forms.RadioButton()
        Me.RB_PCA_CLUSTERS = New System.Windows.Forms.RadioButton()
        Me.nud_clust_batch = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CB_BATCH_CELLS = New System.Windows.Forms.CheckBox()
        Me.CB_BATCH_GOSd = New System.Windows.Forms.CheckBox()
        Me.CB_BATCH_GOS = New System.Windows.Forms.CheckBox()
        Me.CB_BATCH_GND = New System.Windows.Forms.CheckBox()
        Me.TB_listfile = New System.Windows.Forms.TextBox()
        Me.btn_data1 = New System.Windows.Forms.Button()
        Me.btn_do_report_batching = New System.Windows.Forms.Button()
        Me.label_progress = New System.Windows.Forms.Label()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.RB_On_grains = New System.Windows.Forms.RadioButton()
        Me.RB_On_Pixels = New System.Windows.Forms.RadioButton()
        Me.btn_refresh_list = New System.Windows.Forms.Button()
        Me.TreeView_Export_file = New System.Windows.Forms.TreeView()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lbl_grain_pixels = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.lbl_nb_wave = New System.Windows.Forms.Label()
        Me.BTN_ANALYSE = New System.Windows.Forms.Button()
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
        Me.CB_show_data = New System.Windows.Forms.CheckBox()
        Me.CB_show_Components = New System.Windows.Forms.CheckBox()
        Me.Chart_ACP_pourcentage = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart_PCA = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Panel_clusters = New System.Windows.Forms.Panel()
        Me.CB_Export_ATEXFILE = New System.Windows.Forms.CheckBox()
        Me.cb_bcsuper_phase = New System.Windows.Forms.CheckBox()
        Me.CB_map_contrib = New System.Windows.Forms.CheckBox()
        Me.CB_map_quality = New System.Windows.Forms.CheckBox()
        Me.NuD_Smooth = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btn_redraw_maps = New System.Windows.Forms.Button()
        Me.TreeView_data_info = New System.Windows.Forms.TreeView()
        Me.NUD_nb_clusters = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btn_make_map = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel_TabControl_EBSD = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel10 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Btn_Data = New System.Windows.Forms.Button()
        Me.Btn_Graphics = New System.Windows.Forms.Button()
        Me.Panel81 = New System.Windows.Forms.Panel()
        Me.Tab_Control_PCA = New System.Windows.Forms.TabControl()
        Me.Data = New System.Windows.Forms.TabPage()
        Me.Graphics = New System.Windows.Forms.TabPage()
        Me.Panel76 = New System.Windows.Forms.Panel()
        Me.Panel78 = New System.Windows.Forms.Panel()
        CType(Me.PictureBox_torvatro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel_batch_pca.SuspendLayout()
        CType(Me.nud_clust_batch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel19.SuspendLayout()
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
        Me.Panel_clusters.SuspendLayout()
        CType(Me.NuD_Smooth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_nb_clusters, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_TabControl_EBSD.SuspendLayout()
        Me.FlowLayoutPanel10.SuspendLayout()
        Me.Tab_Control_PCA.SuspendLayout()
        Me.Data.SuspendLayout()
        Me.Graphics.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_redraw_graph
        '
        Me.btn_redraw_graph.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw_graph.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_redraw_graph.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_redraw_graph.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_redraw_graph.Location = New System.Drawing.Point(53, 759)
        Me.btn_redraw_graph.Name = "btn_redraw_graph"
        Me.btn_redraw_graph.Size = New System.Drawing.Size(61, 29)
        Me.btn_redraw_graph.TabIndex = 532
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
        Me.Button5.Location = New System.Drawing.Point(732, 786)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(118, 33)
        Me.Button5.TabIndex = 533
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
        Me.Button4.Location = New System.Drawing.Point(654, 772)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(72, 47)
        Me.Button4.TabIndex = 534
        Me.Button4.Text = "Analyse"
        Me.Button4.UseVisualStyleBackColor = False
        Me.Button4.Visible = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button2.Location = New System.Drawing.Point(576, 772)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(72, 47)
        Me.Button2.TabIndex = 527
        Me.Button2.Text = "Analyse"
        Me.Button2.UseVisualStyleBackColor = False
        Me.Button2.Visible = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button1.Location = New System.Drawing.Point(498, 772)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(72, 47)
        Me.Button1.TabIndex = 528
        Me.Button1.Text = "Analyse"
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Visible = False
        '
        'btn_analyseold
        '
        Me.btn_analyseold.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_analyseold.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_analyseold.FlatAppearance.BorderSize = 0
        Me.btn_analyseold.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_analyseold.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_analyseold.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_analyseold.Location = New System.Drawing.Point(418, 772)
        Me.btn_analyseold.Name = "btn_analyseold"
        Me.btn_analyseold.Size = New System.Drawing.Size(72, 47)
        Me.btn_analyseold.TabIndex = 529
        Me.btn_analyseold.Text = "Analyse"
        Me.btn_analyseold.UseVisualStyleBackColor = False
        Me.btn_analyseold.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label1.Location = New System.Drawing.Point(196, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(764, 36)
        Me.Label1.TabIndex = 539
        Me.Label1.Text = "Principal Component Analysis Module for Electron Backscattered Diffraction Data"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_data_file
        '
        Me.lbl_data_file.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_data_file.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_data_file.Location = New System.Drawing.Point(309, 778)
        Me.lbl_data_file.Name = "lbl_data_file"
        Me.lbl_data_file.Size = New System.Drawing.Size(103, 30)
        Me.lbl_data_file.TabIndex = 530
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
        Me.btn_load_data_file.Location = New System.Drawing.Point(164, 780)
        Me.btn_load_data_file.Name = "btn_load_data_file"
        Me.btn_load_data_file.Size = New System.Drawing.Size(125, 29)
        Me.btn_load_data_file.TabIndex = 531
        Me.btn_load_data_file.Text = "Open Data File"
        Me.btn_load_data_file.UseVisualStyleBackColor = False
        Me.btn_load_data_file.Visible = False
        '
        'OpenFileDialog_data
        '
        Me.OpenFileDialog_data.FileName = "OpenFileDialog1"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(1, 730)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1403, 1)
        Me.Panel3.TabIndex = 537
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(1404, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 731)
        Me.Panel4.TabIndex = 536
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 731)
        Me.Panel5.TabIndex = 535
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'PictureBox_torvatro
        '
        Me.PictureBox_torvatro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox_torvatro.Image = My.Resources.Resources.TORVATRO_LOGO_1
        Me.PictureBox_torvatro.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox_torvatro.Name = "PictureBox_torvatro"
        Me.PictureBox_torvatro.Size = New System.Drawing.Size(212, 57)
        Me.PictureBox_torvatro.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_torvatro.TabIndex = 546
        Me.PictureBox_torvatro.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Panel_batch_pca)
        Me.Panel2.Controls.Add(Me.Panel19)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.lbl_grain_pixels)
        Me.Panel2.Controls.Add(Me.Label40)
        Me.Panel2.Controls.Add(Me.lbl_nb_wave)
        Me.Panel2.Controls.Add(Me.BTN_ANALYSE)
        Me.Panel2.Controls.Add(Me.lbl_nb_prof)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Location = New System.Drawing.Point(5, 6)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1237, 622)
        Me.Panel2.TabIndex = 542
        '
        'Panel_batch_pca
        '
        Me.Panel_batch_pca.Controls.Add(Me.RB_CLUSTERS)
        Me.Panel_batch_pca.Controls.Add(Me.RB_PCA_CLUSTERS)
        Me.Panel_batch_pca.Controls.Add(Me.nud_clust_batch)
        Me.Panel_batch_pca.Controls.Add(Me.Label7)
        Me.Panel_batch_pca.Controls.Add(Me.CB_BATCH_CELLS)
        Me.Panel_batch_pca.Controls.Add(Me.CB_BATCH_GOSd)
        Me.Panel_batch_pca.Controls.Add(Me.CB_BATCH_GOS)
        Me.Panel_batch_pca.Controls.Add(Me.CB_BATCH_GND)
        Me.Panel_batch_pca.Controls.Add(Me.TB_listfile)
        Me.Panel_batch_pca.Controls.Add(Me.btn_data1)
        Me.Panel_batch_pca.Controls.Add(Me.btn_do_report_batching)
        Me.Panel_batch_pca.Controls.Add(Me.label_progress)
        Me.Panel_batch_pca.Location = New System.Drawing.Point(600, 258)
        Me.Panel_batch_pca.Name = "Panel_batch_pca"
        Me.Panel_batch_pca.Size = New System.Drawing.Size(628, 334)
        Me.Panel_batch_pca.TabIndex = 548
        Me.Panel_batch_pca.Visible = False
        '
        'RB_CLUSTERS
        '
        Me.RB_CLUSTERS.AutoSize = True
        Me.RB_CLUSTERS.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_CLUSTERS.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_CLUSTERS.Location = New System.Drawing.Point(219, 235)
        Me.RB_CLUSTERS.Name = "RB_CLUSTERS"
        Me.RB_CLUSTERS.Size = New System.Drawing.Size(83, 19)
        Me.RB_CLUSTERS.TabIndex = 412
        Me.RB_CLUSTERS.Text = "CLUSTERS"
        Me.RB_CLUSTERS.UseVisualStyleBackColor = True
        '
        'RB_PCA_CLUSTERS
        '
        Me.RB_PCA_CLUSTERS.AutoSize = True
        Me.RB_PCA_CLUSTERS.Checked = True
        Me.RB_PCA_CLUSTERS.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_PCA_CLUSTERS.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_PCA_CLUSTERS.Location = New System.Drawing.Point(104, 235)
        Me.RB_PCA_CLUSTERS.Name = "RB_PCA_CLUSTERS"
        Me.RB_PCA_CLUSTERS.Size = New System.Drawing.Size(112, 19)
        Me.RB_PCA_CLUSTERS.TabIndex = 412
        Me.RB_PCA_CLUSTERS.TabStop = True
        Me.RB_PCA_CLUSTERS.Text = "PCA+CLUSTERS"
        Me.RB_PCA_CLUSTERS.UseVisualStyleBackColor = True
        '
        'nud_clust_batch
        '
        Me.nud_clust_batch.BackColor = System.Drawing.Color.DodgerBlue
        Me.nud_clust_batch.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.nud_clust_batch.ForeColor = System.Drawing.SystemColors.WindowText
        Me.nud_clust_batch.Location = New System.Drawing.Point(259, 198)
        Me.nud_clust_batch.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nud_clust_batch.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_clust_batch.Name = "nud_clust_batch"
        Me.nud_clust_batch.Size = New System.Drawing.Size(64, 20)
        Me.nud_clust_batch.TabIndex = 552
        Me.nud_clust_batch.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nud_clust_batch.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Location = New System.Drawing.Point(98, 200)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(155, 15)
        Me.Label7.TabIndex = 553
        Me.Label7.Text = "Number of clusters to find:"
        '
        'CB_BATCH_CELLS
        '
        Me.CB_BATCH_CELLS.AutoSize = True
        Me.CB_BATCH_CELLS.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_BATCH_CELLS.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_BATCH_CELLS.Location = New System.Drawing.Point(20, 274)
        Me.CB_BATCH_CELLS.Name = "CB_BATCH_CELLS"
        Me.CB_BATCH_CELLS.Size = New System.Drawing.Size(58, 19)
        Me.CB_BATCH_CELLS.TabIndex = 551
        Me.CB_BATCH_CELLS.Text = "CELLS"
        Me.CB_BATCH_CELLS.UseVisualStyleBackColor = True
        '
        'CB_BATCH_GOSd
        '
        Me.CB_BATCH_GOSd.AutoSize = True
        Me.CB_BATCH_GOSd.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_BATCH_GOSd.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_BATCH_GOSd.Location = New System.Drawing.Point(20, 249)
        Me.CB_BATCH_GOSd.Name = "CB_BATCH_GOSd"
        Me.CB_BATCH_GOSd.Size = New System.Drawing.Size(61, 19)
        Me.CB_BATCH_GOSd.TabIndex = 550
        Me.CB_BATCH_GOSd.Text = "GOS/d"
        Me.CB_BATCH_GOSd.UseVisualStyleBackColor = True
        '
        'CB_BATCH_GOS
        '
        Me.CB_BATCH_GOS.AutoSize = True
        Me.CB_BATCH_GOS.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_BATCH_GOS.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_BATCH_GOS.Location = New System.Drawing.Point(20, 224)
        Me.CB_BATCH_GOS.Name = "CB_BATCH_GOS"
        Me.CB_BATCH_GOS.Size = New System.Drawing.Size(49, 19)
        Me.CB_BATCH_GOS.TabIndex = 549
        Me.CB_BATCH_GOS.Text = "GOS"
        Me.CB_BATCH_GOS.UseVisualStyleBackColor = True
        '
        'CB_BATCH_GND
        '
        Me.CB_BATCH_GND.AutoSize = True
        Me.CB_BATCH_GND.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_BATCH_GND.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_BATCH_GND.Location = New System.Drawing.Point(20, 199)
        Me.CB_BATCH_GND.Name = "CB_BATCH_GND"
        Me.CB_BATCH_GND.Size = New System.Drawing.Size(51, 19)
        Me.CB_BATCH_GND.TabIndex = 548
        Me.CB_BATCH_GND.Text = "GND"
        Me.CB_BATCH_GND.UseVisualStyleBackColor = True
        '
        'TB_listfile
        '
        Me.TB_listfile.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_listfile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_listfile.Font = New System.Drawing.Font("Candara Light", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_listfile.ForeColor = System.Drawing.Color.GhostWhite
        Me.TB_listfile.Location = New System.Drawing.Point(20, 43)
        Me.TB_listfile.Multiline = True
        Me.TB_listfile.Name = "TB_listfile"
        Me.TB_listfile.Size = New System.Drawing.Size(520, 139)
        Me.TB_listfile.TabIndex = 544
        '
        'btn_data1
        '
        Me.btn_data1.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_data1.FlatAppearance.BorderSize = 0
        Me.btn_data1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_data1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_data1.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_data1.Location = New System.Drawing.Point(20, 8)
        Me.btn_data1.Name = "btn_data1"
        Me.btn_data1.Size = New System.Drawing.Size(159, 24)
        Me.btn_data1.TabIndex = 545
        Me.btn_data1.Text = "Load file for batching"
        Me.btn_data1.UseVisualStyleBackColor = False
        '
        'btn_do_report_batching
        '
        Me.btn_do_report_batching.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_do_report_batching.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_do_report_batching.FlatAppearance.BorderSize = 0
        Me.btn_do_report_batching.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_do_report_batching.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_do_report_batching.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_do_report_batching.Location = New System.Drawing.Point(546, 43)
        Me.btn_do_report_batching.Name = "btn_do_report_batching"
        Me.btn_do_report_batching.Size = New System.Drawing.Size(65, 139)
        Me.btn_do_report_batching.TabIndex = 547
        Me.btn_do_report_batching.Text = "Make Batch of Reports"
        Me.btn_do_report_batching.UseVisualStyleBackColor = False
        '
        'label_progress
        '
        Me.label_progress.BackColor = System.Drawing.Color.Transparent
        Me.label_progress.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label_progress.ForeColor = System.Drawing.Color.GreenYellow
        Me.label_progress.Location = New System.Drawing.Point(185, 10)
        Me.label_progress.Name = "label_progress"
        Me.label_progress.Size = New System.Drawing.Size(242, 24)
        Me.label_progress.TabIndex = 546
        Me.label_progress.Text = "12 data files loaded"
        Me.label_progress.Visible = False
        '
        'Panel19
        '
        Me.Panel19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel19.Controls.Add(Me.RB_On_grains)
        Me.Panel19.Controls.Add(Me.RB_On_Pixels)
        Me.Panel19.Controls.Add(Me.btn_refresh_list)
        Me.Panel19.Controls.Add(Me.TreeView_Export_file)
        Me.Panel19.Controls.Add(Me.Label99)
        Me.Panel19.Location = New System.Drawing.Point(4, 45)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(591, 571)
        Me.Panel19.TabIndex = 543
        '
        'RB_On_grains
        '
        Me.RB_On_grains.AutoSize = True
        Me.RB_On_grains.Checked = True
        Me.RB_On_grains.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_On_grains.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_On_grains.Location = New System.Drawing.Point(123, 25)
        Me.RB_On_grains.Name = "RB_On_grains"
        Me.RB_On_grains.Size = New System.Drawing.Size(111, 19)
        Me.RB_On_grains.TabIndex = 412
        Me.RB_On_grains.TabStop = True
        Me.RB_On_grains.Text = "On Grain Values"
        Me.RB_On_grains.UseVisualStyleBackColor = True
        '
        'RB_On_Pixels
        '
        Me.RB_On_Pixels.AutoSize = True
        Me.RB_On_Pixels.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_On_Pixels.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_On_Pixels.Location = New System.Drawing.Point(8, 25)
        Me.RB_On_Pixels.Name = "RB_On_Pixels"
        Me.RB_On_Pixels.Size = New System.Drawing.Size(109, 19)
        Me.RB_On_Pixels.TabIndex = 412
        Me.RB_On_Pixels.Text = "On Pixel Values"
        Me.RB_On_Pixels.UseVisualStyleBackColor = True
        '
        'btn_refresh_list
        '
        Me.btn_refresh_list.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_refresh_list.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_refresh_list.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_refresh_list.FlatAppearance.BorderSize = 0
        Me.btn_refresh_list.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_refresh_list.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_refresh_list.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_refresh_list.Location = New System.Drawing.Point(240, 23)
        Me.btn_refresh_list.Name = "btn_refresh_list"
        Me.btn_refresh_list.Size = New System.Drawing.Size(346, 24)
        Me.btn_refresh_list.TabIndex = 411
        Me.btn_refresh_list.Text = "Actualise Map List"
        Me.btn_refresh_list.UseVisualStyleBackColor = False
        '
        'TreeView_Export_file
        '
        Me.TreeView_Export_file.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TreeView_Export_file.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView_Export_file.CheckBoxes = True
        Me.TreeView_Export_file.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView_Export_file.ForeColor = System.Drawing.Color.GhostWhite
        Me.TreeView_Export_file.LineColor = System.Drawing.Color.White
        Me.TreeView_Export_file.Location = New System.Drawing.Point(11, 53)
        Me.TreeView_Export_file.Name = "TreeView_Export_file"
        Me.TreeView_Export_file.Size = New System.Drawing.Size(575, 513)
        Me.TreeView_Export_file.TabIndex = 398
        '
        'Label99
        '
        Me.Label99.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label99.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label99.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label99.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label99.Location = New System.Drawing.Point(0, 0)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(589, 19)
        Me.Label99.TabIndex = 42
        Me.Label99.Text = "Selection"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.Label2.Size = New System.Drawing.Size(1235, 39)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "My Data"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_grain_pixels
        '
        Me.lbl_grain_pixels.AutoSize = True
        Me.lbl_grain_pixels.BackColor = System.Drawing.Color.Transparent
        Me.lbl_grain_pixels.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_grain_pixels.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_grain_pixels.Location = New System.Drawing.Point(700, 141)
        Me.lbl_grain_pixels.Name = "lbl_grain_pixels"
        Me.lbl_grain_pixels.Size = New System.Drawing.Size(133, 19)
        Me.lbl_grain_pixels.TabIndex = 524
        Me.lbl_grain_pixels.Text = "Number of grains:"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label40.Location = New System.Drawing.Point(625, 164)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(208, 19)
        Me.Label40.TabIndex = 524
        Me.Label40.Text = "Number of  selected variable:"
        '
        'lbl_nb_wave
        '
        Me.lbl_nb_wave.AutoSize = True
        Me.lbl_nb_wave.BackColor = System.Drawing.Color.Transparent
        Me.lbl_nb_wave.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_nb_wave.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_nb_wave.Location = New System.Drawing.Point(836, 141)
        Me.lbl_nb_wave.Name = "lbl_nb_wave"
        Me.lbl_nb_wave.Size = New System.Drawing.Size(33, 19)
        Me.lbl_nb_wave.TabIndex = 524
        Me.lbl_nb_wave.Text = "639"
        '
        'BTN_ANALYSE
        '
        Me.BTN_ANALYSE.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BTN_ANALYSE.BackColor = System.Drawing.Color.DodgerBlue
        Me.BTN_ANALYSE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BTN_ANALYSE.FlatAppearance.BorderSize = 0
        Me.BTN_ANALYSE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BTN_ANALYSE.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BTN_ANALYSE.ForeColor = System.Drawing.Color.GhostWhite
        Me.BTN_ANALYSE.Location = New System.Drawing.Point(620, 204)
        Me.BTN_ANALYSE.Name = "BTN_ANALYSE"
        Me.BTN_ANALYSE.Size = New System.Drawing.Size(591, 48)
        Me.BTN_ANALYSE.TabIndex = 498
        Me.BTN_ANALYSE.Text = "Launch Analysis"
        Me.BTN_ANALYSE.UseVisualStyleBackColor = False
        '
        'lbl_nb_prof
        '
        Me.lbl_nb_prof.AutoSize = True
        Me.lbl_nb_prof.BackColor = System.Drawing.Color.Transparent
        Me.lbl_nb_prof.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_nb_prof.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_nb_prof.Location = New System.Drawing.Point(836, 164)
        Me.lbl_nb_prof.Name = "lbl_nb_prof"
        Me.lbl_nb_prof.Size = New System.Drawing.Size(40, 19)
        Me.lbl_nb_prof.TabIndex = 524
        Me.lbl_nb_prof.Text = "1240"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label3.Location = New System.Drawing.Point(617, 69)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(443, 54)
        Me.Label3.TabIndex = 539
        Me.Label3.Text = resources.GetString("Label3.Text")
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_results
        '
        Me.Panel_results.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_results.Controls.Add(Me.SplitContainer1)
        Me.Panel_results.Controls.Add(Me.Label94)
        Me.Panel_results.Location = New System.Drawing.Point(5, 7)
        Me.Panel_results.Name = "Panel_results"
        Me.Panel_results.Size = New System.Drawing.Size(944, 626)
        Me.Panel_results.TabIndex = 540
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
        Me.SplitContainer1.SplitterDistance = 271
        Me.SplitContainer1.TabIndex = 442
        '
        'NuD_nb_compo_display
        '
        Me.NuD_nb_compo_display.BackColor = System.Drawing.Color.DodgerBlue
        Me.NuD_nb_compo_display.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NuD_nb_compo_display.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NuD_nb_compo_display.Location = New System.Drawing.Point(197, 285)
        Me.NuD_nb_compo_display.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NuD_nb_compo_display.Name = "NuD_nb_compo_display"
        Me.NuD_nb_compo_display.Size = New System.Drawing.Size(64, 20)
        Me.NuD_nb_compo_display.TabIndex = 448
        Me.NuD_nb_compo_display.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NuD_nb_compo_display.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Lbl_Scale
        '
        Me.Lbl_Scale.AutoSize = True
        Me.Lbl_Scale.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Lbl_Scale.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Scale.Location = New System.Drawing.Point(6, 286)
        Me.Lbl_Scale.Name = "Lbl_Scale"
        Me.Lbl_Scale.Size = New System.Drawing.Size(184, 15)
        Me.Lbl_Scale.TabIndex = 449
        Me.Lbl_Scale.Text = "Nb of components to be display:"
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
        Me.Panel6.Controls.Add(Me.CB_show_data)
        Me.Panel6.Controls.Add(Me.CB_show_Components)
        Me.Panel6.Location = New System.Drawing.Point(2, 313)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(266, 267)
        Me.Panel6.TabIndex = 447
        '
        'CB_color_data_by
        '
        Me.CB_color_data_by.AutoSize = True
        Me.CB_color_data_by.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_color_data_by.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_color_data_by.Location = New System.Drawing.Point(13, 177)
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
        Me.Panel_color_data_by.Location = New System.Drawing.Point(4, 190)
        Me.Panel_color_data_by.Name = "Panel_color_data_by"
        Me.Panel_color_data_by.Size = New System.Drawing.Size(256, 73)
        Me.Panel_color_data_by.TabIndex = 452
        '
        'CMB_color_data
        '
        Me.CMB_color_data.BackColor = System.Drawing.Color.DodgerBlue
        Me.CMB_color_data.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CMB_color_data.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CMB_color_data.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CMB_color_data.FormattingEnabled = True
        Me.CMB_color_data.Location = New System.Drawing.Point(69, 11)
        Me.CMB_color_data.Name = "CMB_color_data"
        Me.CMB_color_data.Size = New System.Drawing.Size(181, 23)
        Me.CMB_color_data.TabIndex = 444
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label19.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label19.Location = New System.Drawing.Point(10, 13)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(55, 15)
        Me.Label19.TabIndex = 443
        Me.Label19.Text = "Color by:"
        '
        'btn_colorbar_contributions
        '
        Me.btn_colorbar_contributions.Location = New System.Drawing.Point(69, 43)
        Me.btn_colorbar_contributions.Name = "btn_colorbar_contributions"
        Me.btn_colorbar_contributions.Size = New System.Drawing.Size(181, 19)
        Me.btn_colorbar_contributions.TabIndex = 441
        Me.btn_colorbar_contributions.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(9, 44)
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
        Me.NUD_CPA_Y_axis.Location = New System.Drawing.Point(194, 53)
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
        Me.NUD_CPA_X_axis.Location = New System.Drawing.Point(194, 27)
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
        Me.Label43.Location = New System.Drawing.Point(7, 54)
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
        Me.Label80.Size = New System.Drawing.Size(264, 19)
        Me.Label80.TabIndex = 42
        Me.Label80.Text = "Plotting Options"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CB_show_comp_label
        '
        Me.CB_show_comp_label.AutoSize = True
        Me.CB_show_comp_label.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_show_comp_label.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_show_comp_label.Location = New System.Drawing.Point(13, 103)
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
        Me.Label41.Location = New System.Drawing.Point(7, 28)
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
        Me.CB_show_data_label.Location = New System.Drawing.Point(13, 153)
        Me.CB_show_data_label.Name = "CB_show_data_label"
        Me.CB_show_data_label.Size = New System.Drawing.Size(118, 19)
        Me.CB_show_data_label.TabIndex = 442
        Me.CB_show_data_label.Text = "Show Data Labels"
        Me.CB_show_data_label.UseVisualStyleBackColor = True
        '
        'CB_show_data
        '
        Me.CB_show_data.AutoSize = True
        Me.CB_show_data.Checked = True
        Me.CB_show_data.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_show_data.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_show_data.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_show_data.Location = New System.Drawing.Point(13, 128)
        Me.CB_show_data.Name = "CB_show_data"
        Me.CB_show_data.Size = New System.Drawing.Size(82, 19)
        Me.CB_show_data.TabIndex = 442
        Me.CB_show_data.Text = "Show Data"
        Me.CB_show_data.UseVisualStyleBackColor = True
        '
        'CB_show_Components
        '
        Me.CB_show_Components.AutoSize = True
        Me.CB_show_Components.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_show_Components.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_show_Components.Location = New System.Drawing.Point(13, 78)
        Me.CB_show_Components.Name = "CB_show_Components"
        Me.CB_show_Components.Size = New System.Drawing.Size(127, 19)
        Me.CB_show_Components.TabIndex = 442
        Me.CB_show_Components.Text = "Show Components"
        Me.CB_show_Components.UseVisualStyleBackColor = True
        '
        'Chart_ACP_pourcentage
        '
        Me.Chart_ACP_pourcentage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart_ACP_pourcentage.BackColor = System.Drawing.Color.Transparent
        ChartArea1.AxisX.IsLabelAutoFit = False
        ChartArea1.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        ChartArea1.AxisX.LabelStyle.ForeColor = System.Drawing.Color.DodgerBlue
        ChartArea1.AxisX.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea1.AxisX.MajorTickMark.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea1.AxisX.MinorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea1.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX2.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.IsLabelAutoFit = False
        ChartArea1.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        ChartArea1.AxisY.LabelStyle.ForeColor = System.Drawing.Color.DodgerBlue
        ChartArea1.AxisY.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea1.AxisY.MajorTickMark.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea1.AxisY.MinorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea1.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.BackColor = System.Drawing.Color.Transparent
        ChartArea1.Name = "ChartArea1"
        Me.Chart_ACP_pourcentage.ChartAreas.Add(ChartArea1)
        Me.Chart_ACP_pourcentage.Location = New System.Drawing.Point(3, 0)
        Me.Chart_ACP_pourcentage.Name = "Chart_ACP_pourcentage"
        Series1.ChartArea = "ChartArea1"
        Series1.Name = "Series1"
        Me.Chart_ACP_pourcentage.Series.Add(Series1)
        Me.Chart_ACP_pourcentage.Size = New System.Drawing.Size(263, 279)
        Me.Chart_ACP_pourcentage.TabIndex = 439
        Me.Chart_ACP_pourcentage.Text = "Chart_ACP_pourcentage"
        '
        'Chart_PCA
        '
        Me.Chart_PCA.BackColor = System.Drawing.Color.Transparent
        ChartArea2.AxisX.IsLabelAutoFit = False
        ChartArea2.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        ChartArea2.AxisX.LabelStyle.ForeColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisX.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisX.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea2.AxisX.MajorTickMark.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisX.MinorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea2.AxisX.TitleAlignment = System.Drawing.StringAlignment.Far
        ChartArea2.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisX.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisX2.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisY.IsLabelAutoFit = False
        ChartArea2.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        ChartArea2.AxisY.LabelStyle.ForeColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisY.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisY.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea2.AxisY.MajorTickMark.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea2.AxisY.MinorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea2.AxisY.TitleAlignment = System.Drawing.StringAlignment.Far
        ChartArea2.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisY.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea2.BackColor = System.Drawing.Color.Transparent
        ChartArea2.Name = "ChartArea1"
        Me.Chart_PCA.ChartAreas.Add(ChartArea2)
        Me.Chart_PCA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Chart_PCA.Location = New System.Drawing.Point(0, 0)
        Me.Chart_PCA.Name = "Chart_PCA"
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series2.Name = "Series1"
        Me.Chart_PCA.Series.Add(Series2)
        Me.Chart_PCA.Size = New System.Drawing.Size(665, 583)
        Me.Chart_PCA.TabIndex = 438
        Me.Chart_PCA.Text = "Chart_PCA"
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
        'Panel_clusters
        '
        Me.Panel_clusters.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_clusters.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_clusters.Controls.Add(Me.CB_Export_ATEXFILE)
        Me.Panel_clusters.Controls.Add(Me.cb_bcsuper_phase)
        Me.Panel_clusters.Controls.Add(Me.CB_map_contrib)
        Me.Panel_clusters.Controls.Add(Me.CB_map_quality)
        Me.Panel_clusters.Controls.Add(Me.NuD_Smooth)
        Me.Panel_clusters.Controls.Add(Me.Label6)
        Me.Panel_clusters.Controls.Add(Me.btn_redraw_maps)
        Me.Panel_clusters.Controls.Add(Me.TreeView_data_info)
        Me.Panel_clusters.Controls.Add(Me.NUD_nb_clusters)
        Me.Panel_clusters.Controls.Add(Me.Label4)
        Me.Panel_clusters.Controls.Add(Me.btn_make_map)
        Me.Panel_clusters.Controls.Add(Me.Label10)
        Me.Panel_clusters.Location = New System.Drawing.Point(955, 7)
        Me.Panel_clusters.Name = "Panel_clusters"
        Me.Panel_clusters.Size = New System.Drawing.Size(291, 626)
        Me.Panel_clusters.TabIndex = 541
        Me.Panel_clusters.Visible = False
        '
        'CB_Export_ATEXFILE
        '
        Me.CB_Export_ATEXFILE.AutoSize = True
        Me.CB_Export_ATEXFILE.BackColor = System.Drawing.Color.Transparent
        Me.CB_Export_ATEXFILE.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Export_ATEXFILE.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Export_ATEXFILE.Location = New System.Drawing.Point(10, 529)
        Me.CB_Export_ATEXFILE.Name = "CB_Export_ATEXFILE"
        Me.CB_Export_ATEXFILE.Size = New System.Drawing.Size(210, 19)
        Me.CB_Export_ATEXFILE.TabIndex = 545
        Me.CB_Export_ATEXFILE.Text = "Export TORVATRO files for each cluster"
        Me.CB_Export_ATEXFILE.UseVisualStyleBackColor = False
        '
        'cb_bcsuper_phase
        '
        Me.cb_bcsuper_phase.AutoSize = True
        Me.cb_bcsuper_phase.BackColor = System.Drawing.Color.Transparent
        Me.cb_bcsuper_phase.Checked = True
        Me.cb_bcsuper_phase.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cb_bcsuper_phase.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_bcsuper_phase.ForeColor = System.Drawing.Color.DodgerBlue
        Me.cb_bcsuper_phase.Location = New System.Drawing.Point(10, 552)
        Me.cb_bcsuper_phase.Name = "cb_bcsuper_phase"
        Me.cb_bcsuper_phase.Size = New System.Drawing.Size(124, 19)
        Me.cb_bcsuper_phase.TabIndex = 512
        Me.cb_bcsuper_phase.Text = "BC as Background"
        Me.cb_bcsuper_phase.UseVisualStyleBackColor = False
        '
        'CB_map_contrib
        '
        Me.CB_map_contrib.AutoSize = True
        Me.CB_map_contrib.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_map_contrib.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_map_contrib.Location = New System.Drawing.Point(10, 598)
        Me.CB_map_contrib.Name = "CB_map_contrib"
        Me.CB_map_contrib.Size = New System.Drawing.Size(183, 19)
        Me.CB_map_contrib.TabIndex = 510
        Me.CB_map_contrib.Text = "Weight map by Contributions"
        Me.CB_map_contrib.UseVisualStyleBackColor = True
        '
        'CB_map_quality
        '
        Me.CB_map_quality.AutoSize = True
        Me.CB_map_quality.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_map_quality.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_map_quality.Location = New System.Drawing.Point(10, 575)
        Me.CB_map_quality.Name = "CB_map_quality"
        Me.CB_map_quality.Size = New System.Drawing.Size(148, 19)
        Me.CB_map_quality.TabIndex = 511
        Me.CB_map_quality.Text = "Weight map by Quality"
        Me.CB_map_quality.UseVisualStyleBackColor = True
        '
        'NuD_Smooth
        '
        Me.NuD_Smooth.BackColor = System.Drawing.Color.DodgerBlue
        Me.NuD_Smooth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NuD_Smooth.ForeColor = System.Drawing.SystemColors.WindowText
        Me.NuD_Smooth.Location = New System.Drawing.Point(212, 596)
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
        Me.Label6.Location = New System.Drawing.Point(220, 573)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(54, 15)
        Me.Label6.TabIndex = 507
        Me.Label6.Text = "Smooth:"
        '
        'btn_redraw_maps
        '
        Me.btn_redraw_maps.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw_maps.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_redraw_maps.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn_redraw_maps.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_redraw_maps.Location = New System.Drawing.Point(6, 483)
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
        Me.TreeView_data_info.Size = New System.Drawing.Size(280, 353)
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
        'Panel_TabControl_EBSD
        '
        Me.Panel_TabControl_EBSD.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.FlowLayoutPanel10)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.Panel81)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.Tab_Control_PCA)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.Panel76)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.Panel78)
        Me.Panel_TabControl_EBSD.Location = New System.Drawing.Point(3, 66)
        Me.Panel_TabControl_EBSD.Name = "Panel_TabControl_EBSD"
        Me.Panel_TabControl_EBSD.Size = New System.Drawing.Size(1397, 665)
        Me.Panel_TabControl_EBSD.TabIndex = 551
        '
        'FlowLayoutPanel10
        '
        Me.FlowLayoutPanel10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_Data)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_Graphics)
        Me.FlowLayoutPanel10.ForeColor = System.Drawing.Color.DimGray
        Me.FlowLayoutPanel10.Location = New System.Drawing.Point(1, 1)
        Me.FlowLayoutPanel10.Name = "FlowLayoutPanel10"
        Me.FlowLayoutPanel10.Size = New System.Drawing.Size(140, 671)
        Me.FlowLayoutPanel10.TabIndex = 544
        '
        'Btn_Data
        '
        Me.Btn_Data.FlatAppearance.BorderSize = 0
        Me.Btn_Data.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Data.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Data.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Data.ForeColor = System.Drawing.Color.GreenYellow
        Me.Btn_Data.Location = New System.Drawing.Point(3, 3)
        Me.Btn_Data.Name = "Btn_Data"
        Me.Btn_Data.Size = New System.Drawing.Size(134, 27)
        Me.Btn_Data.TabIndex = 0
        Me.Btn_Data.Text = "Data"
        Me.Btn_Data.UseVisualStyleBackColor = True
        '
        'Btn_Graphics
        '
        Me.Btn_Graphics.Enabled = False
        Me.Btn_Graphics.FlatAppearance.BorderSize = 0
        Me.Btn_Graphics.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Graphics.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Graphics.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Graphics.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_Graphics.Location = New System.Drawing.Point(3, 36)
        Me.Btn_Graphics.Name = "Btn_Graphics"
        Me.Btn_Graphics.Size = New System.Drawing.Size(134, 27)
        Me.Btn_Graphics.TabIndex = 1
        Me.Btn_Graphics.Text = "Results"
        Me.Btn_Graphics.UseVisualStyleBackColor = True
        '
        'Panel81
        '
        Me.Panel81.Location = New System.Drawing.Point(140, 0)
        Me.Panel81.Name = "Panel81"
        Me.Panel81.Size = New System.Drawing.Size(1274, 6)
        Me.Panel81.TabIndex = 548
        '
        'Tab_Control_PCA
        '
        Me.Tab_Control_PCA.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tab_Control_PCA.Controls.Add(Me.Data)
        Me.Tab_Control_PCA.Controls.Add(Me.Graphics)
        Me.Tab_Control_PCA.ItemSize = New System.Drawing.Size(15, 18)
        Me.Tab_Control_PCA.Location = New System.Drawing.Point(137, 1)
        Me.Tab_Control_PCA.Margin = New System.Windows.Forms.Padding(0)
        Me.Tab_Control_PCA.Name = "Tab_Control_PCA"
        Me.Tab_Control_PCA.SelectedIndex = 0
        Me.Tab_Control_PCA.Size = New System.Drawing.Size(1277, 674)
        Me.Tab_Control_PCA.TabIndex = 545
        '
        'Data
        '
        Me.Data.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Data.Controls.Add(Me.Panel2)
        Me.Data.Location = New System.Drawing.Point(4, 22)
        Me.Data.Margin = New System.Windows.Forms.Padding(0)
        Me.Data.Name = "Data"
        Me.Data.Size = New System.Drawing.Size(1269, 648)
        Me.Data.TabIndex = 0
        Me.Data.Text = "Data"
        '
        'Graphics
        '
        Me.Graphics.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Graphics.Controls.Add(Me.Panel_clusters)
        Me.Graphics.Controls.Add(Me.Panel_results)
        Me.Graphics.Location = New System.Drawing.Point(4, 22)
        Me.Graphics.Margin = New System.Windows.Forms.Padding(0)
        Me.Graphics.Name = "Graphics"
        Me.Graphics.Size = New System.Drawing.Size(1269, 648)
        Me.Graphics.TabIndex = 1
        Me.Graphics.Text = "Graphics"
        '
        'Panel76
        '
        Me.Panel76.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel76.Location = New System.Drawing.Point(140, 817)
        Me.Panel76.Name = "Panel76"
        Me.Panel76.Size = New System.Drawing.Size(305, 0)
        Me.Panel76.TabIndex = 546
        '
        'Panel78
        '
        Me.Panel78.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel78.Location = New System.Drawing.Point(445, 1)
        Me.Panel78.Name = "Panel78"
        Me.Panel78.Size = New System.Drawing.Size(6, 671)
        Me.Panel78.TabIndex = 547
        '
        'EBSD_PCA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1405, 731)
        Me.Controls.Add(Me.Panel_TabControl_EBSD)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox_torvatro)
        Me.Controls.Add(Me.btn_redraw_graph)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btn_analyseold)
        Me.Controls.Add(Me.lbl_data_file)
        Me.Controls.Add(Me.btn_load_data_file)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel5)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "EBSD_PCA"
        Me.Text = " TORVATRO - EBSD - PCAnalysis"
        CType(Me.PictureBox_torvatro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel_batch_pca.ResumeLayout(False)
        Me.Panel_batch_pca.PerformLayout()
        CType(Me.nud_clust_batch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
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
        Me.Panel_clusters.ResumeLayout(False)
        Me.Panel_clusters.PerformLayout()
        CType(Me.NuD_Smooth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_nb_clusters, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_TabControl_EBSD.ResumeLayout(False)
        Me.FlowLayoutPanel10.ResumeLayout(False)
        Me.Tab_Control_PCA.ResumeLayout(False)
        Me.Data.ResumeLayout(False)
        Me.Graphics.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
