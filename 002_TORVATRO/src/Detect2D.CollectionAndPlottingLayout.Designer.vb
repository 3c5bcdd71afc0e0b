Partial Class Detect2D
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim ChartArea8 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series36 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        '
        'NUD_gamInf_1
        '
        Me.NUD_gamInf_1.Name = "NUD_gamInf_1"
        Me.NUD_gamInf_1.Size = New System.Drawing.Size(55, 20)
        Me.NUD_gamInf_1.TabIndex = 311
        Me.NUD_gamInf_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_gamInf_1, "Gamma lower bound of the integration (°)")
        Me.NUD_gamInf_1.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'NUD_pic_sta_1
        '
        Me.NUD_pic_sta_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_1.DecimalPlaces = 2
        Me.NUD_pic_sta_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_1.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_pic_sta_1.Location = New System.Drawing.Point(39, 2)
        Me.NUD_pic_sta_1.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_pic_sta_1.Name = "NUD_pic_sta_1"
        Me.NUD_pic_sta_1.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_1.TabIndex = 311
        Me.NUD_pic_sta_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_pic_sta_1, "2Theta lower bound of the integration (°)")
        Me.NUD_pic_sta_1.Value = New Decimal(New Integer() {63, 0, 0, 0})
        '
        'NUD_gamSup_1
        '
        Me.NUD_gamSup_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_gamSup_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_gamSup_1.DecimalPlaces = 1
        Me.NUD_gamSup_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_gamSup_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_gamSup_1.Location = New System.Drawing.Point(368, 2)
        Me.NUD_gamSup_1.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_gamSup_1.Name = "NUD_gamSup_1"
        Me.NUD_gamSup_1.Size = New System.Drawing.Size(55, 20)
        Me.NUD_gamSup_1.TabIndex = 311
        Me.NUD_gamSup_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_gamSup_1, "Gamma upper bound of the integration (°)")
        Me.NUD_gamSup_1.Value = New Decimal(New Integer() {nbe_case_max, 0, 0, 0})
        '
        'Pan_0
        '
        Me.Pan_0.Controls.Add(Me.lbl_0)
        Me.Pan_0.Controls.Add(Me.Button1)
        Me.Pan_0.Controls.Add(Me.NUD_pic_end_0)
        Me.Pan_0.Controls.Add(Me.NUD_Ph_0)
        Me.Pan_0.Controls.Add(Me.NUD_l_0)
        Me.Pan_0.Controls.Add(Me.NUD_k_0)
        Me.Pan_0.Controls.Add(Me.NUD_h_0)
        Me.Pan_0.Controls.Add(Me.NUD_gamInf_0)
        Me.Pan_0.Controls.Add(Me.NUD_gamSup_0)
        Me.Pan_0.Controls.Add(Me.NUD_pic_sta_0)
        Me.Pan_0.Location = New System.Drawing.Point(5, 102)
        Me.Pan_0.Name = "Pan_0"
        Me.Pan_0.Size = New System.Drawing.Size(472, 25)
        Me.Pan_0.TabIndex = 351
        '
        'lbl_0
        '
        Me.lbl_0.AutoSize = True
        Me.lbl_0.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_0.Location = New System.Drawing.Point(3, 6)
        Me.lbl_0.Name = "lbl_0"
        Me.lbl_0.Size = New System.Drawing.Size(16, 13)
        Me.lbl_0.TabIndex = 314
        Me.lbl_0.Text = "1:"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Silver
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Location = New System.Drawing.Point(20, 7)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(10, 10)
        Me.Button1.TabIndex = 317
        Me.ToolTip1.SetToolTip(Me.Button1, "Change the color of the 2Theta integration limits")
        Me.Button1.UseVisualStyleBackColor = False
        '
        'NUD_pic_end_0
        '
        Me.NUD_pic_end_0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_end_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_end_0.DecimalPlaces = 2
        Me.NUD_pic_end_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_end_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_end_0.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_pic_end_0.Location = New System.Drawing.Point(102, 2)
        Me.NUD_pic_end_0.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_pic_end_0.Name = "NUD_pic_end_0"
        Me.NUD_pic_end_0.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_end_0.TabIndex = 311
        Me.NUD_pic_end_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_pic_end_0, "2Theta upper bound of the integration (°)")
        Me.NUD_pic_end_0.Value = New Decimal(New Integer() {61, 0, 0, 0})
        '
        'NUD_Ph_0
        '
        Me.NUD_Ph_0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Ph_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Ph_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Ph_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Ph_0.Location = New System.Drawing.Point(431, 2)
        Me.NUD_Ph_0.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Ph_0.Name = "NUD_Ph_0"
        Me.NUD_Ph_0.Size = New System.Drawing.Size(34, 20)
        Me.NUD_Ph_0.TabIndex = 138
        Me.NUD_Ph_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_Ph_0, "Phase ID")
        '
        'NUD_l_0
        '
        Me.NUD_l_0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_l_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_l_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_l_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_l_0.Location = New System.Drawing.Point(258, 2)
        Me.NUD_l_0.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_l_0.Name = "NUD_l_0"
        Me.NUD_l_0.Size = New System.Drawing.Size(39, 20)
        Me.NUD_l_0.TabIndex = 311
        Me.NUD_l_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_l_0, "Miller indice l")
        '
        'NUD_k_0
        '
        Me.NUD_k_0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_k_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_k_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_k_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_k_0.Location = New System.Drawing.Point(213, 2)
        Me.NUD_k_0.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_k_0.Name = "NUD_k_0"
        Me.NUD_k_0.Size = New System.Drawing.Size(39, 20)
        Me.NUD_k_0.TabIndex = 311
        Me.NUD_k_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_k_0, "Miller indice k")
        '
        'NUD_h_0
        '
        Me.NUD_h_0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_h_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_h_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_h_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_h_0.Location = New System.Drawing.Point(168, 2)
        Me.NUD_h_0.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_h_0.Name = "NUD_h_0"
        Me.NUD_h_0.Size = New System.Drawing.Size(39, 20)
        Me.NUD_h_0.TabIndex = 311
        Me.NUD_h_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_h_0, "Miller indice h")
        '
        'NUD_gamInf_0
        '
        Me.NUD_gamInf_0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_gamInf_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_gamInf_0.DecimalPlaces = 1
        Me.NUD_gamInf_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_gamInf_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_gamInf_0.Location = New System.Drawing.Point(307, 2)
        Me.NUD_gamInf_0.Maximum = New Decimal(New Integer() {359, 0, 0, 0})
        Me.NUD_gamInf_0.Name = "NUD_gamInf_0"
        Me.NUD_gamInf_0.Size = New System.Drawing.Size(55, 20)
        Me.NUD_gamInf_0.TabIndex = 311
        Me.NUD_gamInf_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_gamInf_0, "Gamma lower bound of the integration (°)")
        Me.NUD_gamInf_0.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'NUD_gamSup_0
        '
        Me.NUD_gamSup_0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_gamSup_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_gamSup_0.DecimalPlaces = 1
        Me.NUD_gamSup_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_gamSup_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_gamSup_0.Location = New System.Drawing.Point(368, 2)
        Me.NUD_gamSup_0.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_gamSup_0.Name = "NUD_gamSup_0"
        Me.NUD_gamSup_0.Size = New System.Drawing.Size(55, 20)
        Me.NUD_gamSup_0.TabIndex = 311
        Me.NUD_gamSup_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_gamSup_0, "Gamma upper bound of the integration (°)")
        Me.NUD_gamSup_0.Value = New Decimal(New Integer() {nbe_case_max, 0, 0, 0})
        '
        'NUD_pic_sta_0
        '
        Me.NUD_pic_sta_0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_pic_sta_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_pic_sta_0.DecimalPlaces = 2
        Me.NUD_pic_sta_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_pic_sta_0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_pic_sta_0.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_pic_sta_0.Location = New System.Drawing.Point(39, 2)
        Me.NUD_pic_sta_0.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_pic_sta_0.Name = "NUD_pic_sta_0"
        Me.NUD_pic_sta_0.Size = New System.Drawing.Size(55, 20)
        Me.NUD_pic_sta_0.TabIndex = 311
        Me.NUD_pic_sta_0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_pic_sta_0, "2Theta lower bound of the integration (°)")
        Me.NUD_pic_sta_0.Value = New Decimal(New Integer() {59, 0, 0, 0})
        '
        'NUD_nbfigure
        '
        Me.NUD_nbfigure.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_nbfigure.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_nbfigure.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_nbfigure.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_nbfigure.Location = New System.Drawing.Point(114, 20)
        Me.NUD_nbfigure.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_nbfigure.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_nbfigure.Name = "NUD_nbfigure"
        Me.NUD_nbfigure.Size = New System.Drawing.Size(40, 20)
        Me.NUD_nbfigure.TabIndex = 316
        Me.NUD_nbfigure.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_nbfigure.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.Location = New System.Drawing.Point(274, 82)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(10, 15)
        Me.Label12.TabIndex = 315
        Me.Label12.Text = "l"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label11.Location = New System.Drawing.Point(230, 82)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(13, 15)
        Me.Label11.TabIndex = 315
        Me.Label11.Text = "k"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label39.Location = New System.Drawing.Point(440, 82)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(25, 15)
        Me.Label39.TabIndex = 315
        Me.Label39.Text = "Ph."
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Symbol", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label31.Location = New System.Drawing.Point(350, 78)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(42, 20)
        Me.Label31.TabIndex = 315
        Me.Label31.Text = "< g <"
        '
        'lbl_h
        '
        Me.lbl_h.AutoSize = True
        Me.lbl_h.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_h.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_h.Location = New System.Drawing.Point(184, 82)
        Me.lbl_h.Name = "lbl_h"
        Me.lbl_h.Size = New System.Drawing.Size(14, 15)
        Me.lbl_h.TabIndex = 315
        Me.lbl_h.Text = "h"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label16.Location = New System.Drawing.Point(20, 20)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(89, 15)
        Me.Label16.TabIndex = 315
        Me.Label16.Text = "# Pole Figures:"
        '
        'lbl_2q_0
        '
        Me.lbl_2q_0.AutoSize = True
        Me.lbl_2q_0.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lbl_2q_0.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_2q_0.Location = New System.Drawing.Point(87, 81)
        Me.lbl_2q_0.Name = "lbl_2q_0"
        Me.lbl_2q_0.Size = New System.Drawing.Size(41, 16)
        Me.lbl_2q_0.TabIndex = 308
        Me.lbl_2q_0.Text = "< 2q <"
        '
        'Btn_ADPlevel
        '
        Me.Btn_ADPlevel.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_ADPlevel.FlatAppearance.BorderSize = 0
        Me.Btn_ADPlevel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_ADPlevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_ADPlevel.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_ADPlevel.Location = New System.Drawing.Point(336, 20)
        Me.Btn_ADPlevel.Name = "Btn_ADPlevel"
        Me.Btn_ADPlevel.Size = New System.Drawing.Size(129, 46)
        Me.Btn_ADPlevel.TabIndex = 307
        Me.Btn_ADPlevel.Text = "Redraw"
        Me.Btn_ADPlevel.UseVisualStyleBackColor = False
        '
        'TP_Collection
        '
        Me.TP_Collection.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TP_Collection.Controls.Add(Me.lbl_phikhi)
        Me.TP_Collection.Controls.Add(Me.PictureBox2)
        Me.TP_Collection.Controls.Add(Me.ListView1)
        Me.TP_Collection.Location = New System.Drawing.Point(4, 25)
        Me.TP_Collection.Name = "TP_Collection"
        Me.TP_Collection.Size = New System.Drawing.Size(479, 727)
        Me.TP_Collection.TabIndex = 5
        Me.TP_Collection.Text = "Images Collection"
        '
        'lbl_phikhi
        '
        Me.lbl_phikhi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_phikhi.AutoSize = True
        Me.lbl_phikhi.Font = New System.Drawing.Font("Symbol", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.lbl_phikhi.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_phikhi.Location = New System.Drawing.Point(75, 689)
        Me.lbl_phikhi.Name = "lbl_phikhi"
        Me.lbl_phikhi.Size = New System.Drawing.Size(93, 20)
        Me.lbl_phikhi.TabIndex = 319
        Me.lbl_phikhi.Text = "lbl_phikhi"
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.Location = New System.Drawing.Point(195, 497)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(223, 223)
        Me.PictureBox2.TabIndex = 317
        Me.PictureBox2.TabStop = False
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ListView1.AutoArrange = False
        Me.ListView1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView1.ForeColor = System.Drawing.Color.White
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(19, 17)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(442, 470)
        Me.ListView1.TabIndex = 3
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.List
        '
        'TP_Plot
        '
        Me.TP_Plot.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TP_Plot.Controls.Add(Me.Panel20)
        Me.TP_Plot.Controls.Add(Me.Panel19)
        Me.TP_Plot.Controls.Add(Me.Panel14)
        Me.TP_Plot.Controls.Add(Me.Panel16)
        Me.TP_Plot.Controls.Add(Me.Panel15)
        Me.TP_Plot.Location = New System.Drawing.Point(4, 25)
        Me.TP_Plot.Name = "TP_Plot"
        Me.TP_Plot.Padding = New System.Windows.Forms.Padding(3)
        Me.TP_Plot.Size = New System.Drawing.Size(479, 727)
        Me.TP_Plot.TabIndex = 0
        Me.TP_Plot.Text = "Plotting Options"
        '
        'Panel20
        '
        Me.Panel20.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel20.Controls.Add(Me.btn_colorbar_X2D_Layer2)
        Me.Panel20.Controls.Add(Me.Label84)
        Me.Panel20.Controls.Add(Me.RdB_Layer_None)
        Me.Panel20.Controls.Add(Me.CB_Layer_Plot_Map)
        Me.Panel20.Controls.Add(Me.RdB_Layer_Canal_Gamma_2Theta)
        Me.Panel20.Controls.Add(Me.CB_Layer_Plot_Contour)
        Me.Panel20.Controls.Add(Me.RdB_Layer_Canal_Sum)
        Me.Panel20.Controls.Add(Me.RdB_Layer_Canal_Phi)
        Me.Panel20.Controls.Add(Me.Label82)
        Me.Panel20.Controls.Add(Me.RdB_Layer_Canal_Gamma)
        Me.Panel20.Controls.Add(Me.RdB_Layer_Canal_2Theta)
        Me.Panel20.Controls.Add(Me.RdB_Layer_Canal_Khi)
        Me.Panel20.Controls.Add(Me.RdB_Layer_Canal_Intensite)
        Me.Panel20.Location = New System.Drawing.Point(3, 555)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(473, 80)
        Me.Panel20.TabIndex = 392
        '
        'btn_colorbar_X2D_Layer2
        '
        Me.btn_colorbar_X2D_Layer2.Location = New System.Drawing.Point(201, 52)
        Me.btn_colorbar_X2D_Layer2.Name = "btn_colorbar_X2D_Layer2"
        Me.btn_colorbar_X2D_Layer2.Size = New System.Drawing.Size(186, 19)
        Me.btn_colorbar_X2D_Layer2.TabIndex = 396
        Me.btn_colorbar_X2D_Layer2.UseVisualStyleBackColor = True
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label84.Location = New System.Drawing.Point(139, 54)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(64, 15)
        Me.Label84.TabIndex = 394
        Me.Label84.Text = "- Colorbar:"
        '
        'RdB_Layer_None
        '
        Me.RdB_Layer_None.AutoSize = True
        Me.RdB_Layer_None.Checked = True
        Me.RdB_Layer_None.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Layer_None.Location = New System.Drawing.Point(398, 53)
        Me.RdB_Layer_None.Name = "RdB_Layer_None"
        Me.RdB_Layer_None.Size = New System.Drawing.Size(51, 17)
        Me.RdB_Layer_None.TabIndex = 392
        Me.RdB_Layer_None.TabStop = True
        Me.RdB_Layer_None.Text = "None"
        Me.RdB_Layer_None.UseVisualStyleBackColor = True
        '
        'CB_Layer_Plot_Map
        '
        Me.CB_Layer_Plot_Map.AutoSize = True
        Me.CB_Layer_Plot_Map.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Layer_Plot_Map.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Layer_Plot_Map.Location = New System.Drawing.Point(88, 53)
        Me.CB_Layer_Plot_Map.Name = "CB_Layer_Plot_Map"
        Me.CB_Layer_Plot_Map.Size = New System.Drawing.Size(42, 19)
        Me.CB_Layer_Plot_Map.TabIndex = 342
        Me.CB_Layer_Plot_Map.Text = "Fill"
        Me.CB_Layer_Plot_Map.UseVisualStyleBackColor = True
        '
        'RdB_Layer_Canal_Gamma_2Theta
        '
        Me.RdB_Layer_Canal_Gamma_2Theta.AutoSize = True
        Me.RdB_Layer_Canal_Gamma_2Theta.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.RdB_Layer_Canal_Gamma_2Theta.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Layer_Canal_Gamma_2Theta.Location = New System.Drawing.Point(398, 28)
        Me.RdB_Layer_Canal_Gamma_2Theta.Name = "RdB_Layer_Canal_Gamma_2Theta"
        Me.RdB_Layer_Canal_Gamma_2Theta.Size = New System.Drawing.Size(46, 19)
        Me.RdB_Layer_Canal_Gamma_2Theta.TabIndex = 391
        Me.RdB_Layer_Canal_Gamma_2Theta.Text = "g/2q"
        Me.RdB_Layer_Canal_Gamma_2Theta.UseVisualStyleBackColor = True
        '
        'CB_Layer_Plot_Contour
        '
        Me.CB_Layer_Plot_Contour.AutoSize = True
        Me.CB_Layer_Plot_Contour.Checked = True
        Me.CB_Layer_Plot_Contour.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Layer_Plot_Contour.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Layer_Plot_Contour.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Layer_Plot_Contour.Location = New System.Drawing.Point(nbe_fig_max, 53)
        Me.CB_Layer_Plot_Contour.Name = "CB_Layer_Plot_Contour"
        Me.CB_Layer_Plot_Contour.Size = New System.Drawing.Size(69, 19)
        Me.CB_Layer_Plot_Contour.TabIndex = 341
        Me.CB_Layer_Plot_Contour.Text = "Contour"
        Me.CB_Layer_Plot_Contour.UseVisualStyleBackColor = True
        '
        'RdB_Layer_Canal_Sum
        '
        Me.RdB_Layer_Canal_Sum.AutoSize = True
        Me.RdB_Layer_Canal_Sum.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Layer_Canal_Sum.Location = New System.Drawing.Point(340, 29)
        Me.RdB_Layer_Canal_Sum.Name = "RdB_Layer_Canal_Sum"
        Me.RdB_Layer_Canal_Sum.Size = New System.Drawing.Size(46, 17)
        Me.RdB_Layer_Canal_Sum.TabIndex = 390
        Me.RdB_Layer_Canal_Sum.Text = "Sum"
        Me.RdB_Layer_Canal_Sum.UseVisualStyleBackColor = True
        '
        'RdB_Layer_Canal_Phi
        '
        Me.RdB_Layer_Canal_Phi.AutoSize = True
        Me.RdB_Layer_Canal_Phi.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Layer_Canal_Phi.Location = New System.Drawing.Point(236, 29)
        Me.RdB_Layer_Canal_Phi.Name = "RdB_Layer_Canal_Phi"
        Me.RdB_Layer_Canal_Phi.Size = New System.Drawing.Size(40, 17)
        Me.RdB_Layer_Canal_Phi.TabIndex = 389
        Me.RdB_Layer_Canal_Phi.Text = "Phi"
        Me.RdB_Layer_Canal_Phi.UseVisualStyleBackColor = True
        '
        'Label82
        '
        Me.Label82.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label82.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label82.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label82.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label82.Location = New System.Drawing.Point(0, 0)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(473, 25)
        Me.Label82.TabIndex = 0
        Me.Label82.Text = "Second Layer Image"
        Me.Label82.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RdB_Layer_Canal_Gamma
        '
        Me.RdB_Layer_Canal_Gamma.AutoSize = True
        Me.RdB_Layer_Canal_Gamma.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Layer_Canal_Gamma.Location = New System.Drawing.Point(163, 29)
        Me.RdB_Layer_Canal_Gamma.Name = "RdB_Layer_Canal_Gamma"
        Me.RdB_Layer_Canal_Gamma.Size = New System.Drawing.Size(61, 17)
        Me.RdB_Layer_Canal_Gamma.TabIndex = 388
        Me.RdB_Layer_Canal_Gamma.Text = "Gamma"
        Me.RdB_Layer_Canal_Gamma.UseVisualStyleBackColor = True
        '
        'RdB_Layer_Canal_2Theta
        '
        Me.RdB_Layer_Canal_2Theta.AutoSize = True
        Me.RdB_Layer_Canal_2Theta.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Layer_Canal_2Theta.Location = New System.Drawing.Point(89, 29)
        Me.RdB_Layer_Canal_2Theta.Name = "RdB_Layer_Canal_2Theta"
        Me.RdB_Layer_Canal_2Theta.Size = New System.Drawing.Size(62, 17)
        Me.RdB_Layer_Canal_2Theta.TabIndex = 386
        Me.RdB_Layer_Canal_2Theta.Text = "2 Theta"
        Me.RdB_Layer_Canal_2Theta.UseVisualStyleBackColor = True
        '
        'RdB_Layer_Canal_Khi
        '
        Me.RdB_Layer_Canal_Khi.AutoSize = True
        Me.RdB_Layer_Canal_Khi.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Layer_Canal_Khi.Location = New System.Drawing.Point(288, 29)
        Me.RdB_Layer_Canal_Khi.Name = "RdB_Layer_Canal_Khi"
        Me.RdB_Layer_Canal_Khi.Size = New System.Drawing.Size(40, 17)
        Me.RdB_Layer_Canal_Khi.TabIndex = 387
        Me.RdB_Layer_Canal_Khi.Text = "Khi"
        Me.RdB_Layer_Canal_Khi.UseVisualStyleBackColor = True
        '
        'RdB_Layer_Canal_Intensite
        '
        Me.RdB_Layer_Canal_Intensite.AutoSize = True
        Me.RdB_Layer_Canal_Intensite.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Layer_Canal_Intensite.Location = New System.Drawing.Point(13, 29)
        Me.RdB_Layer_Canal_Intensite.Name = "RdB_Layer_Canal_Intensite"
        Me.RdB_Layer_Canal_Intensite.Size = New System.Drawing.Size(64, 17)
        Me.RdB_Layer_Canal_Intensite.TabIndex = 385
        Me.RdB_Layer_Canal_Intensite.Text = "Intensity"
        Me.RdB_Layer_Canal_Intensite.UseVisualStyleBackColor = True
        '
        'Panel19
        '
        Me.Panel19.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel19.Controls.Add(Me.btn_colorbar_X2D_Layer1)
        Me.Panel19.Controls.Add(Me.Label83)
        Me.Panel19.Controls.Add(Me.CB_Plot_Map)
        Me.Panel19.Controls.Add(Me.RdB_Canal_Gamma_2Theta)
        Me.Panel19.Controls.Add(Me.CB_Plot_Contour)
        Me.Panel19.Controls.Add(Me.RdB_Canal_Sum)
        Me.Panel19.Controls.Add(Me.RdB_Canal_Phi)
        Me.Panel19.Controls.Add(Me.Label63)
        Me.Panel19.Controls.Add(Me.RdB_Canal_Gamma)
        Me.Panel19.Controls.Add(Me.RdB_Canal_2Theta)
        Me.Panel19.Controls.Add(Me.RdB_Canal_Khi)
        Me.Panel19.Controls.Add(Me.RdB_Canal_Intensite)
        Me.Panel19.Location = New System.Drawing.Point(3, 469)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(473, 80)
        Me.Panel19.TabIndex = 391
        '
        'btn_colorbar_X2D_Layer1
        '
        Me.btn_colorbar_X2D_Layer1.Location = New System.Drawing.Point(201, 54)
        Me.btn_colorbar_X2D_Layer1.Name = "btn_colorbar_X2D_Layer1"
        Me.btn_colorbar_X2D_Layer1.Size = New System.Drawing.Size(234, 19)
        Me.btn_colorbar_X2D_Layer1.TabIndex = 394
        Me.btn_colorbar_X2D_Layer1.UseVisualStyleBackColor = True
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label83.Location = New System.Drawing.Point(139, 56)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(64, 15)
        Me.Label83.TabIndex = 392
        Me.Label83.Text = "- Colorbar:"
        '
        'CB_Plot_Map
        '
        Me.CB_Plot_Map.AutoSize = True
        Me.CB_Plot_Map.Checked = True
        Me.CB_Plot_Map.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Plot_Map.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Plot_Map.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Plot_Map.Location = New System.Drawing.Point(89, 55)
        Me.CB_Plot_Map.Name = "CB_Plot_Map"
        Me.CB_Plot_Map.Size = New System.Drawing.Size(42, 19)
        Me.CB_Plot_Map.TabIndex = 342
        Me.CB_Plot_Map.Text = "Fill"
        Me.CB_Plot_Map.UseVisualStyleBackColor = True
        '
        'RdB_Canal_Gamma_2Theta
        '
        Me.RdB_Canal_Gamma_2Theta.AutoSize = True
        Me.RdB_Canal_Gamma_2Theta.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.RdB_Canal_Gamma_2Theta.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Canal_Gamma_2Theta.Location = New System.Drawing.Point(398, 29)
        Me.RdB_Canal_Gamma_2Theta.Name = "RdB_Canal_Gamma_2Theta"
        Me.RdB_Canal_Gamma_2Theta.Size = New System.Drawing.Size(46, 19)
        Me.RdB_Canal_Gamma_2Theta.TabIndex = 391
        Me.RdB_Canal_Gamma_2Theta.Text = "g/2q"
        Me.RdB_Canal_Gamma_2Theta.UseVisualStyleBackColor = True
        '
        'CB_Plot_Contour
        '
        Me.CB_Plot_Contour.AutoSize = True
        Me.CB_Plot_Contour.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Plot_Contour.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Plot_Contour.Location = New System.Drawing.Point(13, 55)
        Me.CB_Plot_Contour.Name = "CB_Plot_Contour"
        Me.CB_Plot_Contour.Size = New System.Drawing.Size(69, 19)
        Me.CB_Plot_Contour.TabIndex = 341
        Me.CB_Plot_Contour.Text = "Contour"
        Me.CB_Plot_Contour.UseVisualStyleBackColor = True
        '
        'RdB_Canal_Sum
        '
        Me.RdB_Canal_Sum.AutoSize = True
        Me.RdB_Canal_Sum.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Canal_Sum.Location = New System.Drawing.Point(340, 30)
        Me.RdB_Canal_Sum.Name = "RdB_Canal_Sum"
        Me.RdB_Canal_Sum.Size = New System.Drawing.Size(46, 17)
        Me.RdB_Canal_Sum.TabIndex = 390
        Me.RdB_Canal_Sum.Text = "Sum"
        Me.RdB_Canal_Sum.UseVisualStyleBackColor = True
        '
        'RdB_Canal_Phi
        '
        Me.RdB_Canal_Phi.AutoSize = True
        Me.RdB_Canal_Phi.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Canal_Phi.Location = New System.Drawing.Point(236, 30)
        Me.RdB_Canal_Phi.Name = "RdB_Canal_Phi"
        Me.RdB_Canal_Phi.Size = New System.Drawing.Size(40, 17)
        Me.RdB_Canal_Phi.TabIndex = 389
        Me.RdB_Canal_Phi.Text = "Phi"
        Me.RdB_Canal_Phi.UseVisualStyleBackColor = True
        '
        'Label63
        '
        Me.Label63.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label63.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label63.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label63.Location = New System.Drawing.Point(0, 0)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(473, 25)
        Me.Label63.TabIndex = 0
        Me.Label63.Text = "First Layer Image"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RdB_Canal_Gamma
        '
        Me.RdB_Canal_Gamma.AutoSize = True
        Me.RdB_Canal_Gamma.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Canal_Gamma.Location = New System.Drawing.Point(163, 30)
        Me.RdB_Canal_Gamma.Name = "RdB_Canal_Gamma"
        Me.RdB_Canal_Gamma.Size = New System.Drawing.Size(61, 17)
        Me.RdB_Canal_Gamma.TabIndex = 388
        Me.RdB_Canal_Gamma.Text = "Gamma"
        Me.RdB_Canal_Gamma.UseVisualStyleBackColor = True
        '
        'RdB_Canal_2Theta
        '
        Me.RdB_Canal_2Theta.AutoSize = True
        Me.RdB_Canal_2Theta.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Canal_2Theta.Location = New System.Drawing.Point(89, 30)
        Me.RdB_Canal_2Theta.Name = "RdB_Canal_2Theta"
        Me.RdB_Canal_2Theta.Size = New System.Drawing.Size(62, 17)
        Me.RdB_Canal_2Theta.TabIndex = 386
        Me.RdB_Canal_2Theta.Text = "2 Theta"
        Me.RdB_Canal_2Theta.UseVisualStyleBackColor = True
        '
        'RdB_Canal_Khi
        '
        Me.RdB_Canal_Khi.AutoSize = True
        Me.RdB_Canal_Khi.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Canal_Khi.Location = New System.Drawing.Point(288, 30)
        Me.RdB_Canal_Khi.Name = "RdB_Canal_Khi"
        Me.RdB_Canal_Khi.Size = New System.Drawing.Size(40, 17)
        Me.RdB_Canal_Khi.TabIndex = 387
        Me.RdB_Canal_Khi.Text = "Khi"
        Me.RdB_Canal_Khi.UseVisualStyleBackColor = True
        '
        'RdB_Canal_Intensite
        '
        Me.RdB_Canal_Intensite.AutoSize = True
        Me.RdB_Canal_Intensite.Checked = True
        Me.RdB_Canal_Intensite.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Canal_Intensite.Location = New System.Drawing.Point(13, 30)
        Me.RdB_Canal_Intensite.Name = "RdB_Canal_Intensite"
        Me.RdB_Canal_Intensite.Size = New System.Drawing.Size(64, 17)
        Me.RdB_Canal_Intensite.TabIndex = 385
        Me.RdB_Canal_Intensite.TabStop = True
        Me.RdB_Canal_Intensite.Text = "Intensity"
        Me.RdB_Canal_Intensite.UseVisualStyleBackColor = True
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel14.Controls.Add(Me.Label74)
        Me.Panel14.Controls.Add(Me.btn_makesum)
        Me.Panel14.Controls.Add(Me.Label71)
        Me.Panel14.Controls.Add(Me.Btn_Couleur_Font)
        Me.Panel14.Controls.Add(Me.Btn_Couleur_Trait)
        Me.Panel14.Controls.Add(Me.NUD_Line_Thickness)
        Me.Panel14.Controls.Add(Me.Label70)
        Me.Panel14.Controls.Add(Me.NUD_Font_Size)
        Me.Panel14.Controls.Add(Me.Label69)
        Me.Panel14.Controls.Add(Me.CB_Auto_Redraw)
        Me.Panel14.Controls.Add(Me.Label38)
        Me.Panel14.Controls.Add(Me.Btn_Plot_Parametres)
        Me.Panel14.Location = New System.Drawing.Point(3, 371)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(473, 92)
        Me.Panel14.TabIndex = 390
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label74.Location = New System.Drawing.Point(162, 65)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(37, 15)
        Me.Label74.TabIndex = 340
        Me.Label74.Text = "color:"
        '
        'btn_makesum
        '
        Me.btn_makesum.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_makesum.FlatAppearance.BorderSize = 0
        Me.btn_makesum.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_makesum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_makesum.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_makesum.Location = New System.Drawing.Point(356, 33)
        Me.btn_makesum.Name = "btn_makesum"
        Me.btn_makesum.Size = New System.Drawing.Size(111, 22)
        Me.btn_makesum.TabIndex = 308
        Me.btn_makesum.Text = "Update Sum"
        Me.btn_makesum.UseVisualStyleBackColor = False
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label71.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label71.Location = New System.Drawing.Point(162, 37)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(37, 15)
        Me.Label71.TabIndex = 339
        Me.Label71.Text = "color:"
        '
        'Btn_Couleur_Font
        '
        Me.Btn_Couleur_Font.BackColor = System.Drawing.Color.GhostWhite
        Me.Btn_Couleur_Font.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Btn_Couleur_Font.FlatAppearance.BorderSize = 0
        Me.Btn_Couleur_Font.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn_Couleur_Font.Location = New System.Drawing.Point(203, 65)
        Me.Btn_Couleur_Font.Name = "Btn_Couleur_Font"
        Me.Btn_Couleur_Font.Size = New System.Drawing.Size(30, 15)
        Me.Btn_Couleur_Font.TabIndex = 338
        Me.Btn_Couleur_Font.UseVisualStyleBackColor = False
        '
        'Btn_Couleur_Trait
        '
        Me.Btn_Couleur_Trait.BackColor = System.Drawing.Color.GhostWhite
        Me.Btn_Couleur_Trait.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Btn_Couleur_Trait.FlatAppearance.BorderSize = 0
        Me.Btn_Couleur_Trait.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn_Couleur_Trait.Location = New System.Drawing.Point(203, 37)
        Me.Btn_Couleur_Trait.Name = "Btn_Couleur_Trait"
        Me.Btn_Couleur_Trait.Size = New System.Drawing.Size(30, 15)
        Me.Btn_Couleur_Trait.TabIndex = 337
        Me.Btn_Couleur_Trait.UseVisualStyleBackColor = False
        '
        'NUD_Line_Thickness
        '
        Me.NUD_Line_Thickness.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Line_Thickness.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Line_Thickness.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Line_Thickness.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Line_Thickness.Location = New System.Drawing.Point(105, 34)
        Me.NUD_Line_Thickness.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NUD_Line_Thickness.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Line_Thickness.Name = "NUD_Line_Thickness"
        Me.NUD_Line_Thickness.Size = New System.Drawing.Size(53, 20)
        Me.NUD_Line_Thickness.TabIndex = 336
        Me.NUD_Line_Thickness.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Line_Thickness.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label70.Location = New System.Drawing.Point(11, 37)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(88, 15)
        Me.Label70.TabIndex = 335
        Me.Label70.Text = "Line thickness:"
        '
        'NUD_Font_Size
        '
        Me.NUD_Font_Size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Font_Size.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Font_Size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Font_Size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Font_Size.Location = New System.Drawing.Point(105, 62)
        Me.NUD_Font_Size.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NUD_Font_Size.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Font_Size.Name = "NUD_Font_Size"
        Me.NUD_Font_Size.Size = New System.Drawing.Size(53, 20)
        Me.NUD_Font_Size.TabIndex = 334
        Me.NUD_Font_Size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Font_Size.Value = New Decimal(New Integer() {nbe_fig_max, 0, 0, 0})
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label69.Location = New System.Drawing.Point(40, 65)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(59, 15)
        Me.Label69.TabIndex = 333
        Me.Label69.Text = "Font size:"
        '
        'CB_Auto_Redraw
        '
        Me.CB_Auto_Redraw.AutoSize = True
        Me.CB_Auto_Redraw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Auto_Redraw.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Auto_Redraw.Location = New System.Drawing.Point(251, 35)
        Me.CB_Auto_Redraw.Name = "CB_Auto_Redraw"
        Me.CB_Auto_Redraw.Size = New System.Drawing.Size(91, 19)
        Me.CB_Auto_Redraw.TabIndex = 332
        Me.CB_Auto_Redraw.Text = "Auto redraw"
        Me.ToolTip1.SetToolTip(Me.CB_Auto_Redraw, "When checked, redraw the frame when a parameter is changed." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Uncheck it when you " &
        "want to save time.")
        Me.CB_Auto_Redraw.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label38.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label38.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label38.Location = New System.Drawing.Point(0, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(473, 25)
        Me.Label38.TabIndex = 0
        Me.Label38.Text = "Plotting options"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_Plot_Parametres
        '
        Me.Btn_Plot_Parametres.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Plot_Parametres.FlatAppearance.BorderSize = 0
        Me.Btn_Plot_Parametres.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Plot_Parametres.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Plot_Parametres.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Plot_Parametres.Location = New System.Drawing.Point(356, 62)
        Me.Btn_Plot_Parametres.Name = "Btn_Plot_Parametres"
        Me.Btn_Plot_Parametres.Size = New System.Drawing.Size(111, 22)
        Me.Btn_Plot_Parametres.TabIndex = 308
        Me.Btn_Plot_Parametres.Text = "More Options"
        Me.ToolTip1.SetToolTip(Me.Btn_Plot_Parametres, "Gives access to advanced plotting settings.")
        Me.Btn_Plot_Parametres.UseVisualStyleBackColor = False
        '
        'Panel16
        '
        Me.Panel16.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel16.Controls.Add(Me.CB_Trace_Limites_FDP_2theta)
        Me.Panel16.Controls.Add(Me.Label27)
        Me.Panel16.Controls.Add(Me.btn_showSum)
        Me.Panel16.Controls.Add(Me.RdB_Calcul_Each_Ptn)
        Me.Panel16.Controls.Add(Me.RB_Ellipse)
        Me.Panel16.Controls.Add(Me.RB_Line)
        Me.Panel16.Controls.Add(Me.RdB_Calcul_Integration)
        Me.Panel16.Location = New System.Drawing.Point(3, 641)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(473, 60)
        Me.Panel16.TabIndex = 389
        '
        'CB_Trace_Limites_FDP_2theta
        '
        Me.CB_Trace_Limites_FDP_2theta.AutoSize = True
        Me.CB_Trace_Limites_FDP_2theta.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Trace_Limites_FDP_2theta.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Trace_Limites_FDP_2theta.Location = New System.Drawing.Point(10, 31)
        Me.CB_Trace_Limites_FDP_2theta.Name = "CB_Trace_Limites_FDP_2theta"
        Me.CB_Trace_Limites_FDP_2theta.Size = New System.Drawing.Size(157, 19)
        Me.CB_Trace_Limites_FDP_2theta.TabIndex = 332
        Me.CB_Trace_Limites_FDP_2theta.Text = "plot PF integration limits"
        Me.CB_Trace_Limites_FDP_2theta.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label27.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label27.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label27.Location = New System.Drawing.Point(0, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(473, 25)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "Profile plot"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_showSum
        '
        Me.btn_showSum.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_showSum.FlatAppearance.BorderSize = 0
        Me.btn_showSum.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_showSum.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_showSum.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_showSum.Location = New System.Drawing.Point(417, 31)
        Me.btn_showSum.Name = "btn_showSum"
        Me.btn_showSum.Size = New System.Drawing.Size(50, 19)
        Me.btn_showSum.TabIndex = 308
        Me.btn_showSum.Text = "Show Sum"
        Me.btn_showSum.UseVisualStyleBackColor = False
        '
        'RdB_Calcul_Each_Ptn
        '
        Me.RdB_Calcul_Each_Ptn.AutoSize = True
        Me.RdB_Calcul_Each_Ptn.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Calcul_Each_Ptn.Location = New System.Drawing.Point(264, 31)
        Me.RdB_Calcul_Each_Ptn.Name = "RdB_Calcul_Each_Ptn"
        Me.RdB_Calcul_Each_Ptn.Size = New System.Drawing.Size(68, 17)
        Me.RdB_Calcul_Each_Ptn.TabIndex = 383
        Me.RdB_Calcul_Each_Ptn.Text = "Each pnt"
        Me.RdB_Calcul_Each_Ptn.UseVisualStyleBackColor = True
        '
        'RB_Ellipse
        '
        Me.RB_Ellipse.AutoSize = True
        Me.RB_Ellipse.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Ellipse.ForeColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.RB_Ellipse.Location = New System.Drawing.Point(236, 28)
        Me.RB_Ellipse.Name = "RB_Ellipse"
        Me.RB_Ellipse.Size = New System.Drawing.Size(62, 19)
        Me.RB_Ellipse.TabIndex = 333
        Me.RB_Ellipse.Text = "Ellipse"
        Me.RB_Ellipse.UseVisualStyleBackColor = True
        Me.RB_Ellipse.Visible = False
        '
        'RB_Line
        '
        Me.RB_Line.AutoSize = True
        Me.RB_Line.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Line.ForeColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.RB_Line.Location = New System.Drawing.Point(181, 28)
        Me.RB_Line.Name = "RB_Line"
        Me.RB_Line.Size = New System.Drawing.Size(49, 19)
        Me.RB_Line.TabIndex = 332
        Me.RB_Line.Text = "Line"
        Me.RB_Line.UseVisualStyleBackColor = True
        Me.RB_Line.Visible = False
        '
        'RdB_Calcul_Integration
        '
        Me.RdB_Calcul_Integration.AutoSize = True
        Me.RdB_Calcul_Integration.Checked = True
        Me.RdB_Calcul_Integration.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Calcul_Integration.Location = New System.Drawing.Point(338, 30)
        Me.RdB_Calcul_Integration.Name = "RdB_Calcul_Integration"
        Me.RdB_Calcul_Integration.Size = New System.Drawing.Size(75, 17)
        Me.RdB_Calcul_Integration.TabIndex = 384
        Me.RdB_Calcul_Integration.TabStop = True
        Me.RdB_Calcul_Integration.Text = "Integration"
        Me.RdB_Calcul_Integration.UseVisualStyleBackColor = True
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel15.Controls.Add(Me.Chart1)
        Me.Panel15.Controls.Add(Me.Label21)
        Me.Panel15.Controls.Add(Me.Label26)
        Me.Panel15.Controls.Add(Me.NUD_Interest_max)
        Me.Panel15.Controls.Add(Me.Btn_Reset_Max_Min)
        Me.Panel15.Controls.Add(Me.NUD_Interest_min)
        Me.Panel15.Location = New System.Drawing.Point(3, 5)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(473, 360)
        Me.Panel15.TabIndex = 389
        '
        'Chart1
        '
        Me.Chart1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart1.BackColor = System.Drawing.Color.Transparent
        ChartArea8.AxisX.IsLabelAutoFit = False
        ChartArea8.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea8.AxisX.LabelStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea8.AxisX.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea8.AxisX.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea8.AxisX.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea8.AxisX.MajorTickMark.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea8.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea8.AxisX.TitleForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea8.AxisX2.LineColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(202, Byte), Integer))
        ChartArea8.AxisY.IsLabelAutoFit = False
        ChartArea8.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea8.AxisY.LabelStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea8.AxisY.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea8.AxisY.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea8.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea8.AxisY.MajorTickMark.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea8.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea8.AxisY.TitleForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea8.AxisY2.IsLabelAutoFit = False
        ChartArea8.AxisY2.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        ChartArea8.AxisY2.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea8.AxisY2.LineColor = System.Drawing.Color.GhostWhite
        ChartArea8.AxisY2.MajorGrid.Enabled = False
        ChartArea8.AxisY2.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea8.AxisY2.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea8.AxisY2.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea8.AxisY2.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea8.BackColor = System.Drawing.Color.Transparent
        ChartArea8.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea8)
        Me.Chart1.Location = New System.Drawing.Point(1, 63)
        Me.Chart1.Name = "Chart1"
        Series36.ChartArea = "ChartArea1"
        Series36.Name = "Series1"
        Me.Chart1.Series.Add(Series36)
        Me.Chart1.Size = New System.Drawing.Size(468, 294)
        Me.Chart1.TabIndex = 330
        Me.Chart1.Text = "Chart2"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label21.Location = New System.Drawing.Point(11, 37)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(108, 15)
        Me.Label21.TabIndex = 319
        Me.Label21.Text = "Intensity Min / Max"
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label26.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label26.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label26.Location = New System.Drawing.Point(0, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(473, 25)
        Me.Label26.TabIndex = 0
        Me.Label26.Text = "Rescale coloring"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUD_Interest_max
        '
        Me.NUD_Interest_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Interest_max.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Interest_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Interest_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
    End Sub

End Class
