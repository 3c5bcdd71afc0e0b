Partial Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart23()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EBSD_Interface))
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title1 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Panel_NANO_Graph.Controls.Add(Combo_nano_Yaxis)
        Panel_NANO_Graph.Controls.Add(Label328)
        Panel_NANO_Graph.Controls.Add(Combo_nano_Xaxis)
        Panel_NANO_Graph.Controls.Add(Label309)
        Panel_NANO_Graph.Enabled = False
        Panel_NANO_Graph.Location = New System.Drawing.Point(3, 720)
        Panel_NANO_Graph.Name = "Panel_NANO_Graph"
        Panel_NANO_Graph.Size = New System.Drawing.Size(279, 315)
        Panel_NANO_Graph.TabIndex = 415
        '
        'lbl_NANO_Graph
        '
        lbl_NANO_Graph.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        lbl_NANO_Graph.Dock = System.Windows.Forms.DockStyle.Top
        lbl_NANO_Graph.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        lbl_NANO_Graph.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lbl_NANO_Graph.ForeColor = System.Drawing.Color.GreenYellow
        lbl_NANO_Graph.Location = New System.Drawing.Point(0, 0)
        lbl_NANO_Graph.Name = "lbl_NANO_Graph"
        lbl_NANO_Graph.Size = New System.Drawing.Size(279, 19)
        lbl_NANO_Graph.TabIndex = 42
        lbl_NANO_Graph.Text = "Display Raw Data"
        '
        'Chart_Nano_Quantity
        '
        Chart_Nano_Quantity.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Chart_Nano_Quantity.BackColor = System.Drawing.Color.Transparent
        ChartArea1.AlignmentOrientation = System.Windows.Forms.DataVisualization.Charting.AreaAlignmentOrientations.Horizontal
        ChartArea1.AxisX.IsLabelAutoFit = False
        ChartArea1.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea1.AxisX.LabelAutoFitMinFontSize = 8
        ChartArea1.AxisX.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.MajorGrid.Enabled = False
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        ChartArea1.AxisY.MajorTickMark.Size = 0.0!
        ChartArea1.AxisY.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.MinorGrid.LineWidth = 0
        ChartArea1.AxisY.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.MinorTickMark.Size = 0.0!
        ChartArea1.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        ChartArea1.Position.Auto = False
        ChartArea1.Position.Height = 94.0!
        ChartArea1.Position.Width = 94.0!
        ChartArea1.Position.X = 3.0!
        ChartArea1.Position.Y = 6.0!
        Chart_Nano_Quantity.ChartAreas.Add(ChartArea1)
        Chart_Nano_Quantity.Location = New System.Drawing.Point(3, 90)
        Chart_Nano_Quantity.Name = "Chart_Nano_Quantity"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series2.Legend = "Legend1"
        Series2.Name = "Series2"
        Series3.ChartArea = "ChartArea1"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series3.Legend = "Legend1"
        Series3.Name = "Series3"
        Chart_Nano_Quantity.Series.Add(Series1)
        Chart_Nano_Quantity.Series.Add(Series2)
        Chart_Nano_Quantity.Series.Add(Series3)
        Chart_Nano_Quantity.Size = New System.Drawing.Size(273, 219)
        Chart_Nano_Quantity.TabIndex = 455
        Chart_Nano_Quantity.Text = "Chart1"
        Title1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title1.Name = "Title1"
        Chart_Nano_Quantity.Titles.Add(Title1)
        '
        'Combo_nano_Yaxis
        '
        Combo_nano_Yaxis.BackColor = System.Drawing.Color.DodgerBlue
        Combo_nano_Yaxis.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Combo_nano_Yaxis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Combo_nano_Yaxis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Combo_nano_Yaxis.FormattingEnabled = True
        Combo_nano_Yaxis.Location = New System.Drawing.Point(68, 55)
        Combo_nano_Yaxis.Name = "Combo_nano_Yaxis"
        Combo_nano_Yaxis.Size = New System.Drawing.Size(193, 21)
        Combo_nano_Yaxis.TabIndex = 418
        '
        'Label328
        '
        Label328.AutoSize = True
        Label328.BackColor = System.Drawing.Color.Transparent
        Label328.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label328.ForeColor = System.Drawing.Color.DodgerBlue
        Label328.Location = New System.Drawing.Point(21, 57)
        Label328.Name = "Label328"
        Label328.Size = New System.Drawing.Size(41, 15)
        Label328.TabIndex = 417
        Label328.Text = "Y-axis:"
        '
        'Combo_nano_Xaxis
        '
        Combo_nano_Xaxis.BackColor = System.Drawing.Color.DodgerBlue
        Combo_nano_Xaxis.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Combo_nano_Xaxis.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Combo_nano_Xaxis.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Combo_nano_Xaxis.FormattingEnabled = True
        Combo_nano_Xaxis.Location = New System.Drawing.Point(68, 27)
        Combo_nano_Xaxis.Name = "Combo_nano_Xaxis"
        Combo_nano_Xaxis.Size = New System.Drawing.Size(193, 21)
        Combo_nano_Xaxis.TabIndex = 418
        '
        'Label309
        '
        Label309.AutoSize = True
        Label309.BackColor = System.Drawing.Color.Transparent
        Label309.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label309.ForeColor = System.Drawing.Color.DodgerBlue
        Label309.Location = New System.Drawing.Point(21, 30)
        Label309.Name = "Label309"
        Label309.Size = New System.Drawing.Size(41, 15)
        Label309.TabIndex = 417
        Label309.Text = "X-axis:"
        '
        'FlowLayoutPanel_menu
        '
        FlowLayoutPanel_menu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        FlowLayoutPanel_menu.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        FlowLayoutPanel_menu.Controls.Add(Btn_My_Data)
        FlowLayoutPanel_menu.Controls.Add(Btn_Phases)
        FlowLayoutPanel_menu.Controls.Add(Btn_Local_Info)
        FlowLayoutPanel_menu.Controls.Add(Btn_Corrections)
        FlowLayoutPanel_menu.Controls.Add(Btn_Orientations)
        FlowLayoutPanel_menu.Controls.Add(Btn_Boundaries)
        FlowLayoutPanel_menu.Controls.Add(Btn_Bound_Adv)
        FlowLayoutPanel_menu.Controls.Add(Btn_CSL_OR)
        FlowLayoutPanel_menu.Controls.Add(Btn_Interceps)
        FlowLayoutPanel_menu.Controls.Add(Btn_Grains)
        FlowLayoutPanel_menu.Controls.Add(Btn_Grains_Int)
        FlowLayoutPanel_menu.Controls.Add(Btn_G_N_D)
        FlowLayoutPanel_menu.Controls.Add(Btn_Cells_Traces)
        FlowLayoutPanel_menu.Controls.Add(Btn_Miscellaneous)
        FlowLayoutPanel_menu.Controls.Add(Btn_Simulations)
        FlowLayoutPanel_menu.Controls.Add(Btn_Operator)
        FlowLayoutPanel_menu.Controls.Add(Btn_Patterns)
        FlowLayoutPanel_menu.Controls.Add(Btn_Statistics)
        FlowLayoutPanel_menu.Controls.Add(Btn_Results)
        FlowLayoutPanel_menu.Controls.Add(Btn_Textures)
        FlowLayoutPanel_menu.Controls.Add(Btn_Partitioning)
        FlowLayoutPanel_menu.Controls.Add(Btn_Tools)
        FlowLayoutPanel_menu.Controls.Add(Btn_Nanoindent)
        FlowLayoutPanel_menu.Controls.Add(Btn_Options)
        FlowLayoutPanel_menu.Controls.Add(Btn_Data_Base)
        FlowLayoutPanel_menu.Controls.Add(Btn_Save_Exports)
        FlowLayoutPanel_menu.Controls.Add(Btn_Reconstruction)
        FlowLayoutPanel_menu.ForeColor = System.Drawing.Color.DimGray
        FlowLayoutPanel_menu.Location = New System.Drawing.Point(1, 1)
        FlowLayoutPanel_menu.Name = "FlowLayoutPanel_menu"
        FlowLayoutPanel_menu.Size = New System.Drawing.Size(140, 893)
        FlowLayoutPanel_menu.TabIndex = 544
        '
        'Btn_My_Data
        '
        Btn_My_Data.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Btn_My_Data.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_My_Data.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn_My_Data.ForeColor = System.Drawing.Color.GreenYellow
        Btn_My_Data.Location = New System.Drawing.Point(3, 3)
        Btn_My_Data.Name = "Btn_My_Data"
        Btn_My_Data.Size = New System.Drawing.Size(134, 27)
        Btn_My_Data.TabIndex = 0
        Btn_My_Data.Text = "My Data"
        Btn_My_Data.UseVisualStyleBackColor = True
        '
        'Btn_Phases
        '
        Btn_Phases.FlatAppearance.BorderSize = 0
        Btn_Phases.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Btn_Phases.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_Phases.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn_Phases.ForeColor = System.Drawing.Color.DimGray
        Btn_Phases.Location = New System.Drawing.Point(3, 36)
        Btn_Phases.Name = "Btn_Phases"
        Btn_Phases.Size = New System.Drawing.Size(134, 27)
        Btn_Phases.TabIndex = 1
        Btn_Phases.Text = "Phases"
        Btn_Phases.UseVisualStyleBackColor = True
        '
        'Btn_Local_Info
        '
        Btn_Local_Info.FlatAppearance.BorderSize = 0
        Btn_Local_Info.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Btn_Local_Info.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_Local_Info.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn_Local_Info.ForeColor = System.Drawing.Color.DimGray
        Btn_Local_Info.Location = New System.Drawing.Point(3, 69)
        Btn_Local_Info.Name = "Btn_Local_Info"
        Btn_Local_Info.Size = New System.Drawing.Size(134, 27)
        Btn_Local_Info.TabIndex = 2
        Btn_Local_Info.Text = "Local Info"
        Btn_Local_Info.UseVisualStyleBackColor = True
        '
        'Btn_Corrections
        '
        Btn_Corrections.FlatAppearance.BorderSize = 0
        Btn_Corrections.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Btn_Corrections.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_Corrections.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn_Corrections.ForeColor = System.Drawing.Color.DimGray
        Btn_Corrections.Location = New System.Drawing.Point(3, 102)
        Btn_Corrections.Name = "Btn_Corrections"
        Btn_Corrections.Size = New System.Drawing.Size(134, 27)
        Btn_Corrections.TabIndex = 3
        Btn_Corrections.Text = "Corrections"
        Btn_Corrections.UseVisualStyleBackColor = True
        '
        'Btn_Orientations
        '
        Btn_Orientations.FlatAppearance.BorderSize = 0
        Btn_Orientations.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Btn_Orientations.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_Orientations.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn_Orientations.ForeColor = System.Drawing.Color.DimGray
        Btn_Orientations.Location = New System.Drawing.Point(3, 135)
        Btn_Orientations.Name = "Btn_Orientations"
        Btn_Orientations.Size = New System.Drawing.Size(134, 27)
        Btn_Orientations.TabIndex = 4
        Btn_Orientations.Text = "Orientations"
        Btn_Orientations.UseVisualStyleBackColor = True
        '
        'Btn_Boundaries
        '
        Btn_Boundaries.FlatAppearance.BorderSize = 0
        Btn_Boundaries.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Btn_Boundaries.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_Boundaries.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn_Boundaries.ForeColor = System.Drawing.Color.DimGray
        Btn_Boundaries.Location = New System.Drawing.Point(3, 168)
        Btn_Boundaries.Name = "Btn_Boundaries"
        Btn_Boundaries.Size = New System.Drawing.Size(134, 27)
        Btn_Boundaries.TabIndex = 5
        Btn_Boundaries.Text = "Boundaries"
        Btn_Boundaries.UseVisualStyleBackColor = True
        '
        'Btn_Bound_Adv
        '
        Btn_Bound_Adv.FlatAppearance.BorderSize = 0
        Btn_Bound_Adv.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Btn_Bound_Adv.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_Bound_Adv.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn_Bound_Adv.ForeColor = System.Drawing.Color.DimGray
        Btn_Bound_Adv.Location = New System.Drawing.Point(3, 201)
        Btn_Bound_Adv.Name = "Btn_Bound_Adv"
        Btn_Bound_Adv.Size = New System.Drawing.Size(134, 27)
        Btn_Bound_Adv.TabIndex = 6
        Btn_Bound_Adv.Text = "Bound. Adv."
        Btn_Bound_Adv.UseVisualStyleBackColor = True
        '
        'Btn_CSL_OR
        '
        Btn_CSL_OR.FlatAppearance.BorderSize = 0
        Btn_CSL_OR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Btn_CSL_OR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_CSL_OR.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn_CSL_OR.ForeColor = System.Drawing.Color.DimGray
        Btn_CSL_OR.Location = New System.Drawing.Point(3, 234)
        Btn_CSL_OR.Name = "Btn_CSL_OR"
        Btn_CSL_OR.Size = New System.Drawing.Size(134, 27)
        Btn_CSL_OR.TabIndex = 7
        Btn_CSL_OR.Text = "C.S.L. / O.R."
        Btn_CSL_OR.UseVisualStyleBackColor = True
        '
        'Btn_Interceps
        '
        Btn_Interceps.FlatAppearance.BorderSize = 0
        Btn_Interceps.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Btn_Interceps.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_Interceps.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn_Interceps.ForeColor = System.Drawing.Color.DimGray
        Btn_Interceps.Location = New System.Drawing.Point(3, 267)
        Btn_Interceps.Name = "Btn_Interceps"
        Btn_Interceps.Size = New System.Drawing.Size(134, 27)
        Btn_Interceps.TabIndex = 8
        Btn_Interceps.Text = "Interceps"
        Btn_Interceps.UseVisualStyleBackColor = True
        '
        'Btn_Grains
        '
        Btn_Grains.FlatAppearance.BorderSize = 0
        Btn_Grains.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Btn_Grains.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_Grains.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn_Grains.ForeColor = System.Drawing.Color.DimGray
        Btn_Grains.Location = New System.Drawing.Point(3, 300)
        Btn_Grains.Name = "Btn_Grains"
        Btn_Grains.Size = New System.Drawing.Size(134, 27)
        Btn_Grains.TabIndex = 9
        Btn_Grains.Text = "Grains"
        Btn_Grains.UseVisualStyleBackColor = True
        '
        'Btn_Grains_Int
        '
        Btn_Grains_Int.FlatAppearance.BorderSize = 0
        Btn_Grains_Int.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Btn_Grains_Int.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_Grains_Int.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn_Grains_Int.ForeColor = System.Drawing.Color.DimGray
        Btn_Grains_Int.Location = New System.Drawing.Point(3, 333)
        Btn_Grains_Int.Name = "Btn_Grains_Int"
        Btn_Grains_Int.Size = New System.Drawing.Size(134, 27)
        Btn_Grains_Int.TabIndex = 10
        Btn_Grains_Int.Text = "Grains Int."
        Btn_Grains_Int.UseVisualStyleBackColor = True
        '
        'Btn_G_N_D
        '
        Btn_G_N_D.FlatAppearance.BorderSize = 0
        Btn_G_N_D.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Btn_G_N_D.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_G_N_D.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn_G_N_D.ForeColor = System.Drawing.Color.DimGray
        Btn_G_N_D.Location = New System.Drawing.Point(3, 366)
        Btn_G_N_D.Name = "Btn_G_N_D"
        Btn_G_N_D.Size = New System.Drawing.Size(134, 27)
        Btn_G_N_D.TabIndex = 11
        Btn_G_N_D.Text = "G.N.D."
        Btn_G_N_D.UseVisualStyleBackColor = True
        '
        'Btn_Cells_Traces
        '
        Btn_Cells_Traces.FlatAppearance.BorderSize = 0
        Btn_Cells_Traces.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Btn_Cells_Traces.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_Cells_Traces.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn_Cells_Traces.ForeColor = System.Drawing.Color.DimGray
        Btn_Cells_Traces.Location = New System.Drawing.Point(3, 399)
        Btn_Cells_Traces.Name = "Btn_Cells_Traces"
        Btn_Cells_Traces.Size = New System.Drawing.Size(134, 27)
        Btn_Cells_Traces.TabIndex = 12
        Btn_Cells_Traces.Text = "Cells - Traces"
        Btn_Cells_Traces.UseVisualStyleBackColor = True
        '
        'Btn_Miscellaneous
        '
        Btn_Miscellaneous.FlatAppearance.BorderSize = 0
        Btn_Miscellaneous.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Btn_Miscellaneous.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_Miscellaneous.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn_Miscellaneous.ForeColor = System.Drawing.Color.DimGray
        Btn_Miscellaneous.Location = New System.Drawing.Point(3, 432)
        Btn_Miscellaneous.Name = "Btn_Miscellaneous"
        Btn_Miscellaneous.Size = New System.Drawing.Size(134, 27)
        Btn_Miscellaneous.TabIndex = 13
        Btn_Miscellaneous.Text = "Miscellaneous"
        Btn_Miscellaneous.UseVisualStyleBackColor = True
        '
        'Btn_Simulations
        '
        Btn_Simulations.FlatAppearance.BorderSize = 0
        Btn_Simulations.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Btn_Simulations.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_Simulations.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn_Simulations.ForeColor = System.Drawing.Color.DimGray
        Btn_Simulations.Location = New System.Drawing.Point(3, 465)
        Btn_Simulations.Name = "Btn_Simulations"
        Btn_Simulations.Size = New System.Drawing.Size(134, 27)
        Btn_Simulations.TabIndex = 14
        Btn_Simulations.Text = "Simulations"
        Btn_Simulations.UseVisualStyleBackColor = True
        '
        'Btn_Operator
        '
        Btn_Operator.FlatAppearance.BorderSize = 0
        Btn_Operator.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Btn_Operator.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_Operator.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn_Operator.ForeColor = System.Drawing.Color.DimGray
        Btn_Operator.Location = New System.Drawing.Point(3, 498)
        Btn_Operator.Name = "Btn_Operator"
        Btn_Operator.Size = New System.Drawing.Size(134, 27)
        Btn_Operator.TabIndex = 15
        Btn_Operator.Text = "Gradient"
        Btn_Operator.UseVisualStyleBackColor = True
        '
        'Btn_Patterns
        '
        Btn_Patterns.FlatAppearance.BorderSize = 0
        Btn_Patterns.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Btn_Patterns.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_Patterns.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn_Patterns.ForeColor = System.Drawing.Color.DimGray
        Btn_Patterns.Location = New System.Drawing.Point(3, 531)
        Btn_Patterns.Name = "Btn_Patterns"
        Btn_Patterns.Size = New System.Drawing.Size(134, 27)
        Btn_Patterns.TabIndex = 16
        Btn_Patterns.Text = "Patterns"
        Btn_Patterns.UseVisualStyleBackColor = True
        '
        'Btn_Statistics
        '
        Btn_Statistics.FlatAppearance.BorderSize = 0
        Btn_Statistics.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Btn_Statistics.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_Statistics.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn_Statistics.ForeColor = System.Drawing.Color.DimGray
        Btn_Statistics.Location = New System.Drawing.Point(3, 564)
        Btn_Statistics.Name = "Btn_Statistics"
        Btn_Statistics.Size = New System.Drawing.Size(134, 27)
        Btn_Statistics.TabIndex = 17
        Btn_Statistics.Text = "Statistics"
        Btn_Statistics.UseVisualStyleBackColor = True
        '
        'Btn_Results
        '
        Btn_Results.FlatAppearance.BorderSize = 0
        Btn_Results.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Btn_Results.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_Results.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn_Results.ForeColor = System.Drawing.Color.DimGray
        Btn_Results.Location = New System.Drawing.Point(3, 597)
        Btn_Results.Name = "Btn_Results"
        Btn_Results.Size = New System.Drawing.Size(134, 27)
        Btn_Results.TabIndex = 18
        Btn_Results.Text = "Results"
        Btn_Results.UseVisualStyleBackColor = True
        '
        'Btn_Textures
        '
        Btn_Textures.FlatAppearance.BorderSize = 0
        Btn_Textures.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Btn_Textures.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_Textures.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn_Textures.ForeColor = System.Drawing.Color.DimGray
        Btn_Textures.Location = New System.Drawing.Point(3, 630)
        Btn_Textures.Name = "Btn_Textures"
        Btn_Textures.Size = New System.Drawing.Size(134, 27)
        Btn_Textures.TabIndex = 19
        Btn_Textures.Text = "Textures"
        Btn_Textures.UseVisualStyleBackColor = True
        '
        'Btn_Partitioning
        '
        Btn_Partitioning.FlatAppearance.BorderSize = 0
        Btn_Partitioning.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Btn_Partitioning.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_Partitioning.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn_Partitioning.ForeColor = System.Drawing.Color.DimGray
        Btn_Partitioning.Location = New System.Drawing.Point(3, 663)
        Btn_Partitioning.Name = "Btn_Partitioning"
        Btn_Partitioning.Size = New System.Drawing.Size(134, 27)
        Btn_Partitioning.TabIndex = 20
        Btn_Partitioning.Text = "Partitioning"
        Btn_Partitioning.UseVisualStyleBackColor = True
        '
        'Btn_Tools
        '
        Btn_Tools.FlatAppearance.BorderSize = 0
        Btn_Tools.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Btn_Tools.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_Tools.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn_Tools.ForeColor = System.Drawing.Color.DimGray
        Btn_Tools.Location = New System.Drawing.Point(3, 696)
        Btn_Tools.Name = "Btn_Tools"
        Btn_Tools.Size = New System.Drawing.Size(134, 27)
        Btn_Tools.TabIndex = 21
        Btn_Tools.Text = "Tools"
        Btn_Tools.UseVisualStyleBackColor = True
        '
        'Btn_Nanoindent
        '
        Btn_Nanoindent.FlatAppearance.BorderSize = 0
        Btn_Nanoindent.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Btn_Nanoindent.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_Nanoindent.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn_Nanoindent.ForeColor = System.Drawing.Color.DimGray
        Btn_Nanoindent.Location = New System.Drawing.Point(3, 729)
        Btn_Nanoindent.Name = "Btn_Nanoindent"
        Btn_Nanoindent.Size = New System.Drawing.Size(134, 27)
        Btn_Nanoindent.TabIndex = 551
        Btn_Nanoindent.Text = "Indentation"
        Btn_Nanoindent.UseVisualStyleBackColor = True
        '
        'Btn_Options
        '
        Btn_Options.FlatAppearance.BorderSize = 0
        Btn_Options.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Btn_Options.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_Options.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn_Options.ForeColor = System.Drawing.Color.DimGray
        Btn_Options.Location = New System.Drawing.Point(3, 762)
        Btn_Options.Name = "Btn_Options"
        Btn_Options.Size = New System.Drawing.Size(134, 27)
        Btn_Options.TabIndex = 22
        Btn_Options.Text = "Options"
        Btn_Options.UseVisualStyleBackColor = True
        '
        'Btn_Data_Base
        '
        Btn_Data_Base.FlatAppearance.BorderSize = 0
        Btn_Data_Base.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Btn_Data_Base.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_Data_Base.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn_Data_Base.ForeColor = System.Drawing.Color.DimGray
        Btn_Data_Base.Location = New System.Drawing.Point(3, 795)
        Btn_Data_Base.Name = "Btn_Data_Base"
        Btn_Data_Base.Size = New System.Drawing.Size(134, 27)
        Btn_Data_Base.TabIndex = 23
        Btn_Data_Base.Text = "Data Base"
        Btn_Data_Base.UseVisualStyleBackColor = True
        '
        'Btn_Save_Exports
        '
        Btn_Save_Exports.FlatAppearance.BorderSize = 0
        Btn_Save_Exports.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Btn_Save_Exports.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_Save_Exports.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn_Save_Exports.ForeColor = System.Drawing.Color.DimGray
        Btn_Save_Exports.Location = New System.Drawing.Point(3, 828)
        Btn_Save_Exports.Name = "Btn_Save_Exports"
        Btn_Save_Exports.Size = New System.Drawing.Size(134, 27)
        Btn_Save_Exports.TabIndex = 24
        Btn_Save_Exports.Text = "Save / Exports"
        Btn_Save_Exports.UseVisualStyleBackColor = True
        '
        'Btn_Reconstruction
        '
        Btn_Reconstruction.FlatAppearance.BorderSize = 0
        Btn_Reconstruction.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Btn_Reconstruction.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_Reconstruction.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn_Reconstruction.ForeColor = System.Drawing.Color.DimGray
        Btn_Reconstruction.Location = New System.Drawing.Point(3, 861)
        Btn_Reconstruction.Name = "Btn_Reconstruction"
        Btn_Reconstruction.Size = New System.Drawing.Size(134, 27)
        Btn_Reconstruction.TabIndex = 550
        Btn_Reconstruction.Text = "Reconstruction"
        Btn_Reconstruction.UseVisualStyleBackColor = True
        Btn_Reconstruction.Visible = False
        '
        'Panel76
        '
        Panel76.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Panel76.Location = New System.Drawing.Point(140, 817)
        Panel76.Name = "Panel76"
        Panel76.Size = New System.Drawing.Size(305, 178)
        Panel76.TabIndex = 546
        '
        'Panel78
        '
        Panel78.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Panel78.Location = New System.Drawing.Point(445, 1)
        Panel78.Name = "Panel78"
        Panel78.Size = New System.Drawing.Size(6, 892)
        Panel78.TabIndex = 547
        '
        'Panel81
        '
        Panel81.Controls.Add(Panel83)
        Panel81.Location = New System.Drawing.Point(140, 0)
        Panel81.Name = "Panel81"
        Panel81.Size = New System.Drawing.Size(310, 6)
        Panel81.TabIndex = 548
        '
        'Panel83
        '
        Panel83.Location = New System.Drawing.Point(0, 0)
        Panel83.Name = "Panel83"
        Panel83.Size = New System.Drawing.Size(310, 6)
        Panel83.TabIndex = 549
        '
        'Panel_TabControl_EBSD
        '
        Panel_TabControl_EBSD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Panel_TabControl_EBSD.Controls.Add(Panel84)
        Panel_TabControl_EBSD.Controls.Add(FlowLayoutPanel_menu)
        Panel_TabControl_EBSD.Controls.Add(Panel81)
        Panel_TabControl_EBSD.Controls.Add(Tab_Control_EBSD)
        Panel_TabControl_EBSD.Controls.Add(Panel76)
        Panel_TabControl_EBSD.Controls.Add(Panel78)
        Panel_TabControl_EBSD.Location = New System.Drawing.Point(3, 4)
        Panel_TabControl_EBSD.Name = "Panel_TabControl_EBSD"
        Panel_TabControl_EBSD.Size = New System.Drawing.Size(450, 886)
        Panel_TabControl_EBSD.TabIndex = 549
        '
        'Panel84
        '
        Panel84.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Panel84.Location = New System.Drawing.Point(443, 1)
        Panel84.Name = "Panel84"
        Panel84.Size = New System.Drawing.Size(6, 3000)
        Panel84.TabIndex = 549
        '
        'Button1
        '
        Button1.Location = New System.Drawing.Point(698, 5)
        Button1.Name = "Button1"
        Button1.Size = New System.Drawing.Size(75, 23)
        Button1.TabIndex = 543
        Button1.Text = "Button1"
        Button1.UseVisualStyleBackColor = True
        Button1.Visible = False
        '
        'Panel87
        '
        Panel87.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Panel87.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Panel87.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Panel87.Controls.Add(CB_TVD)
        Panel87.Controls.Add(Label376)
        Panel87.Controls.Add(Label374)
        Panel87.Controls.Add(NUD_TVD_maxiter)
        Panel87.Controls.Add(NUD_TVD_Tau)
        Panel87.Controls.Add(Label371)
        Panel87.Controls.Add(NUD_TVD_Lambda)
        Panel87.Controls.Add(btn_TVD)
        Panel87.Controls.Add(Label373)
        Panel87.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Panel87.Location = New System.Drawing.Point(1285, 885)
        Panel87.Name = "Panel87"
        Panel87.Size = New System.Drawing.Size(238, 94)
        Panel87.TabIndex = 413
        Panel87.Visible = False
        '
        'CB_TVD
        '
        CB_TVD.AutoSize = True
        CB_TVD.BackColor = System.Drawing.Color.Transparent
        CB_TVD.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CB_TVD.ForeColor = System.Drawing.Color.DodgerBlue
        CB_TVD.Location = New System.Drawing.Point(17, 67)
        CB_TVD.Name = "CB_TVD"
        CB_TVD.RightToLeft = System.Windows.Forms.RightToLeft.No
        CB_TVD.Size = New System.Drawing.Size(82, 19)
        CB_TVD.TabIndex = 517
        CB_TVD.Text = "Apply TVD"
        CB_TVD.UseVisualStyleBackColor = False
        '
        'Label376
        '
        Label376.AutoSize = True
        Label376.BackColor = System.Drawing.Color.Transparent
        Label376.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label376.ForeColor = System.Drawing.Color.DodgerBlue
        Label376.Location = New System.Drawing.Point(59, 57)
        Label376.Name = "Label376"
        Label376.Size = New System.Drawing.Size(58, 15)
        Label376.TabIndex = 516
        Label376.Text = "Max Iter:"
        '
        'Label374
        '
        Label374.AutoSize = True
        Label374.BackColor = System.Drawing.Color.Transparent
        Label374.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label374.ForeColor = System.Drawing.Color.DodgerBlue
        Label374.Location = New System.Drawing.Point(132, 29)
        Label374.Name = "Label374"
        Label374.Size = New System.Drawing.Size(29, 15)
        Label374.TabIndex = 516
        Label374.Text = "Tau:"
        '
        'NUD_TVD_maxiter
        '
        NUD_TVD_maxiter.BackColor = System.Drawing.Color.DodgerBlue
        NUD_TVD_maxiter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_TVD_maxiter.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_TVD_maxiter.Location = New System.Drawing.Point(123, 54)
        NUD_TVD_maxiter.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        NUD_TVD_maxiter.Name = "NUD_TVD_maxiter"
        NUD_TVD_maxiter.Size = New System.Drawing.Size(51, 20)
        NUD_TVD_maxiter.TabIndex = 515
        NUD_TVD_maxiter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_TVD_maxiter.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'NUD_TVD_Tau
        '
        NUD_TVD_Tau.BackColor = System.Drawing.Color.DodgerBlue
        NUD_TVD_Tau.DecimalPlaces = 3
        NUD_TVD_Tau.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_TVD_Tau.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_TVD_Tau.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        NUD_TVD_Tau.Location = New System.Drawing.Point(167, 28)
        NUD_TVD_Tau.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        NUD_TVD_Tau.Name = "NUD_TVD_Tau"
        NUD_TVD_Tau.Size = New System.Drawing.Size(51, 20)
        NUD_TVD_Tau.TabIndex = 515
        NUD_TVD_Tau.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_TVD_Tau.Value = New Decimal(New Integer() {125, 0, 0, 196608})
        '
        'Label371
        '
        Label371.AutoSize = True
        Label371.BackColor = System.Drawing.Color.Transparent
        Label371.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label371.ForeColor = System.Drawing.Color.DodgerBlue
        Label371.Location = New System.Drawing.Point(6, 33)
        Label371.Name = "Label371"
        Label371.Size = New System.Drawing.Size(53, 15)
        Label371.TabIndex = 514
        Label371.Text = "Lambda:"
        '
        'NUD_TVD_Lambda
        '
        NUD_TVD_Lambda.BackColor = System.Drawing.Color.DodgerBlue
        NUD_TVD_Lambda.DecimalPlaces = 2
        NUD_TVD_Lambda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_TVD_Lambda.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_TVD_Lambda.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        NUD_TVD_Lambda.Location = New System.Drawing.Point(65, 28)
        NUD_TVD_Lambda.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        NUD_TVD_Lambda.Name = "NUD_TVD_Lambda"
        NUD_TVD_Lambda.Size = New System.Drawing.Size(56, 20)
        NUD_TVD_Lambda.TabIndex = 513
        NUD_TVD_Lambda.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_TVD_Lambda.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'btn_TVD
        '
        btn_TVD.BackColor = System.Drawing.Color.DodgerBlue
        btn_TVD.BackgroundImage = CType(resources.GetObject("btn_TVD.BackgroundImage"), System.Drawing.Image)
        btn_TVD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        btn_TVD.Dock = System.Windows.Forms.DockStyle.Right
        btn_TVD.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        btn_TVD.FlatAppearance.BorderSize = 0
        btn_TVD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        btn_TVD.Location = New System.Drawing.Point(214, 19)
        btn_TVD.Name = "btn_TVD"
        btn_TVD.Size = New System.Drawing.Size(24, 75)
        btn_TVD.TabIndex = 122
        btn_TVD.UseVisualStyleBackColor = False
        '
        'Label373
        '
        Label373.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Label373.Dock = System.Windows.Forms.DockStyle.Top
        Label373.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label373.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label373.ForeColor = System.Drawing.Color.GreenYellow
        Label373.Location = New System.Drawing.Point(0, 0)
        Label373.Name = "Label373"
        Label373.Size = New System.Drawing.Size(238, 19)
        Label373.TabIndex = 42
        Label373.Text = "TVD"
        '
        'Panel_map_title
        '
        Panel_map_title.BackColor = System.Drawing.Color.Transparent
        Panel_map_title.Controls.Add(Button1)
        Panel_map_title.Controls.Add(lbl_commentaire_map)
        Panel_map_title.Controls.Add(btn_more_explanations)
        Panel_map_title.Controls.Add(lbl_title)
        Panel_map_title.Location = New System.Drawing.Point(456, 7)
        Panel_map_title.Name = "Panel_map_title"
        Panel_map_title.Size = New System.Drawing.Size(981, 52)
        Panel_map_title.TabIndex = 551
        '
        'btn_repli_tabcontrol_ebsd
        '
        btn_repli_tabcontrol_ebsd.BackColor = System.Drawing.Color.Transparent
        btn_repli_tabcontrol_ebsd.BackgroundImage = My.Resources.Resources.circle_left_green
        btn_repli_tabcontrol_ebsd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        btn_repli_tabcontrol_ebsd.FlatAppearance.BorderSize = 0
        btn_repli_tabcontrol_ebsd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        btn_repli_tabcontrol_ebsd.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btn_repli_tabcontrol_ebsd.ForeColor = System.Drawing.Color.GhostWhite
        btn_repli_tabcontrol_ebsd.Location = New System.Drawing.Point(436, 6)
        btn_repli_tabcontrol_ebsd.Name = "btn_repli_tabcontrol_ebsd"
        btn_repli_tabcontrol_ebsd.Size = New System.Drawing.Size(15, 15)
        btn_repli_tabcontrol_ebsd.TabIndex = 550
        btn_repli_tabcontrol_ebsd.UseVisualStyleBackColor = False
        '
        'PictureBox_torvatro
        '
        PictureBox_torvatro.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        PictureBox_torvatro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        PictureBox_torvatro.Image = My.Resources.Resources.TORVATRO_LOGO_1
        PictureBox_torvatro.Location = New System.Drawing.Point(1341, 7)
        PictureBox_torvatro.Name = "PictureBox_torvatro"
        PictureBox_torvatro.Size = New System.Drawing.Size(107, 30)
        PictureBox_torvatro.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        PictureBox_torvatro.TabIndex = 542
        PictureBox_torvatro.TabStop = False
        '
        'PB_legende
        '
        PB_legende.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        PB_legende.BackColor = System.Drawing.Color.Transparent
        PB_legende.Location = New System.Drawing.Point(464, 747)
        PB_legende.Name = "PB_legende"
        PB_legende.Size = New System.Drawing.Size(751, 113)
        PB_legende.TabIndex = 443
        PB_legende.TabStop = False
        '
        'EBSD_Interface
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1445, 916)
        Me.Controls.Add(btn_repli_tabcontrol_ebsd)
        Me.Controls.Add(Panel_Maps)
        Me.Controls.Add(PictureBox_torvatro)
        Me.Controls.Add(Panel_map_title)
        Me.Controls.Add(Panel87)
        Me.Controls.Add(Panel_TabControl_EBSD)
        Me.Controls.Add(Panel4)
        Me.Controls.Add(Panel_superimposed_image)
        Me.Controls.Add(PB_legende)
        Me.Controls.Add(TrackBar_superimposed)
        Me.Controls.Add(Panel5)
        Me.Controls.Add(StatusStripDataFile)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1000, 718)
        Me.Name = "EBSD_Interface"
        Me.Text = "TORVATRO - EBSD"
        Panel4.ResumeLayout(False)
        CType(TrackBar_superimposed, System.ComponentModel.ISupportInitialize).EndInit()
        Panel_Maps.ResumeLayout(False)
        Panel_Maps.PerformLayout()
        Panel43.ResumeLayout(False)
        Panel43.PerformLayout()
        CType(pic_zoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        ContextMenuStrip_EBSD.ResumeLayout(False)
        Panel_des_maps.ResumeLayout(False)
        ToolStrip1.ResumeLayout(False)
        ToolStrip1.PerformLayout()
        StatusStripDataFile.ResumeLayout(False)
        StatusStripDataFile.PerformLayout()
        ContextMenuStrip_colorcode.ResumeLayout(False)
        Panel_superimposed_image.ResumeLayout(False)
        Panel_superimposed_image.PerformLayout()
        CType(PB_bkg_image, System.ComponentModel.ISupportInitialize).EndInit()
        Tab_Control_EBSD.ResumeLayout(False)
        My_Data.ResumeLayout(False)
        Panel1.ResumeLayout(False)
        Panel45.ResumeLayout(False)
        Panel29.ResumeLayout(False)
        Panel29.PerformLayout()
        CType(NUD_map_z_rotation_angle, System.ComponentModel.ISupportInitialize).EndInit()
        Panel_Texture_Rotate_Data.ResumeLayout(False)
        Panel_Texture_Rotate_Data.PerformLayout()
        CType(PictureBox_Rotation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_CLMN_Rot_Axe_Z_ebsd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_CLMN_Rot_Axe_Y_ebsd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_CLMN_Rot_Axe_X_ebsd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_CLMN_Rot_Angle_ebsd, System.ComponentModel.ISupportInitialize).EndInit()
        Panel_Texture_Hexa_Conv.ResumeLayout(False)
        Panel_Texture_Hexa_Conv.PerformLayout()
        Phases.ResumeLayout(False)
        Panel75.ResumeLayout(False)
        Panel75.PerformLayout()
        CType(nud_layer_phase_phase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(nud_layer_phase_transpa, System.ComponentModel.ISupportInitialize).EndInit()
        Panel_phase_map.ResumeLayout(False)
        Panel_phase_map.PerformLayout()
        Local_Info.ResumeLayout(False)
        Local_Info.PerformLayout()
        Panel_local_info_grain_info.ResumeLayout(False)
        Panel_local_info_grain_info.PerformLayout()
        Panel49.ResumeLayout(False)
        Panel49.PerformLayout()
        Panel48.ResumeLayout(False)
        Panel48.PerformLayout()
        CType(PB_FDP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_rot_w, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_rot_v, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_rot_u, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_rot_om, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_local_IPF_Z, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_local_IPF_X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_local_IPF_Y, System.ComponentModel.ISupportInitialize).EndInit()
        Panel_local_info_IPF.ResumeLayout(False)
        Panel_local_info_IPF.PerformLayout()
        CType(NUD_L, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_H, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_K, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_oneover, System.ComponentModel.ISupportInitialize).EndInit()
        Corrections.ResumeLayout(False)
        Panel69.ResumeLayout(False)
        Panel69.PerformLayout()
        CType(NUD_nonidex_layer_transparency, System.ComponentModel.ISupportInitialize).EndInit()
        Panel31.ResumeLayout(False)
        Panel31.PerformLayout()
        Panel74.ResumeLayout(False)
        Panel74.PerformLayout()
        CType(NUD_cluster, System.ComponentModel.ISupportInitialize).EndInit()
        Panel32.ResumeLayout(False)
        Panel32.PerformLayout()
        CType(NUD_maxanglefiltre, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_iterations_filtre, System.ComponentModel.ISupportInitialize).EndInit()
        Panel30.ResumeLayout(False)
        Panel30.PerformLayout()
        CType(NUD_everyini, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_everyto, System.ComponentModel.ISupportInitialize).EndInit()
        Orientations.ResumeLayout(False)
        Panel73.ResumeLayout(False)
        Panel73.PerformLayout()
        CType(NUD_phase_dirangle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_AngleAxisMap_Max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_angleaxis_Z, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_angleaxis_X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_AngleAxisMap_Min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_angleaxis_W, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_angleaxis_U, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_angleaxis_Y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_angleaxis_V, System.ComponentModel.ISupportInitialize).EndInit()
        Panel8.ResumeLayout(False)
        Panel8.PerformLayout()
        CType(NUD_IPF_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_IPF_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_BC_IPF_ratio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_IPF_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(IPF_NUDPhase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PB_diable, System.ComponentModel.ISupportInitialize).EndInit()
        Panel_IPF_Color_Codes.ResumeLayout(False)
        Panel_IPF_Color_Codes.PerformLayout()
        Panel35.ResumeLayout(False)
        Panel34.ResumeLayout(False)
        CType(PB_ipfcolorcode, System.ComponentModel.ISupportInitialize).EndInit()
        Boundaries.ResumeLayout(False)
        Panel_GB_All_Bound.ResumeLayout(False)
        Panel_GB_All_Bound.PerformLayout()
        CType(NUD_MaxBoundAngle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_MinBoundAngle, System.ComponentModel.ISupportInitialize).EndInit()
        Panel16.ResumeLayout(False)
        Panel16.PerformLayout()
        CType(NUD_Th_phase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_show_phase_bound, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_sizebound, System.ComponentModel.ISupportInitialize).EndInit()
        Panel13.ResumeLayout(False)
        Panel13.PerformLayout()
        CType(NUD_MinAngle_par2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_axDes_w, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_axDes_u, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_split_coherent_tol, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_AxeTolAng, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_MaxAngle_par, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_axDes_v, System.ComponentModel.ISupportInitialize).EndInit()
        Panel_GB_Custom.ResumeLayout(False)
        Panel_GB_Custom.PerformLayout()
        CType(NUD_colorboundmin2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_colorboundmax2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_colorboundmax6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_Th_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_Th_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_colorboundmin1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_colorboundmax4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_Th_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_colorboundmin3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_colorboundmin6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_colorboundmax1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_colorboundmin4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_colorboundmax5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_Th_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_Th_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_colorboundmin5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_colorboundmax3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_Th_3, System.ComponentModel.ISupportInitialize).EndInit()
        Bound_Adv.ResumeLayout(False)
        FlowLayoutPanel9.ResumeLayout(False)
        Panel_GB_Bound_normal.ResumeLayout(False)
        Panel_GB_Bound_normal.PerformLayout()
        Panel3.ResumeLayout(False)
        Panel3.PerformLayout()
        CType(ChartBound_normal_pasdeso, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ChartBound_normal, System.ComponentModel.ISupportInitialize).EndInit()
        Panel10.ResumeLayout(False)
        Panel10.PerformLayout()
        Panel9.ResumeLayout(False)
        Panel9.PerformLayout()
        CType(NUD_arrows_thickness, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_arrows_size, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_kernel_nomals, System.ComponentModel.ISupportInitialize).EndInit()
        Panel_GB_Distance.ResumeLayout(False)
        Panel_GB_Distance.PerformLayout()
        Panel_GB_Triple_point.ResumeLayout(False)
        Panel_GB_Triple_point.PerformLayout()
        CType(NUD_triple_size, System.ComponentModel.ISupportInitialize).EndInit()
        Panel_GB_Completion.ResumeLayout(False)
        Panel_GB_Completion.PerformLayout()
        Panel53.ResumeLayout(False)
        Panel53.PerformLayout()
    End Sub

End Class
