Option Strict Off
Imports System.ComponentModel
Imports Accord
Imports Accord.Math
Imports Accord.Math.Distance
Imports Accord.Statistics.Models.Regression.Linear
Imports LiveCharts.Definitions.Series
Imports System.Drawing.Imaging
Imports System.Xml.Serialization
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Common
Imports System.Math
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.DatePicker
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.StartPanel

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EBSD_Interface))
        Me.CB_Show_Grav.Location = New System.Drawing.Point(114, 553)
        Me.CB_Show_Grav.Name = "CB_Show_Grav"
        Me.CB_Show_Grav.Size = New System.Drawing.Size(68, 19)
        Me.CB_Show_Grav.TabIndex = 150
        Me.CB_Show_Grav.Text = "Ref. Or."
        Me.CB_Show_Grav.UseVisualStyleBackColor = False
        '
        'NUD_oneover
        '
        Me.NUD_oneover.BackColor = System.Drawing.Color.Gray
        Me.NUD_oneover.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_oneover.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_oneover.Location = New System.Drawing.Point(193, 574)
        Me.NUD_oneover.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NUD_oneover.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_oneover.Name = "NUD_oneover"
        Me.NUD_oneover.Size = New System.Drawing.Size(55, 20)
        Me.NUD_oneover.TabIndex = 147
        Me.NUD_oneover.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_oneover.Value = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NUD_oneover.Visible = False
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label46.Location = New System.Drawing.Point(9, 33)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(23, 15)
        Me.Label46.TabIndex = 136
        Me.Label46.Text = "hkl"
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label47.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label47.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label47.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label47.Location = New System.Drawing.Point(0, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(279, 19)
        Me.Label47.TabIndex = 8
        Me.Label47.Text = "Pole Figure"
        '
        'RBtn_Stereo
        '
        Me.RBtn_Stereo.AutoSize = True
        Me.RBtn_Stereo.Checked = True
        Me.RBtn_Stereo.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBtn_Stereo.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RBtn_Stereo.Location = New System.Drawing.Point(17, 582)
        Me.RBtn_Stereo.Name = "RBtn_Stereo"
        Me.RBtn_Stereo.Size = New System.Drawing.Size(104, 19)
        Me.RBtn_Stereo.TabIndex = 148
        Me.RBtn_Stereo.TabStop = True
        Me.RBtn_Stereo.Text = "Stereographic"
        Me.RBtn_Stereo.UseVisualStyleBackColor = True
        Me.RBtn_Stereo.Visible = False
        '
        'RBtn_Equal_Area
        '
        Me.RBtn_Equal_Area.AutoSize = True
        Me.RBtn_Equal_Area.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBtn_Equal_Area.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RBtn_Equal_Area.Location = New System.Drawing.Point(122, 583)
        Me.RBtn_Equal_Area.Name = "RBtn_Equal_Area"
        Me.RBtn_Equal_Area.Size = New System.Drawing.Size(84, 19)
        Me.RBtn_Equal_Area.TabIndex = 149
        Me.RBtn_Equal_Area.Text = "Equal Area"
        Me.RBtn_Equal_Area.UseVisualStyleBackColor = True
        Me.RBtn_Equal_Area.Visible = False
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label48.Location = New System.Drawing.Point(4, 6)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(172, 15)
        Me.Label48.TabIndex = 413
        Me.Label48.Text = "Move your mouse on the map"
        '
        'Corrections
        '
        Me.Corrections.AutoScroll = True
        Me.Corrections.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Corrections.Controls.Add(Me.Panel69)
        Me.Corrections.Controls.Add(Me.Panel31)
        Me.Corrections.Controls.Add(Me.Panel74)
        Me.Corrections.Controls.Add(Me.Panel32)
        Me.Corrections.Controls.Add(Me.Panel30)
        Me.Corrections.Location = New System.Drawing.Point(4, 22)
        Me.Corrections.Margin = New System.Windows.Forms.Padding(0)
        Me.Corrections.Name = "Corrections"
        Me.Corrections.Size = New System.Drawing.Size(304, 866)
        Me.Corrections.TabIndex = 3
        Me.Corrections.Text = "Corrections"
        '
        'Panel69
        '
        Me.Panel69.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel69.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel69.Controls.Add(Me.Label200)
        Me.Panel69.Controls.Add(Me.NUD_nonidex_layer_transparency)
        Me.Panel69.Controls.Add(Me.btn_nonindex_layer_color)
        Me.Panel69.Controls.Add(Me.btn_create_layer_nonindex)
        Me.Panel69.Controls.Add(Me.Label110)
        Me.Panel69.Controls.Add(Me.Label125)
        Me.Panel69.Controls.Add(Me.Label150)
        Me.Panel69.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel69.Location = New System.Drawing.Point(3, 666)
        Me.Panel69.Name = "Panel69"
        Me.Panel69.Size = New System.Drawing.Size(279, 106)
        Me.Panel69.TabIndex = 387
        '
        'Label200
        '
        Me.Label200.AutoSize = True
        Me.Label200.BackColor = System.Drawing.Color.Transparent
        Me.Label200.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label200.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label200.Location = New System.Drawing.Point(39, 75)
        Me.Label200.Name = "Label200"
        Me.Label200.Size = New System.Drawing.Size(103, 15)
        Me.Label200.TabIndex = 514
        Me.Label200.Text = "Transparency (%):"
        '
        'NUD_nonidex_layer_transparency
        '
        Me.NUD_nonidex_layer_transparency.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_nonidex_layer_transparency.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_nonidex_layer_transparency.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_nonidex_layer_transparency.Location = New System.Drawing.Point(146, 73)
        Me.NUD_nonidex_layer_transparency.Name = "NUD_nonidex_layer_transparency"
        Me.NUD_nonidex_layer_transparency.Size = New System.Drawing.Size(51, 20)
        Me.NUD_nonidex_layer_transparency.TabIndex = 513
        Me.NUD_nonidex_layer_transparency.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_nonidex_layer_transparency.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'btn_nonindex_layer_color
        '
        Me.btn_nonindex_layer_color.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_nonindex_layer_color.Location = New System.Drawing.Point(146, 47)
        Me.btn_nonindex_layer_color.Name = "btn_nonindex_layer_color"
        Me.btn_nonindex_layer_color.Size = New System.Drawing.Size(51, 20)
        Me.btn_nonindex_layer_color.TabIndex = 263
        Me.btn_nonindex_layer_color.UseVisualStyleBackColor = False
        '
        'btn_create_layer_nonindex
        '
        Me.btn_create_layer_nonindex.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_create_layer_nonindex.BackgroundImage = CType(resources.GetObject("btn_create_layer_nonindex.BackgroundImage"), System.Drawing.Image)
        Me.btn_create_layer_nonindex.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_create_layer_nonindex.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_create_layer_nonindex.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_create_layer_nonindex.FlatAppearance.BorderSize = 0
        Me.btn_create_layer_nonindex.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_create_layer_nonindex.Location = New System.Drawing.Point(255, 19)
        Me.btn_create_layer_nonindex.Name = "btn_create_layer_nonindex"
        Me.btn_create_layer_nonindex.Size = New System.Drawing.Size(24, 87)
        Me.btn_create_layer_nonindex.TabIndex = 122
        Me.btn_create_layer_nonindex.UseVisualStyleBackColor = False
        '
        'Label110
        '
        Me.Label110.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label110.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label110.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label110.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label110.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label110.Location = New System.Drawing.Point(0, 0)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(279, 19)
        Me.Label110.TabIndex = 42
        Me.Label110.Text = "Non-Indexed"
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.BackColor = System.Drawing.Color.Transparent
        Me.Label125.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label125.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label125.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label125.Location = New System.Drawing.Point(15, 27)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(198, 15)
        Me.Label125.TabIndex = 131
        Me.Label125.Text = "Create Layer of non-indexed pixels"
        '
        'Label150
        '
        Me.Label150.AutoSize = True
        Me.Label150.BackColor = System.Drawing.Color.Transparent
        Me.Label150.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label150.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label150.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label150.Location = New System.Drawing.Point(101, 52)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(39, 15)
        Me.Label150.TabIndex = 131
        Me.Label150.Text = "Color:"
        '
        'Panel31
        '
        Me.Panel31.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel31.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel31.Controls.Add(Me.btn_noiseadv)
        Me.Panel31.Controls.Add(Me.Label128)
        Me.Panel31.Controls.Add(Me.btn_noisered)
        Me.Panel31.Controls.Add(Me.Label135)
        Me.Panel31.Controls.Add(Me.Label129)
        Me.Panel31.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel31.Location = New System.Drawing.Point(3, 3)
        Me.Panel31.Name = "Panel31"
        Me.Panel31.Size = New System.Drawing.Size(279, 123)
        Me.Panel31.TabIndex = 381
        '
        'btn_noiseadv
        '
        Me.btn_noiseadv.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_noiseadv.BackgroundImage = My.Resources.Resources.eye_plus_bleu
        Me.btn_noiseadv.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_noiseadv.FlatAppearance.BorderSize = 0
        Me.btn_noiseadv.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_noiseadv.Location = New System.Drawing.Point(176, 32)
        Me.btn_noiseadv.Name = "btn_noiseadv"
        Me.btn_noiseadv.Size = New System.Drawing.Size(60, 60)
        Me.btn_noiseadv.TabIndex = 124
        Me.btn_noiseadv.UseVisualStyleBackColor = False
        Me.btn_noiseadv.Visible = False
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.BackColor = System.Drawing.Color.Transparent
        Me.Label128.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label128.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label128.Location = New System.Drawing.Point(176, 95)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(61, 15)
        Me.Label128.TabIndex = 88
        Me.Label128.Text = "Advanced"
        Me.Label128.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label128.Visible = False
        '
        'btn_noisered
        '
        Me.btn_noisered.BackColor = System.Drawing.Color.Transparent
        Me.btn_noisered.BackgroundImage = My.Resources.Resources.eye_bleu
        Me.btn_noisered.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_noisered.FlatAppearance.BorderSize = 0
        Me.btn_noisered.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_noisered.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_noisered.Location = New System.Drawing.Point(95, 26)
        Me.btn_noisered.Name = "btn_noisered"
        Me.btn_noisered.Size = New System.Drawing.Size(60, 60)
        Me.btn_noisered.TabIndex = 124
        Me.btn_noisered.UseVisualStyleBackColor = False
        '
        'Label135
        '
        Me.Label135.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label135.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label135.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label135.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte), True)
        Me.Label135.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label135.Location = New System.Drawing.Point(0, 0)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(279, 19)
        Me.Label135.TabIndex = 42
        Me.Label135.Text = "Corrections"
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.BackColor = System.Drawing.Color.Transparent
        Me.Label129.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label129.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label129.Location = New System.Drawing.Point(92, 89)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(66, 15)
        Me.Label129.TabIndex = 88
        Me.Label129.Text = "Noise Red."
        Me.Label129.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel74
        '
        Me.Panel74.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel74.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel74.Controls.Add(Me.TB_dataset_name_clusters)
        Me.Panel74.Controls.Add(Me.Label368)
        Me.Panel74.Controls.Add(Me.btn_nullify_clusters)
        Me.Panel74.Controls.Add(Me.Label372)
        Me.Panel74.Controls.Add(Me.NUD_cluster)
        Me.Panel74.Controls.Add(Me.Label375)
        Me.Panel74.Controls.Add(Me.Label361)
        Me.Panel74.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel74.Location = New System.Drawing.Point(3, 132)
        Me.Panel74.Name = "Panel74"
        Me.Panel74.Size = New System.Drawing.Size(279, 88)
        Me.Panel74.TabIndex = 386
        '
        'TB_dataset_name_clusters
        '
        Me.TB_dataset_name_clusters.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_dataset_name_clusters.Enabled = False
        Me.TB_dataset_name_clusters.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_dataset_name_clusters.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_dataset_name_clusters.Location = New System.Drawing.Point(134, 57)
        Me.TB_dataset_name_clusters.Name = "TB_dataset_name_clusters"
        Me.TB_dataset_name_clusters.Size = New System.Drawing.Size(117, 20)
        Me.TB_dataset_name_clusters.TabIndex = 157
        Me.TB_dataset_name_clusters.Text = "Data-Clusters"
        Me.TB_dataset_name_clusters.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label368
        '
        Me.Label368.AutoSize = True
        Me.Label368.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label368.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label368.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label368.Location = New System.Drawing.Point(5, 60)
        Me.Label368.Name = "Label368"
        Me.Label368.Size = New System.Drawing.Size(128, 15)
        Me.Label368.TabIndex = 156
        Me.Label368.Text = "Output Dataset Name"
        '
        'btn_nullify_clusters
        '
        Me.btn_nullify_clusters.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_nullify_clusters.BackgroundImage = CType(resources.GetObject("btn_nullify_clusters.BackgroundImage"), System.Drawing.Image)
        Me.btn_nullify_clusters.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_nullify_clusters.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_nullify_clusters.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_nullify_clusters.FlatAppearance.BorderSize = 0
        Me.btn_nullify_clusters.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_nullify_clusters.Location = New System.Drawing.Point(255, 19)
        Me.btn_nullify_clusters.Name = "btn_nullify_clusters"
        Me.btn_nullify_clusters.Size = New System.Drawing.Size(24, 69)
        Me.btn_nullify_clusters.TabIndex = 122
        Me.btn_nullify_clusters.UseVisualStyleBackColor = False
        '
        'Label372
        '
        Me.Label372.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label372.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label372.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label372.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label372.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label372.Location = New System.Drawing.Point(0, 0)
        Me.Label372.Name = "Label372"
        Me.Label372.Size = New System.Drawing.Size(279, 19)
        Me.Label372.TabIndex = 42
        Me.Label372.Text = "Orientation Filtres"
        '
        'NUD_cluster
        '
        Me.NUD_cluster.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_cluster.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_cluster.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_cluster.Location = New System.Drawing.Point(124, 29)
        Me.NUD_cluster.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_cluster.Name = "NUD_cluster"
        Me.NUD_cluster.Size = New System.Drawing.Size(47, 20)
        Me.NUD_cluster.TabIndex = 130
        Me.NUD_cluster.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_cluster.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label375
        '
        Me.Label375.AutoSize = True
        Me.Label375.BackColor = System.Drawing.Color.Transparent
        Me.Label375.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label375.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label375.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label375.Location = New System.Drawing.Point(178, 31)
        Me.Label375.Name = "Label375"
        Me.Label375.Size = New System.Drawing.Size(39, 15)
        Me.Label375.TabIndex = 131
        Me.Label375.Text = "pixels"
        '
        'Label361
        '
        Me.Label361.AutoSize = True
        Me.Label361.BackColor = System.Drawing.Color.Transparent
        Me.Label361.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label361.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label361.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label361.Location = New System.Drawing.Point(15, 31)
        Me.Label361.Name = "Label361"
        Me.Label361.Size = New System.Drawing.Size(105, 15)
        Me.Label361.TabIndex = 131
        Me.Label361.Text = "Nullify clusters <="
        '
        'Panel32
        '
        Me.Panel32.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel32.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel32.Controls.Add(Me.TB_dataset_name_filtres)
        Me.Panel32.Controls.Add(Me.Label369)
        Me.Panel32.Controls.Add(Me.Label130)
        Me.Panel32.Controls.Add(Me.RB_Kuwahara_Filtre)
        Me.Panel32.Controls.Add(Me.Label131)
        Me.Panel32.Controls.Add(Me.NUD_maxanglefiltre)
        Me.Panel32.Controls.Add(Me.RB_Low_Filtre)
        Me.Panel32.Controls.Add(Me.RB_Kuwahara_Filtre_short)
        Me.Panel32.Controls.Add(Me.RB_High_filtre)
        Me.Panel32.Controls.Add(Me.NUD_iterations_filtre)
        Me.Panel32.Controls.Add(Me.RB_Kernel_Filtre)
        Me.Panel32.Controls.Add(Me.RB_Median_flitre)
        Me.Panel32.Controls.Add(Me.btn_filtres_orientation)
        Me.Panel32.Controls.Add(Me.Label134)
        Me.Panel32.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel32.Location = New System.Drawing.Point(3, 455)
        Me.Panel32.Name = "Panel32"
        Me.Panel32.Size = New System.Drawing.Size(279, 205)
        Me.Panel32.TabIndex = 382
        '
        'TB_dataset_name_filtres
        '
        Me.TB_dataset_name_filtres.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_dataset_name_filtres.Enabled = False
        Me.TB_dataset_name_filtres.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_dataset_name_filtres.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_dataset_name_filtres.Location = New System.Drawing.Point(134, 178)
        Me.TB_dataset_name_filtres.Name = "TB_dataset_name_filtres"
        Me.TB_dataset_name_filtres.Size = New System.Drawing.Size(117, 20)
        Me.TB_dataset_name_filtres.TabIndex = 159
        Me.TB_dataset_name_filtres.Text = "Data-Filtered"
        Me.TB_dataset_name_filtres.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label369
        '
        Me.Label369.AutoSize = True
        Me.Label369.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label369.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label369.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label369.Location = New System.Drawing.Point(5, 181)
        Me.Label369.Name = "Label369"
        Me.Label369.Size = New System.Drawing.Size(128, 15)
        Me.Label369.TabIndex = 158
        Me.Label369.Text = "Output Dataset Name"
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.BackColor = System.Drawing.Color.Transparent
        Me.Label130.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label130.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label130.Location = New System.Drawing.Point(37, 149)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(88, 15)
        Me.Label130.TabIndex = 88
        Me.Label130.Text = "Max. Angle (°):"
        '
        'RB_Kuwahara_Filtre
        '
        Me.RB_Kuwahara_Filtre.AutoSize = True
        Me.RB_Kuwahara_Filtre.BackColor = System.Drawing.Color.Transparent
        Me.RB_Kuwahara_Filtre.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Kuwahara_Filtre.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Kuwahara_Filtre.Location = New System.Drawing.Point(24, 83)
        Me.RB_Kuwahara_Filtre.Name = "RB_Kuwahara_Filtre"
        Me.RB_Kuwahara_Filtre.Size = New System.Drawing.Size(100, 19)
        Me.RB_Kuwahara_Filtre.TabIndex = 125
        Me.RB_Kuwahara_Filtre.Text = "Kuwahara full"
        Me.RB_Kuwahara_Filtre.UseVisualStyleBackColor = False
        Me.RB_Kuwahara_Filtre.Visible = False
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.BackColor = System.Drawing.Color.Transparent
        Me.Label131.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label131.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label131.Location = New System.Drawing.Point(61, 124)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(64, 15)
        Me.Label131.TabIndex = 88
        Me.Label131.Text = "Iterations:"
        '
        'NUD_maxanglefiltre
        '
        Me.NUD_maxanglefiltre.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_maxanglefiltre.DecimalPlaces = 1
        Me.NUD_maxanglefiltre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_maxanglefiltre.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_maxanglefiltre.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_maxanglefiltre.Location = New System.Drawing.Point(129, 148)
        Me.NUD_maxanglefiltre.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_maxanglefiltre.Name = "NUD_maxanglefiltre"
        Me.NUD_maxanglefiltre.Size = New System.Drawing.Size(60, 20)
        Me.NUD_maxanglefiltre.TabIndex = 59
        Me.NUD_maxanglefiltre.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_maxanglefiltre.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'RB_Low_Filtre
        '
        Me.RB_Low_Filtre.AutoSize = True
        Me.RB_Low_Filtre.BackColor = System.Drawing.Color.Transparent
        Me.RB_Low_Filtre.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Low_Filtre.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Low_Filtre.Location = New System.Drawing.Point(146, 58)
        Me.RB_Low_Filtre.Name = "RB_Low_Filtre"
        Me.RB_Low_Filtre.Size = New System.Drawing.Size(48, 19)
        Me.RB_Low_Filtre.TabIndex = 125
        Me.RB_Low_Filtre.Text = "Low"
        Me.RB_Low_Filtre.UseVisualStyleBackColor = False
        '
        'RB_Kuwahara_Filtre_short
        '
        Me.RB_Kuwahara_Filtre_short.AutoSize = True
        Me.RB_Kuwahara_Filtre_short.BackColor = System.Drawing.Color.Transparent
        Me.RB_Kuwahara_Filtre_short.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Kuwahara_Filtre_short.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Kuwahara_Filtre_short.Location = New System.Drawing.Point(24, 58)
        Me.RB_Kuwahara_Filtre_short.Name = "RB_Kuwahara_Filtre_short"
        Me.RB_Kuwahara_Filtre_short.Size = New System.Drawing.Size(80, 19)
        Me.RB_Kuwahara_Filtre_short.TabIndex = 125
        Me.RB_Kuwahara_Filtre_short.Text = "Kuwahara"
        Me.RB_Kuwahara_Filtre_short.UseVisualStyleBackColor = False
        '
        'RB_High_filtre
        '
        Me.RB_High_filtre.AutoSize = True
        Me.RB_High_filtre.BackColor = System.Drawing.Color.Transparent
        Me.RB_High_filtre.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_High_filtre.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_High_filtre.Location = New System.Drawing.Point(146, 33)
        Me.RB_High_filtre.Name = "RB_High_filtre"
        Me.RB_High_filtre.Size = New System.Drawing.Size(50, 19)
        Me.RB_High_filtre.TabIndex = 125
        Me.RB_High_filtre.Text = "High"
        Me.RB_High_filtre.UseVisualStyleBackColor = False
        '
        'NUD_iterations_filtre
        '
        Me.NUD_iterations_filtre.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_iterations_filtre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_iterations_filtre.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_iterations_filtre.Location = New System.Drawing.Point(129, 119)
        Me.NUD_iterations_filtre.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_iterations_filtre.Name = "NUD_iterations_filtre"
        Me.NUD_iterations_filtre.Size = New System.Drawing.Size(60, 20)
        Me.NUD_iterations_filtre.TabIndex = 59
        Me.NUD_iterations_filtre.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_iterations_filtre.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'RB_Kernel_Filtre
        '
        Me.RB_Kernel_Filtre.AutoSize = True
        Me.RB_Kernel_Filtre.BackColor = System.Drawing.Color.Transparent
        Me.RB_Kernel_Filtre.Checked = True
        Me.RB_Kernel_Filtre.FlatAppearance.BorderSize = 0
        Me.RB_Kernel_Filtre.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Kernel_Filtre.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Kernel_Filtre.Location = New System.Drawing.Point(24, 33)
        Me.RB_Kernel_Filtre.Name = "RB_Kernel_Filtre"
        Me.RB_Kernel_Filtre.Size = New System.Drawing.Size(62, 19)
        Me.RB_Kernel_Filtre.TabIndex = 125
        Me.RB_Kernel_Filtre.TabStop = True
        Me.RB_Kernel_Filtre.Text = "Kernel"
        Me.RB_Kernel_Filtre.UseVisualStyleBackColor = False
        '
        'RB_Median_flitre
        '
        Me.RB_Median_flitre.AutoSize = True
        Me.RB_Median_flitre.BackColor = System.Drawing.Color.Transparent
        Me.RB_Median_flitre.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Median_flitre.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Median_flitre.Location = New System.Drawing.Point(146, 83)
        Me.RB_Median_flitre.Name = "RB_Median_flitre"
        Me.RB_Median_flitre.Size = New System.Drawing.Size(66, 19)
        Me.RB_Median_flitre.TabIndex = 125
        Me.RB_Median_flitre.Text = "Median"
        Me.RB_Median_flitre.UseVisualStyleBackColor = False
        '
        'btn_filtres_orientation
        '
        Me.btn_filtres_orientation.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_filtres_orientation.BackgroundImage = CType(resources.GetObject("btn_filtres_orientation.BackgroundImage"), System.Drawing.Image)
        Me.btn_filtres_orientation.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_filtres_orientation.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_filtres_orientation.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_filtres_orientation.FlatAppearance.BorderSize = 0
        Me.btn_filtres_orientation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_filtres_orientation.Location = New System.Drawing.Point(255, 19)
        Me.btn_filtres_orientation.Name = "btn_filtres_orientation"
        Me.btn_filtres_orientation.Size = New System.Drawing.Size(24, 186)
        Me.btn_filtres_orientation.TabIndex = 122
        Me.btn_filtres_orientation.UseVisualStyleBackColor = False
        '
        'Label134
        '
        Me.Label134.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label134.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label134.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label134.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label134.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label134.Location = New System.Drawing.Point(0, 0)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(279, 19)
        Me.Label134.TabIndex = 42
        Me.Label134.Text = "Orientation Filtres"
        '
        'Panel30
        '
        Me.Panel30.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel30.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel30.Controls.Add(Me.TB_dataset_name_phase)
        Me.Panel30.Controls.Add(Me.Label370)
        Me.Panel30.Controls.Add(Me.Label334)
        Me.Panel30.Controls.Add(Me.CB_custom_change_phases)
        Me.Panel30.Controls.Add(Me.Label121)
        Me.Panel30.Controls.Add(Me.btn_manuel)
        Me.Panel30.Controls.Add(Me.btnsavephase)
        Me.Panel30.Controls.Add(Me.btn_changephase)
        Me.Panel30.Controls.Add(Me.Label120)
        Me.Panel30.Controls.Add(Me.Label127)
        Me.Panel30.Controls.Add(Me.NUD_everyini)
        Me.Panel30.Controls.Add(Me.NUD_everyto)
        Me.Panel30.Controls.Add(Me.Label122)
        Me.Panel30.Controls.Add(Me.Label123)
        Me.Panel30.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel30.Location = New System.Drawing.Point(3, 235)
        Me.Panel30.Name = "Panel30"
        Me.Panel30.Size = New System.Drawing.Size(279, 214)
        Me.Panel30.TabIndex = 385
        '
        'TB_dataset_name_phase
        '
        Me.TB_dataset_name_phase.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_dataset_name_phase.Enabled = False
        Me.TB_dataset_name_phase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_dataset_name_phase.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_dataset_name_phase.Location = New System.Drawing.Point(134, 188)
        Me.TB_dataset_name_phase.Name = "TB_dataset_name_phase"
        Me.TB_dataset_name_phase.Size = New System.Drawing.Size(117, 20)
        Me.TB_dataset_name_phase.TabIndex = 410
        Me.TB_dataset_name_phase.Text = "Phases Changed"
        Me.TB_dataset_name_phase.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label370
        '
        Me.Label370.AutoSize = True
        Me.Label370.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label370.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label370.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label370.Location = New System.Drawing.Point(5, 191)
        Me.Label370.Name = "Label370"
        Me.Label370.Size = New System.Drawing.Size(128, 15)
        Me.Label370.TabIndex = 409
        Me.Label370.Text = "Output Dataset Name"
        '
        'Label334
        '
        Me.Label334.BackColor = System.Drawing.Color.Transparent
        Me.Label334.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label334.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label334.Location = New System.Drawing.Point(7, 126)
        Me.Label334.Name = "Label334"
        Me.Label334.Size = New System.Drawing.Size(166, 54)
        Me.Label334.TabIndex = 408
        Me.Label334.Text = "Pick points on your map to draw a shape, phases will be changed inside the shape"
        Me.Label334.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CB_custom_change_phases
        '
        Me.CB_custom_change_phases.AutoSize = True
        Me.CB_custom_change_phases.BackColor = System.Drawing.Color.Transparent
        Me.CB_custom_change_phases.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_custom_change_phases.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_custom_change_phases.Location = New System.Drawing.Point(9, 108)
        Me.CB_custom_change_phases.Name = "CB_custom_change_phases"
        Me.CB_custom_change_phases.Size = New System.Drawing.Size(128, 19)
        Me.CB_custom_change_phases.TabIndex = 407
        Me.CB_custom_change_phases.Text = "Within Free Shape"
        Me.CB_custom_change_phases.UseVisualStyleBackColor = False
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.BackColor = System.Drawing.Color.Transparent
        Me.Label121.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label121.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label121.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label121.Location = New System.Drawing.Point(188, 164)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(33, 15)
        Me.Label121.TabIndex = 134
        Me.Label121.Text = "Save"
        '
        'btn_manuel
        '
        Me.btn_manuel.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_manuel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_manuel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_manuel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_manuel.ForeColor = System.Drawing.Color.White
        Me.btn_manuel.Location = New System.Drawing.Point(61, 64)
        Me.btn_manuel.Name = "btn_manuel"
        Me.btn_manuel.Size = New System.Drawing.Size(21, 20)
        Me.btn_manuel.TabIndex = 136
        Me.btn_manuel.UseVisualStyleBackColor = False
        Me.btn_manuel.Visible = False
        '
        'btnsavephase
        '
        Me.btnsavephase.BackColor = System.Drawing.Color.Transparent
        Me.btnsavephase.BackgroundImage = My.Resources.Resources.floppy_disk_bleu
        Me.btnsavephase.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnsavephase.FlatAppearance.BorderSize = 0
        Me.btnsavephase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnsavephase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnsavephase.ForeColor = System.Drawing.Color.White
        Me.btnsavephase.Location = New System.Drawing.Point(174, 100)
        Me.btnsavephase.Name = "btnsavephase"
        Me.btnsavephase.Size = New System.Drawing.Size(60, 60)
        Me.btnsavephase.TabIndex = 133
        Me.btnsavephase.UseVisualStyleBackColor = False
        '
        'btn_changephase
        '
        Me.btn_changephase.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_changephase.BackgroundImage = CType(resources.GetObject("btn_changephase.BackgroundImage"), System.Drawing.Image)
        Me.btn_changephase.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_changephase.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_changephase.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_changephase.FlatAppearance.BorderSize = 0
        Me.btn_changephase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_changephase.Location = New System.Drawing.Point(255, 19)
        Me.btn_changephase.Name = "btn_changephase"
        Me.btn_changephase.Size = New System.Drawing.Size(24, 195)
        Me.btn_changephase.TabIndex = 122
        Me.btn_changephase.UseVisualStyleBackColor = False
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.BackColor = System.Drawing.Color.Transparent
        Me.Label120.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label120.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label120.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label120.Location = New System.Drawing.Point(9, 67)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(47, 15)
        Me.Label120.TabIndex = 135
        Me.Label120.Text = "Manual"
        Me.Label120.Visible = False
        '
        'Label127
        '
        Me.Label127.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label127.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label127.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label127.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label127.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label127.Location = New System.Drawing.Point(0, 0)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(279, 19)
        Me.Label127.TabIndex = 42
        Me.Label127.Text = "Change Phases"
        '
        'NUD_everyini
        '
        Me.NUD_everyini.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_everyini.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_everyini.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_everyini.Location = New System.Drawing.Point(183, 37)
        Me.NUD_everyini.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_everyini.Name = "NUD_everyini"
        Me.NUD_everyini.Size = New System.Drawing.Size(47, 20)
        Me.NUD_everyini.TabIndex = 130
        Me.NUD_everyini.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_everyini.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_everyto
        '
        Me.NUD_everyto.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_everyto.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_everyto.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_everyto.Location = New System.Drawing.Point(183, 67)
        Me.NUD_everyto.Name = "NUD_everyto"
        Me.NUD_everyto.Size = New System.Drawing.Size(47, 20)
        Me.NUD_everyto.TabIndex = 129
        Me.NUD_everyto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_everyto.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.BackColor = System.Drawing.Color.Transparent
        Me.Label122.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label122.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label122.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label122.Location = New System.Drawing.Point(118, 68)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(59, 15)
        Me.Label122.TabIndex = 131
        Me.Label122.Text = "to phases"
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.BackColor = System.Drawing.Color.Transparent
        Me.Label123.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label123.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label123.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label123.Location = New System.Drawing.Point(11, 40)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(166, 15)
        Me.Label123.TabIndex = 131
        Me.Label123.Text = "Change every pixels of phase"
        '
        'Orientations
        '
        Me.Orientations.AutoScroll = True
        Me.Orientations.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Orientations.Controls.Add(Me.Panel73)
        Me.Orientations.Controls.Add(Me.Panel8)
        Me.Orientations.Controls.Add(Me.Panel_IPF_Color_Codes)
        Me.Orientations.Location = New System.Drawing.Point(4, 22)
        Me.Orientations.Margin = New System.Windows.Forms.Padding(0)
        Me.Orientations.Name = "Orientations"
        Me.Orientations.Size = New System.Drawing.Size(304, 866)
        Me.Orientations.TabIndex = 4
        Me.Orientations.Text = "Orientations"
        '
        'Panel73
        '
        Me.Panel73.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel73.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel73.Controls.Add(Me.lbl_phasename_dirangle)
        Me.Panel73.Controls.Add(Me.CB_all_phase_dirangle)
        Me.Panel73.Controls.Add(Me.NUD_phase_dirangle)
        Me.Panel73.Controls.Add(Me.Label300)
        Me.Panel73.Controls.Add(Me.NUD_AngleAxisMap_Max)
        Me.Panel73.Controls.Add(Me.NUD_angleaxis_Z)
        Me.Panel73.Controls.Add(Me.Label260)
        Me.Panel73.Controls.Add(Me.NUD_angleaxis_X)
        Me.Panel73.Controls.Add(Me.NUD_AngleAxisMap_Min)
        Me.Panel73.Controls.Add(Me.btn_colorbar_AngleAxisMap)
        Me.Panel73.Controls.Add(Me.NUD_angleaxis_W)
        Me.Panel73.Controls.Add(Me.CB_customscale_AngleAxisMap)
        Me.Panel73.Controls.Add(Me.NUD_angleaxis_U)
        Me.Panel73.Controls.Add(Me.btn_plot_AngleAxis)
        Me.Panel73.Controls.Add(Me.NUD_angleaxis_Y)
        Me.Panel73.Controls.Add(Me.Label292)
        Me.Panel73.Controls.Add(Me.Label291)
        Me.Panel73.Controls.Add(Me.NUD_angleaxis_V)
        Me.Panel73.Controls.Add(Me.Label264)
        Me.Panel73.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel73.Location = New System.Drawing.Point(3, 155)
        Me.Panel73.Name = "Panel73"
        Me.Panel73.Size = New System.Drawing.Size(279, 177)
        Me.Panel73.TabIndex = 388
        '
        'lbl_phasename_dirangle
        '
        Me.lbl_phasename_dirangle.AutoSize = True
        Me.lbl_phasename_dirangle.BackColor = System.Drawing.Color.Transparent
        Me.lbl_phasename_dirangle.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_phasename_dirangle.ForeColor = System.Drawing.Color.OrangeRed
        Me.lbl_phasename_dirangle.Location = New System.Drawing.Point(75, 105)
        Me.lbl_phasename_dirangle.Name = "lbl_phasename_dirangle"
        Me.lbl_phasename_dirangle.Size = New System.Drawing.Size(82, 15)
        Me.lbl_phasename_dirangle.TabIndex = 478
        Me.lbl_phasename_dirangle.Text = "Phase Name 1"
        Me.lbl_phasename_dirangle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CB_all_phase_dirangle
        '
        Me.CB_all_phase_dirangle.AutoSize = True
        Me.CB_all_phase_dirangle.BackColor = System.Drawing.Color.Transparent
        Me.CB_all_phase_dirangle.Checked = True
        Me.CB_all_phase_dirangle.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_all_phase_dirangle.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_all_phase_dirangle.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_all_phase_dirangle.Location = New System.Drawing.Point(134, 83)
        Me.CB_all_phase_dirangle.Name = "CB_all_phase_dirangle"
        Me.CB_all_phase_dirangle.Size = New System.Drawing.Size(80, 19)
        Me.CB_all_phase_dirangle.TabIndex = 163
        Me.CB_all_phase_dirangle.Text = "All Phases"
        Me.CB_all_phase_dirangle.UseVisualStyleBackColor = False
        '
        'NUD_phase_dirangle
        '
        Me.NUD_phase_dirangle.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_phase_dirangle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_phase_dirangle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_phase_dirangle.Location = New System.Drawing.Point(79, 83)
        Me.NUD_phase_dirangle.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_phase_dirangle.Name = "NUD_phase_dirangle"
        Me.NUD_phase_dirangle.Size = New System.Drawing.Size(47, 20)
        Me.NUD_phase_dirangle.TabIndex = 161
        Me.NUD_phase_dirangle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_phase_dirangle.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label300
        '
        Me.Label300.AutoSize = True
        Me.Label300.BackColor = System.Drawing.Color.Transparent
        Me.Label300.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label300.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label300.Location = New System.Drawing.Point(34, 85)
        Me.Label300.Name = "Label300"
        Me.Label300.Size = New System.Drawing.Size(42, 15)
        Me.Label300.TabIndex = 162
        Me.Label300.Text = "Phase:"
        '
        'NUD_AngleAxisMap_Max
        '
        Me.NUD_AngleAxisMap_Max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_AngleAxisMap_Max.DecimalPlaces = 1
        Me.NUD_AngleAxisMap_Max.Enabled = False
        Me.NUD_AngleAxisMap_Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_AngleAxisMap_Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_AngleAxisMap_Max.Location = New System.Drawing.Point(175, 150)
        Me.NUD_AngleAxisMap_Max.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_AngleAxisMap_Max.Name = "NUD_AngleAxisMap_Max"
        Me.NUD_AngleAxisMap_Max.Size = New System.Drawing.Size(55, 20)
        Me.NUD_AngleAxisMap_Max.TabIndex = 156
        Me.NUD_AngleAxisMap_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_AngleAxisMap_Max.Value = New Decimal(New Integer() {90, 0, 0, 0})
        '
        'NUD_angleaxis_Z
        '
        Me.NUD_angleaxis_Z.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_angleaxis_Z.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_angleaxis_Z.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_angleaxis_Z.Location = New System.Drawing.Point(183, 31)
        Me.NUD_angleaxis_Z.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_angleaxis_Z.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_angleaxis_Z.Name = "NUD_angleaxis_Z"
        Me.NUD_angleaxis_Z.Size = New System.Drawing.Size(47, 20)
        Me.NUD_angleaxis_Z.TabIndex = 160
        Me.NUD_angleaxis_Z.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_angleaxis_Z.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label260
        '
        Me.Label260.AutoSize = True
        Me.Label260.BackColor = System.Drawing.Color.Transparent
        Me.Label260.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label260.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label260.Location = New System.Drawing.Point(22, 126)
        Me.Label260.Name = "Label260"
        Me.Label260.Size = New System.Drawing.Size(54, 15)
        Me.Label260.TabIndex = 152
        Me.Label260.Text = "Colorbar"
        '
        'NUD_angleaxis_X
        '
        Me.NUD_angleaxis_X.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_angleaxis_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_angleaxis_X.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_angleaxis_X.Location = New System.Drawing.Point(79, 31)
        Me.NUD_angleaxis_X.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_angleaxis_X.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_angleaxis_X.Name = "NUD_angleaxis_X"
        Me.NUD_angleaxis_X.Size = New System.Drawing.Size(47, 20)
        Me.NUD_angleaxis_X.TabIndex = 159
        Me.NUD_angleaxis_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_AngleAxisMap_Min
        '
        Me.NUD_AngleAxisMap_Min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_AngleAxisMap_Min.DecimalPlaces = 1
        Me.NUD_AngleAxisMap_Min.Enabled = False
        Me.NUD_AngleAxisMap_Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_AngleAxisMap_Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_AngleAxisMap_Min.Location = New System.Drawing.Point(111, 150)
        Me.NUD_AngleAxisMap_Min.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_AngleAxisMap_Min.Name = "NUD_AngleAxisMap_Min"
        Me.NUD_AngleAxisMap_Min.Size = New System.Drawing.Size(55, 20)
        Me.NUD_AngleAxisMap_Min.TabIndex = 155
        Me.NUD_AngleAxisMap_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btn_colorbar_AngleAxisMap
        '
        Me.btn_colorbar_AngleAxisMap.Location = New System.Drawing.Point(78, 124)
        Me.btn_colorbar_AngleAxisMap.Name = "btn_colorbar_AngleAxisMap"
        Me.btn_colorbar_AngleAxisMap.Size = New System.Drawing.Size(153, 19)
        Me.btn_colorbar_AngleAxisMap.TabIndex = 154
        Me.btn_colorbar_AngleAxisMap.UseVisualStyleBackColor = True
        '
        'NUD_angleaxis_W
        '
        Me.NUD_angleaxis_W.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_angleaxis_W.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_angleaxis_W.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_angleaxis_W.Location = New System.Drawing.Point(183, 57)
        Me.NUD_angleaxis_W.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_angleaxis_W.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_angleaxis_W.Name = "NUD_angleaxis_W"
        Me.NUD_angleaxis_W.Size = New System.Drawing.Size(47, 20)
        Me.NUD_angleaxis_W.TabIndex = 160
        Me.NUD_angleaxis_W.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_angleaxis_W.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CB_customscale_AngleAxisMap
        '
        Me.CB_customscale_AngleAxisMap.AutoSize = True
        Me.CB_customscale_AngleAxisMap.BackColor = System.Drawing.Color.Transparent
        Me.CB_customscale_AngleAxisMap.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_customscale_AngleAxisMap.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_customscale_AngleAxisMap.Location = New System.Drawing.Point(25, 150)
        Me.CB_customscale_AngleAxisMap.Name = "CB_customscale_AngleAxisMap"
        Me.CB_customscale_AngleAxisMap.Size = New System.Drawing.Size(80, 19)
        Me.CB_customscale_AngleAxisMap.TabIndex = 153
        Me.CB_customscale_AngleAxisMap.Text = "Min / Max"
        Me.CB_customscale_AngleAxisMap.UseVisualStyleBackColor = False
        '
        'NUD_angleaxis_U
        '
        Me.NUD_angleaxis_U.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_angleaxis_U.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_angleaxis_U.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_angleaxis_U.Location = New System.Drawing.Point(79, 57)
        Me.NUD_angleaxis_U.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_angleaxis_U.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_angleaxis_U.Name = "NUD_angleaxis_U"
        Me.NUD_angleaxis_U.Size = New System.Drawing.Size(47, 20)
        Me.NUD_angleaxis_U.TabIndex = 159
        Me.NUD_angleaxis_U.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_angleaxis_U.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btn_plot_AngleAxis
        '
        Me.btn_plot_AngleAxis.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_plot_AngleAxis.BackgroundImage = CType(resources.GetObject("btn_plot_AngleAxis.BackgroundImage"), System.Drawing.Image)
        Me.btn_plot_AngleAxis.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_plot_AngleAxis.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_plot_AngleAxis.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_plot_AngleAxis.FlatAppearance.BorderSize = 0
        Me.btn_plot_AngleAxis.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_plot_AngleAxis.Location = New System.Drawing.Point(255, 19)
        Me.btn_plot_AngleAxis.Name = "btn_plot_AngleAxis"
        Me.btn_plot_AngleAxis.Size = New System.Drawing.Size(24, 158)
        Me.btn_plot_AngleAxis.TabIndex = 122
        Me.btn_plot_AngleAxis.UseVisualStyleBackColor = False
        '
        'NUD_angleaxis_Y
        '
        Me.NUD_angleaxis_Y.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_angleaxis_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_angleaxis_Y.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_angleaxis_Y.Location = New System.Drawing.Point(132, 31)
        Me.NUD_angleaxis_Y.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_angleaxis_Y.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_angleaxis_Y.Name = "NUD_angleaxis_Y"
        Me.NUD_angleaxis_Y.Size = New System.Drawing.Size(47, 20)
        Me.NUD_angleaxis_Y.TabIndex = 158
        Me.NUD_angleaxis_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label292
        '
        Me.Label292.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label292.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label292.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label292.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label292.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label292.Location = New System.Drawing.Point(0, 0)
        Me.Label292.Name = "Label292"
        Me.Label292.Size = New System.Drawing.Size(279, 19)
        Me.Label292.TabIndex = 42
        Me.Label292.Text = "Sample/Crystal Directions Angle"
        '
        'Label291
        '
        Me.Label291.AutoSize = True
    End Sub

End Class
