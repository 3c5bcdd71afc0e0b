Partial Class Euler_Sections
    Inherits System.Windows.Forms.Form

    'NOTE: the following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem4 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem5 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem6 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem7 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem8 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem9 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem10 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem11 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem12 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem13 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem14 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem15 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem16 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem17 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem18 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem19 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem20 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem21 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem22 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem23 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem24 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem25 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem26 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem27 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem28 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem29 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem30 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem31 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem32 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem33 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem34 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem35 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem36 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem37 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem38 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem39 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem40 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem41 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem42 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem43 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem44 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem45 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem46 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem47 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem48 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem49 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem50 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem51 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem52 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem53 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem54 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem55 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem56 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem57 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem58 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem59 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem60 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem61 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem62 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem63 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem64 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem65 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem66 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem67 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem68 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem69 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem70 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem71 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem72 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        ListViewItem1.StateImageIndex = 0
        ListViewItem2.StateImageIndex = 0
        ListViewItem3.StateImageIndex = 0
        ListViewItem4.StateImageIndex = 0
        ListViewItem5.StateImageIndex = 0
        ListViewItem6.StateImageIndex = 0
        ListViewItem7.StateImageIndex = 0
        ListViewItem8.StateImageIndex = 0
        ListViewItem9.StateImageIndex = 0
        ListViewItem10.StateImageIndex = 0
        ListViewItem11.StateImageIndex = 0
        ListViewItem12.StateImageIndex = 0
        ListViewItem13.StateImageIndex = 0
        ListViewItem14.StateImageIndex = 0
        ListViewItem15.StateImageIndex = 0
        ListViewItem16.StateImageIndex = 0
        ListViewItem17.StateImageIndex = 0
        ListViewItem18.StateImageIndex = 0
        ListViewItem19.StateImageIndex = 0
        ListViewItem20.StateImageIndex = 0
        ListViewItem21.StateImageIndex = 0
        ListViewItem22.StateImageIndex = 0
        ListViewItem23.StateImageIndex = 0
        ListViewItem24.StateImageIndex = 0
        ListViewItem25.StateImageIndex = 0
        ListViewItem26.StateImageIndex = 0
        ListViewItem27.StateImageIndex = 0
        ListViewItem28.StateImageIndex = 0
        ListViewItem29.StateImageIndex = 0
        ListViewItem30.StateImageIndex = 0
        ListViewItem31.StateImageIndex = 0
        ListViewItem32.StateImageIndex = 0
        ListViewItem33.StateImageIndex = 0
        ListViewItem34.StateImageIndex = 0
        ListViewItem35.StateImageIndex = 0
        ListViewItem36.StateImageIndex = 0
        ListViewItem37.StateImageIndex = 0
        ListViewItem38.StateImageIndex = 0
        ListViewItem39.StateImageIndex = 0
        ListViewItem40.StateImageIndex = 0
        ListViewItem41.StateImageIndex = 0
        ListViewItem42.StateImageIndex = 0
        ListViewItem43.StateImageIndex = 0
        ListViewItem44.StateImageIndex = 0
        ListViewItem45.StateImageIndex = 0
        ListViewItem46.StateImageIndex = 0
        ListViewItem47.StateImageIndex = 0
        ListViewItem48.StateImageIndex = 0
        ListViewItem49.StateImageIndex = 0
        ListViewItem50.StateImageIndex = 0
        ListViewItem51.StateImageIndex = 0
        ListViewItem52.StateImageIndex = 0
        ListViewItem53.StateImageIndex = 0
        ListViewItem54.StateImageIndex = 0
        ListViewItem55.StateImageIndex = 0
        ListViewItem56.StateImageIndex = 0
        ListViewItem57.StateImageIndex = 0
        ListViewItem58.StateImageIndex = 0
        ListViewItem59.StateImageIndex = 0
        ListViewItem60.StateImageIndex = 0
        ListViewItem61.StateImageIndex = 0
        ListViewItem62.StateImageIndex = 0
        ListViewItem63.StateImageIndex = 0
        ListViewItem64.StateImageIndex = 0
        ListViewItem65.StateImageIndex = 0
        ListViewItem66.StateImageIndex = 0
        ListViewItem67.StateImageIndex = 0
        ListViewItem68.StateImageIndex = 0
        ListViewItem69.StateImageIndex = 0
        ListViewItem70.StateImageIndex = 0
        ListViewItem71.StateImageIndex = 0
        ListViewItem72.StateImageIndex = 0
        Me.ListView_ODF_Sections.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem2, ListViewItem3, ListViewItem4, ListViewItem5, ListViewItem6, ListViewItem7, ListViewItem8, ListViewItem9, ListViewItem10, ListViewItem11, ListViewItem12, ListViewItem13, ListViewItem14, ListViewItem15, ListViewItem16, ListViewItem17, ListViewItem18, ListViewItem19, ListViewItem20, ListViewItem21, ListViewItem22, ListViewItem23, ListViewItem24, ListViewItem25, ListViewItem26, ListViewItem27, ListViewItem28, ListViewItem29, ListViewItem30, ListViewItem31, ListViewItem32, ListViewItem33, ListViewItem34, ListViewItem35, ListViewItem36, ListViewItem37, ListViewItem38, ListViewItem39, ListViewItem40, ListViewItem41, ListViewItem42, ListViewItem43, ListViewItem44, ListViewItem45, ListViewItem46, ListViewItem47, ListViewItem48, ListViewItem49, ListViewItem50, ListViewItem51, ListViewItem52, ListViewItem53, ListViewItem54, ListViewItem55, ListViewItem56, ListViewItem57, ListViewItem58, ListViewItem59, ListViewItem60, ListViewItem61, ListViewItem62, ListViewItem63, ListViewItem64, ListViewItem65, ListViewItem66, ListViewItem67, ListViewItem68, ListViewItem69, ListViewItem70, ListViewItem71, ListViewItem72})
        Me.ListView_ODF_Sections.Location = New System.Drawing.Point(3, 109)
        Me.ListView_ODF_Sections.Margin = New System.Windows.Forms.Padding(0)
        Me.ListView_ODF_Sections.Name = "ListView_ODF_Sections"
        Me.ListView_ODF_Sections.Size = New System.Drawing.Size(293, 110)
        Me.ListView_ODF_Sections.TabIndex = 111
        Me.ListView_ODF_Sections.UseCompatibleStateImageBehavior = False
        Me.ListView_ODF_Sections.View = System.Windows.Forms.View.List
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
        Me.Label32.Text = "Select ODF Sections"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_PlotOptions_ODF
        '
        Me.Panel_PlotOptions_ODF.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_PlotOptions_ODF.Controls.Add(Me.Label40)
        Me.Panel_PlotOptions_ODF.Controls.Add(Me.Label39)
        Me.Panel_PlotOptions_ODF.Controls.Add(Me.Panel18)
        Me.Panel_PlotOptions_ODF.Controls.Add(Me.Label42)
        Me.Panel_PlotOptions_ODF.Controls.Add(Me.btn_redraw_1)
        Me.Panel_PlotOptions_ODF.Controls.Add(Me.Label45)
        Me.Panel_PlotOptions_ODF.Controls.Add(Me.Panel80)
        Me.Panel_PlotOptions_ODF.Controls.Add(Me.Panel_levels)
        Me.Panel_PlotOptions_ODF.Location = New System.Drawing.Point(3, 308)
        Me.Panel_PlotOptions_ODF.Name = "Panel_PlotOptions_ODF"
        Me.Panel_PlotOptions_ODF.Size = New System.Drawing.Size(308, 310)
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
        Me.Label39.Location = New System.Drawing.Point(9, 206)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(94, 15)
        Me.Label39.TabIndex = 469
        Me.Label39.Text = "Isolines Options"
        '
        'Panel18
        '
        Me.Panel18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel18.Controls.Add(Me.Btn_Reset_Levels)
        Me.Panel18.Controls.Add(Me.NUD_maxlevel)
        Me.Panel18.Controls.Add(Me.NUD_minlevel)
        Me.Panel18.Controls.Add(Me.Label12)
        Me.Panel18.Controls.Add(Me.Btn_ADPlevel)
        Me.Panel18.Controls.Add(Me.NUD_Increment)
        Me.Panel18.Controls.Add(Me.CB_evol_ODF)
        Me.Panel18.Controls.Add(Me.Label11)
        Me.Panel18.Controls.Add(Me.Label13)
        Me.Panel18.Controls.Add(Me.Label43)
        Me.Panel18.Location = New System.Drawing.Point(2, 104)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(278, 99)
        Me.Panel18.TabIndex = 468
        '
        'Btn_Reset_Levels
        '
        Me.Btn_Reset_Levels.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Reset_Levels.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Reset_Levels.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Reset_Levels.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_Reset_Levels.Location = New System.Drawing.Point(165, 69)
        Me.Btn_Reset_Levels.Name = "Btn_Reset_Levels"
        Me.Btn_Reset_Levels.Size = New System.Drawing.Size(103, 23)
        Me.Btn_Reset_Levels.TabIndex = 347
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
        Me.NUD_maxlevel.Location = New System.Drawing.Point(168, 14)
        Me.NUD_maxlevel.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_maxlevel.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_maxlevel.Name = "NUD_maxlevel"
        Me.NUD_maxlevel.Size = New System.Drawing.Size(74, 20)
        Me.NUD_maxlevel.TabIndex = 316
        Me.NUD_maxlevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_maxlevel.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'NUD_minlevel
        '
        Me.NUD_minlevel.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_minlevel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_minlevel.DecimalPlaces = 2
        Me.NUD_minlevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_minlevel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_minlevel.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_minlevel.Location = New System.Drawing.Point(47, 14)
        Me.NUD_minlevel.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.NUD_minlevel.Minimum = New Decimal(New Integer() {300, 0, 0, -2147483648})
        Me.NUD_minlevel.Name = "NUD_minlevel"
        Me.NUD_minlevel.Size = New System.Drawing.Size(74, 20)
        Me.NUD_minlevel.TabIndex = 316
        Me.NUD_minlevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_minlevel.Value = New Decimal(New Integer() {7, 0, 0, 65536})
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.Location = New System.Drawing.Point(10, 15)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(31, 15)
        Me.Label12.TabIndex = 232
        Me.Label12.Text = "min:"
        '
        'Btn_ADPlevel
        '
        Me.Btn_ADPlevel.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_ADPlevel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_ADPlevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_ADPlevel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_ADPlevel.Location = New System.Drawing.Point(165, 42)
        Me.Btn_ADPlevel.Name = "Btn_ADPlevel"
        Me.Btn_ADPlevel.Size = New System.Drawing.Size(103, 23)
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
        Me.NUD_Increment.Location = New System.Drawing.Point(74, 70)
        Me.NUD_Increment.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.NUD_Increment.Minimum = New Decimal(New Integer() {1, 0, 0, 393216})
        Me.NUD_Increment.Name = "NUD_Increment"
        Me.NUD_Increment.Size = New System.Drawing.Size(76, 20)
        Me.NUD_Increment.TabIndex = 316
        Me.NUD_Increment.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Increment.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'CB_evol_ODF
        '
        Me.CB_evol_ODF.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_evol_ODF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_evol_ODF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_evol_ODF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_evol_ODF.FormattingEnabled = True
        Me.CB_evol_ODF.Items.AddRange(New Object() {"Linear", "Sqrt(2)", "Sqrt(3)", "Fixed"})
        Me.CB_evol_ODF.Location = New System.Drawing.Point(74, 43)
        Me.CB_evol_ODF.Name = "CB_evol_ODF"
        Me.CB_evol_ODF.Size = New System.Drawing.Size(76, 21)
        Me.CB_evol_ODF.TabIndex = 237
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label11.Location = New System.Drawing.Point(129, 15)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(34, 15)
        Me.Label11.TabIndex = 231
        Me.Label11.Text = "max:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label13.Location = New System.Drawing.Point(6, 70)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(65, 15)
        Me.Label13.TabIndex = 315
        Me.Label13.Text = "Increment:"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label43.Location = New System.Drawing.Point(11, 44)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(60, 15)
        Me.Label43.TabIndex = 230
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
        Me.btn_redraw_1.Size = New System.Drawing.Size(24, 291)
        Me.btn_redraw_1.TabIndex = 349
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
        Me.Panel80.Controls.Add(Me.btn_colorbar_ODF)
        Me.Panel80.Controls.Add(Me.Label46)
        Me.Panel80.Controls.Add(Me.CB_circle)
        Me.Panel80.Controls.Add(Me.CB_Isolines)
        Me.Panel80.Controls.Add(Me.CB_Filled)
        Me.Panel80.Location = New System.Drawing.Point(2, 29)
        Me.Panel80.Name = "Panel80"
        Me.Panel80.Size = New System.Drawing.Size(278, 64)
        Me.Panel80.TabIndex = 466
        '
        'btn_colorbar_ODF
        '
        Me.btn_colorbar_ODF.Location = New System.Drawing.Point(70, 37)
        Me.btn_colorbar_ODF.Name = "btn_colorbar_ODF"
        Me.btn_colorbar_ODF.Size = New System.Drawing.Size(203, 19)
        Me.btn_colorbar_ODF.TabIndex = 312
        Me.btn_colorbar_ODF.UseVisualStyleBackColor = True
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label46.Location = New System.Drawing.Point(8, 38)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(57, 15)
        Me.Label46.TabIndex = 236
        Me.Label46.Text = "Colorbar:"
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
        Me.Panel_levels.Controls.Add(Me.btn_colorbar_ODF_Levels)
        Me.Panel_levels.Controls.Add(Me.TextBox5)
        Me.Panel_levels.Controls.Add(Me.Button6)
        Me.Panel_levels.Controls.Add(Me.Button7)
        Me.Panel_levels.Controls.Add(Me.TextBox3)
        Me.Panel_levels.Controls.Add(Me.Button3)
        Me.Panel_levels.Controls.Add(Me.TextBox1)
        Me.Panel_levels.Controls.Add(Me.Button9)
        Me.Panel_levels.Controls.Add(Me.Button8)
        Me.Panel_levels.Controls.Add(Me.Button12)
        Me.Panel_levels.Controls.Add(Me.NUD_nblevel)
        Me.Panel_levels.Controls.Add(Me.Button10)
        Me.Panel_levels.Controls.Add(Me.Button11)
        Me.Panel_levels.Controls.Add(Me.TextBox4)
        Me.Panel_levels.Controls.Add(Me.NUD_LineThick)
        Me.Panel_levels.Controls.Add(Me.Button5)
        Me.Panel_levels.Controls.Add(Me.TextBox12)
        Me.Panel_levels.Controls.Add(Me.Label28)
        Me.Panel_levels.Controls.Add(Me.Button1)
        Me.Panel_levels.Controls.Add(Me.Label22)
        Me.Panel_levels.Controls.Add(Me.Button4)
        Me.Panel_levels.Controls.Add(Me.TextBox11)
        Me.Panel_levels.Controls.Add(Me.TextBox6)
        Me.Panel_levels.Controls.Add(Me.Label21)
        Me.Panel_levels.Controls.Add(Me.TextBox7)
        Me.Panel_levels.Controls.Add(Me.TextBox10)
        Me.Panel_levels.Controls.Add(Me.Button2)
        Me.Panel_levels.Controls.Add(Me.Label17)
        Me.Panel_levels.Controls.Add(Me.TextBox9)
        Me.Panel_levels.Controls.Add(Me.Label27)
        Me.Panel_levels.Controls.Add(Me.TextBox8)
        Me.Panel_levels.Controls.Add(Me.Label20)
        Me.Panel_levels.Controls.Add(Me.Label23)
        Me.Panel_levels.Controls.Add(Me.TextBox2)
        Me.Panel_levels.Controls.Add(Me.Label18)
        Me.Panel_levels.Controls.Add(Me.Label26)
        Me.Panel_levels.Controls.Add(Me.Label54)
        Me.Panel_levels.Controls.Add(Me.Label25)
        Me.Panel_levels.Controls.Add(Me.Label24)
        Me.Panel_levels.Controls.Add(Me.Label57)
        Me.Panel_levels.Controls.Add(Me.Label19)
        Me.Panel_levels.Controls.Add(Me.Label61)
        Me.Panel_levels.Location = New System.Drawing.Point(2, 213)
        Me.Panel_levels.Name = "Panel_levels"
        Me.Panel_levels.Size = New System.Drawing.Size(278, 172)
        Me.Panel_levels.TabIndex = 468
        '
        'btn_colorbar_ODF_Levels
        '
        Me.btn_colorbar_ODF_Levels.Location = New System.Drawing.Point(66, 145)
        Me.btn_colorbar_ODF_Levels.Name = "btn_colorbar_ODF_Levels"
        Me.btn_colorbar_ODF_Levels.Size = New System.Drawing.Size(205, 19)
        Me.btn_colorbar_ODF_Levels.TabIndex = 349
        Me.btn_colorbar_ODF_Levels.UseVisualStyleBackColor = True
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox5.Location = New System.Drawing.Point(108, 40)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(45, 20)
        Me.TextBox5.TabIndex = 259
        Me.TextBox5.Text = "5"
        Me.TextBox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Silver
        Me.Button6.FlatAppearance.BorderSize = 0
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button6.Location = New System.Drawing.Point(157, 66)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(20, 20)
        Me.Button6.TabIndex = 292
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.Silver
        Me.Button7.FlatAppearance.BorderSize = 0
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button7.Location = New System.Drawing.Point(157, 92)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(20, 20)
        Me.Button7.TabIndex = 289
        Me.Button7.UseVisualStyleBackColor = False
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox3.Location = New System.Drawing.Point(19, 92)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(45, 20)
        Me.TextBox3.TabIndex = 242
        Me.TextBox3.Text = "5"
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Silver
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button3.Location = New System.Drawing.Point(69, 92)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(20, 20)
        Me.Button3.TabIndex = 298
        Me.Button3.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox1.Location = New System.Drawing.Point(19, 40)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(45, 20)
        Me.TextBox1.TabIndex = 229
        Me.TextBox1.Text = "5"
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.Silver
        Me.Button9.FlatAppearance.BorderSize = 0
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button9.Location = New System.Drawing.Point(251, 40)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(20, 20)
        Me.Button9.TabIndex = 303
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.Silver
        Me.Button8.FlatAppearance.BorderSize = 0
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button8.Location = New System.Drawing.Point(157, 118)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(20, 20)
        Me.Button8.TabIndex = 287
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.Color.Silver
        Me.Button12.FlatAppearance.BorderSize = 0
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button12.Location = New System.Drawing.Point(251, 118)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(20, 20)
        Me.Button12.TabIndex = 296
        Me.Button12.UseVisualStyleBackColor = False
        '
        'NUD_nblevel
        '
        Me.NUD_nblevel.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_nblevel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_nblevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_nblevel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_nblevel.Location = New System.Drawing.Point(107, 11)
        Me.NUD_nblevel.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.NUD_nblevel.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_nblevel.Name = "NUD_nblevel"
        Me.NUD_nblevel.Size = New System.Drawing.Size(49, 20)
        Me.NUD_nblevel.TabIndex = 236
        Me.NUD_nblevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_nblevel.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.Silver
        Me.Button10.FlatAppearance.BorderSize = 0
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button10.Location = New System.Drawing.Point(251, 66)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(20, 20)
        Me.Button10.TabIndex = 304
        Me.Button10.UseVisualStyleBackColor = False
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.Silver
        Me.Button11.FlatAppearance.BorderSize = 0
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button11.Location = New System.Drawing.Point(251, 92)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(20, 20)
        Me.Button11.TabIndex = 305
        Me.Button11.UseVisualStyleBackColor = False
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox4.Location = New System.Drawing.Point(19, 118)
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
        Me.NUD_LineThick.Location = New System.Drawing.Point(221, 11)
        Me.NUD_LineThick.Maximum = New Decimal(New Integer() {36, 0, 0, 0})
        Me.NUD_LineThick.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_LineThick.Name = "NUD_LineThick"
        Me.NUD_LineThick.Size = New System.Drawing.Size(49, 20)
        Me.NUD_LineThick.TabIndex = 316
        Me.NUD_LineThick.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_LineThick.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Silver
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button5.Location = New System.Drawing.Point(157, 40)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(20, 20)
        Me.Button5.TabIndex = 306
        Me.Button5.UseVisualStyleBackColor = False
        '
        'TextBox12
        '
        Me.TextBox12.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox12.Location = New System.Drawing.Point(202, 118)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(45, 20)
        Me.TextBox12.TabIndex = 256
        Me.TextBox12.Text = "5"
        Me.TextBox12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label28.Location = New System.Drawing.Point(179, 122)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(22, 13)
        Me.Label28.TabIndex = 274
        Me.Label28.Text = "12:"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Silver
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Location = New System.Drawing.Point(69, 40)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(20, 20)
        Me.Button1.TabIndex = 238
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label22.Location = New System.Drawing.Point(92, 70)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(16, 13)
        Me.Label22.TabIndex = 282
        Me.Label22.Text = "6:"
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Silver
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button4.Location = New System.Drawing.Point(69, 118)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(20, 20)
        Me.Button4.TabIndex = 299
        Me.Button4.UseVisualStyleBackColor = False
        '
        'TextBox11
        '
        Me.TextBox11.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox11.Location = New System.Drawing.Point(202, 92)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(45, 20)
        Me.TextBox11.TabIndex = 263
        Me.TextBox11.Text = "5"
        Me.TextBox11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox6.Location = New System.Drawing.Point(108, 66)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(45, 20)
        Me.TextBox6.TabIndex = 248
        Me.TextBox6.Text = "5"
        Me.TextBox6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label21.Location = New System.Drawing.Point(92, 44)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(16, 13)
        Me.Label21.TabIndex = 280
        Me.Label21.Text = "5:"
        '
        'TextBox7
        '
        Me.TextBox7.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox7.Location = New System.Drawing.Point(108, 92)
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
        Me.TextBox10.Location = New System.Drawing.Point(202, 66)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(45, 20)
        Me.TextBox10.TabIndex = 245
        Me.TextBox10.Text = "5"
        Me.TextBox10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Silver
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button2.Location = New System.Drawing.Point(69, 66)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(20, 20)
        Me.Button2.TabIndex = 241
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label17.Location = New System.Drawing.Point(2, 44)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(16, 13)
        Me.Label17.TabIndex = 234
        Me.Label17.Text = "1:"
        '
        'TextBox9
        '
        Me.TextBox9.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox9.Location = New System.Drawing.Point(202, 40)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(45, 20)
        Me.TextBox9.TabIndex = 244
        Me.TextBox9.Text = "5"
        Me.TextBox9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label27.Location = New System.Drawing.Point(179, 96)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(22, 13)
        Me.Label27.TabIndex = 276
        Me.Label27.Text = "11:"
        '
        'TextBox8
        '
        Me.TextBox8.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox8.Location = New System.Drawing.Point(108, 118)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(45, 20)
        Me.TextBox8.TabIndex = 250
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
        Me.Label20.TabIndex = 273
        Me.Label20.Text = "4:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label23.Location = New System.Drawing.Point(91, 96)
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
        Me.TextBox2.Location = New System.Drawing.Point(19, 66)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(45, 20)
        Me.TextBox2.TabIndex = 239
        Me.TextBox2.Text = "5"
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label18.Location = New System.Drawing.Point(2, 70)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(16, 13)
        Me.Label18.TabIndex = 233
        Me.Label18.Text = "2:"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label26.Location = New System.Drawing.Point(179, 70)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(22, 13)
        Me.Label26.TabIndex = 284
        Me.Label26.Text = "10:"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label54.Location = New System.Drawing.Point(163, 12)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(58, 15)
        Me.Label54.TabIndex = 315
        Me.Label54.Text = "Tickness:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label25.Location = New System.Drawing.Point(185, 44)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(16, 13)
        Me.Label25.TabIndex = 277
        Me.Label25.Text = "9:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label24.Location = New System.Drawing.Point(91, 122)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(16, 13)
        Me.Label24.TabIndex = 278
        Me.Label24.Text = "8:"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label57.Location = New System.Drawing.Point(8, 147)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(57, 15)
        Me.Label57.TabIndex = 308
        Me.Label57.Text = "Colorbar:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label19.Location = New System.Drawing.Point(2, 96)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(16, 13)
        Me.Label19.TabIndex = 240
        Me.Label19.Text = "3:"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label61.Location = New System.Drawing.Point(2, 12)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(102, 15)
        Me.Label61.TabIndex = 235
        Me.Label61.Text = "Number of levels:"
        '
        'Panel_PlotOptions_DirProj
        '
        Me.Panel_PlotOptions_DirProj.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_PlotOptions_DirProj.Controls.Add(Me.btn_colorbar_ODF_Direct_Proj)
        Me.Panel_PlotOptions_DirProj.Controls.Add(Me.btn_redraw_2)
        Me.Panel_PlotOptions_DirProj.Controls.Add(Me.NUD_directSize)
        Me.Panel_PlotOptions_DirProj.Controls.Add(Me.CB_colorchannel)
        Me.Panel_PlotOptions_DirProj.Controls.Add(Me.NUD_DirtProj_StepSize)
        Me.Panel_PlotOptions_DirProj.Controls.Add(Me.Label34)
        Me.Panel_PlotOptions_DirProj.Controls.Add(Me.Label5)
        Me.Panel_PlotOptions_DirProj.Controls.Add(Me.Lbl_Colorbar_DirectProj)
        Me.Panel_PlotOptions_DirProj.Controls.Add(Me.Label10)
        Me.Panel_PlotOptions_DirProj.Controls.Add(Me.Label29)
        Me.Panel_PlotOptions_DirProj.Location = New System.Drawing.Point(3, 624)
        Me.Panel_PlotOptions_DirProj.Name = "Panel_PlotOptions_DirProj"
        Me.Panel_PlotOptions_DirProj.Size = New System.Drawing.Size(308, 88)
        Me.Panel_PlotOptions_DirProj.TabIndex = 408
        Me.Panel_PlotOptions_DirProj.Visible = False
        '
        'btn_colorbar_ODF_Direct_Proj
        '
        Me.btn_colorbar_ODF_Direct_Proj.Location = New System.Drawing.Point(185, 57)
        Me.btn_colorbar_ODF_Direct_Proj.Name = "btn_colorbar_ODF_Direct_Proj"
        Me.btn_colorbar_ODF_Direct_Proj.Size = New System.Drawing.Size(93, 19)
        Me.btn_colorbar_ODF_Direct_Proj.TabIndex = 350
        Me.btn_colorbar_ODF_Direct_Proj.UseVisualStyleBackColor = True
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
        Me.btn_redraw_2.UseVisualStyleBackColor = False
        '
        'NUD_directSize
        '
        Me.NUD_directSize.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_directSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_directSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_directSize.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_directSize.Location = New System.Drawing.Point(80, 27)
        Me.NUD_directSize.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_directSize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_directSize.Name = "NUD_directSize"
        Me.NUD_directSize.Size = New System.Drawing.Size(39, 20)
        Me.NUD_directSize.TabIndex = 233
        Me.NUD_directSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_directSize.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'CB_colorchannel
        '
        Me.CB_colorchannel.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_colorchannel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_colorchannel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_colorchannel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_colorchannel.FormattingEnabled = True
        Me.CB_colorchannel.Items.AddRange(New Object() {"Current Map", "Phi1", "Phi", "Phi2", "Vol. Fraction", "Channel 1", "Channel 2", "Channel 3", "Channel 4", "Channel 5"})
        Me.CB_colorchannel.Location = New System.Drawing.Point(185, 27)
        Me.CB_colorchannel.Name = "CB_colorchannel"
        Me.CB_colorchannel.Size = New System.Drawing.Size(93, 21)
        Me.CB_colorchannel.TabIndex = 231
        '
        'NUD_DirtProj_StepSize
        '
        Me.NUD_DirtProj_StepSize.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_DirtProj_StepSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_DirtProj_StepSize.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_DirtProj_StepSize.Location = New System.Drawing.Point(46, 55)
        Me.NUD_DirtProj_StepSize.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_DirtProj_StepSize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_DirtProj_StepSize.Name = "NUD_DirtProj_StepSize"
        Me.NUD_DirtProj_StepSize.Size = New System.Drawing.Size(73, 20)
        Me.NUD_DirtProj_StepSize.TabIndex = 246
        Me.NUD_DirtProj_StepSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_DirtProj_StepSize.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label34.Location = New System.Drawing.Point(5, 58)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(38, 15)
        Me.Label34.TabIndex = 245
        Me.Label34.Text = "Step :"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label5.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(308, 19)
        Me.Label5.TabIndex = 42
        Me.Label5.Text = "Plotting Options"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Colorbar_DirectProj
        '
        Me.Lbl_Colorbar_DirectProj.AutoSize = True
        Me.Lbl_Colorbar_DirectProj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Colorbar_DirectProj.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Colorbar_DirectProj.Location = New System.Drawing.Point(125, 58)
        Me.Lbl_Colorbar_DirectProj.Name = "Lbl_Colorbar_DirectProj"
        Me.Lbl_Colorbar_DirectProj.Size = New System.Drawing.Size(57, 15)
        Me.Lbl_Colorbar_DirectProj.TabIndex = 234
        Me.Lbl_Colorbar_DirectProj.Text = "Colorbar:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(4, 29)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(71, 15)
        Me.Label10.TabIndex = 232
        Me.Label10.Text = "Points Size:"
    End Sub

End Class
