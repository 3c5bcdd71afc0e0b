Imports System.Windows.Forms.DataVisualization.Charting

Partial Class VPSC_Interface
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title1 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title2 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series7 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series8 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series9 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title3 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series10 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series11 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series12 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title4 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_strain_stress.RowHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridView_strain_stress.RowHeadersVisible = False
        Me.DataGridView_strain_stress.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.DataGridView_strain_stress.RowsDefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridView_strain_stress.Size = New System.Drawing.Size(588, 289)
        Me.DataGridView_strain_stress.TabIndex = 493
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn1.HeaderText = "#1"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 50
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.GreenYellow
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewTextBoxColumn2.HeaderText = "#2"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 50
        '
        'Panel_Lankford_results
        '
        Me.Panel_Lankford_results.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel_Lankford_results.Controls.Add(Me.PB_lankford_eprouvette)
        Me.Panel_Lankford_results.Controls.Add(Me.DataGridView_Lankford)
        Me.Panel_Lankford_results.Controls.Add(Me.lbl_Planar_R_value)
        Me.Panel_Lankford_results.Controls.Add(Me.lbl_Normal_R_value)
        Me.Panel_Lankford_results.Controls.Add(Me.lbl_Normal_R)
        Me.Panel_Lankford_results.Controls.Add(Me.lbl_Planar_R)
        Me.Panel_Lankford_results.Controls.Add(Me.Chart_Lankford)
        Me.Panel_Lankford_results.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Lankford_results.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Lankford_results.Name = "Panel_Lankford_results"
        Me.Panel_Lankford_results.Size = New System.Drawing.Size(1298, 599)
        Me.Panel_Lankford_results.TabIndex = 491
        '
        'PB_lankford_eprouvette
        '
        Me.PB_lankford_eprouvette.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.PB_lankford_eprouvette.BackColor = System.Drawing.Color.Transparent
        Me.PB_lankford_eprouvette.Location = New System.Drawing.Point(797, 59)
        Me.PB_lankford_eprouvette.Name = "PB_lankford_eprouvette"
        Me.PB_lankford_eprouvette.Size = New System.Drawing.Size(474, 401)
        Me.PB_lankford_eprouvette.TabIndex = 493
        Me.PB_lankford_eprouvette.TabStop = False
        '
        'DataGridView_Lankford
        '
        Me.DataGridView_Lankford.AllowUserToAddRows = False
        Me.DataGridView_Lankford.AllowUserToDeleteRows = False
        Me.DataGridView_Lankford.AllowUserToResizeColumns = False
        Me.DataGridView_Lankford.AllowUserToResizeRows = False
        Me.DataGridView_Lankford.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.DataGridView_Lankford.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.DataGridView_Lankford.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView_Lankford.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView_Lankford.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Lankford.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView_Lankford.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Lankford.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView_Lankford.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView_Lankford.EnableHeadersVisualStyles = False
        Me.DataGridView_Lankford.GridColor = System.Drawing.Color.White
        Me.DataGridView_Lankford.Location = New System.Drawing.Point(528, 6)
        Me.DataGridView_Lankford.Name = "DataGridView_Lankford"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_Lankford.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView_Lankford.RowHeadersVisible = False
        Me.DataGridView_Lankford.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.DataGridView_Lankford.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView_Lankford.Size = New System.Drawing.Size(248, 584)
        Me.DataGridView_Lankford.TabIndex = 492
        '
        'Column1
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column1.HeaderText = "#1"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 50
        '
        'Column2
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.GreenYellow
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column2.HeaderText = "#2"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 50
        '
        'lbl_Planar_R_value
        '
        Me.lbl_Planar_R_value.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Planar_R_value.AutoSize = True
        Me.lbl_Planar_R_value.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Planar_R_value.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Planar_R_value.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_Planar_R_value.Location = New System.Drawing.Point(1096, 20)
        Me.lbl_Planar_R_value.Name = "lbl_Planar_R_value"
        Me.lbl_Planar_R_value.Size = New System.Drawing.Size(16, 19)
        Me.lbl_Planar_R_value.TabIndex = 490
        Me.lbl_Planar_R_value.Text = " -"
        '
        'lbl_Normal_R_value
        '
        Me.lbl_Normal_R_value.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Normal_R_value.AutoSize = True
        Me.lbl_Normal_R_value.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Normal_R_value.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Normal_R_value.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_Normal_R_value.Location = New System.Drawing.Point(937, 20)
        Me.lbl_Normal_R_value.Name = "lbl_Normal_R_value"
        Me.lbl_Normal_R_value.Size = New System.Drawing.Size(16, 19)
        Me.lbl_Normal_R_value.TabIndex = 490
        Me.lbl_Normal_R_value.Text = " -"
        '
        'lbl_Normal_R
        '
        Me.lbl_Normal_R.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Normal_R.AutoSize = True
        Me.lbl_Normal_R.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Normal_R.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Normal_R.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_Normal_R.Location = New System.Drawing.Point(816, 20)
        Me.lbl_Normal_R.Name = "lbl_Normal_R"
        Me.lbl_Normal_R.Size = New System.Drawing.Size(118, 19)
        Me.lbl_Normal_R.TabIndex = 490
        Me.lbl_Normal_R.Text = "Normal R-value:"
        '
        'lbl_Planar_R
        '
        Me.lbl_Planar_R.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Planar_R.AutoSize = True
        Me.lbl_Planar_R.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Planar_R.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Planar_R.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_Planar_R.Location = New System.Drawing.Point(989, 20)
        Me.lbl_Planar_R.Name = "lbl_Planar_R"
        Me.lbl_Planar_R.Size = New System.Drawing.Size(111, 19)
        Me.lbl_Planar_R.TabIndex = 490
        Me.lbl_Planar_R.Text = "Planar R-value:"
        '
        'Panel_texture_evol
        '
        Me.Panel_texture_evol.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel_texture_evol.Controls.Add(Me.Panel3D)
        Me.Panel_texture_evol.Controls.Add(Me.Label29)
        Me.Panel_texture_evol.Controls.Add(Me.NUD_oneover)
        Me.Panel_texture_evol.Controls.Add(Me.NUD_sim1_L)
        Me.Panel_texture_evol.Controls.Add(Me.NUD_sim1_H)
        Me.Panel_texture_evol.Controls.Add(Me.NUD_sim1_K)
        Me.Panel_texture_evol.Controls.Add(Me.Label46)
        Me.Panel_texture_evol.Controls.Add(Me.label_progress)
        Me.Panel_texture_evol.Controls.Add(Me.DataGridView_strain_stress)
        Me.Panel_texture_evol.Controls.Add(Me.Chart_activite)
        Me.Panel_texture_evol.Controls.Add(Me.Chart_Taylor_PlasPower)
        Me.Panel_texture_evol.Controls.Add(Me.Chart_strain_stress)
        Me.Panel_texture_evol.Controls.Add(Me.Chart_Velocity_Gradient)
        Me.Panel_texture_evol.Controls.Add(Me.PB_FDP1)
        Me.Panel_texture_evol.Location = New System.Drawing.Point(4, 3)
        Me.Panel_texture_evol.Name = "Panel_texture_evol"
        Me.Panel_texture_evol.Size = New System.Drawing.Size(1270, 587)
        Me.Panel_texture_evol.TabIndex = 493
        '
        'Panel3D
        '
        Me.Panel3D.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel3D.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Panel3D.Controls.Add(Me.TrB_Zoom)
        Me.Panel3D.Controls.Add(Me.TrB_Alpha)
        Me.Panel3D.Controls.Add(Me.ElementHost1)
        Me.Panel3D.Controls.Add(Me.lbl_HROT)
        Me.Panel3D.Controls.Add(Me.lbl_ZOOM)
        Me.Panel3D.Controls.Add(Me.Label25)
        Me.Panel3D.Controls.Add(Me.TrB_Theta)
        Me.Panel3D.Controls.Add(Me.Label32)
        Me.Panel3D.Controls.Add(Me.lbl_VROT)
        Me.Panel3D.Controls.Add(Me.Label33)
        Me.Panel3D.Controls.Add(Me.Label34)
        Me.Panel3D.Location = New System.Drawing.Point(287, 12)
        Me.Panel3D.Name = "Panel3D"
        Me.Panel3D.Size = New System.Drawing.Size(304, 273)
        Me.Panel3D.TabIndex = 589
        '
        'TrB_Zoom
        '
        Me.TrB_Zoom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrB_Zoom.LargeChange = 25
        Me.TrB_Zoom.Location = New System.Drawing.Point(269, 67)
        Me.TrB_Zoom.Maximum = 100
        Me.TrB_Zoom.Name = "TrB_Zoom"
        Me.TrB_Zoom.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TrB_Zoom.Size = New System.Drawing.Size(45, 172)
        Me.TrB_Zoom.SmallChange = 10
        Me.TrB_Zoom.TabIndex = 580
        Me.TrB_Zoom.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrB_Zoom.Value = 35
        '
        'TrB_Alpha
        '
        Me.TrB_Alpha.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrB_Alpha.LargeChange = 10
        Me.TrB_Alpha.Location = New System.Drawing.Point(230, 67)
        Me.TrB_Alpha.Maximum = 89
        Me.TrB_Alpha.Minimum = -89
        Me.TrB_Alpha.Name = "TrB_Alpha"
        Me.TrB_Alpha.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TrB_Alpha.Size = New System.Drawing.Size(45, 172)
        Me.TrB_Alpha.SmallChange = 5
        Me.TrB_Alpha.TabIndex = 578
        Me.TrB_Alpha.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrB_Alpha.Value = 45
        '
        'ElementHost1
        '
        Me.ElementHost1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ElementHost1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ElementHost1.BackColorTransparent = True
        Me.ElementHost1.Location = New System.Drawing.Point(3, 3)
        Me.ElementHost1.Name = "ElementHost1"
        Me.ElementHost1.Size = New System.Drawing.Size(219, 236)
        Me.ElementHost1.TabIndex = 574
        Me.ElementHost1.Text = "ElementHost1"
        Me.ElementHost1.Child = Me.UserControl11
        '
        'lbl_HROT
        '
        Me.lbl_HROT.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_HROT.AutoSize = True
        Me.lbl_HROT.BackColor = System.Drawing.Color.Transparent
        Me.lbl_HROT.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_HROT.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_HROT.Location = New System.Drawing.Point(258, 245)
        Me.lbl_HROT.Name = "lbl_HROT"
        Me.lbl_HROT.Size = New System.Drawing.Size(35, 18)
        Me.lbl_HROT.TabIndex = 585
        Me.lbl_HROT.Text = "360°"
        '
        'lbl_ZOOM
        '
        Me.lbl_ZOOM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_ZOOM.AutoSize = True
        Me.lbl_ZOOM.BackColor = System.Drawing.Color.Transparent
        Me.lbl_ZOOM.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ZOOM.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_ZOOM.Location = New System.Drawing.Point(262, 46)
        Me.lbl_ZOOM.Name = "lbl_ZOOM"
        Me.lbl_ZOOM.Size = New System.Drawing.Size(37, 18)
        Me.lbl_ZOOM.TabIndex = 584
        Me.lbl_ZOOM.Text = "100%"
        '
        'Label25
        '
        Me.Label25.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label25.Location = New System.Drawing.Point(258, 31)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(39, 15)
        Me.Label25.TabIndex = 581
        Me.Label25.Text = "Zoom"
        '
        'TrB_Theta
        '
        Me.TrB_Theta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrB_Theta.LargeChange = 10
        Me.TrB_Theta.Location = New System.Drawing.Point(2, 245)
        Me.TrB_Theta.Maximum = 360
        Me.TrB_Theta.Name = "TrB_Theta"
        Me.TrB_Theta.Size = New System.Drawing.Size(256, 45)
        Me.TrB_Theta.SmallChange = 5
        Me.TrB_Theta.TabIndex = 579
        Me.TrB_Theta.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrB_Theta.Value = 45
        '
        'Label32
        '
        Me.Label32.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Red
        Me.Label32.Location = New System.Drawing.Point(227, 6)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(21, 20)
        Me.Label32.TabIndex = 576
        Me.Label32.Text = "X"
        '
        'lbl_VROT
        '
        Me.lbl_VROT.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_VROT.AutoSize = True
        Me.lbl_VROT.BackColor = System.Drawing.Color.Transparent
        Me.lbl_VROT.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_VROT.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_VROT.Location = New System.Drawing.Point(224, 46)
        Me.lbl_VROT.Name = "lbl_VROT"
        Me.lbl_VROT.Size = New System.Drawing.Size(35, 18)
        Me.lbl_VROT.TabIndex = 583
        Me.lbl_VROT.Text = "360°"
        '
        'Label33
        '
        Me.Label33.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label33.Location = New System.Drawing.Point(273, 6)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(20, 20)
        Me.Label33.TabIndex = 577
        Me.Label33.Text = "Z"
        '
        'Label34
        '
        Me.Label34.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label34.Location = New System.Drawing.Point(250, 6)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(21, 20)
        Me.Label34.TabIndex = 575
        Me.Label34.Text = "Y"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label29.Location = New System.Drawing.Point(182, 12)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(38, 15)
        Me.Label29.TabIndex = 556
        Me.Label29.Text = "Every"
        '
        'NUD_oneover
        '
        Me.NUD_oneover.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_oneover.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_oneover.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_oneover.Location = New System.Drawing.Point(223, 9)
        Me.NUD_oneover.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NUD_oneover.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_oneover.Name = "NUD_oneover"
        Me.NUD_oneover.Size = New System.Drawing.Size(55, 20)
        Me.NUD_oneover.TabIndex = 535
        Me.NUD_oneover.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_oneover.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_sim1_L
        '
        Me.NUD_sim1_L.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_sim1_L.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_sim1_L.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_sim1_L.Location = New System.Drawing.Point(133, 9)
        Me.NUD_sim1_L.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NUD_sim1_L.Minimum = New Decimal(New Integer() {500, 0, 0, -2147483648})
        Me.NUD_sim1_L.Name = "NUD_sim1_L"
        Me.NUD_sim1_L.Size = New System.Drawing.Size(46, 20)
        Me.NUD_sim1_L.TabIndex = 526
        Me.NUD_sim1_L.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_sim1_L.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_sim1_H
        '
        Me.NUD_sim1_H.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_sim1_H.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_sim1_H.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_sim1_H.Location = New System.Drawing.Point(35, 9)
        Me.NUD_sim1_H.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NUD_sim1_H.Minimum = New Decimal(New Integer() {500, 0, 0, -2147483648})
        Me.NUD_sim1_H.Name = "NUD_sim1_H"
        Me.NUD_sim1_H.Size = New System.Drawing.Size(46, 20)
        Me.NUD_sim1_H.TabIndex = 524
        Me.NUD_sim1_H.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_sim1_H.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_sim1_K
        '
        Me.NUD_sim1_K.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_sim1_K.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_sim1_K.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_sim1_K.Location = New System.Drawing.Point(84, 9)
        Me.NUD_sim1_K.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NUD_sim1_K.Minimum = New Decimal(New Integer() {500, 0, 0, -2147483648})
        Me.NUD_sim1_K.Name = "NUD_sim1_K"
        Me.NUD_sim1_K.Size = New System.Drawing.Size(46, 20)
        Me.NUD_sim1_K.TabIndex = 525
        Me.NUD_sim1_K.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_sim1_K.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label46.Location = New System.Drawing.Point(9, 12)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(23, 15)
        Me.Label46.TabIndex = 523
        Me.Label46.Text = "hkl"
        '
        'label_progress
        '
        Me.label_progress.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.label_progress.AutoSize = True
        Me.label_progress.BackColor = System.Drawing.Color.Transparent
        Me.label_progress.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label_progress.ForeColor = System.Drawing.Color.GreenYellow
        Me.label_progress.Location = New System.Drawing.Point(596, 5)
        Me.label_progress.Name = "label_progress"
        Me.label_progress.Size = New System.Drawing.Size(106, 23)
        Me.label_progress.TabIndex = 559
        Me.label_progress.Text = "Progress 0%"
        '
        'Chart_activite
        '
        Me.Chart_activite.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Chart_activite.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        ChartArea1.AlignmentOrientation = System.Windows.Forms.DataVisualization.Charting.AreaAlignmentOrientations.Horizontal
        ChartArea1.AxisX.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        ChartArea1.AxisX.IsLabelAutoFit = False
        ChartArea1.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea1.AxisX.LabelAutoFitMinFontSize = 8
        ChartArea1.AxisX.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.LabelStyle.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        ChartArea1.AxisX.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.MajorGrid.Enabled = False
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.Title = "von Mises Strain"
        ChartArea1.AxisX.TitleFont = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        ChartArea1.AxisX.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX2.IsLabelAutoFit = False
        ChartArea1.AxisX2.LabelAutoFitMaxFontSize = 8
        ChartArea1.AxisX2.LabelAutoFitMinFontSize = 8
        ChartArea1.AxisX2.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX2.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX2.MajorGrid.Enabled = False
        ChartArea1.AxisX2.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX2.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX2.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX2.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX2.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.IsLabelAutoFit = False
        ChartArea1.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea1.AxisY.LabelAutoFitMinFontSize = 8
        ChartArea1.AxisY.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea1.AxisY.MajorGrid.LineWidth = 0
        ChartArea1.AxisY.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.MajorTickMark.Size = 0!
        ChartArea1.AxisY.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.MinorGrid.LineWidth = 0
        ChartArea1.AxisY.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.MinorTickMark.Size = 0!
        ChartArea1.AxisY.Title = "Activities (%)"
        ChartArea1.AxisY.TitleFont = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        ChartArea1.AxisY.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.IsLabelAutoFit = False
        ChartArea1.AxisY2.LabelAutoFitMaxFontSize = 8
        ChartArea1.AxisY2.LabelAutoFitMinFontSize = 8
        ChartArea1.AxisY2.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.MajorGrid.Enabled = False
        ChartArea1.AxisY2.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.BackColor = System.Drawing.Color.Transparent
        ChartArea1.BackSecondaryColor = System.Drawing.Color.Black
        ChartArea1.BorderColor = System.Drawing.Color.Transparent
        ChartArea1.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea1.BorderWidth = 0
        ChartArea1.Name = "ChartArea1"
        Me.Chart_activite.ChartAreas.Add(ChartArea1)
        Me.Chart_activite.Location = New System.Drawing.Point(928, 310)
        Me.Chart_activite.Name = "Chart_activite"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StackedArea100
        Series1.Name = "Series1"
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StackedArea100
        Series2.Name = "Series2"
        Series3.ChartArea = "ChartArea1"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.StackedArea100
        Series3.Name = "Series3"
        Me.Chart_activite.Series.Add(Series1)
        Me.Chart_activite.Series.Add(Series2)
        Me.Chart_activite.Series.Add(Series3)
        Me.Chart_activite.Size = New System.Drawing.Size(325, 246)
        Me.Chart_activite.TabIndex = 490
        Me.Chart_activite.Text = "Chart_strain_stress"
        Title1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title1.Name = "Title1"
        Me.Chart_activite.Titles.Add(Title1)
        '
        'Chart_Taylor_PlasPower
        '
        Me.Chart_Taylor_PlasPower.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Chart_Taylor_PlasPower.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        ChartArea2.AlignmentOrientation = System.Windows.Forms.DataVisualization.Charting.AreaAlignmentOrientations.Horizontal
        ChartArea2.AxisX.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        ChartArea2.AxisX.IsLabelAutoFit = False
        ChartArea2.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea2.AxisX.LabelAutoFitMinFontSize = 8
        ChartArea2.AxisX.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisX.LabelStyle.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        ChartArea2.AxisX.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisX.MajorGrid.Enabled = False
        ChartArea2.AxisX.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisX.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisX.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisX.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisX.Title = "von Mises Strain"
        ChartArea2.AxisX.TitleFont = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        ChartArea2.AxisX.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisX2.IsLabelAutoFit = False
        ChartArea2.AxisX2.LabelAutoFitMaxFontSize = 8
        ChartArea2.AxisX2.LabelAutoFitMinFontSize = 8
        ChartArea2.AxisX2.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisX2.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisX2.MajorGrid.Enabled = False
        ChartArea2.AxisX2.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisX2.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisX2.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisX2.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisX2.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisY.IsLabelAutoFit = False
        ChartArea2.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea2.AxisY.LabelAutoFitMinFontSize = 8
        ChartArea2.AxisY.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisY.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisY.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea2.AxisY.MajorGrid.LineWidth = 0
        ChartArea2.AxisY.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisY.MajorTickMark.Size = 0!
        ChartArea2.AxisY.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisY.MinorGrid.LineWidth = 0
        ChartArea2.AxisY.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisY.MinorTickMark.Size = 0!
        ChartArea2.AxisY.Title = "Taylor Factor / Plastic Spin"
        ChartArea2.AxisY.TitleFont = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        ChartArea2.AxisY.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisY2.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartArea2.AxisY2.IsLabelAutoFit = False
        ChartArea2.AxisY2.LabelAutoFitMaxFontSize = 8
        ChartArea2.AxisY2.LabelAutoFitMinFontSize = 8
        ChartArea2.AxisY2.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisY2.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisY2.MajorGrid.Enabled = False
        ChartArea2.AxisY2.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisY2.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisY2.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisY2.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea2.AxisY2.Title = "Omega 1 [s-1]"
        ChartArea2.AxisY2.TitleFont = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        ChartArea2.AxisY2.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea2.BackColor = System.Drawing.Color.Transparent
        ChartArea2.BackSecondaryColor = System.Drawing.Color.Black
        ChartArea2.BorderColor = System.Drawing.Color.Transparent
        ChartArea2.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea2.BorderWidth = 0
        ChartArea2.Name = "ChartArea1"
        Me.Chart_Taylor_PlasPower.ChartAreas.Add(ChartArea2)
        Me.Chart_Taylor_PlasPower.Location = New System.Drawing.Point(600, 310)
        Me.Chart_Taylor_PlasPower.Name = "Chart_Taylor_PlasPower"
        Series4.ChartArea = "ChartArea1"
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series4.Name = "Series1"
        Series5.ChartArea = "ChartArea1"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series5.Name = "Series2"
        Series6.ChartArea = "ChartArea1"
        Series6.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series6.Name = "Series3"
        Me.Chart_Taylor_PlasPower.Series.Add(Series4)
        Me.Chart_Taylor_PlasPower.Series.Add(Series5)
        Me.Chart_Taylor_PlasPower.Series.Add(Series6)
        Me.Chart_Taylor_PlasPower.Size = New System.Drawing.Size(325, 246)
        Me.Chart_Taylor_PlasPower.TabIndex = 490
        Me.Chart_Taylor_PlasPower.Text = "Chart_strain_stress"
        Title2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title2.Name = "Title1"
        Me.Chart_Taylor_PlasPower.Titles.Add(Title2)
        '
        'Chart_strain_stress
        '
        Me.Chart_strain_stress.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Chart_strain_stress.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        ChartArea3.AlignmentOrientation = System.Windows.Forms.DataVisualization.Charting.AreaAlignmentOrientations.Horizontal
        ChartArea3.AxisX.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        ChartArea3.AxisX.IsLabelAutoFit = False
        ChartArea3.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea3.AxisX.LabelAutoFitMinFontSize = 8
        ChartArea3.AxisX.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea3.AxisX.LabelStyle.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        ChartArea3.AxisX.LineColor = System.Drawing.Color.GhostWhite
        ChartArea3.AxisX.MajorGrid.Enabled = False
        ChartArea3.AxisX.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea3.AxisX.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea3.AxisX.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea3.AxisX.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea3.AxisX.Title = "von Mises Strain"
        ChartArea3.AxisX.TitleFont = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        ChartArea3.AxisX.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea3.AxisX2.IsLabelAutoFit = False
        ChartArea3.AxisX2.LabelAutoFitMaxFontSize = 8
        ChartArea3.AxisX2.LabelAutoFitMinFontSize = 8
        ChartArea3.AxisX2.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea3.AxisX2.LineColor = System.Drawing.Color.GhostWhite
        ChartArea3.AxisX2.MajorGrid.Enabled = False
        ChartArea3.AxisX2.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea3.AxisX2.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea3.AxisX2.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea3.AxisX2.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea3.AxisX2.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea3.AxisY.IsLabelAutoFit = False
        ChartArea3.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea3.AxisY.LabelAutoFitMinFontSize = 8
        ChartArea3.AxisY.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea3.AxisY.LineColor = System.Drawing.Color.GhostWhite
        ChartArea3.AxisY.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea3.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea3.AxisY.MajorGrid.LineWidth = 0
        ChartArea3.AxisY.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea3.AxisY.MajorTickMark.Size = 0!
        ChartArea3.AxisY.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea3.AxisY.MinorGrid.LineWidth = 0
        ChartArea3.AxisY.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea3.AxisY.MinorTickMark.Size = 0!
        ChartArea3.AxisY.Title = "Stress Components"
        ChartArea3.AxisY.TitleFont = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        ChartArea3.AxisY.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea3.AxisY2.IsLabelAutoFit = False
        ChartArea3.AxisY2.LabelAutoFitMaxFontSize = 8
        ChartArea3.AxisY2.LabelAutoFitMinFontSize = 8
        ChartArea3.AxisY2.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea3.AxisY2.LineColor = System.Drawing.Color.GhostWhite
        ChartArea3.AxisY2.MajorGrid.Enabled = False
        ChartArea3.AxisY2.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea3.AxisY2.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea3.AxisY2.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea3.AxisY2.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea3.AxisY2.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea3.BackColor = System.Drawing.Color.Transparent
        ChartArea3.BackSecondaryColor = System.Drawing.Color.Black
        ChartArea3.BorderColor = System.Drawing.Color.Transparent
        ChartArea3.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea3.BorderWidth = 0
        ChartArea3.Name = "ChartArea1"
        Me.Chart_strain_stress.ChartAreas.Add(ChartArea3)
        Me.Chart_strain_stress.Location = New System.Drawing.Point(928, 30)
        Me.Chart_strain_stress.Name = "Chart_strain_stress"
        Series7.ChartArea = "ChartArea1"
        Series7.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series7.Name = "Series1"
        Series8.ChartArea = "ChartArea1"
        Series8.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series8.Name = "Series2"
        Series9.ChartArea = "ChartArea1"
        Series9.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series9.Name = "Series3"
        Me.Chart_strain_stress.Series.Add(Series7)
        Me.Chart_strain_stress.Series.Add(Series8)
        Me.Chart_strain_stress.Series.Add(Series9)
        Me.Chart_strain_stress.Size = New System.Drawing.Size(325, 246)
        Me.Chart_strain_stress.TabIndex = 490
        Me.Chart_strain_stress.Text = "Chart_strain_stress"
        Title3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title3.Name = "Title1"
        Me.Chart_strain_stress.Titles.Add(Title3)
        '
        'Chart_Velocity_Gradient
        '
        Me.Chart_Velocity_Gradient.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom), System.Windows.Forms.AnchorStyles)
        Me.Chart_Velocity_Gradient.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        ChartArea4.AlignmentOrientation = System.Windows.Forms.DataVisualization.Charting.AreaAlignmentOrientations.Horizontal
        ChartArea4.AxisX.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        ChartArea4.AxisX.IsLabelAutoFit = False
        ChartArea4.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea4.AxisX.LabelAutoFitMinFontSize = 8
        ChartArea4.AxisX.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea4.AxisX.LabelStyle.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Number
        ChartArea4.AxisX.LineColor = System.Drawing.Color.GhostWhite
        ChartArea4.AxisX.MajorGrid.Enabled = False
        ChartArea4.AxisX.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea4.AxisX.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea4.AxisX.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea4.AxisX.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea4.AxisX.Title = "von Mises Strain"
        ChartArea4.AxisX.TitleFont = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        ChartArea4.AxisX.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea4.AxisX2.IsLabelAutoFit = False
        ChartArea4.AxisX2.LabelAutoFitMaxFontSize = 8
        ChartArea4.AxisX2.LabelAutoFitMinFontSize = 8
        ChartArea4.AxisX2.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea4.AxisX2.LineColor = System.Drawing.Color.GhostWhite
        ChartArea4.AxisX2.MajorGrid.Enabled = False
        ChartArea4.AxisX2.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea4.AxisX2.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea4.AxisX2.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea4.AxisX2.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea4.AxisX2.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea4.AxisY.IsLabelAutoFit = False
        ChartArea4.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea4.AxisY.LabelAutoFitMinFontSize = 8
        ChartArea4.AxisY.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea4.AxisY.LineColor = System.Drawing.Color.GhostWhite
        ChartArea4.AxisY.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea4.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea4.AxisY.MajorGrid.LineWidth = 0
        ChartArea4.AxisY.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea4.AxisY.MajorTickMark.Size = 0!
        ChartArea4.AxisY.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea4.AxisY.MinorGrid.LineWidth = 0
        ChartArea4.AxisY.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea4.AxisY.MinorTickMark.Size = 0!
        ChartArea4.AxisY.Title = "Velocity Grad. [s-1]"
        ChartArea4.AxisY.TitleFont = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea4.AxisY.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea4.AxisY2.IsLabelAutoFit = False
        ChartArea4.AxisY2.LabelAutoFitMaxFontSize = 8
        ChartArea4.AxisY2.LabelAutoFitMinFontSize = 8
        ChartArea4.AxisY2.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea4.AxisY2.LineColor = System.Drawing.Color.GhostWhite
        ChartArea4.AxisY2.MajorGrid.Enabled = False
        ChartArea4.AxisY2.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea4.AxisY2.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea4.AxisY2.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea4.AxisY2.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea4.AxisY2.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea4.BackColor = System.Drawing.Color.Transparent
        ChartArea4.BackSecondaryColor = System.Drawing.Color.Black
        ChartArea4.BorderColor = System.Drawing.Color.Transparent
        ChartArea4.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea4.BorderWidth = 0
        ChartArea4.Name = "ChartArea1"
        Me.Chart_Velocity_Gradient.ChartAreas.Add(ChartArea4)
        Me.Chart_Velocity_Gradient.Location = New System.Drawing.Point(600, 30)
        Me.Chart_Velocity_Gradient.Name = "Chart_Velocity_Gradient"
        Series10.ChartArea = "ChartArea1"
        Series10.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series10.Legend = "Legend1"
        Series10.Name = "Series1"
        Series11.ChartArea = "ChartArea1"
        Series11.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series11.Legend = "Legend1"
        Series11.Name = "Series2"
        Series12.ChartArea = "ChartArea1"
        Series12.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series12.Legend = "Legend1"
        Series12.Name = "Series3"
        Me.Chart_Velocity_Gradient.Series.Add(Series10)
        Me.Chart_Velocity_Gradient.Series.Add(Series11)
        Me.Chart_Velocity_Gradient.Series.Add(Series12)
        Me.Chart_Velocity_Gradient.Size = New System.Drawing.Size(325, 246)
        Me.Chart_Velocity_Gradient.TabIndex = 490
        Me.Chart_Velocity_Gradient.Text = "Chart_strain_stress"
        Title4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title4.Name = "Title1"
        Me.Chart_Velocity_Gradient.Titles.Add(Title4)
        '
        'PB_FDP1
        '
        Me.PB_FDP1.BackColor = System.Drawing.Color.Transparent
        Me.PB_FDP1.Location = New System.Drawing.Point(26, 35)
        Me.PB_FDP1.Name = "PB_FDP1"
        Me.PB_FDP1.Size = New System.Drawing.Size(249, 247)
        Me.PB_FDP1.TabIndex = 533
        Me.PB_FDP1.TabStop = False
        '
        'NUD_sim2_L
        '
        Me.NUD_sim2_L.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_sim2_L.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_sim2_L.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_sim2_L.Location = New System.Drawing.Point(143, 16)
        Me.NUD_sim2_L.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NUD_sim2_L.Minimum = New Decimal(New Integer() {500, 0, 0, -2147483648})
        Me.NUD_sim2_L.Name = "NUD_sim2_L"
        Me.NUD_sim2_L.Size = New System.Drawing.Size(46, 20)
        Me.NUD_sim2_L.TabIndex = 526
        Me.NUD_sim2_L.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_sim2_H
        '
        Me.NUD_sim2_H.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_sim2_H.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_sim2_H.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_sim2_H.Location = New System.Drawing.Point(43, 16)
        Me.NUD_sim2_H.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NUD_sim2_H.Minimum = New Decimal(New Integer() {500, 0, 0, -2147483648})
        Me.NUD_sim2_H.Name = "NUD_sim2_H"
        Me.NUD_sim2_H.Size = New System.Drawing.Size(46, 20)
        Me.NUD_sim2_H.TabIndex = 524
        Me.NUD_sim2_H.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_sim2_H.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_sim2_K
        '
        Me.NUD_sim2_K.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_sim2_K.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_sim2_K.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_sim2_K.Location = New System.Drawing.Point(93, 16)
        Me.NUD_sim2_K.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NUD_sim2_K.Minimum = New Decimal(New Integer() {500, 0, 0, -2147483648})
        Me.NUD_sim2_K.Name = "NUD_sim2_K"
        Me.NUD_sim2_K.Size = New System.Drawing.Size(46, 20)
        Me.NUD_sim2_K.TabIndex = 525
        Me.NUD_sim2_K.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_sim2_K.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label31.Location = New System.Drawing.Point(17, 19)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(23, 15)
        Me.Label31.TabIndex = 523
        Me.Label31.Text = "hkl"
        '
        'PB_FDP2
        '
        Me.PB_FDP2.BackColor = System.Drawing.Color.Transparent
        Me.PB_FDP2.Location = New System.Drawing.Point(20, 48)
        Me.PB_FDP2.Name = "PB_FDP2"
        Me.PB_FDP2.Size = New System.Drawing.Size(299, 306)
        Me.PB_FDP2.TabIndex = 533
        Me.PB_FDP2.TabStop = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label24.Location = New System.Drawing.Point(1137, 40)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(89, 18)
        Me.Label24.TabIndex = 559
        Me.Label24.Text = "Current Step"
        Me.Label24.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label16.Location = New System.Drawing.Point(1010, 49)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(97, 18)
        Me.Label16.TabIndex = 559
        Me.Label16.Text = "Initial Texture"
        Me.Label16.Visible = False
        '
        'FlowLayoutPanel10
        '
        Me.FlowLayoutPanel10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_PARAMETRES)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_RESULTS)
        Me.FlowLayoutPanel10.ForeColor = System.Drawing.Color.DimGray
        Me.FlowLayoutPanel10.Location = New System.Drawing.Point(-1, 61)
        Me.FlowLayoutPanel10.Name = "FlowLayoutPanel10"
        Me.FlowLayoutPanel10.Size = New System.Drawing.Size(1288, 42)
        Me.FlowLayoutPanel10.TabIndex = 550
        '
        'Btn_menu_PARAMETRES
        '
        Me.Btn_menu_PARAMETRES.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_PARAMETRES.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_PARAMETRES.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_PARAMETRES.ForeColor = System.Drawing.Color.GreenYellow
        Me.Btn_menu_PARAMETRES.Location = New System.Drawing.Point(3, 3)
        Me.Btn_menu_PARAMETRES.Name = "Btn_menu_PARAMETRES"
        Me.Btn_menu_PARAMETRES.Size = New System.Drawing.Size(155, 27)
        Me.Btn_menu_PARAMETRES.TabIndex = 0
        Me.Btn_menu_PARAMETRES.Text = "Simulation Parameters"
        Me.Btn_menu_PARAMETRES.UseVisualStyleBackColor = True
        '
        'Btn_menu_RESULTS
        '
        Me.Btn_menu_RESULTS.FlatAppearance.BorderSize = 0
        Me.Btn_menu_RESULTS.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_RESULTS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_RESULTS.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Btn_menu_RESULTS.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_RESULTS.Location = New System.Drawing.Point(164, 3)
        Me.Btn_menu_RESULTS.Name = "Btn_menu_RESULTS"
        Me.Btn_menu_RESULTS.Size = New System.Drawing.Size(316, 27)
        Me.Btn_menu_RESULTS.TabIndex = 4
    End Sub

End Class
