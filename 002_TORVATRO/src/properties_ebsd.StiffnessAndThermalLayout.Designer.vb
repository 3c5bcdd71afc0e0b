Partial Class properties_ebsd
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()


        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(properties_ebsd))
        Me.Label14.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label14.Location = New System.Drawing.Point(30, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(219, 15)
        Me.Label14.TabIndex = 433
        Me.Label14.Text = "C in Voigt matrix representation (GPa)"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TB_vel13
        '
        Me.TB_vel13.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel13.Location = New System.Drawing.Point(217, 76)
        Me.TB_vel13.Name = "TB_vel13"
        Me.TB_vel13.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel13.TabIndex = 346
        Me.TB_vel13.Text = "0"
        Me.TB_vel13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel01
        '
        Me.TB_vel01.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel01.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel01.Location = New System.Drawing.Point(111, 55)
        Me.TB_vel01.Name = "TB_vel01"
        Me.TB_vel01.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel01.TabIndex = 330
        Me.TB_vel01.Text = "121.45"
        Me.TB_vel01.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel21
        '
        Me.TB_vel21.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel21.Location = New System.Drawing.Point(111, 97)
        Me.TB_vel21.Name = "TB_vel21"
        Me.TB_vel21.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel21.TabIndex = 327
        Me.TB_vel21.Text = "121.45"
        Me.TB_vel21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel02
        '
        Me.TB_vel02.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel02.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel02.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel02.Location = New System.Drawing.Point(164, 55)
        Me.TB_vel02.Name = "TB_vel02"
        Me.TB_vel02.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel02.TabIndex = 328
        Me.TB_vel02.Text = "121.45"
        Me.TB_vel02.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel20
        '
        Me.TB_vel20.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel20.Location = New System.Drawing.Point(58, 97)
        Me.TB_vel20.Name = "TB_vel20"
        Me.TB_vel20.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel20.TabIndex = 325
        Me.TB_vel20.Text = "121.45"
        Me.TB_vel20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel12
        '
        Me.TB_vel12.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel12.Location = New System.Drawing.Point(164, 76)
        Me.TB_vel12.Name = "TB_vel12"
        Me.TB_vel12.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel12.TabIndex = 329
        Me.TB_vel12.Text = "121.45"
        Me.TB_vel12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel22
        '
        Me.TB_vel22.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel22.Location = New System.Drawing.Point(164, 97)
        Me.TB_vel22.Name = "TB_vel22"
        Me.TB_vel22.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel22.TabIndex = 326
        Me.TB_vel22.Text = "168.09"
        Me.TB_vel22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel10
        '
        Me.TB_vel10.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel10.Location = New System.Drawing.Point(58, 76)
        Me.TB_vel10.Name = "TB_vel10"
        Me.TB_vel10.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel10.TabIndex = 324
        Me.TB_vel10.Text = "121.45"
        Me.TB_vel10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel00
        '
        Me.TB_vel00.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel00.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel00.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel00.Location = New System.Drawing.Point(58, 55)
        Me.TB_vel00.Name = "TB_vel00"
        Me.TB_vel00.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel00.TabIndex = 323
        Me.TB_vel00.Text = "168.09"
        Me.TB_vel00.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel11
        '
        Me.TB_vel11.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel11.Location = New System.Drawing.Point(111, 76)
        Me.TB_vel11.Name = "TB_vel11"
        Me.TB_vel11.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel11.TabIndex = 331
        Me.TB_vel11.Text = "168.09"
        Me.TB_vel11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel03
        '
        Me.TB_vel03.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel03.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel03.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel03.Location = New System.Drawing.Point(217, 55)
        Me.TB_vel03.Name = "TB_vel03"
        Me.TB_vel03.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel03.TabIndex = 345
        Me.TB_vel03.Text = "0"
        Me.TB_vel03.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel23
        '
        Me.TB_vel23.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel23.Location = New System.Drawing.Point(217, 97)
        Me.TB_vel23.Name = "TB_vel23"
        Me.TB_vel23.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel23.TabIndex = 344
        Me.TB_vel23.Text = "0"
        Me.TB_vel23.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel31
        '
        Me.TB_vel31.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel31.Location = New System.Drawing.Point(111, 118)
        Me.TB_vel31.Name = "TB_vel31"
        Me.TB_vel31.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel31.TabIndex = 349
        Me.TB_vel31.Text = "0"
        Me.TB_vel31.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel30
        '
        Me.TB_vel30.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel30.Location = New System.Drawing.Point(58, 118)
        Me.TB_vel30.Name = "TB_vel30"
        Me.TB_vel30.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel30.TabIndex = 347
        Me.TB_vel30.Text = "0"
        Me.TB_vel30.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel32
        '
        Me.TB_vel32.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel32.Location = New System.Drawing.Point(164, 118)
        Me.TB_vel32.Name = "TB_vel32"
        Me.TB_vel32.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel32.TabIndex = 348
        Me.TB_vel32.Text = "0"
        Me.TB_vel32.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel33
        '
        Me.TB_vel33.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel33.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel33.Location = New System.Drawing.Point(217, 118)
        Me.TB_vel33.Name = "TB_vel33"
        Me.TB_vel33.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel33.TabIndex = 350
        Me.TB_vel33.Text = "75.11"
        Me.TB_vel33.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel04
        '
        Me.TB_vel04.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel04.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel04.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel04.Location = New System.Drawing.Point(270, 55)
        Me.TB_vel04.Name = "TB_vel04"
        Me.TB_vel04.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel04.TabIndex = 352
        Me.TB_vel04.Text = "0"
        Me.TB_vel04.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel14
        '
        Me.TB_vel14.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel14.Location = New System.Drawing.Point(270, 76)
        Me.TB_vel14.Name = "TB_vel14"
        Me.TB_vel14.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel14.TabIndex = 353
        Me.TB_vel14.Text = "0"
        Me.TB_vel14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel24
        '
        Me.TB_vel24.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel24.Location = New System.Drawing.Point(270, 97)
        Me.TB_vel24.Name = "TB_vel24"
        Me.TB_vel24.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel24.TabIndex = 351
        Me.TB_vel24.Text = "0"
        Me.TB_vel24.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel34
        '
        Me.TB_vel34.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel34.Location = New System.Drawing.Point(270, 118)
        Me.TB_vel34.Name = "TB_vel34"
        Me.TB_vel34.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel34.TabIndex = 354
        Me.TB_vel34.Text = "0"
        Me.TB_vel34.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel05
        '
        Me.TB_vel05.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel05.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel05.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel05.Location = New System.Drawing.Point(323, 55)
        Me.TB_vel05.Name = "TB_vel05"
        Me.TB_vel05.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel05.TabIndex = 356
        Me.TB_vel05.Text = "0"
        Me.TB_vel05.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel15
        '
        Me.TB_vel15.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel15.Location = New System.Drawing.Point(323, 76)
        Me.TB_vel15.Name = "TB_vel15"
        Me.TB_vel15.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel15.TabIndex = 357
        Me.TB_vel15.Text = "0"
        Me.TB_vel15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel25
        '
        Me.TB_vel25.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel25.Location = New System.Drawing.Point(323, 97)
        Me.TB_vel25.Name = "TB_vel25"
        Me.TB_vel25.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel25.TabIndex = 355
        Me.TB_vel25.Text = "0"
        Me.TB_vel25.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel35
        '
        Me.TB_vel35.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel35.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel35.Location = New System.Drawing.Point(323, 118)
        Me.TB_vel35.Name = "TB_vel35"
        Me.TB_vel35.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel35.TabIndex = 358
        Me.TB_vel35.Text = "0"
        Me.TB_vel35.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel41
        '
        Me.TB_vel41.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel41.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel41.Location = New System.Drawing.Point(111, 139)
        Me.TB_vel41.Name = "TB_vel41"
        Me.TB_vel41.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel41.TabIndex = 361
        Me.TB_vel41.Text = "0"
        Me.TB_vel41.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel40
        '
        Me.TB_vel40.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel40.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel40.Location = New System.Drawing.Point(58, 139)
        Me.TB_vel40.Name = "TB_vel40"
        Me.TB_vel40.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel40.TabIndex = 359
        Me.TB_vel40.Text = "0"
        Me.TB_vel40.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel42
        '
        Me.TB_vel42.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel42.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel42.Location = New System.Drawing.Point(164, 139)
        Me.TB_vel42.Name = "TB_vel42"
        Me.TB_vel42.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel42.TabIndex = 360
        Me.TB_vel42.Text = "0"
        Me.TB_vel42.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel43
        '
        Me.TB_vel43.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel43.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel43.Location = New System.Drawing.Point(217, 139)
        Me.TB_vel43.Name = "TB_vel43"
        Me.TB_vel43.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel43.TabIndex = 362
        Me.TB_vel43.Text = "0"
        Me.TB_vel43.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel44
        '
        Me.TB_vel44.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel44.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel44.Location = New System.Drawing.Point(270, 139)
        Me.TB_vel44.Name = "TB_vel44"
        Me.TB_vel44.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel44.TabIndex = 363
        Me.TB_vel44.Text = "75.11"
        Me.TB_vel44.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel45
        '
        Me.TB_vel45.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel45.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel45.Location = New System.Drawing.Point(323, 139)
        Me.TB_vel45.Name = "TB_vel45"
        Me.TB_vel45.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel45.TabIndex = 364
        Me.TB_vel45.Text = "0"
        Me.TB_vel45.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel51
        '
        Me.TB_vel51.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel51.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel51.Location = New System.Drawing.Point(111, 160)
        Me.TB_vel51.Name = "TB_vel51"
        Me.TB_vel51.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel51.TabIndex = 367
        Me.TB_vel51.Text = "0"
        Me.TB_vel51.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel50
        '
        Me.TB_vel50.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel50.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel50.Location = New System.Drawing.Point(58, 160)
        Me.TB_vel50.Name = "TB_vel50"
        Me.TB_vel50.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel50.TabIndex = 365
        Me.TB_vel50.Text = "0"
        Me.TB_vel50.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel52
        '
        Me.TB_vel52.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel52.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel52.Location = New System.Drawing.Point(164, 160)
        Me.TB_vel52.Name = "TB_vel52"
        Me.TB_vel52.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel52.TabIndex = 366
        Me.TB_vel52.Text = "0"
        Me.TB_vel52.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel53
        '
        Me.TB_vel53.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel53.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel53.Location = New System.Drawing.Point(217, 160)
        Me.TB_vel53.Name = "TB_vel53"
        Me.TB_vel53.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel53.TabIndex = 368
        Me.TB_vel53.Text = "0"
        Me.TB_vel53.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel54
        '
        Me.TB_vel54.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel54.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel54.Location = New System.Drawing.Point(270, 160)
        Me.TB_vel54.Name = "TB_vel54"
        Me.TB_vel54.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel54.TabIndex = 369
        Me.TB_vel54.Text = "0"
        Me.TB_vel54.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel55
        '
        Me.TB_vel55.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel55.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel55.Location = New System.Drawing.Point(323, 160)
        Me.TB_vel55.Name = "TB_vel55"
        Me.TB_vel55.Size = New System.Drawing.Size(52, 20)
        Me.TB_vel55.TabIndex = 370
        Me.TB_vel55.Text = "75.11"
        Me.TB_vel55.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TP_Thermal
        '
        Me.TP_Thermal.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TP_Thermal.Controls.Add(Me.Btn_prop_TC)
        Me.TP_Thermal.Controls.Add(Me.Btn_prop_TE)
        Me.TP_Thermal.Controls.Add(Me.Label17)
        Me.TP_Thermal.Controls.Add(Me.NUD_prop_TC2)
        Me.TP_Thermal.Controls.Add(Me.NUD_prop_TC1)
        Me.TP_Thermal.Controls.Add(Me.Label16)
        Me.TP_Thermal.Controls.Add(Me.NUD_prop_TE2)
        Me.TP_Thermal.Controls.Add(Me.NUD_prop_TE1)
        Me.TP_Thermal.Controls.Add(Me.GroupBoxTC)
        Me.TP_Thermal.Controls.Add(Me.GroupBoxAlpha)
        Me.TP_Thermal.Controls.Add(Me.Label15)
        Me.TP_Thermal.Controls.Add(Me.TB_TC01)
        Me.TP_Thermal.Controls.Add(Me.TB_TC21)
        Me.TP_Thermal.Controls.Add(Me.TB_TC02)
        Me.TP_Thermal.Controls.Add(Me.TB_TC20)
        Me.TP_Thermal.Controls.Add(Me.TB_TC12)
        Me.TP_Thermal.Controls.Add(Me.TB_TC22)
        Me.TP_Thermal.Controls.Add(Me.TB_TC10)
        Me.TP_Thermal.Controls.Add(Me.TB_TC00)
        Me.TP_Thermal.Controls.Add(Me.TB_TC11)
        Me.TP_Thermal.Controls.Add(Me.Label18)
        Me.TP_Thermal.Controls.Add(Me.TB_Alpha01)
        Me.TP_Thermal.Controls.Add(Me.TB_Alpha21)
        Me.TP_Thermal.Controls.Add(Me.TB_Alpha02)
        Me.TP_Thermal.Controls.Add(Me.TB_Alpha20)
        Me.TP_Thermal.Controls.Add(Me.TB_Alpha12)
        Me.TP_Thermal.Controls.Add(Me.TB_Alpha22)
        Me.TP_Thermal.Controls.Add(Me.TB_Alpha10)
        Me.TP_Thermal.Controls.Add(Me.TB_Alpha00)
        Me.TP_Thermal.Controls.Add(Me.TB_Alpha11)
        Me.TP_Thermal.Location = New System.Drawing.Point(4, 25)
        Me.TP_Thermal.Name = "TP_Thermal"
        Me.TP_Thermal.Size = New System.Drawing.Size(793, 515)
        Me.TP_Thermal.TabIndex = 4
        Me.TP_Thermal.Text = "Thermal Properties"
        '
        'Btn_prop_TC
        '
        Me.Btn_prop_TC.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_prop_TC.BackgroundImage = CType(resources.GetObject("Btn_prop_TC.BackgroundImage"), System.Drawing.Image)
        Me.Btn_prop_TC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_prop_TC.FlatAppearance.BorderSize = 0
        Me.Btn_prop_TC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_prop_TC.ForeColor = System.Drawing.Color.White
        Me.Btn_prop_TC.Location = New System.Drawing.Point(344, 368)
        Me.Btn_prop_TC.Name = "Btn_prop_TC"
        Me.Btn_prop_TC.Size = New System.Drawing.Size(60, 60)
        Me.Btn_prop_TC.TabIndex = 459
        Me.Btn_prop_TC.UseVisualStyleBackColor = False
        '
        'Btn_prop_TE
        '
        Me.Btn_prop_TE.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_prop_TE.BackgroundImage = CType(resources.GetObject("Btn_prop_TE.BackgroundImage"), System.Drawing.Image)
        Me.Btn_prop_TE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_prop_TE.FlatAppearance.BorderSize = 0
        Me.Btn_prop_TE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_prop_TE.ForeColor = System.Drawing.Color.White
        Me.Btn_prop_TE.Location = New System.Drawing.Point(344, 148)
        Me.Btn_prop_TE.Name = "Btn_prop_TE"
        Me.Btn_prop_TE.Size = New System.Drawing.Size(60, 60)
        Me.Btn_prop_TE.TabIndex = 458
        Me.Btn_prop_TE.UseVisualStyleBackColor = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label17.Location = New System.Drawing.Point(52, 393)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(188, 15)
        Me.Label17.TabIndex = 456
        Me.Label17.Text = "Component (Map to be plotted):"
        '
        'NUD_prop_TC2
        '
        Me.NUD_prop_TC2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_prop_TC2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_prop_TC2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_prop_TC2.Location = New System.Drawing.Point(290, 391)
        Me.NUD_prop_TC2.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_prop_TC2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_prop_TC2.Name = "NUD_prop_TC2"
        Me.NUD_prop_TC2.Size = New System.Drawing.Size(34, 20)
        Me.NUD_prop_TC2.TabIndex = 453
        Me.NUD_prop_TC2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_prop_TC2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_prop_TC1
        '
        Me.NUD_prop_TC1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_prop_TC1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_prop_TC1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_prop_TC1.Location = New System.Drawing.Point(251, 391)
        Me.NUD_prop_TC1.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_prop_TC1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_prop_TC1.Name = "NUD_prop_TC1"
        Me.NUD_prop_TC1.Size = New System.Drawing.Size(34, 20)
        Me.NUD_prop_TC1.TabIndex = 452
        Me.NUD_prop_TC1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_prop_TC1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label16.Location = New System.Drawing.Point(52, 172)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(188, 15)
        Me.Label16.TabIndex = 450
        Me.Label16.Text = "Component (Map to be plotted):"
        '
        'NUD_prop_TE2
        '
        Me.NUD_prop_TE2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_prop_TE2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_prop_TE2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_prop_TE2.Location = New System.Drawing.Point(290, 170)
        Me.NUD_prop_TE2.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_prop_TE2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_prop_TE2.Name = "NUD_prop_TE2"
        Me.NUD_prop_TE2.Size = New System.Drawing.Size(34, 20)
        Me.NUD_prop_TE2.TabIndex = 447
        Me.NUD_prop_TE2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_prop_TE2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_prop_TE1
        '
        Me.NUD_prop_TE1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_prop_TE1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_prop_TE1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_prop_TE1.Location = New System.Drawing.Point(251, 170)
        Me.NUD_prop_TE1.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_prop_TE1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_prop_TE1.Name = "NUD_prop_TE1"
        Me.NUD_prop_TE1.Size = New System.Drawing.Size(34, 20)
        Me.NUD_prop_TE1.TabIndex = 446
        Me.NUD_prop_TE1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_prop_TE1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GroupBoxTC
        '
        Me.GroupBoxTC.Controls.Add(Me.lbl_TC_01)
        Me.GroupBoxTC.Controls.Add(Me.lbl_TC_00)
        Me.GroupBoxTC.Controls.Add(Me.lbl_TC_02)
        Me.GroupBoxTC.Controls.Add(Me.lbl_TC_10)
        Me.GroupBoxTC.Controls.Add(Me.lbl_TC_11)
        Me.GroupBoxTC.Controls.Add(Me.lbl_TC_12)
        Me.GroupBoxTC.Controls.Add(Me.lbl_TC_20)
        Me.GroupBoxTC.Controls.Add(Me.lbl_TC_21)
        Me.GroupBoxTC.Controls.Add(Me.lbl_TC_22)
        Me.GroupBoxTC.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxTC.ForeColor = System.Drawing.Color.DodgerBlue
        Me.GroupBoxTC.Location = New System.Drawing.Point(293, 256)
        Me.GroupBoxTC.Name = "GroupBoxTC"
        Me.GroupBoxTC.Size = New System.Drawing.Size(178, 95)
        Me.GroupBoxTC.TabIndex = 445
        Me.GroupBoxTC.TabStop = False
        Me.GroupBoxTC.Text = " Polycrystal "
        Me.GroupBoxTC.Visible = False
        '
        'lbl_TC_01
        '
        Me.lbl_TC_01.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_TC_01.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_TC_01.Location = New System.Drawing.Point(60, 20)
        Me.lbl_TC_01.Name = "lbl_TC_01"
        Me.lbl_TC_01.Size = New System.Drawing.Size(50, 15)
        Me.lbl_TC_01.TabIndex = 334
        Me.lbl_TC_01.Text = "1"
        Me.lbl_TC_01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_TC_00
        '
        Me.lbl_TC_00.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_TC_00.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_TC_00.Location = New System.Drawing.Point(10, 20)
        Me.lbl_TC_00.Name = "lbl_TC_00"
        Me.lbl_TC_00.Size = New System.Drawing.Size(50, 15)
        Me.lbl_TC_00.TabIndex = 333
        Me.lbl_TC_00.Text = "1"
        Me.lbl_TC_00.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_TC_02
        '
        Me.lbl_TC_02.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_TC_02.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_TC_02.Location = New System.Drawing.Point(110, 20)
        Me.lbl_TC_02.Name = "lbl_TC_02"
        Me.lbl_TC_02.Size = New System.Drawing.Size(50, 15)
        Me.lbl_TC_02.TabIndex = 335
        Me.lbl_TC_02.Text = "1"
        Me.lbl_TC_02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_TC_10
        '
        Me.lbl_TC_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_TC_10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_TC_10.Location = New System.Drawing.Point(10, 41)
        Me.lbl_TC_10.Name = "lbl_TC_10"
        Me.lbl_TC_10.Size = New System.Drawing.Size(50, 15)
        Me.lbl_TC_10.TabIndex = 336
        Me.lbl_TC_10.Text = "1"
        Me.lbl_TC_10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_TC_11
        '
        Me.lbl_TC_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_TC_11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_TC_11.Location = New System.Drawing.Point(60, 41)
        Me.lbl_TC_11.Name = "lbl_TC_11"
        Me.lbl_TC_11.Size = New System.Drawing.Size(50, 15)
        Me.lbl_TC_11.TabIndex = 337
        Me.lbl_TC_11.Text = "1"
        Me.lbl_TC_11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_TC_12
        '
        Me.lbl_TC_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_TC_12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_TC_12.Location = New System.Drawing.Point(110, 41)
        Me.lbl_TC_12.Name = "lbl_TC_12"
        Me.lbl_TC_12.Size = New System.Drawing.Size(50, 15)
        Me.lbl_TC_12.TabIndex = 338
        Me.lbl_TC_12.Text = "1"
        Me.lbl_TC_12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_TC_20
        '
        Me.lbl_TC_20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_TC_20.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_TC_20.Location = New System.Drawing.Point(10, 62)
        Me.lbl_TC_20.Name = "lbl_TC_20"
        Me.lbl_TC_20.Size = New System.Drawing.Size(50, 15)
        Me.lbl_TC_20.TabIndex = 339
        Me.lbl_TC_20.Text = "1"
        Me.lbl_TC_20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_TC_21
        '
        Me.lbl_TC_21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_TC_21.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_TC_21.Location = New System.Drawing.Point(60, 62)
        Me.lbl_TC_21.Name = "lbl_TC_21"
        Me.lbl_TC_21.Size = New System.Drawing.Size(50, 15)
        Me.lbl_TC_21.TabIndex = 340
        Me.lbl_TC_21.Text = "1"
        Me.lbl_TC_21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_TC_22
        '
        Me.lbl_TC_22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_TC_22.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_TC_22.Location = New System.Drawing.Point(110, 62)
        Me.lbl_TC_22.Name = "lbl_TC_22"
        Me.lbl_TC_22.Size = New System.Drawing.Size(50, 15)
        Me.lbl_TC_22.TabIndex = 341
        Me.lbl_TC_22.Text = "1"
        Me.lbl_TC_22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBoxAlpha
        '
        Me.GroupBoxAlpha.Controls.Add(Me.lbl_Alpha_01)
        Me.GroupBoxAlpha.Controls.Add(Me.lbl_Alpha_00)
        Me.GroupBoxAlpha.Controls.Add(Me.lbl_Alpha_02)
        Me.GroupBoxAlpha.Controls.Add(Me.lbl_Alpha_10)
        Me.GroupBoxAlpha.Controls.Add(Me.lbl_Alpha_11)
        Me.GroupBoxAlpha.Controls.Add(Me.lbl_Alpha_12)
        Me.GroupBoxAlpha.Controls.Add(Me.lbl_Alpha_20)
        Me.GroupBoxAlpha.Controls.Add(Me.lbl_Alpha_21)
        Me.GroupBoxAlpha.Controls.Add(Me.lbl_Alpha_22)
        Me.GroupBoxAlpha.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxAlpha.ForeColor = System.Drawing.Color.DodgerBlue
        Me.GroupBoxAlpha.Location = New System.Drawing.Point(293, 36)
        Me.GroupBoxAlpha.Name = "GroupBoxAlpha"
        Me.GroupBoxAlpha.Size = New System.Drawing.Size(178, 95)
        Me.GroupBoxAlpha.TabIndex = 444
        Me.GroupBoxAlpha.TabStop = False
        Me.GroupBoxAlpha.Text = " Polycrystal "
        Me.GroupBoxAlpha.Visible = False
        '
        'lbl_Alpha_01
        '
        Me.lbl_Alpha_01.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Alpha_01.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_Alpha_01.Location = New System.Drawing.Point(60, 20)
        Me.lbl_Alpha_01.Name = "lbl_Alpha_01"
        Me.lbl_Alpha_01.Size = New System.Drawing.Size(50, 15)
        Me.lbl_Alpha_01.TabIndex = 334
        Me.lbl_Alpha_01.Text = "1"
        Me.lbl_Alpha_01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Alpha_00
        '
        Me.lbl_Alpha_00.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Alpha_00.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_Alpha_00.Location = New System.Drawing.Point(10, 20)
        Me.lbl_Alpha_00.Name = "lbl_Alpha_00"
        Me.lbl_Alpha_00.Size = New System.Drawing.Size(50, 15)
        Me.lbl_Alpha_00.TabIndex = 333
        Me.lbl_Alpha_00.Text = "1"
        Me.lbl_Alpha_00.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Alpha_02
        '
        Me.lbl_Alpha_02.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Alpha_02.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_Alpha_02.Location = New System.Drawing.Point(110, 20)
        Me.lbl_Alpha_02.Name = "lbl_Alpha_02"
        Me.lbl_Alpha_02.Size = New System.Drawing.Size(50, 15)
        Me.lbl_Alpha_02.TabIndex = 335
        Me.lbl_Alpha_02.Text = "1"
        Me.lbl_Alpha_02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Alpha_10
        '
        Me.lbl_Alpha_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Alpha_10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_Alpha_10.Location = New System.Drawing.Point(10, 41)
        Me.lbl_Alpha_10.Name = "lbl_Alpha_10"
        Me.lbl_Alpha_10.Size = New System.Drawing.Size(50, 15)
        Me.lbl_Alpha_10.TabIndex = 336
        Me.lbl_Alpha_10.Text = "1"
        Me.lbl_Alpha_10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Alpha_11
        '
        Me.lbl_Alpha_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Alpha_11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_Alpha_11.Location = New System.Drawing.Point(60, 41)
        Me.lbl_Alpha_11.Name = "lbl_Alpha_11"
        Me.lbl_Alpha_11.Size = New System.Drawing.Size(50, 15)
        Me.lbl_Alpha_11.TabIndex = 337
        Me.lbl_Alpha_11.Text = "1"
        Me.lbl_Alpha_11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Alpha_12
        '
        Me.lbl_Alpha_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Alpha_12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_Alpha_12.Location = New System.Drawing.Point(110, 41)
        Me.lbl_Alpha_12.Name = "lbl_Alpha_12"
        Me.lbl_Alpha_12.Size = New System.Drawing.Size(50, 15)
        Me.lbl_Alpha_12.TabIndex = 338
        Me.lbl_Alpha_12.Text = "1"
        Me.lbl_Alpha_12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Alpha_20
        '
        Me.lbl_Alpha_20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Alpha_20.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_Alpha_20.Location = New System.Drawing.Point(10, 62)
        Me.lbl_Alpha_20.Name = "lbl_Alpha_20"
        Me.lbl_Alpha_20.Size = New System.Drawing.Size(50, 15)
        Me.lbl_Alpha_20.TabIndex = 339
        Me.lbl_Alpha_20.Text = "1"
        Me.lbl_Alpha_20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Alpha_21
        '
        Me.lbl_Alpha_21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Alpha_21.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_Alpha_21.Location = New System.Drawing.Point(60, 62)
        Me.lbl_Alpha_21.Name = "lbl_Alpha_21"
        Me.lbl_Alpha_21.Size = New System.Drawing.Size(50, 15)
        Me.lbl_Alpha_21.TabIndex = 340
        Me.lbl_Alpha_21.Text = "1"
        Me.lbl_Alpha_21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Alpha_22
        '
        Me.lbl_Alpha_22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Alpha_22.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_Alpha_22.Location = New System.Drawing.Point(110, 62)
        Me.lbl_Alpha_22.Name = "lbl_Alpha_22"
        Me.lbl_Alpha_22.Size = New System.Drawing.Size(50, 15)
        Me.lbl_Alpha_22.TabIndex = 341
        Me.lbl_Alpha_22.Text = "1"
        Me.lbl_Alpha_22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label15.Location = New System.Drawing.Point(30, 247)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(177, 15)
        Me.Label15.TabIndex = 443
        Me.Label15.Text = "Thermal Conductivity (W/m.°C)"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TB_TC01
        '
        Me.TB_TC01.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_TC01.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_TC01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_TC01.Location = New System.Drawing.Point(111, 276)
        Me.TB_TC01.Name = "TB_TC01"
        Me.TB_TC01.Size = New System.Drawing.Size(52, 20)
        Me.TB_TC01.TabIndex = 440
        Me.TB_TC01.Text = "0"
        Me.TB_TC01.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_TC21
        '
        Me.TB_TC21.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_TC21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_TC21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_TC21.Location = New System.Drawing.Point(111, 318)
        Me.TB_TC21.Name = "TB_TC21"
        Me.TB_TC21.Size = New System.Drawing.Size(52, 20)
        Me.TB_TC21.TabIndex = 437
        Me.TB_TC21.Text = "0"
        Me.TB_TC21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_TC02
        '
        Me.TB_TC02.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_TC02.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_TC02.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_TC02.Location = New System.Drawing.Point(164, 276)
        Me.TB_TC02.Name = "TB_TC02"
        Me.TB_TC02.Size = New System.Drawing.Size(52, 20)
        Me.TB_TC02.TabIndex = 438
        Me.TB_TC02.Text = "0"
        Me.TB_TC02.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_TC20
        '
        Me.TB_TC20.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_TC20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_TC20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_TC20.Location = New System.Drawing.Point(58, 318)
        Me.TB_TC20.Name = "TB_TC20"
        Me.TB_TC20.Size = New System.Drawing.Size(52, 20)
        Me.TB_TC20.TabIndex = 435
        Me.TB_TC20.Text = "0"
        Me.TB_TC20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_TC12
        '
        Me.TB_TC12.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_TC12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_TC12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_TC12.Location = New System.Drawing.Point(164, 297)
        Me.TB_TC12.Name = "TB_TC12"
        Me.TB_TC12.Size = New System.Drawing.Size(52, 20)
        Me.TB_TC12.TabIndex = 439
        Me.TB_TC12.Text = "0"
        Me.TB_TC12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_TC22
        '
        Me.TB_TC22.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_TC22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_TC22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_TC22.Location = New System.Drawing.Point(164, 318)
        Me.TB_TC22.Name = "TB_TC22"
        Me.TB_TC22.Size = New System.Drawing.Size(52, 20)
        Me.TB_TC22.TabIndex = 436
        Me.TB_TC22.Text = "1"
        Me.TB_TC22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_TC10
        '
        Me.TB_TC10.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_TC10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_TC10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_TC10.Location = New System.Drawing.Point(58, 297)
        Me.TB_TC10.Name = "TB_TC10"
        Me.TB_TC10.Size = New System.Drawing.Size(52, 20)
        Me.TB_TC10.TabIndex = 434
        Me.TB_TC10.Text = "0"
        Me.TB_TC10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_TC00
        '
        Me.TB_TC00.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_TC00.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_TC00.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_TC00.Location = New System.Drawing.Point(58, 276)
        Me.TB_TC00.Name = "TB_TC00"
        Me.TB_TC00.Size = New System.Drawing.Size(52, 20)
        Me.TB_TC00.TabIndex = 433
        Me.TB_TC00.Text = "1"
        Me.TB_TC00.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_TC11
        '
        Me.TB_TC11.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_TC11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_TC11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_TC11.Location = New System.Drawing.Point(111, 297)
        Me.TB_TC11.Name = "TB_TC11"
        Me.TB_TC11.Size = New System.Drawing.Size(52, 20)
        Me.TB_TC11.TabIndex = 441
        Me.TB_TC11.Text = "1"
        Me.TB_TC11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label18.Location = New System.Drawing.Point(30, 24)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(239, 15)
        Me.Label18.TabIndex = 432
        Me.Label18.Text = "Thermal Expansion Coefficient (µstrain/°C)"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TB_Alpha01
        '
        Me.TB_Alpha01.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Alpha01.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Alpha01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Alpha01.Location = New System.Drawing.Point(111, 55)
        Me.TB_Alpha01.Name = "TB_Alpha01"
        Me.TB_Alpha01.Size = New System.Drawing.Size(52, 20)
        Me.TB_Alpha01.TabIndex = 390
        Me.TB_Alpha01.Text = "0"
        Me.TB_Alpha01.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Alpha21
        '
        Me.TB_Alpha21.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Alpha21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Alpha21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Alpha21.Location = New System.Drawing.Point(111, 97)
        Me.TB_Alpha21.Name = "TB_Alpha21"
        Me.TB_Alpha21.Size = New System.Drawing.Size(52, 20)
        Me.TB_Alpha21.TabIndex = 387
        Me.TB_Alpha21.Text = "0"
        Me.TB_Alpha21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Alpha02
        '
        Me.TB_Alpha02.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Alpha02.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Alpha02.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Alpha02.Location = New System.Drawing.Point(164, 55)
        Me.TB_Alpha02.Name = "TB_Alpha02"
        Me.TB_Alpha02.Size = New System.Drawing.Size(52, 20)
        Me.TB_Alpha02.TabIndex = 388
        Me.TB_Alpha02.Text = "0"
        Me.TB_Alpha02.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Alpha20
        '
        Me.TB_Alpha20.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Alpha20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Alpha20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Alpha20.Location = New System.Drawing.Point(58, 97)
        Me.TB_Alpha20.Name = "TB_Alpha20"
        Me.TB_Alpha20.Size = New System.Drawing.Size(52, 20)
        Me.TB_Alpha20.TabIndex = 385
        Me.TB_Alpha20.Text = "0"
        Me.TB_Alpha20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Alpha12
        '
        Me.TB_Alpha12.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Alpha12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Alpha12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Alpha12.Location = New System.Drawing.Point(164, 76)
        Me.TB_Alpha12.Name = "TB_Alpha12"
        Me.TB_Alpha12.Size = New System.Drawing.Size(52, 20)
        Me.TB_Alpha12.TabIndex = 389
        Me.TB_Alpha12.Text = "0"
        Me.TB_Alpha12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Alpha22
        '
        Me.TB_Alpha22.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Alpha22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Alpha22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Alpha22.Location = New System.Drawing.Point(164, 97)
        Me.TB_Alpha22.Name = "TB_Alpha22"
        Me.TB_Alpha22.Size = New System.Drawing.Size(52, 20)
        Me.TB_Alpha22.TabIndex = 386
        Me.TB_Alpha22.Text = "1"
        Me.TB_Alpha22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Alpha10
        '
        Me.TB_Alpha10.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Alpha10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Alpha10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Alpha10.Location = New System.Drawing.Point(58, 76)
        Me.TB_Alpha10.Name = "TB_Alpha10"
        Me.TB_Alpha10.Size = New System.Drawing.Size(52, 20)
        Me.TB_Alpha10.TabIndex = 384
        Me.TB_Alpha10.Text = "0"
        Me.TB_Alpha10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Alpha00
        '
        Me.TB_Alpha00.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Alpha00.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Alpha00.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Alpha00.Location = New System.Drawing.Point(58, 55)
        Me.TB_Alpha00.Name = "TB_Alpha00"
        Me.TB_Alpha00.Size = New System.Drawing.Size(52, 20)
        Me.TB_Alpha00.TabIndex = 383
        Me.TB_Alpha00.Text = "1"
        Me.TB_Alpha00.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Alpha11
        '
        Me.TB_Alpha11.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Alpha11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Alpha11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Alpha11.Location = New System.Drawing.Point(111, 76)
        Me.TB_Alpha11.Name = "TB_Alpha11"
        Me.TB_Alpha11.Size = New System.Drawing.Size(52, 20)
        Me.TB_Alpha11.TabIndex = 391
        Me.TB_Alpha11.Text = "1"
        Me.TB_Alpha11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TP_Electrical
        '
        Me.TP_Electrical.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TP_Electrical.Controls.Add(Me.Btn_prop_PE)
        Me.TP_Electrical.Controls.Add(Me.Btn_prop_ER)
        Me.TP_Electrical.Controls.Add(Me.Label20)
    End Sub

End Class
