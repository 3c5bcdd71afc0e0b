Partial Class XRAY_PF
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XRAY_PF))
        Me.lbl_Xray_SpecCorr_FromFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_Xray_SpecCorr_Circular
        '
        Me.Panel_Xray_SpecCorr_Circular.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Xray_SpecCorr_Circular.Controls.Add(Me.PictureBox8)
        Me.Panel_Xray_SpecCorr_Circular.Controls.Add(Me.NUD_Xray_Cor_Sample_Radius)
        Me.Panel_Xray_SpecCorr_Circular.Controls.Add(Me.CB_Xray_Cor_Sample_Circulaire)
        Me.Panel_Xray_SpecCorr_Circular.Controls.Add(Me.Button16)
        Me.Panel_Xray_SpecCorr_Circular.Controls.Add(Me.lbl_Xray_SpecCorr_Circular)
        Me.Panel_Xray_SpecCorr_Circular.Controls.Add(Me.Label376)
        Me.Panel_Xray_SpecCorr_Circular.Location = New System.Drawing.Point(3, 109)
        Me.Panel_Xray_SpecCorr_Circular.Name = "Panel_Xray_SpecCorr_Circular"
        Me.Panel_Xray_SpecCorr_Circular.Size = New System.Drawing.Size(270, 125)
        Me.Panel_Xray_SpecCorr_Circular.TabIndex = 504
        '
        'PictureBox8
        '
        Me.PictureBox8.BackgroundImage = CType(resources.GetObject("PictureBox8.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox8.Location = New System.Drawing.Point(4, 85)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(227, 182)
        Me.PictureBox8.TabIndex = 422
        Me.PictureBox8.TabStop = False
        '
        'NUD_Xray_Cor_Sample_Radius
        '
        Me.NUD_Xray_Cor_Sample_Radius.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Xray_Cor_Sample_Radius.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Xray_Cor_Sample_Radius.DecimalPlaces = 2
        Me.NUD_Xray_Cor_Sample_Radius.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Xray_Cor_Sample_Radius.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Xray_Cor_Sample_Radius.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_Xray_Cor_Sample_Radius.Location = New System.Drawing.Point(146, 60)
        Me.NUD_Xray_Cor_Sample_Radius.Minimum = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_Xray_Cor_Sample_Radius.Name = "NUD_Xray_Cor_Sample_Radius"
        Me.NUD_Xray_Cor_Sample_Radius.Size = New System.Drawing.Size(71, 20)
        Me.NUD_Xray_Cor_Sample_Radius.TabIndex = 420
        Me.NUD_Xray_Cor_Sample_Radius.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Xray_Cor_Sample_Radius.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'CB_Xray_Cor_Sample_Circulaire
        '
        Me.CB_Xray_Cor_Sample_Circulaire.AutoSize = True
        Me.CB_Xray_Cor_Sample_Circulaire.BackColor = System.Drawing.Color.Transparent
        Me.CB_Xray_Cor_Sample_Circulaire.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Xray_Cor_Sample_Circulaire.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Xray_Cor_Sample_Circulaire.Location = New System.Drawing.Point(19, 31)
        Me.CB_Xray_Cor_Sample_Circulaire.Name = "CB_Xray_Cor_Sample_Circulaire"
        Me.CB_Xray_Cor_Sample_Circulaire.Size = New System.Drawing.Size(119, 19)
        Me.CB_Xray_Cor_Sample_Circulaire.TabIndex = 418
        Me.CB_Xray_Cor_Sample_Circulaire.Text = "Apply Correction"
        Me.CB_Xray_Cor_Sample_Circulaire.UseVisualStyleBackColor = False
        '
        'Button16
        '
        Me.Button16.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button16.BackgroundImage = CType(resources.GetObject("Button16.BackgroundImage"), System.Drawing.Image)
        Me.Button16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button16.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button16.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.Button16.FlatAppearance.BorderSize = 0
        Me.Button16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button16.Location = New System.Drawing.Point(246, 19)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(24, 106)
        Me.Button16.TabIndex = 122
        Me.Button16.UseVisualStyleBackColor = False
        '
        'lbl_Xray_SpecCorr_Circular
        '
        Me.lbl_Xray_SpecCorr_Circular.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lbl_Xray_SpecCorr_Circular.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_Xray_SpecCorr_Circular.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Xray_SpecCorr_Circular.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Xray_SpecCorr_Circular.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_Xray_SpecCorr_Circular.Location = New System.Drawing.Point(0, 0)
        Me.lbl_Xray_SpecCorr_Circular.Name = "lbl_Xray_SpecCorr_Circular"
        Me.lbl_Xray_SpecCorr_Circular.Size = New System.Drawing.Size(270, 19)
        Me.lbl_Xray_SpecCorr_Circular.TabIndex = 42
        Me.lbl_Xray_SpecCorr_Circular.Text = "Circular"
        Me.lbl_Xray_SpecCorr_Circular.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label376
        '
        Me.Label376.AutoSize = True
        Me.Label376.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label376.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label376.Location = New System.Drawing.Point(15, 60)
        Me.Label376.Name = "Label376"
        Me.Label376.Size = New System.Drawing.Size(125, 15)
        Me.Label376.TabIndex = 4
        Me.Label376.Text = "Sample Radius (mm):"
        '
        'Panel_Xray_SpecCorr_Wire
        '
        Me.Panel_Xray_SpecCorr_Wire.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Xray_SpecCorr_Wire.Controls.Add(Me.PictureBox11)
        Me.Panel_Xray_SpecCorr_Wire.Controls.Add(Me.PictureBox9)
        Me.Panel_Xray_SpecCorr_Wire.Controls.Add(Me.NumericUpDown8)
        Me.Panel_Xray_SpecCorr_Wire.Controls.Add(Me.NumericUpDown9)
        Me.Panel_Xray_SpecCorr_Wire.Controls.Add(Me.CB_Xray_Cor_Wire)
        Me.Panel_Xray_SpecCorr_Wire.Controls.Add(Me.Button15)
        Me.Panel_Xray_SpecCorr_Wire.Controls.Add(Me.lbl_Xray_SpecCorr_Wire)
        Me.Panel_Xray_SpecCorr_Wire.Controls.Add(Me.Label373)
        Me.Panel_Xray_SpecCorr_Wire.Controls.Add(Me.Label374)
        Me.Panel_Xray_SpecCorr_Wire.Location = New System.Drawing.Point(3, 240)
        Me.Panel_Xray_SpecCorr_Wire.Name = "Panel_Xray_SpecCorr_Wire"
        Me.Panel_Xray_SpecCorr_Wire.Size = New System.Drawing.Size(270, 148)
        Me.Panel_Xray_SpecCorr_Wire.TabIndex = 505
        '
        'PictureBox11
        '
        Me.PictureBox11.BackgroundImage = CType(resources.GetObject("PictureBox11.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox11.Location = New System.Drawing.Point(144, 22)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(29, 33)
        Me.PictureBox11.TabIndex = 423
        Me.PictureBox11.TabStop = False
        '
        'PictureBox9
        '
        Me.PictureBox9.BackgroundImage = CType(resources.GetObject("PictureBox9.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox9.Location = New System.Drawing.Point(10, 112)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(221, 155)
        Me.PictureBox9.TabIndex = 422
        Me.PictureBox9.TabStop = False
        '
        'NumericUpDown8
        '
        Me.NumericUpDown8.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericUpDown8.DecimalPlaces = 2
        Me.NumericUpDown8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown8.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NumericUpDown8.Location = New System.Drawing.Point(160, 84)
        Me.NumericUpDown8.Minimum = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NumericUpDown8.Name = "NumericUpDown8"
        Me.NumericUpDown8.Size = New System.Drawing.Size(71, 20)
        Me.NumericUpDown8.TabIndex = 420
        Me.NumericUpDown8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown8.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NumericUpDown9
        '
        Me.NumericUpDown9.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericUpDown9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown9.Location = New System.Drawing.Point(160, 59)
        Me.NumericUpDown9.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NumericUpDown9.Name = "NumericUpDown9"
        Me.NumericUpDown9.Size = New System.Drawing.Size(39, 20)
        Me.NumericUpDown9.TabIndex = 419
        Me.NumericUpDown9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CB_Xray_Cor_Wire
        '
        Me.CB_Xray_Cor_Wire.AutoSize = True
        Me.CB_Xray_Cor_Wire.BackColor = System.Drawing.Color.Transparent
        Me.CB_Xray_Cor_Wire.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Xray_Cor_Wire.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Xray_Cor_Wire.Location = New System.Drawing.Point(19, 31)
        Me.CB_Xray_Cor_Wire.Name = "CB_Xray_Cor_Wire"
        Me.CB_Xray_Cor_Wire.Size = New System.Drawing.Size(119, 19)
        Me.CB_Xray_Cor_Wire.TabIndex = 418
        Me.CB_Xray_Cor_Wire.Text = "Apply Correction"
        Me.CB_Xray_Cor_Wire.UseVisualStyleBackColor = False
        '
        'Button15
        '
        Me.Button15.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button15.BackgroundImage = CType(resources.GetObject("Button15.BackgroundImage"), System.Drawing.Image)
        Me.Button15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button15.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button15.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.Button15.FlatAppearance.BorderSize = 0
        Me.Button15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button15.Location = New System.Drawing.Point(246, 19)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(24, 129)
        Me.Button15.TabIndex = 122
        Me.Button15.UseVisualStyleBackColor = False
        '
        'lbl_Xray_SpecCorr_Wire
        '
        Me.lbl_Xray_SpecCorr_Wire.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lbl_Xray_SpecCorr_Wire.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_Xray_SpecCorr_Wire.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Xray_SpecCorr_Wire.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Xray_SpecCorr_Wire.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_Xray_SpecCorr_Wire.Location = New System.Drawing.Point(0, 0)
        Me.lbl_Xray_SpecCorr_Wire.Name = "lbl_Xray_SpecCorr_Wire"
        Me.lbl_Xray_SpecCorr_Wire.Size = New System.Drawing.Size(270, 19)
        Me.lbl_Xray_SpecCorr_Wire.TabIndex = 42
        Me.lbl_Xray_SpecCorr_Wire.Text = "Wire"
        Me.lbl_Xray_SpecCorr_Wire.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label373
        '
        Me.Label373.AutoSize = True
        Me.Label373.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label373.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label373.Location = New System.Drawing.Point(15, 60)
        Me.Label373.Name = "Label373"
        Me.Label373.Size = New System.Drawing.Size(112, 15)
        Me.Label373.TabIndex = 4
        Me.Label373.Text = "Outer Diam. (mm):"
        '
        'Label374
        '
        Me.Label374.AutoSize = True
        Me.Label374.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label374.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label374.Location = New System.Drawing.Point(15, 86)
        Me.Label374.Name = "Label374"
        Me.Label374.Size = New System.Drawing.Size(121, 15)
        Me.Label374.TabIndex = 5
        Me.Label374.Text = "Sample width (mm):"
        '
        'Panel_Xray_SpecCorr_Tubular
        '
        Me.Panel_Xray_SpecCorr_Tubular.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Xray_SpecCorr_Tubular.Controls.Add(Me.PictureBox12)
        Me.Panel_Xray_SpecCorr_Tubular.Controls.Add(Me.PictureBox10)
        Me.Panel_Xray_SpecCorr_Tubular.Controls.Add(Me.NumericUpDown3)
        Me.Panel_Xray_SpecCorr_Tubular.Controls.Add(Me.NUD_Xray_Cor_Tube_Diametre)
        Me.Panel_Xray_SpecCorr_Tubular.Controls.Add(Me.CB_Xray_Cor_Tube)
        Me.Panel_Xray_SpecCorr_Tubular.Controls.Add(Me.Button14)
        Me.Panel_Xray_SpecCorr_Tubular.Controls.Add(Me.lbl_Xray_SpecCorr_Tubular)
        Me.Panel_Xray_SpecCorr_Tubular.Controls.Add(Me.Label370)
        Me.Panel_Xray_SpecCorr_Tubular.Controls.Add(Me.Label371)
        Me.Panel_Xray_SpecCorr_Tubular.Location = New System.Drawing.Point(3, 394)
        Me.Panel_Xray_SpecCorr_Tubular.Name = "Panel_Xray_SpecCorr_Tubular"
        Me.Panel_Xray_SpecCorr_Tubular.Size = New System.Drawing.Size(270, 43)
        Me.Panel_Xray_SpecCorr_Tubular.TabIndex = 506
        '
        'PictureBox12
        '
        Me.PictureBox12.BackgroundImage = CType(resources.GetObject("PictureBox12.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox12.Location = New System.Drawing.Point(144, 25)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(29, 33)
        Me.PictureBox12.TabIndex = 501
        Me.PictureBox12.TabStop = False
        '
        'PictureBox10
        '
        Me.PictureBox10.BackgroundImage = CType(resources.GetObject("PictureBox10.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox10.Location = New System.Drawing.Point(51, 110)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(148, 155)
        Me.PictureBox10.TabIndex = 500
        Me.PictureBox10.TabStop = False
        '
        'NumericUpDown3
        '
        Me.NumericUpDown3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericUpDown3.DecimalPlaces = 2
        Me.NumericUpDown3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown3.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NumericUpDown3.Location = New System.Drawing.Point(160, 85)
        Me.NumericUpDown3.Minimum = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NumericUpDown3.Name = "NumericUpDown3"
        Me.NumericUpDown3.Size = New System.Drawing.Size(71, 20)
        Me.NumericUpDown3.TabIndex = 421
        Me.NumericUpDown3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown3.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NUD_Xray_Cor_Tube_Diametre
        '
        Me.NUD_Xray_Cor_Tube_Diametre.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Xray_Cor_Tube_Diametre.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Xray_Cor_Tube_Diametre.DecimalPlaces = 2
        Me.NUD_Xray_Cor_Tube_Diametre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Xray_Cor_Tube_Diametre.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Xray_Cor_Tube_Diametre.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_Xray_Cor_Tube_Diametre.Location = New System.Drawing.Point(160, 59)
        Me.NUD_Xray_Cor_Tube_Diametre.Minimum = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_Xray_Cor_Tube_Diametre.Name = "NUD_Xray_Cor_Tube_Diametre"
        Me.NUD_Xray_Cor_Tube_Diametre.Size = New System.Drawing.Size(71, 20)
        Me.NUD_Xray_Cor_Tube_Diametre.TabIndex = 420
        Me.NUD_Xray_Cor_Tube_Diametre.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Xray_Cor_Tube_Diametre.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'CB_Xray_Cor_Tube
        '
        Me.CB_Xray_Cor_Tube.AutoSize = True
        Me.CB_Xray_Cor_Tube.BackColor = System.Drawing.Color.Transparent
        Me.CB_Xray_Cor_Tube.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Xray_Cor_Tube.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Xray_Cor_Tube.Location = New System.Drawing.Point(19, 31)
        Me.CB_Xray_Cor_Tube.Name = "CB_Xray_Cor_Tube"
        Me.CB_Xray_Cor_Tube.Size = New System.Drawing.Size(119, 19)
        Me.CB_Xray_Cor_Tube.TabIndex = 418
        Me.CB_Xray_Cor_Tube.Text = "Apply Correction"
        Me.CB_Xray_Cor_Tube.UseVisualStyleBackColor = False
        '
        'Button14
        '
        Me.Button14.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button14.BackgroundImage = CType(resources.GetObject("Button14.BackgroundImage"), System.Drawing.Image)
        Me.Button14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button14.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button14.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.Button14.FlatAppearance.BorderSize = 0
        Me.Button14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button14.Location = New System.Drawing.Point(246, 19)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(24, 24)
        Me.Button14.TabIndex = 122
        Me.Button14.UseVisualStyleBackColor = False
        '
        'lbl_Xray_SpecCorr_Tubular
        '
        Me.lbl_Xray_SpecCorr_Tubular.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lbl_Xray_SpecCorr_Tubular.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_Xray_SpecCorr_Tubular.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Xray_SpecCorr_Tubular.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Xray_SpecCorr_Tubular.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_Xray_SpecCorr_Tubular.Location = New System.Drawing.Point(0, 0)
        Me.lbl_Xray_SpecCorr_Tubular.Name = "lbl_Xray_SpecCorr_Tubular"
        Me.lbl_Xray_SpecCorr_Tubular.Size = New System.Drawing.Size(270, 19)
        Me.lbl_Xray_SpecCorr_Tubular.TabIndex = 42
        Me.lbl_Xray_SpecCorr_Tubular.Text = "Tubular"
        Me.lbl_Xray_SpecCorr_Tubular.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label370
        '
        Me.Label370.AutoSize = True
        Me.Label370.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label370.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label370.Location = New System.Drawing.Point(15, 60)
        Me.Label370.Name = "Label370"
        Me.Label370.Size = New System.Drawing.Size(112, 15)
        Me.Label370.TabIndex = 4
        Me.Label370.Text = "Outer Diam. (mm):"
        '
        'Label371
        '
        Me.Label371.AutoSize = True
        Me.Label371.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label371.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label371.Location = New System.Drawing.Point(15, 86)
        Me.Label371.Name = "Label371"
        Me.Label371.Size = New System.Drawing.Size(121, 15)
        Me.Label371.TabIndex = 5
        Me.Label371.Text = "Sample width (mm):"
        '
        'Panel_Xray_SpecCorr_Rectangular
        '
        Me.Panel_Xray_SpecCorr_Rectangular.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Xray_SpecCorr_Rectangular.Controls.Add(Me.PictureBox7)
        Me.Panel_Xray_SpecCorr_Rectangular.Controls.Add(Me.NUD_XRay_Cor_Sample_Width)
        Me.Panel_Xray_SpecCorr_Rectangular.Controls.Add(Me.NUD_XRay_Cor_Sample_Heigth)
        Me.Panel_Xray_SpecCorr_Rectangular.Controls.Add(Me.CB_Xray_Cor_Sample_Shape)
        Me.Panel_Xray_SpecCorr_Rectangular.Controls.Add(Me.Button13)
        Me.Panel_Xray_SpecCorr_Rectangular.Controls.Add(Me.lbl_Xray_SpecCorr_Rectangular)
        Me.Panel_Xray_SpecCorr_Rectangular.Controls.Add(Me.Label366)
        Me.Panel_Xray_SpecCorr_Rectangular.Controls.Add(Me.Label368)
        Me.Panel_Xray_SpecCorr_Rectangular.Location = New System.Drawing.Point(3, 443)
        Me.Panel_Xray_SpecCorr_Rectangular.Name = "Panel_Xray_SpecCorr_Rectangular"
        Me.Panel_Xray_SpecCorr_Rectangular.Size = New System.Drawing.Size(270, 56)
        Me.Panel_Xray_SpecCorr_Rectangular.TabIndex = 507
        '
        'PictureBox7
        '
        Me.PictureBox7.BackgroundImage = CType(resources.GetObject("PictureBox7.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox7.Location = New System.Drawing.Point(4, 118)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(236, 210)
        Me.PictureBox7.TabIndex = 499
        Me.PictureBox7.TabStop = False
        '
        'NUD_XRay_Cor_Sample_Width
        '
        Me.NUD_XRay_Cor_Sample_Width.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_XRay_Cor_Sample_Width.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_XRay_Cor_Sample_Width.DecimalPlaces = 2
        Me.NUD_XRay_Cor_Sample_Width.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_XRay_Cor_Sample_Width.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_XRay_Cor_Sample_Width.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_XRay_Cor_Sample_Width.Location = New System.Drawing.Point(160, 85)
        Me.NUD_XRay_Cor_Sample_Width.Minimum = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_XRay_Cor_Sample_Width.Name = "NUD_XRay_Cor_Sample_Width"
        Me.NUD_XRay_Cor_Sample_Width.Size = New System.Drawing.Size(71, 20)
        Me.NUD_XRay_Cor_Sample_Width.TabIndex = 421
        Me.NUD_XRay_Cor_Sample_Width.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_XRay_Cor_Sample_Width.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NUD_XRay_Cor_Sample_Heigth
        '
        Me.NUD_XRay_Cor_Sample_Heigth.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_XRay_Cor_Sample_Heigth.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_XRay_Cor_Sample_Heigth.DecimalPlaces = 2
        Me.NUD_XRay_Cor_Sample_Heigth.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_XRay_Cor_Sample_Heigth.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_XRay_Cor_Sample_Heigth.Increment = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_XRay_Cor_Sample_Heigth.Location = New System.Drawing.Point(160, 59)
        Me.NUD_XRay_Cor_Sample_Heigth.Minimum = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NUD_XRay_Cor_Sample_Heigth.Name = "NUD_XRay_Cor_Sample_Heigth"
        Me.NUD_XRay_Cor_Sample_Heigth.Size = New System.Drawing.Size(71, 20)
        Me.NUD_XRay_Cor_Sample_Heigth.TabIndex = 420
        Me.NUD_XRay_Cor_Sample_Heigth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_XRay_Cor_Sample_Heigth.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'CB_Xray_Cor_Sample_Shape
        '
        Me.CB_Xray_Cor_Sample_Shape.AutoSize = True
        Me.CB_Xray_Cor_Sample_Shape.BackColor = System.Drawing.Color.Transparent
        Me.CB_Xray_Cor_Sample_Shape.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Xray_Cor_Sample_Shape.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Xray_Cor_Sample_Shape.Location = New System.Drawing.Point(19, 31)
        Me.CB_Xray_Cor_Sample_Shape.Name = "CB_Xray_Cor_Sample_Shape"
        Me.CB_Xray_Cor_Sample_Shape.Size = New System.Drawing.Size(119, 19)
        Me.CB_Xray_Cor_Sample_Shape.TabIndex = 418
        Me.CB_Xray_Cor_Sample_Shape.Text = "Apply Correction"
        Me.CB_Xray_Cor_Sample_Shape.UseVisualStyleBackColor = False
        '
        'Button13
        '
        Me.Button13.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button13.BackgroundImage = CType(resources.GetObject("Button13.BackgroundImage"), System.Drawing.Image)
        Me.Button13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button13.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button13.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.Button13.FlatAppearance.BorderSize = 0
        Me.Button13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button13.Location = New System.Drawing.Point(246, 19)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(24, 37)
        Me.Button13.TabIndex = 122
        Me.Button13.UseVisualStyleBackColor = False
        '
        'lbl_Xray_SpecCorr_Rectangular
        '
        Me.lbl_Xray_SpecCorr_Rectangular.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lbl_Xray_SpecCorr_Rectangular.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_Xray_SpecCorr_Rectangular.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Xray_SpecCorr_Rectangular.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Xray_SpecCorr_Rectangular.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_Xray_SpecCorr_Rectangular.Location = New System.Drawing.Point(0, 0)
        Me.lbl_Xray_SpecCorr_Rectangular.Name = "lbl_Xray_SpecCorr_Rectangular"
        Me.lbl_Xray_SpecCorr_Rectangular.Size = New System.Drawing.Size(270, 19)
        Me.lbl_Xray_SpecCorr_Rectangular.TabIndex = 42
        Me.lbl_Xray_SpecCorr_Rectangular.Text = "Rectangular"
        Me.lbl_Xray_SpecCorr_Rectangular.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label366
        '
        Me.Label366.AutoSize = True
        Me.Label366.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label366.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label366.Location = New System.Drawing.Point(15, 60)
        Me.Label366.Name = "Label366"
        Me.Label366.Size = New System.Drawing.Size(125, 15)
        Me.Label366.TabIndex = 4
        Me.Label366.Text = "Sample height (mm):"
        '
        'Label368
        '
        Me.Label368.AutoSize = True
        Me.Label368.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label368.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label368.Location = New System.Drawing.Point(15, 86)
        Me.Label368.Name = "Label368"
        Me.Label368.Size = New System.Drawing.Size(121, 15)
        Me.Label368.TabIndex = 5
        Me.Label368.Text = "Sample width (mm):"
        '
        'Panel_Xray_SpecCorr_ThinFilm
        '
        Me.Panel_Xray_SpecCorr_ThinFilm.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Xray_SpecCorr_ThinFilm.Controls.Add(Me.PictureBox6)
        Me.Panel_Xray_SpecCorr_ThinFilm.Controls.Add(Me.NUD_Xray_Cor_epaisseur)
        Me.Panel_Xray_SpecCorr_ThinFilm.Controls.Add(Me.NUD_Xray_Cor_Abs_Coeff)
        Me.Panel_Xray_SpecCorr_ThinFilm.Controls.Add(Me.NumericUpDown4)
        Me.Panel_Xray_SpecCorr_ThinFilm.Controls.Add(Me.CB_Xray_Cor_Thin_Film)
        Me.Panel_Xray_SpecCorr_ThinFilm.Controls.Add(Me.Button11)
        Me.Panel_Xray_SpecCorr_ThinFilm.Controls.Add(Me.lbl_Xray_SpecCorr_ThinFilm)
        Me.Panel_Xray_SpecCorr_ThinFilm.Controls.Add(Me.Label181)
        Me.Panel_Xray_SpecCorr_ThinFilm.Controls.Add(Me.Label154)
        Me.Panel_Xray_SpecCorr_ThinFilm.Location = New System.Drawing.Point(3, 505)
        Me.Panel_Xray_SpecCorr_ThinFilm.Name = "Panel_Xray_SpecCorr_ThinFilm"
        Me.Panel_Xray_SpecCorr_ThinFilm.Size = New System.Drawing.Size(270, 133)
        Me.Panel_Xray_SpecCorr_ThinFilm.TabIndex = 508
        '
        'PictureBox6
        '
        Me.PictureBox6.BackgroundImage = CType(resources.GetObject("PictureBox6.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox6.Location = New System.Drawing.Point(18, 117)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(222, 183)
        Me.PictureBox6.TabIndex = 498
        Me.PictureBox6.TabStop = False
        '
        'NUD_Xray_Cor_epaisseur
        '
        Me.NUD_Xray_Cor_epaisseur.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Xray_Cor_epaisseur.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Xray_Cor_epaisseur.DecimalPlaces = 5
        Me.NUD_Xray_Cor_epaisseur.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Xray_Cor_epaisseur.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Xray_Cor_epaisseur.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_Xray_Cor_epaisseur.Location = New System.Drawing.Point(156, 85)
        Me.NUD_Xray_Cor_epaisseur.Minimum = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_Xray_Cor_epaisseur.Name = "NUD_Xray_Cor_epaisseur"
        Me.NUD_Xray_Cor_epaisseur.Size = New System.Drawing.Size(75, 20)
        Me.NUD_Xray_Cor_epaisseur.TabIndex = 421
        Me.NUD_Xray_Cor_epaisseur.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Xray_Cor_epaisseur.Value = New Decimal(New Integer() {1, 0, 0, 131072})
        '
        'NUD_Xray_Cor_Abs_Coeff
        '
        Me.NUD_Xray_Cor_Abs_Coeff.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Xray_Cor_Abs_Coeff.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Xray_Cor_Abs_Coeff.DecimalPlaces = 3
        Me.NUD_Xray_Cor_Abs_Coeff.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Xray_Cor_Abs_Coeff.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Xray_Cor_Abs_Coeff.Location = New System.Drawing.Point(156, 59)
        Me.NUD_Xray_Cor_Abs_Coeff.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_Xray_Cor_Abs_Coeff.Minimum = New Decimal(New Integer() {1, 0, 0, 262144})
        Me.NUD_Xray_Cor_Abs_Coeff.Name = "NUD_Xray_Cor_Abs_Coeff"
        Me.NUD_Xray_Cor_Abs_Coeff.Size = New System.Drawing.Size(75, 20)
        Me.NUD_Xray_Cor_Abs_Coeff.TabIndex = 420
        Me.NUD_Xray_Cor_Abs_Coeff.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Xray_Cor_Abs_Coeff.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NumericUpDown4
        '
        Me.NumericUpDown4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericUpDown4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown4.Location = New System.Drawing.Point(160, 59)
        Me.NumericUpDown4.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NumericUpDown4.Name = "NumericUpDown4"
        Me.NumericUpDown4.Size = New System.Drawing.Size(39, 20)
        Me.NumericUpDown4.TabIndex = 419
        Me.NumericUpDown4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CB_Xray_Cor_Thin_Film
        '
        Me.CB_Xray_Cor_Thin_Film.AutoSize = True
        Me.CB_Xray_Cor_Thin_Film.BackColor = System.Drawing.Color.Transparent
        Me.CB_Xray_Cor_Thin_Film.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Xray_Cor_Thin_Film.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Xray_Cor_Thin_Film.Location = New System.Drawing.Point(19, 31)
        Me.CB_Xray_Cor_Thin_Film.Name = "CB_Xray_Cor_Thin_Film"
        Me.CB_Xray_Cor_Thin_Film.Size = New System.Drawing.Size(119, 19)
        Me.CB_Xray_Cor_Thin_Film.TabIndex = 418
        Me.CB_Xray_Cor_Thin_Film.Text = "Apply Correction"
        Me.CB_Xray_Cor_Thin_Film.UseVisualStyleBackColor = False
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button11.BackgroundImage = CType(resources.GetObject("Button11.BackgroundImage"), System.Drawing.Image)
        Me.Button11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button11.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button11.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.Button11.FlatAppearance.BorderSize = 0
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button11.Location = New System.Drawing.Point(246, 19)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(24, 114)
        Me.Button11.TabIndex = 122
        Me.Button11.UseVisualStyleBackColor = False
        '
        'lbl_Xray_SpecCorr_ThinFilm
        '
        Me.lbl_Xray_SpecCorr_ThinFilm.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lbl_Xray_SpecCorr_ThinFilm.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_Xray_SpecCorr_ThinFilm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Xray_SpecCorr_ThinFilm.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Xray_SpecCorr_ThinFilm.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_Xray_SpecCorr_ThinFilm.Location = New System.Drawing.Point(0, 0)
        Me.lbl_Xray_SpecCorr_ThinFilm.Name = "lbl_Xray_SpecCorr_ThinFilm"
        Me.lbl_Xray_SpecCorr_ThinFilm.Size = New System.Drawing.Size(270, 19)
        Me.lbl_Xray_SpecCorr_ThinFilm.TabIndex = 42
        Me.lbl_Xray_SpecCorr_ThinFilm.Text = "Thin Film"
        Me.lbl_Xray_SpecCorr_ThinFilm.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label181
        '
        Me.Label181.AutoSize = True
        Me.Label181.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label181.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label181.Location = New System.Drawing.Point(15, 60)
        Me.Label181.Name = "Label181"
        Me.Label181.Size = New System.Drawing.Size(139, 15)
        Me.Label181.TabIndex = 4
        Me.Label181.Text = "Lin. Atten. Coef. (1/cm) :"
        '
        'Label154
        '
        Me.Label154.AutoSize = True
        Me.Label154.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label154.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label154.Location = New System.Drawing.Point(15, 86)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(96, 15)
        Me.Label154.TabIndex = 5
        Me.Label154.Text = "Thickness (cm) :"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel1.Controls.Add(Me.TB_Info_Data)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Location = New System.Drawing.Point(4, 522)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(270, 263)
        Me.Panel1.TabIndex = 431
        '
        'TB_Info_Data
        '
        Me.TB_Info_Data.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TB_Info_Data.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.TB_Info_Data.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_Info_Data.CausesValidation = False
        Me.TB_Info_Data.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Info_Data.ForeColor = System.Drawing.Color.GhostWhite
        Me.TB_Info_Data.Location = New System.Drawing.Point(3, 35)
        Me.TB_Info_Data.Multiline = True
        Me.TB_Info_Data.Name = "TB_Info_Data"
        Me.TB_Info_Data.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TB_Info_Data.Size = New System.Drawing.Size(264, 222)
        Me.TB_Info_Data.TabIndex = 431
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label3.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(270, 19)
        Me.Label3.TabIndex = 42
        Me.Label3.Text = "Data information"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label291
        '
        Me.Label291.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label291.AutoSize = True
        Me.Label291.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label291.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label291.Location = New System.Drawing.Point(113, 774)
        Me.Label291.Name = "Label291"
        Me.Label291.Size = New System.Drawing.Size(59, 15)
        Me.Label291.TabIndex = 430
        Me.Label291.Text = "Save ODF"
        Me.Label291.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label291.Visible = False
        '
        'Panel54
        '
        Me.Panel54.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel54.Controls.Add(Me.ListView_xray_exp)
        Me.Panel54.Controls.Add(Me.Label203)
        Me.Panel54.Location = New System.Drawing.Point(4, 197)
        Me.Panel54.Name = "Panel54"
        Me.Panel54.Size = New System.Drawing.Size(270, 94)
        Me.Panel54.TabIndex = 384
        '
        'Label203
        '
        Me.Label203.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label203.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label203.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label203.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label203.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label203.Location = New System.Drawing.Point(0, 0)
        Me.Label203.Name = "Label203"
        Me.Label203.Size = New System.Drawing.Size(270, 19)
        Me.Label203.TabIndex = 42
        Me.Label203.Text = "Measured Pole Figures"
        Me.Label203.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel52
        '
        Me.Panel52.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel52.Controls.Add(Me.Label193)
        Me.Panel52.Controls.Add(Me.Label201)
        Me.Panel52.Controls.Add(Me.RB_apy)
        Me.Panel52.Controls.Add(Me.RB_apx)
        Me.Panel52.Location = New System.Drawing.Point(3, 732)
        Me.Panel52.Name = "Panel52"
        Me.Panel52.Size = New System.Drawing.Size(270, 56)
        Me.Panel52.TabIndex = 385
        Me.Panel52.Visible = False
        '
        'Label193
        '
        Me.Label193.AutoSize = True
        Me.Label193.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label193.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label193.Location = New System.Drawing.Point(8, 28)
        Me.Label193.Name = "Label193"
        Me.Label193.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label193.Size = New System.Drawing.Size(176, 15)
        Me.Label193.TabIndex = 121
        Me.Label193.Text = "Hexagonal Convention a-axis //:"
        '
        'Label201
        '
        Me.Label201.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label201.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label201.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label201.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label201.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label201.Location = New System.Drawing.Point(0, 0)
        Me.Label201.Name = "Label201"
        Me.Label201.Size = New System.Drawing.Size(270, 19)
        Me.Label201.TabIndex = 42
        Me.Label201.Text = "Convention"
        Me.Label201.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel51
        '
        Me.Panel51.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel51.Controls.Add(Me.Panel49)
        Me.Panel51.Controls.Add(Me.Label189)
        Me.Panel51.Controls.Add(Me.Label190)
        Me.Panel51.Controls.Add(Me.Label186)
        Me.Panel51.Controls.Add(Me.Label200)
        Me.Panel51.Controls.Add(Me.Label192)
        Me.Panel51.Controls.Add(Me.NUDNbPole)
        Me.Panel51.Controls.Add(Me.Label191)
        Me.Panel51.Location = New System.Drawing.Point(4, 299)
        Me.Panel51.Name = "Panel51"
        Me.Panel51.Size = New System.Drawing.Size(270, 217)
        Me.Panel51.TabIndex = 384
        '
        'Panel49
        '
        Me.Panel49.Controls.Add(Me.DataGridView_PoleFig)
        Me.Panel49.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel49.ForeColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel49.Location = New System.Drawing.Point(20, 61)
        Me.Panel49.Name = "Panel49"
        Me.Panel49.Size = New System.Drawing.Size(244, 128)
        Me.Panel49.TabIndex = 136
        '
        'Label189
        '
        Me.Label189.AutoSize = True
        Me.Label189.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label189.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label189.Location = New System.Drawing.Point(3, 114)
        Me.Label189.Name = "Label189"
        Me.Label189.Size = New System.Drawing.Size(16, 15)
        Me.Label189.TabIndex = 91
        Me.Label189.Text = "k:"
        '
        'Label190
        '
        Me.Label190.AutoSize = True
        Me.Label190.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label190.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label190.Location = New System.Drawing.Point(4, 137)
        Me.Label190.Name = "Label190"
        Me.Label190.Size = New System.Drawing.Size(13, 15)
        Me.Label190.TabIndex = 114
        Me.Label190.Text = "l:"
        '
        'Label186
        '
        Me.Label186.AutoSize = True
        Me.Label186.Font = New System.Drawing.Font("Candara", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label186.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label186.Location = New System.Drawing.Point(7, 197)
        Me.Label186.Name = "Label186"
        Me.Label186.Size = New System.Drawing.Size(248, 14)
        Me.Label186.TabIndex = 138
        Me.Label186.Text = "If you change the PFs, don't forget to recalculate"
        '
        'Label200
        '
        Me.Label200.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label200.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label200.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label200.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label200.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label200.Location = New System.Drawing.Point(0, 0)
        Me.Label200.Name = "Label200"
        Me.Label200.Size = New System.Drawing.Size(270, 19)
        Me.Label200.TabIndex = 42
        Me.Label200.Text = "Recalculated Pole Figures"
        Me.Label200.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label192
        '
        Me.Label192.AutoSize = True
        Me.Label192.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label192.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label192.Location = New System.Drawing.Point(3, 92)
        Me.Label192.Name = "Label192"
        Me.Label192.Size = New System.Drawing.Size(17, 15)
        Me.Label192.TabIndex = 92
        Me.Label192.Text = "h:"
        '
        'NUDNbPole
        '
        Me.NUDNbPole.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUDNbPole.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUDNbPole.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUDNbPole.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUDNbPole.Location = New System.Drawing.Point(102, 31)
        Me.NUDNbPole.Maximum = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NUDNbPole.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDNbPole.Name = "NUDNbPole"
        Me.NUDNbPole.Size = New System.Drawing.Size(34, 20)
        Me.NUDNbPole.TabIndex = 116
        Me.NUDNbPole.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDNbPole.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Label191
        '
        Me.Label191.AutoSize = True
        Me.Label191.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label191.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label191.Location = New System.Drawing.Point(13, 32)
        Me.Label191.Name = "Label191"
        Me.Label191.Size = New System.Drawing.Size(85, 15)
        Me.Label191.TabIndex = 96
        Me.Label191.Text = "# Pole figures:"
        '
        'Panel50
        '
        Me.Panel50.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel50.Controls.Add(Me.ChKB_FDP_Weigth)
        Me.Panel50.Controls.Add(Me.NUD_Isotropic_Part)
        Me.Panel50.Controls.Add(Me.Label194)
        Me.Panel50.Controls.Add(Me.Label199)
        Me.Panel50.Controls.Add(Me.NUD_rang1b)
        Me.Panel50.Controls.Add(Me.NUD_rang1a)
        Me.Panel50.Controls.Add(Me.NUD_rang2)
        Me.Panel50.Controls.Add(Me.NUD_MaxDecli)
        Me.Panel50.Controls.Add(Me.Label198)
        Me.Panel50.Controls.Add(Me.Label195)
        Me.Panel50.Controls.Add(Me.Label197)
        Me.Panel50.Controls.Add(Me.Label196)
        Me.Panel50.Location = New System.Drawing.Point(3, 3)
        Me.Panel50.Name = "Panel50"
        Me.Panel50.Size = New System.Drawing.Size(270, 187)
        Me.Panel50.TabIndex = 383
        '
        'ChKB_FDP_Weigth
        '
        Me.ChKB_FDP_Weigth.AutoSize = True
        Me.ChKB_FDP_Weigth.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChKB_FDP_Weigth.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ChKB_FDP_Weigth.Location = New System.Drawing.Point(41, 162)
        Me.ChKB_FDP_Weigth.Name = "ChKB_FDP_Weigth"
        Me.ChKB_FDP_Weigth.Size = New System.Drawing.Size(194, 19)
        Me.ChKB_FDP_Weigth.TabIndex = 108
        Me.ChKB_FDP_Weigth.Text = "Weigth PFs by their intensities"
        Me.ChKB_FDP_Weigth.UseVisualStyleBackColor = True
        '
        'Label194
        '
        Me.Label194.AutoSize = True
        Me.Label194.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label194.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label194.Location = New System.Drawing.Point(15, 83)
        Me.Label194.Name = "Label194"
        Me.Label194.Size = New System.Drawing.Size(171, 15)
        Me.Label194.TabIndex = 106
        Me.Label194.Text = "Development EVEN positivity:"
        '
        'Label199
        '
        Me.Label199.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label199.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label199.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label199.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label199.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label199.Location = New System.Drawing.Point(0, 0)
        Me.Label199.Name = "Label199"
        Me.Label199.Size = New System.Drawing.Size(270, 19)
        Me.Label199.TabIndex = 42
        Me.Label199.Text = "General Options"
        Me.Label199.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label198
        '
        Me.Label198.AutoSize = True
        Me.Label198.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label198.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label198.Location = New System.Drawing.Point(68, 110)
        Me.Label198.Name = "Label198"
        Me.Label198.Size = New System.Drawing.Size(113, 15)
        Me.Label198.TabIndex = 97
        Me.Label198.Text = "Development ODD:"
        '
        'Label195
        '
        Me.Label195.AutoSize = True
        Me.Label195.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label195.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label195.Location = New System.Drawing.Point(43, 137)
        Me.Label195.Name = "Label195"
        Me.Label195.Size = New System.Drawing.Size(138, 15)
        Me.Label195.TabIndex = 97
        Me.Label195.Text = "Maximum Tilt Angle (°):"
        '
        'Label197
        '
        Me.Label197.AutoSize = True
        Me.Label197.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label197.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label197.Location = New System.Drawing.Point(100, 29)
        Me.Label197.Name = "Label197"
        Me.Label197.Size = New System.Drawing.Size(85, 15)
        Me.Label197.TabIndex = 97
        Me.Label197.Text = "Isotropic Part:"
        '
        'Label196
        '
        Me.Label196.AutoSize = True
        Me.Label196.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label196.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label196.Location = New System.Drawing.Point(31, 56)
        Me.Label196.Name = "Label196"
        Me.Label196.Size = New System.Drawing.Size(151, 15)
        Me.Label196.TabIndex = 97
        Me.Label196.Text = "Development EVEN initial:"
        '
        'Btn_Save_CLMN_2
        '
        Me.Btn_Save_CLMN_2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Save_CLMN_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_Save_CLMN_2.BackgroundImage = CType(resources.GetObject("Btn_Save_CLMN_2.BackgroundImage"), System.Drawing.Image)
        Me.Btn_Save_CLMN_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Save_CLMN_2.FlatAppearance.BorderSize = 0
        Me.Btn_Save_CLMN_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Save_CLMN_2.ForeColor = System.Drawing.Color.White
        Me.Btn_Save_CLMN_2.Location = New System.Drawing.Point(178, 753)
        Me.Btn_Save_CLMN_2.Name = "Btn_Save_CLMN_2"
        Me.Btn_Save_CLMN_2.Size = New System.Drawing.Size(55, 55)
        Me.Btn_Save_CLMN_2.TabIndex = 429
        Me.Btn_Save_CLMN_2.UseVisualStyleBackColor = False
        Me.Btn_Save_CLMN_2.Visible = False
        '
        'Panel61
        '
        Me.Panel61.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel61.Controls.Add(Me.CB_All_Same_Level_Rec)
        Me.Panel61.Controls.Add(Me.CB_Rec_circle)
        Me.Panel61.Controls.Add(Me.CB_Rec_Isolines)
        Me.Panel61.Controls.Add(Me.CB_Rec_Filled)
        Me.Panel61.Controls.Add(Me.Label224)
        Me.Panel61.Controls.Add(Me.NUD_minlevel_recal)
        Me.Panel61.Controls.Add(Me.Label214)
        Me.Panel61.Controls.Add(Me.Btn_ADPlevel_recal)
        Me.Panel61.Controls.Add(Me.NUD_maxlevel_recal)
        Me.Panel61.Location = New System.Drawing.Point(3, 398)
        Me.Panel61.Name = "Panel61"
        Me.Panel61.Size = New System.Drawing.Size(270, 114)
        Me.Panel61.TabIndex = 386
        '
        'Label224
        '
        Me.Label224.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label224.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label224.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label224.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label224.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label224.Location = New System.Drawing.Point(0, 0)
        Me.Label224.Name = "Label224"
        Me.Label224.Size = New System.Drawing.Size(270, 19)
        Me.Label224.TabIndex = 42
        Me.Label224.Text = "For recalculated P.F."
        Me.Label224.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label214
        '
        Me.Label214.AutoSize = True
        Me.Label214.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label214.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label214.Location = New System.Drawing.Point(23, 55)
        Me.Label214.Name = "Label214"
        Me.Label214.Size = New System.Drawing.Size(96, 15)
        Me.Label214.TabIndex = 339
        Me.Label214.Text = "Range min/max:"
        '
        'Panel53
        '
        Me.Panel53.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel53.Controls.Add(Me.RB_DYSS)
        Me.Panel53.Controls.Add(Me.RB_D2T)
        Me.Panel53.Controls.Add(Me.Label202)
        Me.Panel53.Controls.Add(Me.RB_WRP)
        Me.Panel53.Controls.Add(Me.RB_INTENS)
        Me.Panel53.Controls.Add(Me.RB_BkGd)
        Me.Panel53.Controls.Add(Me.RB_FWHM)
        Me.Panel53.Controls.Add(Me.RB_SHAPE)
        Me.Panel53.Location = New System.Drawing.Point(3, 713)
        Me.Panel53.Name = "Panel53"
        Me.Panel53.Size = New System.Drawing.Size(270, 82)
        Me.Panel53.TabIndex = 384
        Me.Panel53.Visible = False
        '
        'RB_DYSS
        '
        Me.RB_DYSS.AutoSize = True
        Me.RB_DYSS.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_DYSS.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_DYSS.Location = New System.Drawing.Point(153, 54)
        Me.RB_DYSS.Name = "RB_DYSS"
        Me.RB_DYSS.Size = New System.Drawing.Size(54, 19)
        Me.RB_DYSS.TabIndex = 121
        Me.RB_DYSS.Text = "DYSS"
        Me.RB_DYSS.UseVisualStyleBackColor = True
        '
        'RB_D2T
        '
        Me.RB_D2T.AutoSize = True
        Me.RB_D2T.Cursor = System.Windows.Forms.Cursors.Default
        Me.RB_D2T.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.RB_D2T.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_D2T.Location = New System.Drawing.Point(87, 53)
        Me.RB_D2T.Name = "RB_D2T"
        Me.RB_D2T.Size = New System.Drawing.Size(47, 20)
        Me.RB_D2T.TabIndex = 120
        Me.RB_D2T.Text = "D2q"
        Me.RB_D2T.UseVisualStyleBackColor = True

    End Sub
End Class
