Partial Class EVP_FFT
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()

        '
        'Label69
        '
        Me.Label69.Text = "C in Voigt matrix representation (GPa)"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TB_vel13
        '
        Me.TB_vel13.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel13.Location = New System.Drawing.Point(193, 48)
        Me.TB_vel13.Name = "TB_vel13"
        Me.TB_vel13.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel13.TabIndex = 461
        Me.TB_vel13.Text = "0"
        Me.TB_vel13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel01
        '
        Me.TB_vel01.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel01.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel01.Location = New System.Drawing.Point(87, 27)
        Me.TB_vel01.Name = "TB_vel01"
        Me.TB_vel01.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel01.TabIndex = 457
        Me.TB_vel01.Text = "121.45"
        Me.TB_vel01.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel21
        '
        Me.TB_vel21.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel21.Location = New System.Drawing.Point(87, 69)
        Me.TB_vel21.Name = "TB_vel21"
        Me.TB_vel21.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel21.TabIndex = 454
        Me.TB_vel21.Text = "121.45"
        Me.TB_vel21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel02
        '
        Me.TB_vel02.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel02.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel02.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel02.Location = New System.Drawing.Point(140, 27)
        Me.TB_vel02.Name = "TB_vel02"
        Me.TB_vel02.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel02.TabIndex = 455
        Me.TB_vel02.Text = "121.45"
        Me.TB_vel02.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel20
        '
        Me.TB_vel20.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel20.Location = New System.Drawing.Point(34, 69)
        Me.TB_vel20.Name = "TB_vel20"
        Me.TB_vel20.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel20.TabIndex = 452
        Me.TB_vel20.Text = "121.45"
        Me.TB_vel20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel12
        '
        Me.TB_vel12.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel12.Location = New System.Drawing.Point(140, 48)
        Me.TB_vel12.Name = "TB_vel12"
        Me.TB_vel12.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel12.TabIndex = 456
        Me.TB_vel12.Text = "121.45"
        Me.TB_vel12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel22
        '
        Me.TB_vel22.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel22.Location = New System.Drawing.Point(140, 69)
        Me.TB_vel22.Name = "TB_vel22"
        Me.TB_vel22.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel22.TabIndex = 453
        Me.TB_vel22.Text = "168.09"
        Me.TB_vel22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel10
        '
        Me.TB_vel10.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel10.Location = New System.Drawing.Point(34, 48)
        Me.TB_vel10.Name = "TB_vel10"
        Me.TB_vel10.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel10.TabIndex = 451
        Me.TB_vel10.Text = "121.45"
        Me.TB_vel10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel00
        '
        Me.TB_vel00.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel00.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel00.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel00.Location = New System.Drawing.Point(34, 27)
        Me.TB_vel00.Name = "TB_vel00"
        Me.TB_vel00.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel00.TabIndex = 450
        Me.TB_vel00.Text = "168.09"
        Me.TB_vel00.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel11
        '
        Me.TB_vel11.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel11.Location = New System.Drawing.Point(87, 48)
        Me.TB_vel11.Name = "TB_vel11"
        Me.TB_vel11.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel11.TabIndex = 458
        Me.TB_vel11.Text = "168.09"
        Me.TB_vel11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel03
        '
        Me.TB_vel03.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel03.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel03.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel03.Location = New System.Drawing.Point(193, 27)
        Me.TB_vel03.Name = "TB_vel03"
        Me.TB_vel03.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel03.TabIndex = 460
        Me.TB_vel03.Text = "0"
        Me.TB_vel03.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel23
        '
        Me.TB_vel23.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel23.Location = New System.Drawing.Point(193, 69)
        Me.TB_vel23.Name = "TB_vel23"
        Me.TB_vel23.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel23.TabIndex = 459
        Me.TB_vel23.Text = "0"
        Me.TB_vel23.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel31
        '
        Me.TB_vel31.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel31.Location = New System.Drawing.Point(87, 90)
        Me.TB_vel31.Name = "TB_vel31"
        Me.TB_vel31.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel31.TabIndex = 464
        Me.TB_vel31.Text = "0"
        Me.TB_vel31.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel30
        '
        Me.TB_vel30.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel30.Location = New System.Drawing.Point(34, 90)
        Me.TB_vel30.Name = "TB_vel30"
        Me.TB_vel30.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel30.TabIndex = 462
        Me.TB_vel30.Text = "0"
        Me.TB_vel30.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel32
        '
        Me.TB_vel32.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel32.Location = New System.Drawing.Point(140, 90)
        Me.TB_vel32.Name = "TB_vel32"
        Me.TB_vel32.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel32.TabIndex = 463
        Me.TB_vel32.Text = "0"
        Me.TB_vel32.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel33
        '
        Me.TB_vel33.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel33.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel33.Location = New System.Drawing.Point(193, 90)
        Me.TB_vel33.Name = "TB_vel33"
        Me.TB_vel33.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel33.TabIndex = 465
        Me.TB_vel33.Text = "75.11"
        Me.TB_vel33.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel04
        '
        Me.TB_vel04.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel04.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel04.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel04.Location = New System.Drawing.Point(246, 27)
        Me.TB_vel04.Name = "TB_vel04"
        Me.TB_vel04.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel04.TabIndex = 467
        Me.TB_vel04.Text = "0"
        Me.TB_vel04.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel14
        '
        Me.TB_vel14.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel14.Location = New System.Drawing.Point(246, 48)
        Me.TB_vel14.Name = "TB_vel14"
        Me.TB_vel14.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel14.TabIndex = 468
        Me.TB_vel14.Text = "0"
        Me.TB_vel14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel24
        '
        Me.TB_vel24.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel24.Location = New System.Drawing.Point(246, 69)
        Me.TB_vel24.Name = "TB_vel24"
        Me.TB_vel24.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel24.TabIndex = 466
        Me.TB_vel24.Text = "0"
        Me.TB_vel24.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel34
        '
        Me.TB_vel34.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel34.Location = New System.Drawing.Point(246, 90)
        Me.TB_vel34.Name = "TB_vel34"
        Me.TB_vel34.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel34.TabIndex = 469
        Me.TB_vel34.Text = "0"
        Me.TB_vel34.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel05
        '
        Me.TB_vel05.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel05.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel05.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel05.Location = New System.Drawing.Point(299, 27)
        Me.TB_vel05.Name = "TB_vel05"
        Me.TB_vel05.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel05.TabIndex = 471
        Me.TB_vel05.Text = "0"
        Me.TB_vel05.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel15
        '
        Me.TB_vel15.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel15.Location = New System.Drawing.Point(299, 48)
        Me.TB_vel15.Name = "TB_vel15"
        Me.TB_vel15.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel15.TabIndex = 472
        Me.TB_vel15.Text = "0"
        Me.TB_vel15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel25
        '
        Me.TB_vel25.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel25.Location = New System.Drawing.Point(299, 69)
        Me.TB_vel25.Name = "TB_vel25"
        Me.TB_vel25.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel25.TabIndex = 470
        Me.TB_vel25.Text = "0"
        Me.TB_vel25.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel35
        '
        Me.TB_vel35.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel35.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel35.Location = New System.Drawing.Point(299, 90)
        Me.TB_vel35.Name = "TB_vel35"
        Me.TB_vel35.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel35.TabIndex = 473
        Me.TB_vel35.Text = "0"
        Me.TB_vel35.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel41
        '
        Me.TB_vel41.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel41.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel41.Location = New System.Drawing.Point(87, 111)
        Me.TB_vel41.Name = "TB_vel41"
        Me.TB_vel41.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel41.TabIndex = 476
        Me.TB_vel41.Text = "0"
        Me.TB_vel41.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel40
        '
        Me.TB_vel40.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel40.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel40.Location = New System.Drawing.Point(34, 111)
        Me.TB_vel40.Name = "TB_vel40"
        Me.TB_vel40.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel40.TabIndex = 474
        Me.TB_vel40.Text = "0"
        Me.TB_vel40.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel42
        '
        Me.TB_vel42.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel42.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel42.Location = New System.Drawing.Point(140, 111)
        Me.TB_vel42.Name = "TB_vel42"
        Me.TB_vel42.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel42.TabIndex = 475
        Me.TB_vel42.Text = "0"
        Me.TB_vel42.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel43
        '
        Me.TB_vel43.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel43.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel43.Location = New System.Drawing.Point(193, 111)
        Me.TB_vel43.Name = "TB_vel43"
        Me.TB_vel43.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel43.TabIndex = 477
        Me.TB_vel43.Text = "0"
        Me.TB_vel43.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel44
        '
        Me.TB_vel44.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel44.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel44.Location = New System.Drawing.Point(246, 111)
        Me.TB_vel44.Name = "TB_vel44"
        Me.TB_vel44.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel44.TabIndex = 478
        Me.TB_vel44.Text = "75.11"
        Me.TB_vel44.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel45
        '
        Me.TB_vel45.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel45.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel45.Location = New System.Drawing.Point(299, 111)
        Me.TB_vel45.Name = "TB_vel45"
        Me.TB_vel45.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel45.TabIndex = 479
        Me.TB_vel45.Text = "0"
        Me.TB_vel45.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel51
        '
        Me.TB_vel51.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel51.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel51.Location = New System.Drawing.Point(87, 132)
        Me.TB_vel51.Name = "TB_vel51"
        Me.TB_vel51.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel51.TabIndex = 482
        Me.TB_vel51.Text = "0"
        Me.TB_vel51.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel50
        '
        Me.TB_vel50.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel50.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel50.Location = New System.Drawing.Point(34, 132)
        Me.TB_vel50.Name = "TB_vel50"
        Me.TB_vel50.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel50.TabIndex = 480
        Me.TB_vel50.Text = "0"
        Me.TB_vel50.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel52
        '
        Me.TB_vel52.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel52.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel52.Location = New System.Drawing.Point(140, 132)
        Me.TB_vel52.Name = "TB_vel52"
        Me.TB_vel52.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel52.TabIndex = 481
        Me.TB_vel52.Text = "0"
        Me.TB_vel52.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel53
        '
        Me.TB_vel53.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel53.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel53.Location = New System.Drawing.Point(193, 132)
        Me.TB_vel53.Name = "TB_vel53"
        Me.TB_vel53.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel53.TabIndex = 483
        Me.TB_vel53.Text = "0"
        Me.TB_vel53.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel54
        '
        Me.TB_vel54.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel54.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel54.Location = New System.Drawing.Point(246, 132)
        Me.TB_vel54.Name = "TB_vel54"
        Me.TB_vel54.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel54.TabIndex = 484
        Me.TB_vel54.Text = "0"
        Me.TB_vel54.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel55
        '
        Me.TB_vel55.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel55.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel55.Location = New System.Drawing.Point(299, 132)
        Me.TB_vel55.Name = "TB_vel55"
        Me.TB_vel55.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel55.TabIndex = 485
        Me.TB_vel55.Text = "75.11"
        Me.TB_vel55.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label52.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label52.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label52.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label52.Location = New System.Drawing.Point(0, 0)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(538, 19)
        Me.Label52.TabIndex = 42
        Me.Label52.Text = "Elastic Properties"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label70
        '
        Me.Label70.BackColor = System.Drawing.Color.Transparent
        Me.Label70.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label70.Location = New System.Drawing.Point(13, 51)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(272, 42)
        Me.Label70.TabIndex = 500
        Me.Label70.Text = "Choose a phase to modify it, then save your modifications with the ""Apply..."" bu" &
    "tton"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TreeView_phase_list
        '
        Me.TreeView_phase_list.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TreeView_phase_list.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView_phase_list.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView_phase_list.ForeColor = System.Drawing.Color.DodgerBlue
        Me.TreeView_phase_list.LineColor = System.Drawing.Color.DimGray
        Me.TreeView_phase_list.Location = New System.Drawing.Point(5, 187)
        Me.TreeView_phase_list.Margin = New System.Windows.Forms.Padding(0)
        Me.TreeView_phase_list.Name = "TreeView_phase_list"
        Me.TreeView_phase_list.Size = New System.Drawing.Size(267, 409)
        Me.TreeView_phase_list.TabIndex = 499
        '
        'btn_apply_phase
        '
        Me.btn_apply_phase.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_apply_phase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_apply_phase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_apply_phase.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_apply_phase.Location = New System.Drawing.Point(10, 128)
        Me.btn_apply_phase.Name = "btn_apply_phase"
        Me.btn_apply_phase.Size = New System.Drawing.Size(265, 47)
        Me.btn_apply_phase.TabIndex = 507
        Me.btn_apply_phase.Text = "Apply paramters to current material"
        Me.btn_apply_phase.UseMnemonic = False
        Me.btn_apply_phase.UseVisualStyleBackColor = False
        '
        'NUD_phase_material
        '
        Me.NUD_phase_material.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_phase_material.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_phase_material.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_phase_material.Location = New System.Drawing.Point(155, 96)
        Me.NUD_phase_material.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_phase_material.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_phase_material.Name = "NUD_phase_material"
        Me.NUD_phase_material.Size = New System.Drawing.Size(82, 20)
        Me.NUD_phase_material.TabIndex = 242
        Me.NUD_phase_material.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_phase_material.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label54.Location = New System.Drawing.Point(14, 98)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(135, 15)
        Me.Label54.TabIndex = 410
        Me.Label54.Text = "Current phasis/material"
        '
        'Panel14
        '
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.Panel2)
        Me.Panel14.Controls.Add(Me.Panel6)
        Me.Panel14.Controls.Add(Me.Label94)
        Me.Panel14.Location = New System.Drawing.Point(3, 4)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(841, 626)
        Me.Panel14.TabIndex = 533
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.NUD_video_FPS)
        Me.Panel2.Controls.Add(Me.Label34)
        Me.Panel2.Controls.Add(Me.btn_hollywood)
        Me.Panel2.Controls.Add(Me.Panel11)
        Me.Panel2.Controls.Add(Me.Label73)
        Me.Panel2.Location = New System.Drawing.Point(453, 46)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(382, 499)
        Me.Panel2.TabIndex = 536
        '
        'NUD_video_FPS
        '
        Me.NUD_video_FPS.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_video_FPS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_video_FPS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_video_FPS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_video_FPS.Location = New System.Drawing.Point(100, 277)
        Me.NUD_video_FPS.Maximum = New Decimal(New Integer() {48, 0, 0, 0})
        Me.NUD_video_FPS.Name = "NUD_video_FPS"
        Me.NUD_video_FPS.Size = New System.Drawing.Size(71, 20)
        Me.NUD_video_FPS.TabIndex = 537
        Me.NUD_video_FPS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_video_FPS.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label34.Location = New System.Drawing.Point(33, 279)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(64, 15)
        Me.Label34.TabIndex = 536
        Me.Label34.Text = "Frames / s:"
        '
        'btn_hollywood
        '
        Me.btn_hollywood.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_hollywood.FlatAppearance.BorderSize = 0
        Me.btn_hollywood.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_hollywood.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_hollywood.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_hollywood.Location = New System.Drawing.Point(3, 311)
        Me.btn_hollywood.Name = "btn_hollywood"
        Me.btn_hollywood.Size = New System.Drawing.Size(374, 36)
        Me.btn_hollywood.TabIndex = 535
        Me.btn_hollywood.Text = "Make Movie"
        Me.btn_hollywood.UseVisualStyleBackColor = False
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.Transparent
        Me.Panel11.Controls.Add(Me.RB_Video_rhoSDD)
        Me.Panel11.Controls.Add(Me.RB_Video_Energy)
        Me.Panel11.Controls.Add(Me.NUD_Video_omega_pl_i)
        Me.Panel11.Controls.Add(Me.RB_Video_Omega_PL)
        Me.Panel11.Controls.Add(Me.NUD_Video_omega_el_i)
        Me.Panel11.Controls.Add(Me.RB_Video_Omega_EL)
        Me.Panel11.Controls.Add(Me.NUD_Video_Epsilon_j)
        Me.Panel11.Controls.Add(Me.NUD_Video_Epsilon_i)
        Me.Panel11.Controls.Add(Me.RB_Video_Epsilon_ij)
        Me.Panel11.Controls.Add(Me.RB_Video_Epsilon_vM)
        Me.Panel11.Controls.Add(Me.NUD_Video_Sigma_j)
        Me.Panel11.Controls.Add(Me.NUD_Video_Sigma_i)
        Me.Panel11.Controls.Add(Me.RB_Video_Sigma_ij)
        Me.Panel11.Controls.Add(Me.RB_Video_Sigma_vM)
        Me.Panel11.Controls.Add(Me.NUD_Video_theta_j)
        Me.Panel11.Controls.Add(Me.NUD_Video_theta_i)
        Me.Panel11.Controls.Add(Me.RB_Video_Theta_ij)
        Me.Panel11.Controls.Add(Me.RB_Video_Theta)
        Me.Panel11.Controls.Add(Me.NUD_Video_alpha_j)
        Me.Panel11.Controls.Add(Me.NUD_Video_alpha_i)
        Me.Panel11.Controls.Add(Me.RB_Video_Alpha_ij)
        Me.Panel11.Controls.Add(Me.Label39)
        Me.Panel11.Controls.Add(Me.RB_Video_Alpha)
        Me.Panel11.Controls.Add(Me.Label42)
        Me.Panel11.Location = New System.Drawing.Point(4, 22)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(374, 238)
        Me.Panel11.TabIndex = 463
        '
        'RB_Video_rhoSDD
        '
        Me.RB_Video_rhoSDD.AutoSize = True
        Me.RB_Video_rhoSDD.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_Video_rhoSDD.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Video_rhoSDD.Location = New System.Drawing.Point(43, 201)
        Me.RB_Video_rhoSDD.Name = "RB_Video_rhoSDD"
        Me.RB_Video_rhoSDD.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RB_Video_rhoSDD.Size = New System.Drawing.Size(69, 19)
        Me.RB_Video_rhoSDD.TabIndex = 558
        Me.RB_Video_rhoSDD.Text = "RhoSSD"
        Me.RB_Video_rhoSDD.UseVisualStyleBackColor = True
        '
        'RB_Video_Energy
        '
        Me.RB_Video_Energy.AutoSize = True
        Me.RB_Video_Energy.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_Video_Energy.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Video_Energy.Location = New System.Drawing.Point(32, 176)
        Me.RB_Video_Energy.Name = "RB_Video_Energy"
        Me.RB_Video_Energy.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RB_Video_Energy.Size = New System.Drawing.Size(80, 19)
        Me.RB_Video_Energy.TabIndex = 557
        Me.RB_Video_Energy.Text = ".Energy El"
        Me.RB_Video_Energy.UseVisualStyleBackColor = True
        '
        'NUD_Video_omega_pl_i
        '
        Me.NUD_Video_omega_pl_i.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Video_omega_pl_i.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Video_omega_pl_i.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Video_omega_pl_i.Location = New System.Drawing.Point(121, 152)
        Me.NUD_Video_omega_pl_i.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_Video_omega_pl_i.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Video_omega_pl_i.Name = "NUD_Video_omega_pl_i"
        Me.NUD_Video_omega_pl_i.Size = New System.Drawing.Size(47, 20)
        Me.NUD_Video_omega_pl_i.TabIndex = 556
        Me.NUD_Video_omega_pl_i.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Video_omega_pl_i.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'RB_Video_Omega_PL
        '
        Me.RB_Video_Omega_PL.AutoSize = True
        Me.RB_Video_Omega_PL.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_Video_Omega_PL.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Video_Omega_PL.Location = New System.Drawing.Point(31, 151)
        Me.RB_Video_Omega_PL.Name = "RB_Video_Omega_PL"
        Me.RB_Video_Omega_PL.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RB_Video_Omega_PL.Size = New System.Drawing.Size(81, 19)
        Me.RB_Video_Omega_PL.TabIndex = 554
        Me.RB_Video_Omega_PL.Text = ".Omega Pl"
        Me.RB_Video_Omega_PL.UseVisualStyleBackColor = True
        '
        'NUD_Video_omega_el_i
        '
        Me.NUD_Video_omega_el_i.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Video_omega_el_i.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Video_omega_el_i.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Video_omega_el_i.Location = New System.Drawing.Point(121, 127)
        Me.NUD_Video_omega_el_i.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_Video_omega_el_i.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Video_omega_el_i.Name = "NUD_Video_omega_el_i"
        Me.NUD_Video_omega_el_i.Size = New System.Drawing.Size(47, 20)
        Me.NUD_Video_omega_el_i.TabIndex = 553
        Me.NUD_Video_omega_el_i.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Video_omega_el_i.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'RB_Video_Omega_EL
        '
        Me.RB_Video_Omega_EL.AutoSize = True
        Me.RB_Video_Omega_EL.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_Video_Omega_EL.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Video_Omega_EL.Location = New System.Drawing.Point(31, 126)
        Me.RB_Video_Omega_EL.Name = "RB_Video_Omega_EL"
        Me.RB_Video_Omega_EL.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RB_Video_Omega_EL.Size = New System.Drawing.Size(81, 19)
        Me.RB_Video_Omega_EL.TabIndex = 551
        Me.RB_Video_Omega_EL.Text = ".Omega El"
        Me.RB_Video_Omega_EL.UseVisualStyleBackColor = True
        '
        'NUD_Video_Epsilon_j
        '
        Me.NUD_Video_Epsilon_j.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Video_Epsilon_j.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Video_Epsilon_j.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Video_Epsilon_j.Location = New System.Drawing.Point(174, 52)
        Me.NUD_Video_Epsilon_j.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_Video_Epsilon_j.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Video_Epsilon_j.Name = "NUD_Video_Epsilon_j"
        Me.NUD_Video_Epsilon_j.Size = New System.Drawing.Size(47, 20)
        Me.NUD_Video_Epsilon_j.TabIndex = 549
        Me.NUD_Video_Epsilon_j.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Video_Epsilon_j.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NUD_Video_Epsilon_i
        '
        Me.NUD_Video_Epsilon_i.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Video_Epsilon_i.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Video_Epsilon_i.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Video_Epsilon_i.Location = New System.Drawing.Point(121, 52)
        Me.NUD_Video_Epsilon_i.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_Video_Epsilon_i.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Video_Epsilon_i.Name = "NUD_Video_Epsilon_i"
        Me.NUD_Video_Epsilon_i.Size = New System.Drawing.Size(47, 20)
        Me.NUD_Video_Epsilon_i.TabIndex = 550
        Me.NUD_Video_Epsilon_i.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Video_Epsilon_i.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'RB_Video_Epsilon_ij
        '
        Me.RB_Video_Epsilon_ij.AutoSize = True
        Me.RB_Video_Epsilon_ij.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_Video_Epsilon_ij.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Video_Epsilon_ij.Location = New System.Drawing.Point(35, 51)
        Me.RB_Video_Epsilon_ij.Name = "RB_Video_Epsilon_ij"
        Me.RB_Video_Epsilon_ij.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RB_Video_Epsilon_ij.Size = New System.Drawing.Size(77, 19)
        Me.RB_Video_Epsilon_ij.TabIndex = 548
        Me.RB_Video_Epsilon_ij.Text = "Epsilon_ij"
        Me.RB_Video_Epsilon_ij.UseVisualStyleBackColor = True
        '
        'RB_Video_Epsilon_vM
        '
        Me.RB_Video_Epsilon_vM.AutoSize = True
        Me.RB_Video_Epsilon_vM.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_Video_Epsilon_vM.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Video_Epsilon_vM.Location = New System.Drawing.Point(261, 51)
        Me.RB_Video_Epsilon_vM.Name = "RB_Video_Epsilon_vM"
        Me.RB_Video_Epsilon_vM.Size = New System.Drawing.Size(84, 19)
        Me.RB_Video_Epsilon_vM.TabIndex = 547
        Me.RB_Video_Epsilon_vM.Text = "Epsilon vM"
        Me.RB_Video_Epsilon_vM.UseVisualStyleBackColor = True
        '
        'NUD_Video_Sigma_j
        '
        Me.NUD_Video_Sigma_j.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Video_Sigma_j.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Video_Sigma_j.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Video_Sigma_j.Location = New System.Drawing.Point(174, 27)
        Me.NUD_Video_Sigma_j.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_Video_Sigma_j.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Video_Sigma_j.Name = "NUD_Video_Sigma_j"
        Me.NUD_Video_Sigma_j.Size = New System.Drawing.Size(47, 20)
        Me.NUD_Video_Sigma_j.TabIndex = 545
        Me.NUD_Video_Sigma_j.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Video_Sigma_j.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NUD_Video_Sigma_i
        '
        Me.NUD_Video_Sigma_i.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Video_Sigma_i.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Video_Sigma_i.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Video_Sigma_i.Location = New System.Drawing.Point(121, 27)
        Me.NUD_Video_Sigma_i.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_Video_Sigma_i.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Video_Sigma_i.Name = "NUD_Video_Sigma_i"
        Me.NUD_Video_Sigma_i.Size = New System.Drawing.Size(47, 20)
        Me.NUD_Video_Sigma_i.TabIndex = 546
        Me.NUD_Video_Sigma_i.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Video_Sigma_i.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'RB_Video_Sigma_ij
        '
        Me.RB_Video_Sigma_ij.AutoSize = True
        Me.RB_Video_Sigma_ij.Checked = True
        Me.RB_Video_Sigma_ij.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_Video_Sigma_ij.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Video_Sigma_ij.Location = New System.Drawing.Point(40, 26)
        Me.RB_Video_Sigma_ij.Name = "RB_Video_Sigma_ij"
        Me.RB_Video_Sigma_ij.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RB_Video_Sigma_ij.Size = New System.Drawing.Size(72, 19)
        Me.RB_Video_Sigma_ij.TabIndex = 544
        Me.RB_Video_Sigma_ij.TabStop = True
        Me.RB_Video_Sigma_ij.Text = "Sigma_ij"
        Me.RB_Video_Sigma_ij.UseVisualStyleBackColor = True
        '
        'RB_Video_Sigma_vM
        '
        Me.RB_Video_Sigma_vM.AutoSize = True
        Me.RB_Video_Sigma_vM.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_Video_Sigma_vM.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Video_Sigma_vM.Location = New System.Drawing.Point(261, 26)
        Me.RB_Video_Sigma_vM.Name = "RB_Video_Sigma_vM"
        Me.RB_Video_Sigma_vM.Size = New System.Drawing.Size(79, 19)
        Me.RB_Video_Sigma_vM.TabIndex = 543
        Me.RB_Video_Sigma_vM.Text = "Sigma vM"
        Me.RB_Video_Sigma_vM.UseVisualStyleBackColor = True
        '
        'NUD_Video_theta_j
        '
        Me.NUD_Video_theta_j.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Video_theta_j.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Video_theta_j.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Video_theta_j.Location = New System.Drawing.Point(174, 102)
        Me.NUD_Video_theta_j.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_Video_theta_j.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Video_theta_j.Name = "NUD_Video_theta_j"
        Me.NUD_Video_theta_j.Size = New System.Drawing.Size(47, 20)
        Me.NUD_Video_theta_j.TabIndex = 541
        Me.NUD_Video_theta_j.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Video_theta_j.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NUD_Video_theta_i
        '
        Me.NUD_Video_theta_i.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Video_theta_i.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Video_theta_i.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Video_theta_i.Location = New System.Drawing.Point(121, 102)
        Me.NUD_Video_theta_i.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_Video_theta_i.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Video_theta_i.Name = "NUD_Video_theta_i"
        Me.NUD_Video_theta_i.Size = New System.Drawing.Size(47, 20)
        Me.NUD_Video_theta_i.TabIndex = 542
        Me.NUD_Video_theta_i.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Video_theta_i.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'RB_Video_Theta_ij
        '
        Me.RB_Video_Theta_ij.AutoSize = True
        Me.RB_Video_Theta_ij.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_Video_Theta_ij.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Video_Theta_ij.Location = New System.Drawing.Point(44, 101)
        Me.RB_Video_Theta_ij.Name = "RB_Video_Theta_ij"
        Me.RB_Video_Theta_ij.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RB_Video_Theta_ij.Size = New System.Drawing.Size(68, 19)
        Me.RB_Video_Theta_ij.TabIndex = 540
        Me.RB_Video_Theta_ij.Text = "theta_ij"
        Me.RB_Video_Theta_ij.UseVisualStyleBackColor = True
        '
        'RB_Video_Theta
        '
        Me.RB_Video_Theta.AutoSize = True
        Me.RB_Video_Theta.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_Video_Theta.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Video_Theta.Location = New System.Drawing.Point(261, 101)
        Me.RB_Video_Theta.Name = "RB_Video_Theta"
        Me.RB_Video_Theta.Size = New System.Drawing.Size(67, 19)
        Me.RB_Video_Theta.TabIndex = 539
        Me.RB_Video_Theta.Text = "||theta||"
        Me.RB_Video_Theta.UseVisualStyleBackColor = True
        '
        'NUD_Video_alpha_j
        '
        Me.NUD_Video_alpha_j.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Video_alpha_j.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Video_alpha_j.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Video_alpha_j.Location = New System.Drawing.Point(174, 77)
        Me.NUD_Video_alpha_j.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_Video_alpha_j.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Video_alpha_j.Name = "NUD_Video_alpha_j"
        Me.NUD_Video_alpha_j.Size = New System.Drawing.Size(47, 20)
        Me.NUD_Video_alpha_j.TabIndex = 538
        Me.NUD_Video_alpha_j.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Video_alpha_j.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NUD_Video_alpha_i
        '
        Me.NUD_Video_alpha_i.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Video_alpha_i.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Video_alpha_i.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Video_alpha_i.Location = New System.Drawing.Point(121, 77)
        Me.NUD_Video_alpha_i.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_Video_alpha_i.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Video_alpha_i.Name = "NUD_Video_alpha_i"
        Me.NUD_Video_alpha_i.Size = New System.Drawing.Size(47, 20)
        Me.NUD_Video_alpha_i.TabIndex = 538
        Me.NUD_Video_alpha_i.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Video_alpha_i.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'RB_Video_Alpha_ij
        '
        Me.RB_Video_Alpha_ij.AutoSize = True
        Me.RB_Video_Alpha_ij.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_Video_Alpha_ij.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Video_Alpha_ij.Location = New System.Drawing.Point(45, 76)
        Me.RB_Video_Alpha_ij.Name = "RB_Video_Alpha_ij"
        Me.RB_Video_Alpha_ij.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.RB_Video_Alpha_ij.Size = New System.Drawing.Size(67, 19)
        Me.RB_Video_Alpha_ij.TabIndex = 537
        Me.RB_Video_Alpha_ij.Text = "alpha_ij"
        Me.RB_Video_Alpha_ij.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label39.Location = New System.Drawing.Point(133, 7)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(10, 15)
        Me.Label39.TabIndex = 452
        Me.Label39.Text = "i"
        '
        'RB_Video_Alpha
        '
        Me.RB_Video_Alpha.AutoSize = True
        Me.RB_Video_Alpha.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_Video_Alpha.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Video_Alpha.Location = New System.Drawing.Point(261, 76)
        Me.RB_Video_Alpha.Name = "RB_Video_Alpha"
        Me.RB_Video_Alpha.Size = New System.Drawing.Size(66, 19)
        Me.RB_Video_Alpha.TabIndex = 536
        Me.RB_Video_Alpha.Text = "||alpha||"
        Me.RB_Video_Alpha.UseVisualStyleBackColor = True
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label42.Location = New System.Drawing.Point(186, 7)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(10, 15)
        Me.Label42.TabIndex = 455
        Me.Label42.Text = "j"
        '
        'Label73
        '
        Me.Label73.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label73.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label73.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label73.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label73.Location = New System.Drawing.Point(0, 0)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(380, 19)
        Me.Label73.TabIndex = 42
        Me.Label73.Text = "Video Maker"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel6
        '
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.btn_redraw_maps)
        Me.Panel6.Controls.Add(Me.Panel_scales)
        Me.Panel6.Controls.Add(Me.Label106)
        Me.Panel6.Controls.Add(Me.NUD_Smooth)
        Me.Panel6.Controls.Add(Me.Label80)
        Me.Panel6.Controls.Add(Me.btn_colorbar_evpftt_posneg)
        Me.Panel6.Controls.Add(Me.btn_colorbar_evpftt_pos)
        Me.Panel6.Controls.Add(Me.Label24)
        Me.Panel6.Controls.Add(Me.Label5)
        Me.Panel6.Location = New System.Drawing.Point(5, 46)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(443, 532)
        Me.Panel6.TabIndex = 447
        '
        'btn_redraw_maps
        '
        Me.btn_redraw_maps.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw_maps.FlatAppearance.BorderSize = 0
        Me.btn_redraw_maps.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_redraw_maps.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_redraw_maps.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_redraw_maps.Location = New System.Drawing.Point(20, 484)
        Me.btn_redraw_maps.Name = "btn_redraw_maps"
        Me.btn_redraw_maps.Size = New System.Drawing.Size(409, 36)
        Me.btn_redraw_maps.TabIndex = 534
        Me.btn_redraw_maps.Text = "Redraw all Maps"
        Me.btn_redraw_maps.UseVisualStyleBackColor = False
        '
        'Panel_scales
        '
        Me.Panel_scales.BackColor = System.Drawing.Color.Transparent
        Me.Panel_scales.Controls.Add(Me.cb_evpfft_custom_scale_theta_norm)
        Me.Panel_scales.Controls.Add(Me.cb_evpfft_custom_scale_alpha_norm)
        Me.Panel_scales.Controls.Add(Me.Panel26)
        Me.Panel_scales.Controls.Add(Me.Panel24)
        Me.Panel_scales.Controls.Add(Me.cb_evpfft_custom_scale_theta_ij)
        Me.Panel_scales.Controls.Add(Me.cb_evpfft_custom_scale_rhoSSD)
        Me.Panel_scales.Controls.Add(Me.cb_evpfft_custom_scale_alpha_ij)
        Me.Panel_scales.Controls.Add(Me.Panel25)
        Me.Panel_scales.Controls.Add(Me.Panel18)
        Me.Panel_scales.Controls.Add(Me.Panel9)
        Me.Panel_scales.Controls.Add(Me.cb_evpfft_custom_scale_Omega_El)
        Me.Panel_scales.Controls.Add(Me.Panel_scales_Omega_El)
        Me.Panel_scales.Controls.Add(Me.cb_evpfft_custom_scale_Omega_Pl)
        Me.Panel_scales.Controls.Add(Me.Panel_scales_Omega_Pl)
        Me.Panel_scales.Controls.Add(Me.cb_evpfft_custom_scale_Epsilon_vM)
        Me.Panel_scales.Controls.Add(Me.Panel_scales_Epsilon_vM)
        Me.Panel_scales.Controls.Add(Me.cb_evpfft_custom_scale_Sigma_vM)
        Me.Panel_scales.Controls.Add(Me.Panel_scales_Sigma_vM)
        Me.Panel_scales.Controls.Add(Me.cb_evpfft_custom_scale_Energy)
        Me.Panel_scales.Controls.Add(Me.Label288)
        Me.Panel_scales.Controls.Add(Me.cb_evpfft_custom_scale_Epsilon)
        Me.Panel_scales.Controls.Add(Me.Label287)
        Me.Panel_scales.Controls.Add(Me.cb_evpfft_custom_scale_Sigma)
        Me.Panel_scales.Controls.Add(Me.Panel_scales_Sigma)
        Me.Panel_scales.Controls.Add(Me.Panel_scales_Energy)
        Me.Panel_scales.Controls.Add(Me.Label29)
        Me.Panel_scales.Controls.Add(Me.Panel_scales_Epsilon)
        Me.Panel_scales.Location = New System.Drawing.Point(20, 114)
        Me.Panel_scales.Name = "Panel_scales"
        Me.Panel_scales.Size = New System.Drawing.Size(374, 364)
        Me.Panel_scales.TabIndex = 463
        '
        'cb_evpfft_custom_scale_theta_norm
        '
        Me.cb_evpfft_custom_scale_theta_norm.AutoSize = True
        Me.cb_evpfft_custom_scale_theta_norm.BackColor = System.Drawing.Color.Transparent
        Me.cb_evpfft_custom_scale_theta_norm.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_evpfft_custom_scale_theta_norm.ForeColor = System.Drawing.Color.DodgerBlue
        Me.cb_evpfft_custom_scale_theta_norm.Location = New System.Drawing.Point(45, 332)
        Me.cb_evpfft_custom_scale_theta_norm.Name = "cb_evpfft_custom_scale_theta_norm"
        Me.cb_evpfft_custom_scale_theta_norm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_evpfft_custom_scale_theta_norm.Size = New System.Drawing.Size(15, 14)
        Me.cb_evpfft_custom_scale_theta_norm.TabIndex = 546
        Me.cb_evpfft_custom_scale_theta_norm.UseVisualStyleBackColor = False
        '
        'cb_evpfft_custom_scale_alpha_norm
        '
        Me.cb_evpfft_custom_scale_alpha_norm.AutoSize = True
        Me.cb_evpfft_custom_scale_alpha_norm.BackColor = System.Drawing.Color.Transparent
        Me.cb_evpfft_custom_scale_alpha_norm.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_evpfft_custom_scale_alpha_norm.ForeColor = System.Drawing.Color.DodgerBlue
        Me.cb_evpfft_custom_scale_alpha_norm.Location = New System.Drawing.Point(45, 251)
        Me.cb_evpfft_custom_scale_alpha_norm.Name = "cb_evpfft_custom_scale_alpha_norm"
        Me.cb_evpfft_custom_scale_alpha_norm.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cb_evpfft_custom_scale_alpha_norm.Size = New System.Drawing.Size(15, 14)
        Me.cb_evpfft_custom_scale_alpha_norm.TabIndex = 546
        Me.cb_evpfft_custom_scale_alpha_norm.UseVisualStyleBackColor = False
        '
        'Panel26
        '
        Me.Panel26.BackColor = System.Drawing.Color.Transparent
        Me.Panel26.Controls.Add(Me.TB_evpfft_theta_norm_max)
        Me.Panel26.Controls.Add(Me.Label47)
        Me.Panel26.Controls.Add(Me.TB_evpfft_theta_norm_min)
        Me.Panel26.Enabled = False
        Me.Panel26.Location = New System.Drawing.Point(67, 327)
        Me.Panel26.Name = "Panel26"
        Me.Panel26.Size = New System.Drawing.Size(293, 24)
        Me.Panel26.TabIndex = 547
        '
        'TB_evpfft_theta_norm_max
        '
        Me.TB_evpfft_theta_norm_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_evpfft_theta_norm_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_evpfft_theta_norm_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_evpfft_theta_norm_max.Location = New System.Drawing.Point(153, 1)
        Me.TB_evpfft_theta_norm_max.Name = "TB_evpfft_theta_norm_max"
        Me.TB_evpfft_theta_norm_max.Size = New System.Drawing.Size(75, 20)
        Me.TB_evpfft_theta_norm_max.TabIndex = 457
        Me.TB_evpfft_theta_norm_max.Text = "1e8"
        Me.TB_evpfft_theta_norm_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label47.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label47.Location = New System.Drawing.Point(15, 3)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(49, 15)
        Me.Label47.TabIndex = 453
        Me.Label47.Text = "||theta||"
        '
        'TB_evpfft_theta_norm_min
        '
        Me.TB_evpfft_theta_norm_min.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_evpfft_theta_norm_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_evpfft_theta_norm_min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_evpfft_theta_norm_min.Location = New System.Drawing.Point(72, 1)
        Me.TB_evpfft_theta_norm_min.Name = "TB_evpfft_theta_norm_min"
        Me.TB_evpfft_theta_norm_min.Size = New System.Drawing.Size(75, 20)
        Me.TB_evpfft_theta_norm_min.TabIndex = 456
        Me.TB_evpfft_theta_norm_min.Text = "0"
        Me.TB_evpfft_theta_norm_min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel24
        '
        Me.Panel24.BackColor = System.Drawing.Color.Transparent
        Me.Panel24.Controls.Add(Me.TB_evpfft_alpha_norm_max)
        Me.Panel24.Controls.Add(Me.Label45)
        Me.Panel24.Controls.Add(Me.TB_evpfft_alpha_norm_min)
        Me.Panel24.Enabled = False
        Me.Panel24.Location = New System.Drawing.Point(67, 246)
        Me.Panel24.Name = "Panel24"
    End Sub

End Class
