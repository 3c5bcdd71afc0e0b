Partial Class Module_Education
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Module_Education))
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
        NUD_IPF_Z_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_IPF_Y_1.BackColor = System.Drawing.Color.DodgerBlue
        NUD_IPF_Y_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        NUD_IPF_Y_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_IPF_Y_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_IPF_Y_1.Location = New System.Drawing.Point(131, 29)
        NUD_IPF_Y_1.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        NUD_IPF_Y_1.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        NUD_IPF_Y_1.Name = "NUD_IPF_Y_1"
        NUD_IPF_Y_1.Size = New System.Drawing.Size(48, 20)
        NUD_IPF_Y_1.TabIndex = 533
        NUD_IPF_Y_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Tab_Euler
        '
        Me.Tab_Euler.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Tab_Euler.Controls.Add(Me.Panel_PlotOptions_DirProj)
        Me.Tab_Euler.Controls.Add(Me.Panel_Select_ODF_Sections)
        Me.Tab_Euler.Controls.Add(Me.CB_predefined)
        Me.Tab_Euler.Controls.Add(Me.Label23)
        Me.Tab_Euler.Location = New System.Drawing.Point(4, 22)
        Me.Tab_Euler.Name = "Tab_Euler"
        Me.Tab_Euler.Size = New System.Drawing.Size(425, 566)
        Me.Tab_Euler.TabIndex = 3
        Me.Tab_Euler.Text = "Euler Sections"
        '
        'Panel_PlotOptions_DirProj
        '
        Me.Panel_PlotOptions_DirProj.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_PlotOptions_DirProj.Controls.Add(Me.CB_ODF_Axes)
        Me.Panel_PlotOptions_DirProj.Controls.Add(Me.NUD_directSize)
        Me.Panel_PlotOptions_DirProj.Controls.Add(Me.CB_ODF_grid)
        Me.Panel_PlotOptions_DirProj.Controls.Add(Me.Label38)
        Me.Panel_PlotOptions_DirProj.Controls.Add(Me.CB_Top_Bottom)
        Me.Panel_PlotOptions_DirProj.Controls.Add(Me.Label39)
        Me.Panel_PlotOptions_DirProj.Controls.Add(Me.CB_Cylindrical_Sections)
        Me.Panel_PlotOptions_DirProj.Controls.Add(Me.CB_Fond_Domain)
        Me.Panel_PlotOptions_DirProj.Controls.Add(Me.Label56)
        Me.Panel_PlotOptions_DirProj.Controls.Add(Me.NUD_Font_Size)
        Me.Panel_PlotOptions_DirProj.Location = New System.Drawing.Point(3, 315)
        Me.Panel_PlotOptions_DirProj.Name = "Panel_PlotOptions_DirProj"
        Me.Panel_PlotOptions_DirProj.Size = New System.Drawing.Size(419, 86)
        Me.Panel_PlotOptions_DirProj.TabIndex = 409
        '
        'CB_ODF_Axes
        '
        Me.CB_ODF_Axes.AutoSize = True
        Me.CB_ODF_Axes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_ODF_Axes.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_ODF_Axes.Location = New System.Drawing.Point(267, 56)
        Me.CB_ODF_Axes.Name = "CB_ODF_Axes"
        Me.CB_ODF_Axes.Size = New System.Drawing.Size(86, 19)
        Me.CB_ODF_Axes.TabIndex = 521
        Me.CB_ODF_Axes.Text = "Show Axes"
        Me.CB_ODF_Axes.UseVisualStyleBackColor = True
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
        Me.NUD_directSize.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'CB_ODF_grid
        '
        Me.CB_ODF_grid.AutoSize = True
        Me.CB_ODF_grid.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_ODF_grid.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_ODF_grid.Location = New System.Drawing.Point(267, 28)
        Me.CB_ODF_grid.Name = "CB_ODF_grid"
        Me.CB_ODF_grid.Size = New System.Drawing.Size(83, 19)
        Me.CB_ODF_grid.TabIndex = 520
        Me.CB_ODF_grid.Text = "Show Grid"
        Me.CB_ODF_grid.UseVisualStyleBackColor = True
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
        Me.Label38.Size = New System.Drawing.Size(419, 19)
        Me.Label38.TabIndex = 42
        Me.Label38.Text = "Plotting Options"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CB_Top_Bottom
        '
        Me.CB_Top_Bottom.AutoSize = True
        Me.CB_Top_Bottom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Top_Bottom.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Top_Bottom.Location = New System.Drawing.Point(141, 28)
        Me.CB_Top_Bottom.Name = "CB_Top_Bottom"
        Me.CB_Top_Bottom.Size = New System.Drawing.Size(102, 19)
        Me.CB_Top_Bottom.TabIndex = 351
        Me.CB_Top_Bottom.Text = "Top to Bottom"
        Me.CB_Top_Bottom.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label39.Location = New System.Drawing.Point(4, 29)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(71, 15)
        Me.Label39.TabIndex = 232
        Me.Label39.Text = "Points Size:"
        '
        'CB_Cylindrical_Sections
        '
        Me.CB_Cylindrical_Sections.AutoSize = True
        Me.CB_Cylindrical_Sections.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Cylindrical_Sections.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Cylindrical_Sections.Location = New System.Drawing.Point(359, 40)
        Me.CB_Cylindrical_Sections.Name = "CB_Cylindrical_Sections"
        Me.CB_Cylindrical_Sections.Size = New System.Drawing.Size(132, 19)
        Me.CB_Cylindrical_Sections.TabIndex = 331
        Me.CB_Cylindrical_Sections.Text = "Cylindrical Sections"
        Me.CB_Cylindrical_Sections.UseVisualStyleBackColor = True
        Me.CB_Cylindrical_Sections.Visible = False
        '
        'CB_Fond_Domain
        '
        Me.CB_Fond_Domain.AutoSize = True
        Me.CB_Fond_Domain.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Fond_Domain.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Fond_Domain.Location = New System.Drawing.Point(141, 56)
        Me.CB_Fond_Domain.Name = "CB_Fond_Domain"
        Me.CB_Fond_Domain.Size = New System.Drawing.Size(104, 19)
        Me.CB_Fond_Domain.TabIndex = 329
        Me.CB_Fond_Domain.Text = "Fond. Domain"
        Me.CB_Fond_Domain.UseVisualStyleBackColor = True
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label56.Location = New System.Drawing.Point(11, 56)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(64, 15)
        Me.Label56.TabIndex = 327
        Me.Label56.Text = "Font Size :"
        '
        'NUD_Font_Size
        '
        Me.NUD_Font_Size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Font_Size.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Font_Size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Font_Size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Font_Size.Location = New System.Drawing.Point(80, 54)
        Me.NUD_Font_Size.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.NUD_Font_Size.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_Font_Size.Name = "NUD_Font_Size"
        Me.NUD_Font_Size.Size = New System.Drawing.Size(39, 20)
        Me.NUD_Font_Size.TabIndex = 328
        Me.NUD_Font_Size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Font_Size.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'Panel_Select_ODF_Sections
        '
        Me.Panel_Select_ODF_Sections.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.Label13)
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.btn_Calculate)
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.Label18)
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.NUD_ODFangstep)
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.Label19)
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.btn_selectall)
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.Label21)
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.ComboBoxType_Sections)
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.NUD_odfmaxphi1)
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.Label24)
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.NUD_odfmaxphi2)
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.Label32)
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.NUD_odfmaxphi0)
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.ListView_ODF_Sections)
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.Label36)
        Me.Panel_Select_ODF_Sections.Location = New System.Drawing.Point(3, 3)
        Me.Panel_Select_ODF_Sections.Name = "Panel_Select_ODF_Sections"
        Me.Panel_Select_ODF_Sections.Size = New System.Drawing.Size(419, 306)
        Me.Panel_Select_ODF_Sections.TabIndex = 399
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label13.Location = New System.Drawing.Point(33, 277)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(31, 15)
        Me.Label13.TabIndex = 319
        Me.Label13.Text = "max"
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
        Me.btn_Calculate.Location = New System.Drawing.Point(395, 19)
        Me.btn_Calculate.Name = "btn_Calculate"
        Me.btn_Calculate.Size = New System.Drawing.Size(24, 287)
        Me.btn_Calculate.TabIndex = 248
        Me.btn_Calculate.UseVisualStyleBackColor = False
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label18.Location = New System.Drawing.Point(224, 275)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(27, 19)
        Me.Label18.TabIndex = 317
        Me.Label18.Text = "j2"
        '
        'NUD_ODFangstep
        '
        Me.NUD_ODFangstep.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_ODFangstep.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_ODFangstep.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_ODFangstep.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_ODFangstep.Location = New System.Drawing.Point(108, 27)
        Me.NUD_ODFangstep.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_ODFangstep.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_ODFangstep.Name = "NUD_ODFangstep"
        Me.NUD_ODFangstep.Size = New System.Drawing.Size(71, 20)
        Me.NUD_ODFangstep.TabIndex = 247
        Me.NUD_ODFangstep.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_ODFangstep.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label19.Location = New System.Drawing.Point(147, 275)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(19, 19)
        Me.Label19.TabIndex = 318
        Me.Label19.Text = "j"
        '
        'btn_selectall
        '
        Me.btn_selectall.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_selectall.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_selectall.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_selectall.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_selectall.Location = New System.Drawing.Point(185, 27)
        Me.btn_selectall.Name = "btn_selectall"
        Me.btn_selectall.Size = New System.Drawing.Size(204, 47)
        Me.btn_selectall.TabIndex = 246
        Me.btn_selectall.Text = "Select all"
        Me.btn_selectall.UseVisualStyleBackColor = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label21.Location = New System.Drawing.Point(61, 275)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(27, 19)
        Me.Label21.TabIndex = 316
        Me.Label21.Text = "j1"
        '
        'ComboBoxType_Sections
        '
        Me.ComboBoxType_Sections.BackColor = System.Drawing.Color.DodgerBlue
        Me.ComboBoxType_Sections.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxType_Sections.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxType_Sections.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ComboBoxType_Sections.FormattingEnabled = True
        Me.ComboBoxType_Sections.Items.AddRange(New Object() {"Phi", "Phi1", "Phi2"})
        Me.ComboBoxType_Sections.Location = New System.Drawing.Point(108, 52)
        Me.ComboBoxType_Sections.Name = "ComboBoxType_Sections"
        Me.ComboBoxType_Sections.Size = New System.Drawing.Size(71, 21)
        Me.ComboBoxType_Sections.TabIndex = 245
        '
        'NUD_odfmaxphi1
        '
        Me.NUD_odfmaxphi1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_odfmaxphi1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_odfmaxphi1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_odfmaxphi1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_odfmaxphi1.Location = New System.Drawing.Point(91, 276)
        Me.NUD_odfmaxphi1.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_odfmaxphi1.Name = "NUD_odfmaxphi1"
        Me.NUD_odfmaxphi1.Size = New System.Drawing.Size(50, 20)
        Me.NUD_odfmaxphi1.TabIndex = 313
        Me.NUD_odfmaxphi1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_odfmaxphi1.Value = New Decimal(New Integer() {360, 0, 0, 0})
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label24.Location = New System.Drawing.Point(4, 53)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(100, 15)
        Me.Label24.TabIndex = 244
        Me.Label24.Text = "Type of sections :"
        '
        'NUD_odfmaxphi2
        '
        Me.NUD_odfmaxphi2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_odfmaxphi2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_odfmaxphi2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_odfmaxphi2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_odfmaxphi2.Location = New System.Drawing.Point(253, 276)
        Me.NUD_odfmaxphi2.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_odfmaxphi2.Name = "NUD_odfmaxphi2"
        Me.NUD_odfmaxphi2.Size = New System.Drawing.Size(50, 20)
        Me.NUD_odfmaxphi2.TabIndex = 315
        Me.NUD_odfmaxphi2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_odfmaxphi2.Value = New Decimal(New Integer() {360, 0, 0, 0})
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label32.Location = New System.Drawing.Point(19, 28)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(85, 15)
        Me.Label32.TabIndex = 243
        Me.Label32.Text = "Boxes size (°):"
        '
        'NUD_odfmaxphi0
        '
        Me.NUD_odfmaxphi0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_odfmaxphi0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_odfmaxphi0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_odfmaxphi0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_odfmaxphi0.Location = New System.Drawing.Point(168, 276)
        Me.NUD_odfmaxphi0.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_odfmaxphi0.Name = "NUD_odfmaxphi0"
        Me.NUD_odfmaxphi0.Size = New System.Drawing.Size(50, 20)
        Me.NUD_odfmaxphi0.TabIndex = 314
        Me.NUD_odfmaxphi0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_odfmaxphi0.Value = New Decimal(New Integer() {360, 0, 0, 0})
        '
        'ListView_ODF_Sections
        '
        Me.ListView_ODF_Sections.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.ListView_ODF_Sections.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView_ODF_Sections.CheckBoxes = True
        Me.ListView_ODF_Sections.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListView_ODF_Sections.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ListView_ODF_Sections.HideSelection = False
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
        Me.ListView_ODF_Sections.Location = New System.Drawing.Point(18, 84)
        Me.ListView_ODF_Sections.Margin = New System.Windows.Forms.Padding(0)
        Me.ListView_ODF_Sections.Name = "ListView_ODF_Sections"
        Me.ListView_ODF_Sections.Size = New System.Drawing.Size(350, 179)
        Me.ListView_ODF_Sections.TabIndex = 111
        Me.ListView_ODF_Sections.UseCompatibleStateImageBehavior = False
        Me.ListView_ODF_Sections.View = System.Windows.Forms.View.List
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
        Me.Label36.Size = New System.Drawing.Size(419, 19)
        Me.Label36.TabIndex = 42
        Me.Label36.Text = "Select ODF Sections"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CB_predefined
        '
        Me.CB_predefined.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_predefined.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_predefined.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_predefined.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_predefined.FormattingEnabled = True
        Me.CB_predefined.Items.AddRange(New Object() {"None", "Rolling 5° (phi1 up to 90°)", "Rolling 45° (phi1 up to 3600)"})
        Me.CB_predefined.Location = New System.Drawing.Point(111, 534)
        Me.CB_predefined.Name = "CB_predefined"
        Me.CB_predefined.Size = New System.Drawing.Size(281, 21)
        Me.CB_predefined.TabIndex = 245
        Me.CB_predefined.Visible = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label23.Location = New System.Drawing.Point(38, 535)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(69, 15)
        Me.Label23.TabIndex = 244
        Me.Label23.Text = "predefined:"
        Me.Label23.Visible = False
        '
        'Tab_3Dview
        '
        Me.Tab_3Dview.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Tab_3Dview.Controls.Add(Me.Panel17)
        Me.Tab_3Dview.Location = New System.Drawing.Point(4, 22)
        Me.Tab_3Dview.Name = "Tab_3Dview"
        Me.Tab_3Dview.Size = New System.Drawing.Size(425, 566)
        Me.Tab_3Dview.TabIndex = 5
        Me.Tab_3Dview.Text = "3D view"
        '
        'Panel17
        '
        Me.Panel17.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel17.Controls.Add(Me.Label16)
        Me.Panel17.Controls.Add(Me.Label15)
        Me.Panel17.Controls.Add(Me.btn_color_face_or2)
        Me.Panel17.Controls.Add(Me.btn_color_face_or1)
        Me.Panel17.Controls.Add(Me.CB_show_sample)
        Me.Panel17.Controls.Add(Me.CB_show_axes)
        Me.Panel17.Controls.Add(Me.NUD_faces_transparency)
        Me.Panel17.Controls.Add(Me.Label17)
        Me.Panel17.Controls.Add(Me.NUD_Atom_Transparency)
        Me.Panel17.Controls.Add(Me.Label26)
        Me.Panel17.Controls.Add(Me.Label80)
        Me.Panel17.Controls.Add(Me.CB_showarrete)
        Me.Panel17.Controls.Add(Me.CB_showface)
        Me.Panel17.Controls.Add(Me.CB_ShowAtoms)
        Me.Panel17.Controls.Add(Me.NUD_Taille_Atome)
        Me.Panel17.Controls.Add(Me.Label27)
        Me.Panel17.Controls.Add(Me.CmB_Draw_Quality)
        Me.Panel17.Controls.Add(Me.Label28)
        Me.Panel17.Controls.Add(Me.NUD_Edges_Size)
        Me.Panel17.Controls.Add(Me.Label29)
        Me.Panel17.Controls.Add(Me.Btn_SaveImage)
        Me.Panel17.Controls.Add(Me.CB_Maille_Multiple)
        Me.Panel17.Controls.Add(Me.Label30)
        Me.Panel17.Location = New System.Drawing.Point(3, 3)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(419, 266)
        Me.Panel17.TabIndex = 555
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label16.Location = New System.Drawing.Point(133, 163)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(181, 18)
        Me.Label16.TabIndex = 557
        Me.Label16.Text = "Faces Color 2nd Orientation:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label15.Location = New System.Drawing.Point(140, 135)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(174, 18)
        Me.Label15.TabIndex = 556
        Me.Label15.Text = "Faces Color 1st Orientation:"
        '
        'btn_color_face_or2
        '
        Me.btn_color_face_or2.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_color_face_or2.Location = New System.Drawing.Point(317, 161)
        Me.btn_color_face_or2.Name = "btn_color_face_or2"
        Me.btn_color_face_or2.Size = New System.Drawing.Size(84, 23)
        Me.btn_color_face_or2.TabIndex = 555
        Me.btn_color_face_or2.UseVisualStyleBackColor = False
        '
        'btn_color_face_or1
        '
        Me.btn_color_face_or1.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_color_face_or1.Location = New System.Drawing.Point(317, 133)
        Me.btn_color_face_or1.Name = "btn_color_face_or1"
        Me.btn_color_face_or1.Size = New System.Drawing.Size(84, 23)
        Me.btn_color_face_or1.TabIndex = 555
        Me.btn_color_face_or1.UseVisualStyleBackColor = False
        '
        'CB_show_sample
        '
        Me.CB_show_sample.AutoSize = True
        Me.CB_show_sample.BackColor = System.Drawing.Color.Transparent
        Me.CB_show_sample.Checked = True
        Me.CB_show_sample.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_show_sample.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_show_sample.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_show_sample.Location = New System.Drawing.Point(18, 106)
        Me.CB_show_sample.Name = "CB_show_sample"
        Me.CB_show_sample.Size = New System.Drawing.Size(111, 22)
        Me.CB_show_sample.TabIndex = 554
        Me.CB_show_sample.Text = "Show Sample"
        Me.CB_show_sample.UseVisualStyleBackColor = False
        '
        'CB_show_axes
        '
        Me.CB_show_axes.AutoSize = True
        Me.CB_show_axes.BackColor = System.Drawing.Color.Transparent
        Me.CB_show_axes.Checked = True
        Me.CB_show_axes.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_show_axes.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_show_axes.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_show_axes.Location = New System.Drawing.Point(18, 82)
        Me.CB_show_axes.Name = "CB_show_axes"
        Me.CB_show_axes.Size = New System.Drawing.Size(96, 22)
        Me.CB_show_axes.TabIndex = 554
        Me.CB_show_axes.Text = "Show Axes"
        Me.CB_show_axes.UseVisualStyleBackColor = False
        '
        'NUD_faces_transparency
        '
        Me.NUD_faces_transparency.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_faces_transparency.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_faces_transparency.DecimalPlaces = 2
        Me.NUD_faces_transparency.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_faces_transparency.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_faces_transparency.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_faces_transparency.Location = New System.Drawing.Point(318, 108)
        Me.NUD_faces_transparency.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_faces_transparency.Name = "NUD_faces_transparency"
        Me.NUD_faces_transparency.Size = New System.Drawing.Size(82, 20)
        Me.NUD_faces_transparency.TabIndex = 552
        Me.NUD_faces_transparency.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_faces_transparency.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label17.Location = New System.Drawing.Point(181, 109)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(133, 18)
        Me.Label17.TabIndex = 553
        Me.Label17.Text = "Faces Transparency:"
        '
        'NUD_Atom_Transparency
        '
        Me.NUD_Atom_Transparency.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Atom_Transparency.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Atom_Transparency.DecimalPlaces = 2
        Me.NUD_Atom_Transparency.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Atom_Transparency.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Atom_Transparency.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_Atom_Transparency.Location = New System.Drawing.Point(318, 83)
        Me.NUD_Atom_Transparency.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Atom_Transparency.Name = "NUD_Atom_Transparency"
        Me.NUD_Atom_Transparency.Size = New System.Drawing.Size(82, 20)
        Me.NUD_Atom_Transparency.TabIndex = 552
        Me.NUD_Atom_Transparency.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label26.Location = New System.Drawing.Point(176, 84)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(138, 18)
        Me.Label26.TabIndex = 553
        Me.Label26.Text = "Atoms Transparency:"
        '
        'Label80
        '
        Me.Label80.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label80.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label80.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label80.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label80.Location = New System.Drawing.Point(0, 0)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(419, 19)
        Me.Label80.TabIndex = 42
        Me.Label80.Text = "Drawing Options"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CB_showarrete
        '
        Me.CB_showarrete.AutoSize = True
        Me.CB_showarrete.BackColor = System.Drawing.Color.Transparent
        Me.CB_showarrete.Checked = True
        Me.CB_showarrete.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_showarrete.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_showarrete.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_showarrete.Location = New System.Drawing.Point(18, 34)
        Me.CB_showarrete.Name = "CB_showarrete"
        Me.CB_showarrete.Size = New System.Drawing.Size(103, 22)
        Me.CB_showarrete.TabIndex = 414
        Me.CB_showarrete.Text = "Show Edges"
        Me.CB_showarrete.UseVisualStyleBackColor = False
        '
        'CB_showface
        '
        Me.CB_showface.AutoSize = True
        Me.CB_showface.BackColor = System.Drawing.Color.Transparent
        Me.CB_showface.Checked = True
        Me.CB_showface.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_showface.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_showface.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_showface.Location = New System.Drawing.Point(18, 58)
        Me.CB_showface.Name = "CB_showface"
        Me.CB_showface.Size = New System.Drawing.Size(100, 22)
        Me.CB_showface.TabIndex = 413
        Me.CB_showface.Text = "Show Faces"
        Me.CB_showface.UseVisualStyleBackColor = False
        '
        'CB_ShowAtoms
        '
        Me.CB_ShowAtoms.AutoSize = True
        Me.CB_ShowAtoms.BackColor = System.Drawing.Color.Transparent
        Me.CB_ShowAtoms.Checked = True
        Me.CB_ShowAtoms.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_ShowAtoms.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_ShowAtoms.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_ShowAtoms.Location = New System.Drawing.Point(132, 206)
        Me.CB_ShowAtoms.Name = "CB_ShowAtoms"
        Me.CB_ShowAtoms.Size = New System.Drawing.Size(105, 22)
        Me.CB_ShowAtoms.TabIndex = 530
        Me.CB_ShowAtoms.Text = "Show Atoms"
        Me.CB_ShowAtoms.UseVisualStyleBackColor = False
        Me.CB_ShowAtoms.Visible = False
        '
        'NUD_Taille_Atome
        '
        Me.NUD_Taille_Atome.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Taille_Atome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Taille_Atome.DecimalPlaces = 2
        Me.NUD_Taille_Atome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Taille_Atome.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Taille_Atome.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Taille_Atome.Location = New System.Drawing.Point(318, 58)
        Me.NUD_Taille_Atome.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_Taille_Atome.Name = "NUD_Taille_Atome"
        Me.NUD_Taille_Atome.Size = New System.Drawing.Size(82, 20)
        Me.NUD_Taille_Atome.TabIndex = 523
        Me.NUD_Taille_Atome.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Taille_Atome.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label27.Location = New System.Drawing.Point(241, 59)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(73, 18)
        Me.Label27.TabIndex = 524
        Me.Label27.Text = "Atom size:"
        '
        'CmB_Draw_Quality
        '
        Me.CmB_Draw_Quality.BackColor = System.Drawing.Color.DodgerBlue
        Me.CmB_Draw_Quality.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmB_Draw_Quality.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmB_Draw_Quality.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CmB_Draw_Quality.FormattingEnabled = True
        Me.CmB_Draw_Quality.Items.AddRange(New Object() {"Low", "Medium", "High"})
        Me.CmB_Draw_Quality.Location = New System.Drawing.Point(319, 209)
        Me.CmB_Draw_Quality.Name = "CmB_Draw_Quality"
        Me.CmB_Draw_Quality.Size = New System.Drawing.Size(82, 21)
        Me.CmB_Draw_Quality.TabIndex = 525
        Me.CmB_Draw_Quality.Visible = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label28.Location = New System.Drawing.Point(226, 210)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(89, 18)
        Me.Label28.TabIndex = 526
        Me.Label28.Text = "Draw quality:"
        Me.Label28.Visible = False
        '
        'NUD_Edges_Size
        '
        Me.NUD_Edges_Size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Edges_Size.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Edges_Size.DecimalPlaces = 2
        Me.NUD_Edges_Size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Edges_Size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Edges_Size.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_Edges_Size.Location = New System.Drawing.Point(318, 33)
        Me.NUD_Edges_Size.Maximum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_Edges_Size.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_Edges_Size.Name = "NUD_Edges_Size"
        Me.NUD_Edges_Size.Size = New System.Drawing.Size(82, 20)
        Me.NUD_Edges_Size.TabIndex = 527
        Me.NUD_Edges_Size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Edges_Size.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label29.Location = New System.Drawing.Point(243, 34)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(71, 18)
        Me.Label29.TabIndex = 528
        Me.Label29.Text = "Edge size:"
        '
        'Btn_SaveImage
        '
        Me.Btn_SaveImage.BackColor = System.Drawing.Color.Transparent
        Me.Btn_SaveImage.BackgroundImage = Global.TORVATRO.My.Resources.Resources.camera2
        Me.Btn_SaveImage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_SaveImage.FlatAppearance.BorderSize = 0
        Me.Btn_SaveImage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_SaveImage.ForeColor = System.Drawing.Color.Violet
        Me.Btn_SaveImage.Location = New System.Drawing.Point(27, 166)
        Me.Btn_SaveImage.Name = "Btn_SaveImage"
        Me.Btn_SaveImage.Size = New System.Drawing.Size(60, 60)
        Me.Btn_SaveImage.TabIndex = 532
        Me.Btn_SaveImage.Text = " "
        Me.Btn_SaveImage.UseVisualStyleBackColor = False
        '
        'CB_Maille_Multiple
        '
        Me.CB_Maille_Multiple.AutoSize = True
        Me.CB_Maille_Multiple.BackColor = System.Drawing.Color.Transparent
        Me.CB_Maille_Multiple.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Maille_Multiple.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Maille_Multiple.Location = New System.Drawing.Point(18, 130)
        Me.CB_Maille_Multiple.Name = "CB_Maille_Multiple"
        Me.CB_Maille_Multiple.Size = New System.Drawing.Size(90, 22)
        Me.CB_Maille_Multiple.TabIndex = 529
        Me.CB_Maille_Multiple.Text = "Multi Cells"
        Me.CB_Maille_Multiple.UseVisualStyleBackColor = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label30.Location = New System.Drawing.Point(24, 227)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(66, 18)
        Me.Label30.TabIndex = 533
        Me.Label30.Text = "Snapshot"
        '
        'Panel3
        '
        Me.Panel3.Location = New System.Drawing.Point(432, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(10, 621)
        Me.Panel3.TabIndex = 410
        '
        'Panel5
        '
        Me.Panel5.Location = New System.Drawing.Point(1, 28)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(10, 597)
        Me.Panel5.TabIndex = 411
        '
        'Panel6
        '
        Me.Panel6.Location = New System.Drawing.Point(4, 616)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(439, 10)
        Me.Panel6.TabIndex = 412
        '
        'FlowLayoutPanel10
        '
        Me.FlowLayoutPanel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Orientations)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Phases)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_PF)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_IPF)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Euler)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_3D)
        Me.FlowLayoutPanel10.ForeColor = System.Drawing.Color.DimGray
        Me.FlowLayoutPanel10.Location = New System.Drawing.Point(1, 3)
        Me.FlowLayoutPanel10.Name = "FlowLayoutPanel10"
        Me.FlowLayoutPanel10.Size = New System.Drawing.Size(431, 33)
        Me.FlowLayoutPanel10.TabIndex = 589
        '
        'Btn_menu_Orientations
        '
        Me.Btn_menu_Orientations.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Orientations.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Orientations.Font = New System.Drawing.Font("Segoe UI Semibold", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Orientations.ForeColor = System.Drawing.Color.GreenYellow
        Me.Btn_menu_Orientations.Location = New System.Drawing.Point(1, 1)
        Me.Btn_menu_Orientations.Margin = New System.Windows.Forms.Padding(1)
        Me.Btn_menu_Orientations.Name = "Btn_menu_Orientations"
        Me.Btn_menu_Orientations.Size = New System.Drawing.Size(80, 27)
        Me.Btn_menu_Orientations.TabIndex = 0
        Me.Btn_menu_Orientations.Text = "Orientations"
        Me.Btn_menu_Orientations.UseVisualStyleBackColor = True
        '
        'Btn_menu_Phases
        '
        Me.Btn_menu_Phases.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Phases.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Phases.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Phases.Font = New System.Drawing.Font("Segoe UI Semibold", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Btn_menu_Phases.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Phases.Location = New System.Drawing.Point(83, 1)
        Me.Btn_menu_Phases.Margin = New System.Windows.Forms.Padding(1)
        Me.Btn_menu_Phases.Name = "Btn_menu_Phases"
        Me.Btn_menu_Phases.Size = New System.Drawing.Size(57, 27)
        Me.Btn_menu_Phases.TabIndex = 4
        Me.Btn_menu_Phases.Text = "Phases"
        Me.Btn_menu_Phases.UseVisualStyleBackColor = True
        '
        'Btn_menu_PF
        '
        Me.Btn_menu_PF.FlatAppearance.BorderSize = 0
        Me.Btn_menu_PF.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_PF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_PF.Font = New System.Drawing.Font("Segoe UI Semibold", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Btn_menu_PF.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_PF.Location = New System.Drawing.Point(142, 1)
        Me.Btn_menu_PF.Margin = New System.Windows.Forms.Padding(1)
        Me.Btn_menu_PF.Name = "Btn_menu_PF"
        Me.Btn_menu_PF.Size = New System.Drawing.Size(62, 27)
        Me.Btn_menu_PF.TabIndex = 5
        Me.Btn_menu_PF.Text = "Pole Fig."
        Me.Btn_menu_PF.UseVisualStyleBackColor = True
        '
        'Btn_menu_IPF
        '
        Me.Btn_menu_IPF.FlatAppearance.BorderSize = 0
        Me.Btn_menu_IPF.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_IPF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_IPF.Font = New System.Drawing.Font("Segoe UI Semibold", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Btn_menu_IPF.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_IPF.Location = New System.Drawing.Point(206, 1)
        Me.Btn_menu_IPF.Margin = New System.Windows.Forms.Padding(1)
        Me.Btn_menu_IPF.Name = "Btn_menu_IPF"
        Me.Btn_menu_IPF.Size = New System.Drawing.Size(74, 27)
        Me.Btn_menu_IPF.TabIndex = 6
        Me.Btn_menu_IPF.Text = "Inverse P.F."
        Me.Btn_menu_IPF.UseVisualStyleBackColor = True
        '
        'Btn_menu_Euler
        '
        Me.Btn_menu_Euler.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Euler.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Euler.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    End Sub

End Class
