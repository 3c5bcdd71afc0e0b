Partial Class Flowlines
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Flowlines))
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Me.Panel7.Controls.Add(Me.PB_SpeedLower)
        Me.Panel7.Controls.Add(Me.PB_SpeedUpper)
        Me.Panel7.Controls.Add(Me.TB_Speed_Lower)
        Me.Panel7.Controls.Add(Me.Label1)
        Me.Panel7.Controls.Add(Me.TB_Speed_Upper)
        Me.Panel7.Location = New System.Drawing.Point(6, 8)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(303, 372)
        Me.Panel7.TabIndex = 479
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label10.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label10.Location = New System.Drawing.Point(0, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(303, 19)
        Me.Label10.TabIndex = 478
        Me.Label10.Text = "Rolling Parameters"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Q_exponent
        '
        Me.Q_exponent.BackgroundImage = CType(resources.GetObject("Q_exponent.BackgroundImage"), System.Drawing.Image)
        Me.Q_exponent.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Q_exponent.Location = New System.Drawing.Point(278, 347)
        Me.Q_exponent.Name = "Q_exponent"
        Me.Q_exponent.Size = New System.Drawing.Size(17, 17)
        Me.Q_exponent.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Q_exponent.TabIndex = 477
        Me.Q_exponent.TabStop = False
        '
        'Q_Yield
        '
        Me.Q_Yield.BackgroundImage = CType(resources.GetObject("Q_Yield.BackgroundImage"), System.Drawing.Image)
        Me.Q_Yield.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Q_Yield.Location = New System.Drawing.Point(278, 318)
        Me.Q_Yield.Name = "Q_Yield"
        Me.Q_Yield.Size = New System.Drawing.Size(17, 17)
        Me.Q_Yield.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Q_Yield.TabIndex = 477
        Me.Q_Yield.TabStop = False
        '
        'Q_friction
        '
        Me.Q_friction.BackgroundImage = CType(resources.GetObject("Q_friction.BackgroundImage"), System.Drawing.Image)
        Me.Q_friction.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Q_friction.Location = New System.Drawing.Point(278, 289)
        Me.Q_friction.Name = "Q_friction"
        Me.Q_friction.Size = New System.Drawing.Size(17, 17)
        Me.Q_friction.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Q_friction.TabIndex = 476
        Me.Q_friction.TabStop = False
        '
        'Q_largeur
        '
        Me.Q_largeur.BackgroundImage = My.Resources.Resources.help
        Me.Q_largeur.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Q_largeur.Location = New System.Drawing.Point(278, 260)
        Me.Q_largeur.Name = "Q_largeur"
        Me.Q_largeur.Size = New System.Drawing.Size(17, 17)
        Me.Q_largeur.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Q_largeur.TabIndex = 475
        Me.Q_largeur.TabStop = False
        '
        'Q_longueur
        '
        Me.Q_longueur.BackgroundImage = CType(resources.GetObject("Q_longueur.BackgroundImage"), System.Drawing.Image)
        Me.Q_longueur.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Q_longueur.Location = New System.Drawing.Point(278, 231)
        Me.Q_longueur.Name = "Q_longueur"
        Me.Q_longueur.Size = New System.Drawing.Size(17, 17)
        Me.Q_longueur.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Q_longueur.TabIndex = 474
        Me.Q_longueur.TabStop = False
        '
        'Q_reduction
        '
        Me.Q_reduction.BackgroundImage = CType(resources.GetObject("Q_reduction.BackgroundImage"), System.Drawing.Image)
        Me.Q_reduction.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Q_reduction.Location = New System.Drawing.Point(278, 202)
        Me.Q_reduction.Name = "Q_reduction"
        Me.Q_reduction.Size = New System.Drawing.Size(17, 17)
        Me.Q_reduction.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Q_reduction.TabIndex = 473
        Me.Q_reduction.TabStop = False
        '
        'Q_Exit
        '
        Me.Q_Exit.BackgroundImage = CType(resources.GetObject("Q_Exit.BackgroundImage"), System.Drawing.Image)
        Me.Q_Exit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Q_Exit.Location = New System.Drawing.Point(278, 173)
        Me.Q_Exit.Name = "Q_Exit"
        Me.Q_Exit.Size = New System.Drawing.Size(17, 17)
        Me.Q_Exit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Q_Exit.TabIndex = 472
        Me.Q_Exit.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(30, 28)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(121, 15)
        Me.Label6.TabIndex = 438
        Me.Label6.Text = "Roll Diameter (mm):"
        '
        'Q_Entry
        '
        Me.Q_Entry.BackgroundImage = CType(resources.GetObject("Q_Entry.BackgroundImage"), System.Drawing.Image)
        Me.Q_Entry.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Q_Entry.Location = New System.Drawing.Point(278, 144)
        Me.Q_Entry.Name = "Q_Entry"
        Me.Q_Entry.Size = New System.Drawing.Size(17, 17)
        Me.Q_Entry.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Q_Entry.TabIndex = 471
        Me.Q_Entry.TabStop = False
        '
        'TB_Roll_Radius
        '
        Me.TB_Roll_Radius.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Roll_Radius.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_Roll_Radius.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Roll_Radius.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Roll_Radius.Location = New System.Drawing.Point(157, 27)
        Me.TB_Roll_Radius.Name = "TB_Roll_Radius"
        Me.TB_Roll_Radius.Size = New System.Drawing.Size(117, 19)
        Me.TB_Roll_Radius.TabIndex = 434
        Me.TB_Roll_Radius.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PB_Roll_Radius
        '
        Me.PB_Roll_Radius.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_Roll_Radius.Location = New System.Drawing.Point(5, 25)
        Me.PB_Roll_Radius.Name = "PB_Roll_Radius"
        Me.PB_Roll_Radius.Size = New System.Drawing.Size(20, 20)
        Me.PB_Roll_Radius.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_Roll_Radius.TabIndex = 439
        Me.PB_Roll_Radius.TabStop = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label25.Location = New System.Drawing.Point(28, 347)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(123, 15)
        Me.Label25.TabIndex = 470
        Me.Label25.Text = "Flowline exponent n:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Location = New System.Drawing.Point(28, 318)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(111, 15)
        Me.Label7.TabIndex = 470
        Me.Label7.Text = "Yield Stress (MPa):"
        '
        'Q_Rolldiam
        '
        Me.Q_Rolldiam.BackgroundImage = CType(resources.GetObject("Q_Rolldiam.BackgroundImage"), System.Drawing.Image)
        Me.Q_Rolldiam.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Q_Rolldiam.Location = New System.Drawing.Point(278, 28)
        Me.Q_Rolldiam.Name = "Q_Rolldiam"
        Me.Q_Rolldiam.Size = New System.Drawing.Size(17, 17)
        Me.Q_Rolldiam.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Q_Rolldiam.TabIndex = 447
        Me.Q_Rolldiam.TabStop = False
        '
        'TB_exponent
        '
        Me.TB_exponent.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_exponent.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_exponent.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_exponent.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_exponent.Location = New System.Drawing.Point(154, 346)
        Me.TB_exponent.Name = "TB_exponent"
        Me.TB_exponent.Size = New System.Drawing.Size(120, 19)
        Me.TB_exponent.TabIndex = 457
        Me.TB_exponent.Text = "20"
        Me.TB_exponent.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PB_exponent
        '
        Me.PB_exponent.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_exponent.Location = New System.Drawing.Point(5, 344)
        Me.PB_exponent.Name = "PB_exponent"
        Me.PB_exponent.Size = New System.Drawing.Size(20, 20)
        Me.PB_exponent.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_exponent.TabIndex = 469
        Me.PB_exponent.TabStop = False
        '
        'TB_Sigma0
        '
        Me.TB_Sigma0.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Sigma0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_Sigma0.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Sigma0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Sigma0.Location = New System.Drawing.Point(145, 317)
        Me.TB_Sigma0.Name = "TB_Sigma0"
        Me.TB_Sigma0.Size = New System.Drawing.Size(129, 19)
        Me.TB_Sigma0.TabIndex = 456
        Me.TB_Sigma0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PB_Sigma0
        '
        Me.PB_Sigma0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_Sigma0.Location = New System.Drawing.Point(5, 315)
        Me.PB_Sigma0.Name = "PB_Sigma0"
        Me.PB_Sigma0.Size = New System.Drawing.Size(20, 20)
        Me.PB_Sigma0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_Sigma0.TabIndex = 469
        Me.PB_Sigma0.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label13.Location = New System.Drawing.Point(28, 289)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(115, 15)
        Me.Label13.TabIndex = 468
        Me.Label13.Text = "Friction Coefficient:"
        '
        'TB_frot
        '
        Me.TB_frot.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_frot.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_frot.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_frot.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_frot.Location = New System.Drawing.Point(149, 288)
        Me.TB_frot.Name = "TB_frot"
        Me.TB_frot.Size = New System.Drawing.Size(125, 19)
        Me.TB_frot.TabIndex = 455
        Me.TB_frot.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PB_frot
        '
        Me.PB_frot.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_frot.Location = New System.Drawing.Point(5, 286)
        Me.PB_frot.Name = "PB_frot"
        Me.PB_frot.Size = New System.Drawing.Size(20, 20)
        Me.PB_frot.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_frot.TabIndex = 467
        Me.PB_frot.TabStop = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label17.Location = New System.Drawing.Point(28, 260)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(112, 15)
        Me.Label17.TabIndex = 466
        Me.Label17.Text = "Sheet Width(mm):"
        '
        'TB_LargeTole
        '
        Me.TB_LargeTole.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_LargeTole.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_LargeTole.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_LargeTole.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_LargeTole.Location = New System.Drawing.Point(147, 259)
        Me.TB_LargeTole.Name = "TB_LargeTole"
        Me.TB_LargeTole.Size = New System.Drawing.Size(127, 19)
        Me.TB_LargeTole.TabIndex = 454
        Me.TB_LargeTole.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PB_LargeTole
        '
        Me.PB_LargeTole.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_LargeTole.Location = New System.Drawing.Point(5, 257)
        Me.PB_LargeTole.Name = "PB_LargeTole"
        Me.PB_LargeTole.Size = New System.Drawing.Size(20, 20)
        Me.PB_LargeTole.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_LargeTole.TabIndex = 465
        Me.PB_LargeTole.TabStop = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label11.Location = New System.Drawing.Point(28, 231)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(120, 15)
        Me.Label11.TabIndex = 464
        Me.Label11.Text = "Sheet Length (mm):"
        '
        'TB_LongTole
        '
        Me.TB_LongTole.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_LongTole.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_LongTole.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_LongTole.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_LongTole.Location = New System.Drawing.Point(154, 230)
        Me.TB_LongTole.Name = "TB_LongTole"
        Me.TB_LongTole.Size = New System.Drawing.Size(120, 19)
        Me.TB_LongTole.TabIndex = 453
        Me.TB_LongTole.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PB_LongTole
        '
        Me.PB_LongTole.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_LongTole.Location = New System.Drawing.Point(5, 228)
        Me.PB_LongTole.Name = "PB_LongTole"
        Me.PB_LongTole.Size = New System.Drawing.Size(20, 20)
        Me.PB_LongTole.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_LongTole.TabIndex = 463
        Me.PB_LongTole.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Location = New System.Drawing.Point(28, 202)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(113, 15)
        Me.Label8.TabIndex = 462
        Me.Label8.Text = "Reduction rate (%):"
        '
        'TB_reduction
        '
        Me.TB_reduction.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_reduction.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_reduction.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_reduction.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_reduction.Location = New System.Drawing.Point(147, 201)
        Me.TB_reduction.Name = "TB_reduction"
        Me.TB_reduction.Size = New System.Drawing.Size(127, 19)
        Me.TB_reduction.TabIndex = 452
        Me.TB_reduction.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PB_reduction
        '
        Me.PB_reduction.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_reduction.Location = New System.Drawing.Point(5, 199)
        Me.PB_reduction.Name = "PB_reduction"
        Me.PB_reduction.Size = New System.Drawing.Size(20, 20)
        Me.PB_reduction.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_reduction.TabIndex = 461
        Me.PB_reduction.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(28, 173)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(123, 15)
        Me.Label4.TabIndex = 460
        Me.Label4.Text = "Exit Thickness (mm):"
        '
        'TB_Exit
        '
        Me.TB_Exit.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Exit.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_Exit.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Exit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Exit.Location = New System.Drawing.Point(157, 172)
        Me.TB_Exit.Name = "TB_Exit"
        Me.TB_Exit.Size = New System.Drawing.Size(117, 19)
        Me.TB_Exit.TabIndex = 451
        Me.TB_Exit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PB_Exit
        '
        Me.PB_Exit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_Exit.Location = New System.Drawing.Point(5, 170)
        Me.PB_Exit.Name = "PB_Exit"
        Me.PB_Exit.Size = New System.Drawing.Size(20, 20)
        Me.PB_Exit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_Exit.TabIndex = 459
        Me.PB_Exit.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(28, 144)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(131, 15)
        Me.Label2.TabIndex = 458
        Me.Label2.Text = "Entry Thickness (mm):"
        '
        'TB_Entry
        '
        Me.TB_Entry.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Entry.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_Entry.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Entry.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Entry.Location = New System.Drawing.Point(165, 143)
        Me.TB_Entry.Name = "TB_Entry"
        Me.TB_Entry.Size = New System.Drawing.Size(109, 19)
        Me.TB_Entry.TabIndex = 450
        Me.TB_Entry.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PB_Entry
        '
        Me.PB_Entry.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_Entry.Location = New System.Drawing.Point(5, 141)
        Me.PB_Entry.Name = "PB_Entry"
        Me.PB_Entry.Size = New System.Drawing.Size(20, 20)
        Me.PB_Entry.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_Entry.TabIndex = 457
        Me.PB_Entry.TabStop = False
        '
        'Q_speedratio
        '
        Me.Q_speedratio.BackgroundImage = CType(resources.GetObject("Q_speedratio.BackgroundImage"), System.Drawing.Image)
        Me.Q_speedratio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Q_speedratio.Location = New System.Drawing.Point(278, 115)
        Me.Q_speedratio.Name = "Q_speedratio"
        Me.Q_speedratio.Size = New System.Drawing.Size(17, 17)
        Me.Q_speedratio.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Q_speedratio.TabIndex = 449
        Me.Q_speedratio.TabStop = False
        '
        'Q_speedbottom
        '
        Me.Q_speedbottom.BackgroundImage = CType(resources.GetObject("Q_speedbottom.BackgroundImage"), System.Drawing.Image)
        Me.Q_speedbottom.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Q_speedbottom.Location = New System.Drawing.Point(278, 86)
        Me.Q_speedbottom.Name = "Q_speedbottom"
        Me.Q_speedbottom.Size = New System.Drawing.Size(17, 17)
        Me.Q_speedbottom.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Q_speedbottom.TabIndex = 448
        Me.Q_speedbottom.TabStop = False
        '
        'Q_speedUp
        '
        Me.Q_speedUp.BackgroundImage = CType(resources.GetObject("Q_speedUp.BackgroundImage"), System.Drawing.Image)
        Me.Q_speedUp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Q_speedUp.Location = New System.Drawing.Point(278, 57)
        Me.Q_speedUp.Name = "Q_speedUp"
        Me.Q_speedUp.Size = New System.Drawing.Size(17, 17)
        Me.Q_speedUp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Q_speedUp.TabIndex = 447
        Me.Q_speedUp.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label9.Location = New System.Drawing.Point(30, 115)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(74, 15)
        Me.Label9.TabIndex = 445
        Me.Label9.Text = "Speed ratio:"
        '
        'PB_speedratio
        '
        Me.PB_speedratio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_speedratio.Location = New System.Drawing.Point(5, 112)
        Me.PB_speedratio.Name = "PB_speedratio"
        Me.PB_speedratio.Size = New System.Drawing.Size(20, 20)
        Me.PB_speedratio.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_speedratio.TabIndex = 444
        Me.PB_speedratio.TabStop = False
        '
        'TB_speedratio
        '
        Me.TB_speedratio.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_speedratio.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_speedratio.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_speedratio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_speedratio.Location = New System.Drawing.Point(110, 114)
        Me.TB_speedratio.Name = "TB_speedratio"
        Me.TB_speedratio.Size = New System.Drawing.Size(164, 19)
        Me.TB_speedratio.TabIndex = 437
        Me.TB_speedratio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(30, 86)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(143, 15)
        Me.Label5.TabIndex = 441
        Me.Label5.Text = "Lower Roll Speed (rpm):"
        '
        'PB_SpeedLower
        '
        Me.PB_SpeedLower.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_SpeedLower.Location = New System.Drawing.Point(5, 83)
        Me.PB_SpeedLower.Name = "PB_SpeedLower"
        Me.PB_SpeedLower.Size = New System.Drawing.Size(20, 20)
        Me.PB_SpeedLower.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_SpeedLower.TabIndex = 440
        Me.PB_SpeedLower.TabStop = False
        '
        'PB_SpeedUpper
        '
        Me.PB_SpeedUpper.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_SpeedUpper.Location = New System.Drawing.Point(5, 54)
        Me.PB_SpeedUpper.Name = "PB_SpeedUpper"
        Me.PB_SpeedUpper.Size = New System.Drawing.Size(20, 20)
        Me.PB_SpeedUpper.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_SpeedUpper.TabIndex = 439
        Me.PB_SpeedUpper.TabStop = False
        '
        'TB_Speed_Lower
        '
        Me.TB_Speed_Lower.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Speed_Lower.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_Speed_Lower.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Speed_Lower.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Speed_Lower.Location = New System.Drawing.Point(179, 85)
        Me.TB_Speed_Lower.Name = "TB_Speed_Lower"
        Me.TB_Speed_Lower.Size = New System.Drawing.Size(95, 19)
        Me.TB_Speed_Lower.TabIndex = 436
        Me.TB_Speed_Lower.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(30, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(143, 15)
        Me.Label1.TabIndex = 438
        Me.Label1.Text = "Upper Roll Speed (rpm):"
        '
        'TB_Speed_Upper
        '
        Me.TB_Speed_Upper.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Speed_Upper.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_Speed_Upper.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Speed_Upper.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Speed_Upper.Location = New System.Drawing.Point(179, 56)
        Me.TB_Speed_Upper.Name = "TB_Speed_Upper"
        Me.TB_Speed_Upper.Size = New System.Drawing.Size(95, 19)
        Me.TB_Speed_Upper.TabIndex = 435
        Me.TB_Speed_Upper.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btn_refresh
        '
        Me.btn_refresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_refresh.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_refresh.FlatAppearance.BorderSize = 0
        Me.btn_refresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_refresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_refresh.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_refresh.Location = New System.Drawing.Point(232, 621)
        Me.btn_refresh.Name = "btn_refresh"
        Me.btn_refresh.Size = New System.Drawing.Size(300, 22)
        Me.btn_refresh.TabIndex = 465
        Me.btn_refresh.Text = "Export Velocity Gradient for Texture Simulation"
        Me.btn_refresh.UseVisualStyleBackColor = False
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.lbl_diam)
        Me.Panel6.Controls.Add(Me.lbl_exit)
        Me.Panel6.Controls.Add(Me.lbl_died)
        Me.Panel6.Controls.Add(Me.lbl_ent)
        Me.Panel6.Controls.Add(Me.lbl_vellow)
        Me.Panel6.Controls.Add(Me.lbl_velup)
        Me.Panel6.Controls.Add(Me.lbl_speedlow)
        Me.Panel6.Controls.Add(Me.lbl_speedup)
        Me.Panel6.Controls.Add(Me.PictureBox7)
        Me.Panel6.Location = New System.Drawing.Point(16, 385)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(290, 203)
        Me.Panel6.TabIndex = 478
        '
        'lbl_diam
        '
        Me.lbl_diam.AutoSize = True
        Me.lbl_diam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_diam.ForeColor = System.Drawing.Color.Bisque
        Me.lbl_diam.Location = New System.Drawing.Point(98, 33)
        Me.lbl_diam.Name = "lbl_diam"
        Me.lbl_diam.Size = New System.Drawing.Size(33, 13)
        Me.lbl_diam.TabIndex = 112
        Me.lbl_diam.Text = "- mm"
        '
        'lbl_exit
        '
        Me.lbl_exit.AutoSize = True
        Me.lbl_exit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_exit.ForeColor = System.Drawing.Color.Bisque
        Me.lbl_exit.Location = New System.Drawing.Point(218, 115)
        Me.lbl_exit.Name = "lbl_exit"
        Me.lbl_exit.Size = New System.Drawing.Size(33, 13)
        Me.lbl_exit.TabIndex = 111
        Me.lbl_exit.Text = "- mm"
        '
        'lbl_died
        '
        Me.lbl_died.AutoSize = True
        Me.lbl_died.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_died.ForeColor = System.Drawing.Color.Bisque
        Me.lbl_died.Location = New System.Drawing.Point(80, 137)
        Me.lbl_died.Name = "lbl_died"
        Me.lbl_died.Size = New System.Drawing.Size(33, 13)
        Me.lbl_died.TabIndex = 110
        Me.lbl_died.Text = "- mm"
        '
        'lbl_ent
        '
        Me.lbl_ent.AutoSize = True
        Me.lbl_ent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ent.ForeColor = System.Drawing.Color.Bisque
        Me.lbl_ent.Location = New System.Drawing.Point(19, 151)
        Me.lbl_ent.Name = "lbl_ent"
        Me.lbl_ent.Size = New System.Drawing.Size(33, 13)
        Me.lbl_ent.TabIndex = 109
        Me.lbl_ent.Text = "- mm"
        '
        'lbl_vellow
        '
        Me.lbl_vellow.AutoSize = True
        Me.lbl_vellow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_vellow.ForeColor = System.Drawing.Color.Bisque
        Me.lbl_vellow.Location = New System.Drawing.Point(214, 160)
        Me.lbl_vellow.Name = "lbl_vellow"
        Me.lbl_vellow.Size = New System.Drawing.Size(45, 13)
        Me.lbl_vellow.TabIndex = 108
        Me.lbl_vellow.Text = "- mm/s"
        '
        'lbl_velup
        '
        Me.lbl_velup.AutoSize = True
        Me.lbl_velup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_velup.ForeColor = System.Drawing.Color.Bisque
        Me.lbl_velup.Location = New System.Drawing.Point(214, 73)
        Me.lbl_velup.Name = "lbl_velup"
        Me.lbl_velup.Size = New System.Drawing.Size(45, 13)
        Me.lbl_velup.TabIndex = 107
        Me.lbl_velup.Text = "- mm/s"
        '
        'lbl_speedlow
        '
        Me.lbl_speedlow.AutoSize = True
        Me.lbl_speedlow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_speedlow.ForeColor = System.Drawing.Color.Bisque
        Me.lbl_speedlow.Location = New System.Drawing.Point(150, 182)
        Me.lbl_speedlow.Name = "lbl_speedlow"
        Me.lbl_speedlow.Size = New System.Drawing.Size(45, 13)
        Me.lbl_speedlow.TabIndex = 106
        Me.lbl_speedlow.Text = "- rad/s"
        '
        'lbl_speedup
        '
        Me.lbl_speedup.AutoSize = True
        Me.lbl_speedup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_speedup.ForeColor = System.Drawing.Color.Bisque
        Me.lbl_speedup.Location = New System.Drawing.Point(150, 47)
        Me.lbl_speedup.Name = "lbl_speedup"
        Me.lbl_speedup.Size = New System.Drawing.Size(45, 13)
        Me.lbl_speedup.TabIndex = 105
        Me.lbl_speedup.Text = "- rad/s"
        '
        'PictureBox7
        '
        Me.PictureBox7.BackgroundImage = My.Resources.Resources.ROLLWHITE
        Me.PictureBox7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox7.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(283, 199)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox7.TabIndex = 113
        Me.PictureBox7.TabStop = False
        '
        'NUD_entrypos
        '
        Me.NUD_entrypos.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NUD_entrypos.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_entrypos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_entrypos.DecimalPlaces = 1
        Me.NUD_entrypos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_entrypos.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_entrypos.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_entrypos.Location = New System.Drawing.Point(150, 622)
        Me.NUD_entrypos.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NUD_entrypos.Name = "NUD_entrypos"
        Me.NUD_entrypos.Size = New System.Drawing.Size(73, 20)
        Me.NUD_entrypos.TabIndex = 467
        Me.NUD_entrypos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_entrypos.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'NUD_nbincrem
        '
        Me.NUD_nbincrem.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NUD_nbincrem.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_nbincrem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_nbincrem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_nbincrem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_nbincrem.Location = New System.Drawing.Point(150, 596)
        Me.NUD_nbincrem.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_nbincrem.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_nbincrem.Name = "NUD_nbincrem"
        Me.NUD_nbincrem.Size = New System.Drawing.Size(73, 20)
        Me.NUD_nbincrem.TabIndex = 467
        Me.NUD_nbincrem.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_nbincrem.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'TP_ECAE
        '
        Me.TP_ECAE.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TP_ECAE.Controls.Add(Me.CB_opposite_ecae)
        Me.TP_ECAE.Controls.Add(Me.NUD_Rot_Angle_ecae)
        Me.TP_ECAE.Controls.Add(Me.Lbl_Rot_Axis_Angle_ebsd)
        Me.TP_ECAE.Controls.Add(Me.NUD_Rot_Axe_Z_ecae)
        Me.TP_ECAE.Controls.Add(Me.Lbl_Z_Phi2_ebsd)
        Me.TP_ECAE.Controls.Add(Me.btn_add_vel_ecae)
        Me.TP_ECAE.Controls.Add(Me.Lbl_Y_Phi0_ebsd)
        Me.TP_ECAE.Controls.Add(Me.NUD_Rot_Axe_Y_ecae)
        Me.TP_ECAE.Controls.Add(Me.TB_file_ecae)
        Me.TP_ECAE.Controls.Add(Me.btn_write_ecae)
        Me.TP_ECAE.Controls.Add(Me.Lbl_X_Phi1_ebsd)
        Me.TP_ECAE.Controls.Add(Me.Panel11)
        Me.TP_ECAE.Controls.Add(Me.NUD_Rot_Axe_X_ecae)
        Me.TP_ECAE.Controls.Add(Me.SplitContainer1)
        Me.TP_ECAE.Controls.Add(Me.Panel10)
        Me.TP_ECAE.Controls.Add(Me.Panel9)
        Me.TP_ECAE.Controls.Add(Me.Panel8)
        Me.TP_ECAE.Location = New System.Drawing.Point(4, 25)
        Me.TP_ECAE.Name = "TP_ECAE"
        Me.TP_ECAE.Size = New System.Drawing.Size(1176, 648)
        Me.TP_ECAE.TabIndex = 4
        Me.TP_ECAE.Text = "ECAE"
        '
        'NUD_Rot_Angle_ecae
        '
        Me.NUD_Rot_Angle_ecae.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NUD_Rot_Angle_ecae.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Rot_Angle_ecae.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Rot_Angle_ecae.DecimalPlaces = 1
        Me.NUD_Rot_Angle_ecae.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Rot_Angle_ecae.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Rot_Angle_ecae.Location = New System.Drawing.Point(958, 622)
        Me.NUD_Rot_Angle_ecae.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        Me.NUD_Rot_Angle_ecae.Minimum = New Decimal(New Integer() {3600, 0, 0, -2147483648})
        Me.NUD_Rot_Angle_ecae.Name = "NUD_Rot_Angle_ecae"
        Me.NUD_Rot_Angle_ecae.Size = New System.Drawing.Size(65, 20)
        Me.NUD_Rot_Angle_ecae.TabIndex = 493
        Me.NUD_Rot_Angle_ecae.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Lbl_Rot_Axis_Angle_ebsd
        '
        Me.Lbl_Rot_Axis_Angle_ebsd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbl_Rot_Axis_Angle_ebsd.AutoSize = True
        Me.Lbl_Rot_Axis_Angle_ebsd.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Rot_Axis_Angle_ebsd.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rot_Axis_Angle_ebsd.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Rot_Axis_Angle_ebsd.Location = New System.Drawing.Point(871, 624)
        Me.Lbl_Rot_Axis_Angle_ebsd.Name = "Lbl_Rot_Axis_Angle_ebsd"
        Me.Lbl_Rot_Axis_Angle_ebsd.Size = New System.Drawing.Size(84, 15)
        Me.Lbl_Rot_Axis_Angle_ebsd.TabIndex = 492
        Me.Lbl_Rot_Axis_Angle_ebsd.Text = "Rot. Angle (°):"
        Me.Lbl_Rot_Axis_Angle_ebsd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NUD_Rot_Axe_Z_ecae
        '
        Me.NUD_Rot_Axe_Z_ecae.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NUD_Rot_Axe_Z_ecae.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Rot_Axe_Z_ecae.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Rot_Axe_Z_ecae.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Rot_Axe_Z_ecae.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Rot_Axe_Z_ecae.Location = New System.Drawing.Point(818, 622)
        Me.NUD_Rot_Axe_Z_ecae.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Rot_Axe_Z_ecae.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_Rot_Axe_Z_ecae.Name = "NUD_Rot_Axe_Z_ecae"
        Me.NUD_Rot_Axe_Z_ecae.Size = New System.Drawing.Size(44, 20)
        Me.NUD_Rot_Axe_Z_ecae.TabIndex = 496
        Me.NUD_Rot_Axe_Z_ecae.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Rot_Axe_Z_ecae.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Lbl_Z_Phi2_ebsd
        '
        Me.Lbl_Z_Phi2_ebsd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbl_Z_Phi2_ebsd.AutoSize = True
        Me.Lbl_Z_Phi2_ebsd.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Z_Phi2_ebsd.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Z_Phi2_ebsd.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Z_Phi2_ebsd.Location = New System.Drawing.Point(799, 624)
        Me.Lbl_Z_Phi2_ebsd.Name = "Lbl_Z_Phi2_ebsd"
        Me.Lbl_Z_Phi2_ebsd.Size = New System.Drawing.Size(17, 15)
        Me.Lbl_Z_Phi2_ebsd.TabIndex = 498
        Me.Lbl_Z_Phi2_ebsd.Text = "Z:"
        Me.Lbl_Z_Phi2_ebsd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn_add_vel_ecae
        '
        Me.btn_add_vel_ecae.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_add_vel_ecae.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_add_vel_ecae.FlatAppearance.BorderSize = 0
        Me.btn_add_vel_ecae.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_add_vel_ecae.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_add_vel_ecae.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_add_vel_ecae.Location = New System.Drawing.Point(314, 620)
        Me.btn_add_vel_ecae.Name = "btn_add_vel_ecae"
        Me.btn_add_vel_ecae.Size = New System.Drawing.Size(178, 22)
        Me.btn_add_vel_ecae.TabIndex = 504
        Me.btn_add_vel_ecae.Text = "Add to an existing *.vel file"
        Me.btn_add_vel_ecae.UseVisualStyleBackColor = False
        '
        'Lbl_Y_Phi0_ebsd
        '
        Me.Lbl_Y_Phi0_ebsd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbl_Y_Phi0_ebsd.AutoSize = True
        Me.Lbl_Y_Phi0_ebsd.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Y_Phi0_ebsd.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Y_Phi0_ebsd.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Y_Phi0_ebsd.Location = New System.Drawing.Point(728, 624)
        Me.Lbl_Y_Phi0_ebsd.Name = "Lbl_Y_Phi0_ebsd"
        Me.Lbl_Y_Phi0_ebsd.Size = New System.Drawing.Size(17, 15)
        Me.Lbl_Y_Phi0_ebsd.TabIndex = 497
        Me.Lbl_Y_Phi0_ebsd.Text = "Y:"
        Me.Lbl_Y_Phi0_ebsd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NUD_Rot_Axe_Y_ecae
        '
        Me.NUD_Rot_Axe_Y_ecae.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NUD_Rot_Axe_Y_ecae.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Rot_Axe_Y_ecae.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Rot_Axe_Y_ecae.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Rot_Axe_Y_ecae.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Rot_Axe_Y_ecae.Location = New System.Drawing.Point(746, 622)
        Me.NUD_Rot_Axe_Y_ecae.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Rot_Axe_Y_ecae.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_Rot_Axe_Y_ecae.Name = "NUD_Rot_Axe_Y_ecae"
        Me.NUD_Rot_Axe_Y_ecae.Size = New System.Drawing.Size(44, 20)
        Me.NUD_Rot_Axe_Y_ecae.TabIndex = 495
        Me.NUD_Rot_Axe_Y_ecae.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_file_ecae
        '
        Me.TB_file_ecae.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TB_file_ecae.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_file_ecae.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_file_ecae.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_file_ecae.ForeColor = System.Drawing.Color.Honeydew
        Me.TB_file_ecae.Location = New System.Drawing.Point(1093, 624)
        Me.TB_file_ecae.Name = "TB_file_ecae"
        Me.TB_file_ecae.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TB_file_ecae.Size = New System.Drawing.Size(71, 14)
        Me.TB_file_ecae.TabIndex = 502
        Me.TB_file_ecae.Text = "-"
        Me.TB_file_ecae.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TB_file_ecae.Visible = False
        '
        'btn_write_ecae
        '
        Me.btn_write_ecae.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_write_ecae.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_write_ecae.FlatAppearance.BorderSize = 0
        Me.btn_write_ecae.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_write_ecae.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_write_ecae.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_write_ecae.Location = New System.Drawing.Point(9, 620)
        Me.btn_write_ecae.Name = "btn_write_ecae"
        Me.btn_write_ecae.Size = New System.Drawing.Size(299, 22)
        Me.btn_write_ecae.TabIndex = 503
        Me.btn_write_ecae.Text = "Export Velocity Gradient for Texture Simulation"
        Me.btn_write_ecae.UseVisualStyleBackColor = False
        '
        'Lbl_X_Phi1_ebsd
        '
        Me.Lbl_X_Phi1_ebsd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Lbl_X_Phi1_ebsd.AutoSize = True
        Me.Lbl_X_Phi1_ebsd.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_X_Phi1_ebsd.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_X_Phi1_ebsd.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_X_Phi1_ebsd.Location = New System.Drawing.Point(502, 624)
        Me.Lbl_X_Phi1_ebsd.Name = "Lbl_X_Phi1_ebsd"
        Me.Lbl_X_Phi1_ebsd.Size = New System.Drawing.Size(172, 15)
        Me.Lbl_X_Phi1_ebsd.TabIndex = 491
        Me.Lbl_X_Phi1_ebsd.Text = "Apply Sample Rotation Axis X:"
        Me.Lbl_X_Phi1_ebsd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel11.Controls.Add(Me.Label79)
        Me.Panel11.Controls.Add(Me.Label34)
        Me.Panel11.Controls.Add(Me.Label68)
        Me.Panel11.Controls.Add(Me.nud_entrypos_ecae)
        Me.Panel11.Controls.Add(Me.Label33)
        Me.Panel11.Controls.Add(Me.Label69)
        Me.Panel11.Controls.Add(Me.Label78)
        Me.Panel11.Controls.Add(Me.nud_nbinc_ecae)
        Me.Panel11.Controls.Add(Me.Label29)
        Me.Panel11.Location = New System.Drawing.Point(5, 236)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(303, 129)
        Me.Panel11.TabIndex = 501
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.BackColor = System.Drawing.Color.Transparent
        Me.Label79.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label79.Location = New System.Drawing.Point(40, 55)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(134, 15)
        Me.Label79.TabIndex = 502
        Me.Label79.Text = "Entry Position (x0) [%]:"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label34.Location = New System.Drawing.Point(177, 107)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(10, 15)
        Me.Label34.TabIndex = 161
        Me.Label34.Text = "-"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.BackColor = System.Drawing.Color.Transparent
        Me.Label68.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label68.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label68.Location = New System.Drawing.Point(177, 84)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(10, 15)
        Me.Label68.TabIndex = 161
        Me.Label68.Text = "-"
        '
        'nud_entrypos_ecae
        '
        Me.nud_entrypos_ecae.BackColor = System.Drawing.Color.DodgerBlue
        Me.nud_entrypos_ecae.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nud_entrypos_ecae.DecimalPlaces = 1
        Me.nud_entrypos_ecae.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nud_entrypos_ecae.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.nud_entrypos_ecae.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_entrypos_ecae.Location = New System.Drawing.Point(180, 53)
        Me.nud_entrypos_ecae.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nud_entrypos_ecae.Name = "nud_entrypos_ecae"
        Me.nud_entrypos_ecae.Size = New System.Drawing.Size(73, 20)
        Me.nud_entrypos_ecae.TabIndex = 503
        Me.nud_entrypos_ecae.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nud_entrypos_ecae.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Honeydew
        Me.Label33.Location = New System.Drawing.Point(14, 106)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(160, 15)
        Me.Label33.TabIndex = 160
        Me.Label33.Text = "Accumulated Eq. Vm Strain:"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.BackColor = System.Drawing.Color.Transparent
        Me.Label69.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.Color.Honeydew
        Me.Label69.Location = New System.Drawing.Point(43, 83)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(131, 15)
        Me.Label69.TabIndex = 160
        Me.Label69.Text = "Maximum Strain Rate:"
        '
        'Label78
        '
        Me.Label78.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label78.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label78.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label78.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label78.Location = New System.Drawing.Point(0, 0)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(303, 19)
        Me.Label78.TabIndex = 42
        Me.Label78.Text = "Export"
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nud_nbinc_ecae
        '
        Me.nud_nbinc_ecae.BackColor = System.Drawing.Color.DodgerBlue
        Me.nud_nbinc_ecae.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nud_nbinc_ecae.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nud_nbinc_ecae.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.nud_nbinc_ecae.Location = New System.Drawing.Point(180, 26)
        Me.nud_nbinc_ecae.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nud_nbinc_ecae.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_nbinc_ecae.Name = "nud_nbinc_ecae"
        Me.nud_nbinc_ecae.Size = New System.Drawing.Size(73, 20)
        Me.nud_nbinc_ecae.TabIndex = 467
        Me.nud_nbinc_ecae.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nud_nbinc_ecae.Value = New Decimal(New Integer() {150, 0, 0, 0})
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label29.Location = New System.Drawing.Point(38, 28)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(136, 15)
        Me.Label29.TabIndex = 466
        Me.Label29.Text = "Number of increments:"
        '
        'NUD_Rot_Axe_X_ecae
        '
        Me.NUD_Rot_Axe_X_ecae.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NUD_Rot_Axe_X_ecae.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Rot_Axe_X_ecae.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Rot_Axe_X_ecae.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Rot_Axe_X_ecae.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Rot_Axe_X_ecae.Location = New System.Drawing.Point(677, 622)
        Me.NUD_Rot_Axe_X_ecae.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Rot_Axe_X_ecae.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_Rot_Axe_X_ecae.Name = "NUD_Rot_Axe_X_ecae"
        Me.NUD_Rot_Axe_X_ecae.Size = New System.Drawing.Size(44, 20)
        Me.NUD_Rot_Axe_X_ecae.TabIndex = 494
        Me.NUD_Rot_Axe_X_ecae.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(314, 6)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Chart07)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.FlowLayoutPanel2)
        Me.SplitContainer1.Size = New System.Drawing.Size(850, 610)
        Me.SplitContainer1.SplitterDistance = 470
        Me.SplitContainer1.TabIndex = 493
        '
        'Chart07
        '
        Me.Chart07.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart07.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Chart07.BorderlineColor = System.Drawing.Color.Transparent
        ChartArea4.AxisX.IsLabelAutoFit = False
        ChartArea4.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea4.AxisX.LabelStyle.ForeColor = System.Drawing.Color.Honeydew
        ChartArea4.AxisX.LineColor = System.Drawing.Color.White
        ChartArea4.AxisX.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea4.AxisX.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea4.AxisX.Minimum = 0R
        ChartArea4.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea4.AxisX.TitleForeColor = System.Drawing.Color.Honeydew
        ChartArea4.AxisY.IsLabelAutoFit = False
        ChartArea4.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        ChartArea4.AxisY.LabelStyle.ForeColor = System.Drawing.Color.Honeydew
        ChartArea4.AxisY.LineColor = System.Drawing.Color.White
        ChartArea4.AxisY.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea4.AxisY.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea4.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea4.AxisY.TitleForeColor = System.Drawing.Color.Honeydew
        ChartArea4.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea4.BorderColor = System.Drawing.Color.White
        ChartArea4.Name = "ChartArea1"
        ChartArea4.ShadowColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Chart07.ChartAreas.Add(ChartArea4)
        Me.Chart07.ContextMenuStrip = Me.ContextMenuStrip_flowlines
        Me.Chart07.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Chart07.Location = New System.Drawing.Point(43, 81)
        Me.Chart07.Name = "Chart07"
    End Sub

End Class
