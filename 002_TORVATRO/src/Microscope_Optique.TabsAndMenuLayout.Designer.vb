Partial Class Microscope_Optique
    Inherits System.Windows.Forms.Form


    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Microscope_Optique))
        Me.Btn_Grid_Color.BackColor = System.Drawing.Color.GreenYellow
        Me.Btn_Grid_Color.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Grid_Color.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Btn_Grid_Color.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Grid_Color.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Grid_Color.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Grid_Color.Location = New System.Drawing.Point(47, 9)
        Me.Btn_Grid_Color.Name = "Btn_Grid_Color"
        Me.Btn_Grid_Color.Size = New System.Drawing.Size(20, 20)
        Me.Btn_Grid_Color.TabIndex = 421
        Me.Btn_Grid_Color.UseVisualStyleBackColor = False
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label60.Location = New System.Drawing.Point(22, 153)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(62, 14)
        Me.Label60.TabIndex = 479
        Me.Label60.Text = "Redrawing"
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.Label88)
        Me.Panel9.Controls.Add(Me.Btn_Redraw_Color)
        Me.Panel9.Controls.Add(Me.NUD_Pen_Width_Redraw)
        Me.Panel9.Controls.Add(Me.Label38)
        Me.Panel9.Location = New System.Drawing.Point(4, 161)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(300, 38)
        Me.Panel9.TabIndex = 480
        '
        'Label88
        '
        Me.Label88.AutoSize = True
        Me.Label88.BackColor = System.Drawing.Color.Transparent
        Me.Label88.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label88.Location = New System.Drawing.Point(5, 15)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(41, 14)
        Me.Label88.TabIndex = 466
        Me.Label88.Text = "Color: "
        Me.Label88.Visible = False
        '
        'Btn_Redraw_Color
        '
        Me.Btn_Redraw_Color.BackColor = System.Drawing.Color.GreenYellow
        Me.Btn_Redraw_Color.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Redraw_Color.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Btn_Redraw_Color.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Redraw_Color.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Redraw_Color.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Redraw_Color.Location = New System.Drawing.Point(47, 11)
        Me.Btn_Redraw_Color.Name = "Btn_Redraw_Color"
        Me.Btn_Redraw_Color.Size = New System.Drawing.Size(20, 20)
        Me.Btn_Redraw_Color.TabIndex = 421
        Me.Btn_Redraw_Color.UseVisualStyleBackColor = False
        Me.Btn_Redraw_Color.Visible = False
        '
        'NUD_Pen_Width_Redraw
        '
        Me.NUD_Pen_Width_Redraw.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Pen_Width_Redraw.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Pen_Width_Redraw.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Pen_Width_Redraw.Location = New System.Drawing.Point(245, 9)
        Me.NUD_Pen_Width_Redraw.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_Pen_Width_Redraw.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Pen_Width_Redraw.Name = "NUD_Pen_Width_Redraw"
        Me.NUD_Pen_Width_Redraw.Size = New System.Drawing.Size(48, 20)
        Me.NUD_Pen_Width_Redraw.TabIndex = 467
        Me.NUD_Pen_Width_Redraw.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Pen_Width_Redraw.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label38.Location = New System.Drawing.Point(182, 11)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(63, 14)
        Me.Label38.TabIndex = 468
        Me.Label38.Text = "Pen width:"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label55.Location = New System.Drawing.Point(21, 79)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(89, 14)
        Me.Label55.TabIndex = 467
        Me.Label55.Text = "Length measure"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.CB_Mesure_Angle)
        Me.Panel8.Controls.Add(Me.Label56)
        Me.Panel8.Controls.Add(Me.NUD_Measure_Line)
        Me.Panel8.Controls.Add(Me.NUD_Measure_FontSize)
        Me.Panel8.Controls.Add(Me.Label58)
        Me.Panel8.Controls.Add(Me.Label69)
        Me.Panel8.Controls.Add(Me.Btn_Measure_Color)
        Me.Panel8.Location = New System.Drawing.Point(4, 86)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(300, 62)
        Me.Panel8.TabIndex = 475
        '
        'NUD_Measure_Line
        '
        Me.NUD_Measure_Line.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Measure_Line.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Measure_Line.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Measure_Line.Location = New System.Drawing.Point(246, 10)
        Me.NUD_Measure_Line.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_Measure_Line.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Measure_Line.Name = "NUD_Measure_Line"
        Me.NUD_Measure_Line.Size = New System.Drawing.Size(48, 20)
        Me.NUD_Measure_Line.TabIndex = 477
        Me.NUD_Measure_Line.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Measure_Line.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'NUD_Measure_FontSize
        '
        Me.NUD_Measure_FontSize.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Measure_FontSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Measure_FontSize.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Measure_FontSize.Location = New System.Drawing.Point(130, 10)
        Me.NUD_Measure_FontSize.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_Measure_FontSize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Measure_FontSize.Name = "NUD_Measure_FontSize"
        Me.NUD_Measure_FontSize.Size = New System.Drawing.Size(48, 20)
        Me.NUD_Measure_FontSize.TabIndex = 475
        Me.NUD_Measure_FontSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Measure_FontSize.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.BackColor = System.Drawing.Color.Transparent
        Me.Label69.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label69.Location = New System.Drawing.Point(5, 15)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(41, 14)
        Me.Label69.TabIndex = 466
        Me.Label69.Text = "Color: "
        '
        'Btn_Measure_Color
        '
        Me.Btn_Measure_Color.BackColor = System.Drawing.Color.GreenYellow
        Me.Btn_Measure_Color.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Measure_Color.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Btn_Measure_Color.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Measure_Color.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Measure_Color.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Measure_Color.Location = New System.Drawing.Point(47, 11)
        Me.Btn_Measure_Color.Name = "Btn_Measure_Color"
        Me.Btn_Measure_Color.Size = New System.Drawing.Size(20, 20)
        Me.Btn_Measure_Color.TabIndex = 421
        Me.Btn_Measure_Color.UseVisualStyleBackColor = False
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label39.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label39.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label39.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label39.Location = New System.Drawing.Point(0, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(308, 19)
        Me.Label39.TabIndex = 109
        Me.Label39.Text = "Plotting Options"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_TabControl_EBSD
        '
        Me.Panel_TabControl_EBSD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel_TabControl_EBSD.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Panel_TabControl_EBSD.Controls.Add(Me.FlowLayoutPanel10)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.Panel_cache)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.Panel76)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.Tab_Control_OPTI)
        Me.Panel_TabControl_EBSD.Location = New System.Drawing.Point(4, 39)
        Me.Panel_TabControl_EBSD.Name = "Panel_TabControl_EBSD"
        Me.Panel_TabControl_EBSD.Size = New System.Drawing.Size(458, 760)
        Me.Panel_TabControl_EBSD.TabIndex = 551
        '
        'FlowLayoutPanel10
        '
        Me.FlowLayoutPanel10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Sample)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Acquisition)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Treatement)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Analysis)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Results)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Miscellaneous)
        Me.FlowLayoutPanel10.ForeColor = System.Drawing.Color.DimGray
        Me.FlowLayoutPanel10.Location = New System.Drawing.Point(1, 1)
        Me.FlowLayoutPanel10.Name = "FlowLayoutPanel10"
        Me.FlowLayoutPanel10.Size = New System.Drawing.Size(140, 759)
        Me.FlowLayoutPanel10.TabIndex = 544
        '
        'Btn_menu_Sample
        '
        Me.Btn_menu_Sample.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Sample.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Sample.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Sample.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Sample.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Sample.Location = New System.Drawing.Point(3, 3)
        Me.Btn_menu_Sample.Name = "Btn_menu_Sample"
        Me.Btn_menu_Sample.Size = New System.Drawing.Size(134, 27)
        Me.Btn_menu_Sample.TabIndex = 0
        Me.Btn_menu_Sample.Text = "Sample"
        Me.Btn_menu_Sample.UseVisualStyleBackColor = True
        '
        'Btn_menu_Acquisition
        '
        Me.Btn_menu_Acquisition.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Acquisition.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Acquisition.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Acquisition.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Acquisition.ForeColor = System.Drawing.Color.GreenYellow
        Me.Btn_menu_Acquisition.Location = New System.Drawing.Point(3, 36)
        Me.Btn_menu_Acquisition.Name = "Btn_menu_Acquisition"
        Me.Btn_menu_Acquisition.Size = New System.Drawing.Size(134, 27)
        Me.Btn_menu_Acquisition.TabIndex = 1
        Me.Btn_menu_Acquisition.Text = "Acquisition"
        Me.Btn_menu_Acquisition.UseVisualStyleBackColor = True
        '
        'Btn_menu_Treatement
        '
        Me.Btn_menu_Treatement.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Treatement.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Treatement.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Treatement.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Treatement.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Treatement.Location = New System.Drawing.Point(3, 69)
        Me.Btn_menu_Treatement.Name = "Btn_menu_Treatement"
        Me.Btn_menu_Treatement.Size = New System.Drawing.Size(134, 27)
        Me.Btn_menu_Treatement.TabIndex = 2
        Me.Btn_menu_Treatement.Text = "Treatement"
        Me.Btn_menu_Treatement.UseVisualStyleBackColor = True
        '
        'Btn_menu_Analysis
        '
        Me.Btn_menu_Analysis.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Analysis.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Analysis.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Analysis.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Analysis.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Analysis.Location = New System.Drawing.Point(3, 102)
        Me.Btn_menu_Analysis.Name = "Btn_menu_Analysis"
        Me.Btn_menu_Analysis.Size = New System.Drawing.Size(134, 27)
        Me.Btn_menu_Analysis.TabIndex = 3
        Me.Btn_menu_Analysis.Text = "Analysis"
        Me.Btn_menu_Analysis.UseVisualStyleBackColor = True
        '
        'Btn_menu_Results
        '
        Me.Btn_menu_Results.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Results.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Results.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Results.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Results.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Results.Location = New System.Drawing.Point(3, 135)
        Me.Btn_menu_Results.Name = "Btn_menu_Results"
        Me.Btn_menu_Results.Size = New System.Drawing.Size(134, 27)
        Me.Btn_menu_Results.TabIndex = 4
        Me.Btn_menu_Results.Text = "Results"
        Me.Btn_menu_Results.UseVisualStyleBackColor = True
        '
        'Btn_menu_Miscellaneous
        '
        Me.Btn_menu_Miscellaneous.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Miscellaneous.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Miscellaneous.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Miscellaneous.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Miscellaneous.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Miscellaneous.Location = New System.Drawing.Point(3, 168)
        Me.Btn_menu_Miscellaneous.Name = "Btn_menu_Miscellaneous"
        Me.Btn_menu_Miscellaneous.Size = New System.Drawing.Size(134, 27)
        Me.Btn_menu_Miscellaneous.TabIndex = 5
        Me.Btn_menu_Miscellaneous.Text = "Miscellaneous"
        Me.Btn_menu_Miscellaneous.UseVisualStyleBackColor = True
        '
        'Panel_cache
        '
        Me.Panel_cache.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Panel_cache.Location = New System.Drawing.Point(140, 0)
        Me.Panel_cache.Name = "Panel_cache"
        Me.Panel_cache.Size = New System.Drawing.Size(320, 6)
        Me.Panel_cache.TabIndex = 548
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
        'Tab_Control_OPTI
        '
        Me.Tab_Control_OPTI.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tab_Control_OPTI.Controls.Add(Me.TAB_Sample)
        Me.Tab_Control_OPTI.Controls.Add(Me.TAB_Acqui)
        Me.Tab_Control_OPTI.Controls.Add(Me.TAB_Treatment)
        Me.Tab_Control_OPTI.Controls.Add(Me.TAB_Analyses)
        Me.Tab_Control_OPTI.Controls.Add(Me.TAB_Results)
        Me.Tab_Control_OPTI.Controls.Add(Me.TAB_Miscellaneous)
        Me.Tab_Control_OPTI.ItemSize = New System.Drawing.Size(15, 18)
        Me.Tab_Control_OPTI.Location = New System.Drawing.Point(137, 1)
        Me.Tab_Control_OPTI.Margin = New System.Windows.Forms.Padding(0)
        Me.Tab_Control_OPTI.Name = "Tab_Control_OPTI"
        Me.Tab_Control_OPTI.SelectedIndex = 0
        Me.Tab_Control_OPTI.Size = New System.Drawing.Size(329, 766)
        Me.Tab_Control_OPTI.TabIndex = 545
        '
        'TAB_Sample
        '
        Me.TAB_Sample.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Sample.Controls.Add(Me.Panel_Microscope)
        Me.TAB_Sample.Controls.Add(Me.Panel_User)
        Me.TAB_Sample.Controls.Add(Me.Panel_Crop)
        Me.TAB_Sample.Controls.Add(Me.Panel_Binning)
        Me.TAB_Sample.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Sample.Margin = New System.Windows.Forms.Padding(0)
        Me.TAB_Sample.Name = "TAB_Sample"
        Me.TAB_Sample.Size = New System.Drawing.Size(321, 740)
        Me.TAB_Sample.TabIndex = 0
        Me.TAB_Sample.Text = "Sample"
        '
        'TAB_Acqui
        '
        Me.TAB_Acqui.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Acqui.Controls.Add(Me.Panel_Camera)
        Me.TAB_Acqui.Controls.Add(Me.Panel_Contraste)
        Me.TAB_Acqui.Controls.Add(Me.lbltemps)
        Me.TAB_Acqui.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Acqui.Margin = New System.Windows.Forms.Padding(0)
        Me.TAB_Acqui.Name = "TAB_Acqui"
        Me.TAB_Acqui.Size = New System.Drawing.Size(321, 740)
        Me.TAB_Acqui.TabIndex = 1
        Me.TAB_Acqui.Text = "Acquisition"
        '
        'TAB_Treatment
        '
        Me.TAB_Treatment.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Treatment.Controls.Add(Me.Panel_Maths)
        Me.TAB_Treatment.Controls.Add(Me.Panel_Filtres)
        Me.TAB_Treatment.Controls.Add(Me.Panel_Morphologie)
        Me.TAB_Treatment.Controls.Add(Me.Panel_Seuillage)
        Me.TAB_Treatment.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Treatment.Margin = New System.Windows.Forms.Padding(0)
        Me.TAB_Treatment.Name = "TAB_Treatment"
        Me.TAB_Treatment.Size = New System.Drawing.Size(321, 740)
        Me.TAB_Treatment.TabIndex = 2
        Me.TAB_Treatment.Text = "Treatment"
        '
        'TAB_Analyses
        '
        Me.TAB_Analyses.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Analyses.Controls.Add(Me.Panel_Durete)
        Me.TAB_Analyses.Controls.Add(Me.Panel_Interceptes)
        Me.TAB_Analyses.Controls.Add(Me.Panel_Images_Comparaison)
        Me.TAB_Analyses.Controls.Add(Me.Panel_Planimetrie)
        Me.TAB_Analyses.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Analyses.Margin = New System.Windows.Forms.Padding(0)
        Me.TAB_Analyses.Name = "TAB_Analyses"
        Me.TAB_Analyses.Size = New System.Drawing.Size(321, 740)
        Me.TAB_Analyses.TabIndex = 3
        Me.TAB_Analyses.Text = "Analysis"
        '
        'TAB_Results
        '
        Me.TAB_Results.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Results.Controls.Add(Me.Panel_Results_Planimetrie)
        Me.TAB_Results.Controls.Add(Me.Panel_Results_Intercepts)
        Me.TAB_Results.Controls.Add(Me.Panel_Results_Image_Compare)
        Me.TAB_Results.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Results.Margin = New System.Windows.Forms.Padding(0)
        Me.TAB_Results.Name = "TAB_Results"
        Me.TAB_Results.Size = New System.Drawing.Size(321, 740)
        Me.TAB_Results.TabIndex = 4
        Me.TAB_Results.Text = "Results"
        '
        'TAB_Miscellaneous
        '
        Me.TAB_Miscellaneous.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Miscellaneous.Controls.Add(Me.Panel_Generateur)
        Me.TAB_Miscellaneous.Controls.Add(Me.Panel_Miscellaneous)
        Me.TAB_Miscellaneous.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Miscellaneous.Margin = New System.Windows.Forms.Padding(0)
        Me.TAB_Miscellaneous.Name = "TAB_Miscellaneous"
        Me.TAB_Miscellaneous.Size = New System.Drawing.Size(321, 740)
        Me.TAB_Miscellaneous.TabIndex = 5
        Me.TAB_Miscellaneous.Text = "Miscellaneous"
        '
        'Microscope_Optique
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1550, 826)
        Me.Controls.Add(Me.Panel_TabControl_EBSD)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.PictureBox_torvatro)
        Me.Controls.Add(Me.StatusStripDataFile)
        Me.Controls.Add(Me.Btn_Update_Image)
        Me.Controls.Add(Me.Btn_Add_to_List)
        Me.Controls.Add(Me.Lbl_Panel_Image)
        Me.Controls.Add(Me.Btn_Remove_Image)
        Me.Controls.Add(Me.Lbl_LocalVal)
        Me.Controls.Add(Me.btn_save_maps)
        Me.Controls.Add(Me.lbl_mymaps)
        Me.Controls.Add(Me.btn_load_maps)
        Me.Controls.Add(Me.TrackBar_superimposed)
        Me.Controls.Add(Me.Lbl_Info_Image)
        Me.Controls.Add(Me.btn_open)
        Me.Controls.Add(Me.Panel_Maps)
        Me.Controls.Add(Me.btn_save)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel7)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1566, 865)
        Me.Name = "Microscope_Optique"
        Me.Text = "- Optical Microscopy"
        CType(Me.NUD_Microscope_Pix_Size_Y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Microscope_Pix_Size_X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_ToGrau_B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_ToGrau_G, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_ToGrau_R, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Binarisation_Threshold_Sup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Sauvola_Radius, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Sauvola_K, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Sauvola_R, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Niblack_K, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Niblack_C, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Bradlye_Size, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Bradley_Diff, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Binarisation_Threshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Openning_FillHoles, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Taille_Grain_Mini, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Planimetry_Circle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Planimetry_X_center, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Planimetry_Y_center, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.NUD_ScaleBar_LineSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_ScaleBar_FontSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Maps.ResumeLayout(False)
        Me.Panel_Maps.PerformLayout()
        Me.Panel_Image.ResumeLayout(False)
        Me.Panel_Image.PerformLayout()
        CType(Me.pic_zoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_des_maps.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.TrackBar_superimposed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Durete_mini_size, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Durete_maxi_size, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Diam_Brinell, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Charge_Durete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Lg_Durete_X, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStripDataFile.ResumeLayout(False)
        Me.StatusStripDataFile.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox_torvatro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Microscope.ResumeLayout(False)
        Me.Panel_Microscope.PerformLayout()
        Me.Panel_Crop.ResumeLayout(False)
        Me.Panel_Crop.PerformLayout()
        CType(Me.NUDY2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDX2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDY1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDX1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Binning.ResumeLayout(False)
        Me.Panel_Binning.PerformLayout()
        Me.Panel_User.ResumeLayout(False)
        Me.Panel_User.PerformLayout()
        Me.Panel_Camera.ResumeLayout(False)
        Me.Panel_Camera.PerformLayout()
        CType(Me.NUD_Exposure, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Contraste.ResumeLayout(False)
        Me.Panel_Contraste.PerformLayout()
        CType(Me.NUD_Gamma, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Saturation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_contrast, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_brightness, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Maths.ResumeLayout(False)
        Me.Panel_Maths.PerformLayout()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Filtres.ResumeLayout(False)
        Me.Panel_Filtres.PerformLayout()
        CType(Me.NUD_Filter_Kuwahara_Kernel_Size, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Filter_Blob_Size, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Seuillage.ResumeLayout(False)
        Me.Panel_Seuillage.PerformLayout()
        Me.Panel_Morphologie.ResumeLayout(False)
        Me.Panel_Morphologie.PerformLayout()
        Me.Panel_Durete.ResumeLayout(False)
        Me.Panel_Durete.PerformLayout()
        Me.Panel_Images_Comparaison.ResumeLayout(False)
        Me.Panel_Images_Comparaison.PerformLayout()
        CType(Me.NumericUpDown17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Image_Type, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown20, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Interceptes.ResumeLayout(False)
        Me.Panel_Interceptes.PerformLayout()
        CType(Me.NUD_Intercepts_Snyder_Nb_ligne, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Intercepts_Diameter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Intercepts_X_center, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Intercepts_Y_center, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Planimetrie.ResumeLayout(False)
        Me.Panel_Planimetrie.PerformLayout()
        Me.Panel_Results_Planimetrie.ResumeLayout(False)
        Me.Panel_Results_Planimetrie.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        CType(Me.Chart_Histo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.Panel_Results_Image_Compare.ResumeLayout(False)
        Me.Panel_Results_Image_Compare.PerformLayout()
        CType(Me.NumericUpDown6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictBox_Image_Micro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictBox_Image_Type, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Results_Intercepts.ResumeLayout(False)
        Me.Panel_Results_Intercepts.PerformLayout()
        CType(Me.DataGridView_PoleFig, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Generateur.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.NUD_Genere_Nb_Grains, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nud_Genere_Growth_Rate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Genere_NbPix_X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Genere_NbPix_Y, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Miscellaneous.ResumeLayout(False)
        Me.Panel_Miscellaneous.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Instant_plot_FontSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        CType(Me.NUD_Grid_LineSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        CType(Me.NUD_Pen_Width_Redraw, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.NUD_Measure_Line, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Measure_FontSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_TabControl_EBSD.ResumeLayout(False)
        Me.FlowLayoutPanel10.ResumeLayout(False)
        Me.Tab_Control_OPTI.ResumeLayout(False)
        Me.TAB_Sample.ResumeLayout(False)
        Me.TAB_Acqui.ResumeLayout(False)
        Me.TAB_Acqui.PerformLayout()
        Me.TAB_Treatment.ResumeLayout(False)
        Me.TAB_Analyses.ResumeLayout(False)
        Me.TAB_Results.ResumeLayout(False)
        Me.TAB_Miscellaneous.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
