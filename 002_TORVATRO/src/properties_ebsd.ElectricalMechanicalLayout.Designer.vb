Partial Class properties_ebsd
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(properties_ebsd))
        Me.TP_Electrical.Controls.Add(Me.Label19)
        Me.TP_Electrical.Controls.Add(Me.NUD_prop_ER2)
        Me.TP_Electrical.Controls.Add(Me.NUD_prop_ER1)
        Me.TP_Electrical.Controls.Add(Me.NUD_prop_PE2)
        Me.TP_Electrical.Controls.Add(Me.NUD_prop_PE1)
        Me.TP_Electrical.Controls.Add(Me.GroupBoxPE)
        Me.TP_Electrical.Controls.Add(Me.GroupBoxER)
        Me.TP_Electrical.Controls.Add(Me.TB_PE04)
        Me.TP_Electrical.Controls.Add(Me.TB_PE24)
        Me.TP_Electrical.Controls.Add(Me.TB_PE05)
        Me.TP_Electrical.Controls.Add(Me.TB_PE23)
        Me.TP_Electrical.Controls.Add(Me.TB_PE15)
        Me.TP_Electrical.Controls.Add(Me.TB_PE25)
        Me.TP_Electrical.Controls.Add(Me.TB_PE13)
        Me.TP_Electrical.Controls.Add(Me.TB_PE03)
        Me.TP_Electrical.Controls.Add(Me.TB_PE14)
        Me.TP_Electrical.Controls.Add(Me.Label25)
        Me.TP_Electrical.Controls.Add(Me.TB_PE01)
        Me.TP_Electrical.Controls.Add(Me.TB_PE21)
        Me.TP_Electrical.Controls.Add(Me.TB_PE02)
        Me.TP_Electrical.Controls.Add(Me.TB_PE20)
        Me.TP_Electrical.Controls.Add(Me.TB_PE12)
        Me.TP_Electrical.Controls.Add(Me.TB_PE22)
        Me.TP_Electrical.Controls.Add(Me.TB_PE10)
        Me.TP_Electrical.Controls.Add(Me.TB_PE00)
        Me.TP_Electrical.Controls.Add(Me.TB_PE11)
        Me.TP_Electrical.Controls.Add(Me.Label35)
        Me.TP_Electrical.Controls.Add(Me.TB_ER01)
        Me.TP_Electrical.Controls.Add(Me.TB_ER21)
        Me.TP_Electrical.Controls.Add(Me.TB_ER02)
        Me.TP_Electrical.Controls.Add(Me.TB_ER20)
        Me.TP_Electrical.Controls.Add(Me.TB_ER12)
        Me.TP_Electrical.Controls.Add(Me.TB_ER22)
        Me.TP_Electrical.Controls.Add(Me.TB_ER10)
        Me.TP_Electrical.Controls.Add(Me.TB_ER00)
        Me.TP_Electrical.Controls.Add(Me.TB_ER11)
        Me.TP_Electrical.Location = New System.Drawing.Point(4, 25)
        Me.TP_Electrical.Name = "TP_Electrical"
        Me.TP_Electrical.Size = New System.Drawing.Size(793, 515)
        Me.TP_Electrical.TabIndex = 5
        Me.TP_Electrical.Text = "Electrical Properties"
        '
        'Btn_prop_PE
        '
        Me.Btn_prop_PE.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_prop_PE.BackgroundImage = CType(resources.GetObject("Btn_prop_PE.BackgroundImage"), System.Drawing.Image)
        Me.Btn_prop_PE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_prop_PE.Enabled = False
        Me.Btn_prop_PE.FlatAppearance.BorderSize = 0
        Me.Btn_prop_PE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_prop_PE.ForeColor = System.Drawing.Color.White
        Me.Btn_prop_PE.Location = New System.Drawing.Point(344, 368)
        Me.Btn_prop_PE.Name = "Btn_prop_PE"
        Me.Btn_prop_PE.Size = New System.Drawing.Size(60, 60)
        Me.Btn_prop_PE.TabIndex = 519
        Me.Btn_prop_PE.UseVisualStyleBackColor = False
        '
        'Btn_prop_ER
        '
        Me.Btn_prop_ER.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_prop_ER.BackgroundImage = CType(resources.GetObject("Btn_prop_ER.BackgroundImage"), System.Drawing.Image)
        Me.Btn_prop_ER.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_prop_ER.FlatAppearance.BorderSize = 0
        Me.Btn_prop_ER.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_prop_ER.ForeColor = System.Drawing.Color.White
        Me.Btn_prop_ER.Location = New System.Drawing.Point(344, 148)
        Me.Btn_prop_ER.Name = "Btn_prop_ER"
        Me.Btn_prop_ER.Size = New System.Drawing.Size(60, 60)
        Me.Btn_prop_ER.TabIndex = 518
        Me.Btn_prop_ER.UseVisualStyleBackColor = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label20.Location = New System.Drawing.Point(52, 172)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(188, 15)
        Me.Label20.TabIndex = 516
        Me.Label20.Text = "Component (Map to be plotted):"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label19.Location = New System.Drawing.Point(52, 393)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(188, 15)
        Me.Label19.TabIndex = 516
        Me.Label19.Text = "Component (Map to be plotted):"
        '
        'NUD_prop_ER2
        '
        Me.NUD_prop_ER2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_prop_ER2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_prop_ER2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_prop_ER2.Location = New System.Drawing.Point(290, 170)
        Me.NUD_prop_ER2.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_prop_ER2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_prop_ER2.Name = "NUD_prop_ER2"
        Me.NUD_prop_ER2.Size = New System.Drawing.Size(34, 20)
        Me.NUD_prop_ER2.TabIndex = 513
        Me.NUD_prop_ER2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_prop_ER2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_prop_ER1
        '
        Me.NUD_prop_ER1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_prop_ER1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_prop_ER1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_prop_ER1.Location = New System.Drawing.Point(251, 170)
        Me.NUD_prop_ER1.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_prop_ER1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_prop_ER1.Name = "NUD_prop_ER1"
        Me.NUD_prop_ER1.Size = New System.Drawing.Size(34, 20)
        Me.NUD_prop_ER1.TabIndex = 512
        Me.NUD_prop_ER1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_prop_ER1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_prop_PE2
        '
        Me.NUD_prop_PE2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_prop_PE2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_prop_PE2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_prop_PE2.Location = New System.Drawing.Point(290, 391)
        Me.NUD_prop_PE2.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_prop_PE2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_prop_PE2.Name = "NUD_prop_PE2"
        Me.NUD_prop_PE2.Size = New System.Drawing.Size(34, 20)
        Me.NUD_prop_PE2.TabIndex = 513
        Me.NUD_prop_PE2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_prop_PE2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_prop_PE1
        '
        Me.NUD_prop_PE1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_prop_PE1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_prop_PE1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_prop_PE1.Location = New System.Drawing.Point(251, 391)
        Me.NUD_prop_PE1.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.NUD_prop_PE1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_prop_PE1.Name = "NUD_prop_PE1"
        Me.NUD_prop_PE1.Size = New System.Drawing.Size(34, 20)
        Me.NUD_prop_PE1.TabIndex = 512
        Me.NUD_prop_PE1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_prop_PE1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GroupBoxPE
        '
        Me.GroupBoxPE.Controls.Add(Me.lbl_PE_04)
        Me.GroupBoxPE.Controls.Add(Me.lbl_PE_01)
        Me.GroupBoxPE.Controls.Add(Me.lbl_PE_03)
        Me.GroupBoxPE.Controls.Add(Me.lbl_PE_00)
        Me.GroupBoxPE.Controls.Add(Me.lbl_PE_05)
        Me.GroupBoxPE.Controls.Add(Me.lbl_PE_02)
        Me.GroupBoxPE.Controls.Add(Me.lbl_PE_13)
        Me.GroupBoxPE.Controls.Add(Me.lbl_PE_10)
        Me.GroupBoxPE.Controls.Add(Me.lbl_PE_14)
        Me.GroupBoxPE.Controls.Add(Me.lbl_PE_11)
        Me.GroupBoxPE.Controls.Add(Me.lbl_PE_15)
        Me.GroupBoxPE.Controls.Add(Me.lbl_PE_23)
        Me.GroupBoxPE.Controls.Add(Me.lbl_PE_12)
        Me.GroupBoxPE.Controls.Add(Me.lbl_PE_24)
        Me.GroupBoxPE.Controls.Add(Me.lbl_PE_20)
        Me.GroupBoxPE.Controls.Add(Me.lbl_PE_25)
        Me.GroupBoxPE.Controls.Add(Me.lbl_PE_21)
        Me.GroupBoxPE.Controls.Add(Me.lbl_PE_22)
        Me.GroupBoxPE.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxPE.ForeColor = System.Drawing.Color.DodgerBlue
        Me.GroupBoxPE.Location = New System.Drawing.Point(406, 257)
        Me.GroupBoxPE.Name = "GroupBoxPE"
        Me.GroupBoxPE.Size = New System.Drawing.Size(330, 95)
        Me.GroupBoxPE.TabIndex = 511
        Me.GroupBoxPE.TabStop = False
        Me.GroupBoxPE.Text = " Polycrystal "
        Me.GroupBoxPE.Visible = False
        '
        'lbl_PE_04
        '
        Me.lbl_PE_04.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PE_04.ForeColor = System.Drawing.Color.White
        Me.lbl_PE_04.Location = New System.Drawing.Point(210, 20)
        Me.lbl_PE_04.Name = "lbl_PE_04"
        Me.lbl_PE_04.Size = New System.Drawing.Size(50, 15)
        Me.lbl_PE_04.TabIndex = 511
        Me.lbl_PE_04.Text = "1"
        Me.lbl_PE_04.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_PE_01
        '
        Me.lbl_PE_01.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PE_01.ForeColor = System.Drawing.Color.White
        Me.lbl_PE_01.Location = New System.Drawing.Point(60, 20)
        Me.lbl_PE_01.Name = "lbl_PE_01"
        Me.lbl_PE_01.Size = New System.Drawing.Size(50, 15)
        Me.lbl_PE_01.TabIndex = 334
        Me.lbl_PE_01.Text = "1"
        Me.lbl_PE_01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_PE_03
        '
        Me.lbl_PE_03.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PE_03.ForeColor = System.Drawing.Color.White
        Me.lbl_PE_03.Location = New System.Drawing.Point(160, 20)
        Me.lbl_PE_03.Name = "lbl_PE_03"
        Me.lbl_PE_03.Size = New System.Drawing.Size(50, 15)
        Me.lbl_PE_03.TabIndex = 510
        Me.lbl_PE_03.Text = "1"
        Me.lbl_PE_03.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_PE_00
        '
        Me.lbl_PE_00.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PE_00.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_PE_00.Location = New System.Drawing.Point(10, 20)
        Me.lbl_PE_00.Name = "lbl_PE_00"
        Me.lbl_PE_00.Size = New System.Drawing.Size(50, 15)
        Me.lbl_PE_00.TabIndex = 333
        Me.lbl_PE_00.Text = "1"
        Me.lbl_PE_00.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_PE_05
        '
        Me.lbl_PE_05.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PE_05.ForeColor = System.Drawing.Color.White
        Me.lbl_PE_05.Location = New System.Drawing.Point(260, 20)
        Me.lbl_PE_05.Name = "lbl_PE_05"
        Me.lbl_PE_05.Size = New System.Drawing.Size(50, 15)
        Me.lbl_PE_05.TabIndex = 512
        Me.lbl_PE_05.Text = "1"
        Me.lbl_PE_05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_PE_02
        '
        Me.lbl_PE_02.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PE_02.ForeColor = System.Drawing.Color.White
        Me.lbl_PE_02.Location = New System.Drawing.Point(110, 20)
        Me.lbl_PE_02.Name = "lbl_PE_02"
        Me.lbl_PE_02.Size = New System.Drawing.Size(50, 15)
        Me.lbl_PE_02.TabIndex = 335
        Me.lbl_PE_02.Text = "1"
        Me.lbl_PE_02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_PE_13
        '
        Me.lbl_PE_13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PE_13.ForeColor = System.Drawing.Color.White
        Me.lbl_PE_13.Location = New System.Drawing.Point(160, 41)
        Me.lbl_PE_13.Name = "lbl_PE_13"
        Me.lbl_PE_13.Size = New System.Drawing.Size(50, 15)
        Me.lbl_PE_13.TabIndex = 513
        Me.lbl_PE_13.Text = "1"
        Me.lbl_PE_13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_PE_10
        '
        Me.lbl_PE_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PE_10.ForeColor = System.Drawing.Color.White
        Me.lbl_PE_10.Location = New System.Drawing.Point(10, 41)
        Me.lbl_PE_10.Name = "lbl_PE_10"
        Me.lbl_PE_10.Size = New System.Drawing.Size(50, 15)
        Me.lbl_PE_10.TabIndex = 336
        Me.lbl_PE_10.Text = "1"
        Me.lbl_PE_10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_PE_14
        '
        Me.lbl_PE_14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PE_14.ForeColor = System.Drawing.Color.White
        Me.lbl_PE_14.Location = New System.Drawing.Point(210, 41)
        Me.lbl_PE_14.Name = "lbl_PE_14"
        Me.lbl_PE_14.Size = New System.Drawing.Size(50, 15)
        Me.lbl_PE_14.TabIndex = 514
        Me.lbl_PE_14.Text = "1"
        Me.lbl_PE_14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_PE_11
        '
        Me.lbl_PE_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PE_11.ForeColor = System.Drawing.Color.White
        Me.lbl_PE_11.Location = New System.Drawing.Point(60, 41)
        Me.lbl_PE_11.Name = "lbl_PE_11"
        Me.lbl_PE_11.Size = New System.Drawing.Size(50, 15)
        Me.lbl_PE_11.TabIndex = 337
        Me.lbl_PE_11.Text = "1"
        Me.lbl_PE_11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_PE_15
        '
        Me.lbl_PE_15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PE_15.ForeColor = System.Drawing.Color.White
        Me.lbl_PE_15.Location = New System.Drawing.Point(260, 41)
        Me.lbl_PE_15.Name = "lbl_PE_15"
        Me.lbl_PE_15.Size = New System.Drawing.Size(50, 15)
        Me.lbl_PE_15.TabIndex = 515
        Me.lbl_PE_15.Text = "1"
        Me.lbl_PE_15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_PE_23
        '
        Me.lbl_PE_23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PE_23.ForeColor = System.Drawing.Color.White
        Me.lbl_PE_23.Location = New System.Drawing.Point(160, 62)
        Me.lbl_PE_23.Name = "lbl_PE_23"
        Me.lbl_PE_23.Size = New System.Drawing.Size(50, 15)
        Me.lbl_PE_23.TabIndex = 516
        Me.lbl_PE_23.Text = "1"
        Me.lbl_PE_23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_PE_12
        '
        Me.lbl_PE_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PE_12.ForeColor = System.Drawing.Color.White
        Me.lbl_PE_12.Location = New System.Drawing.Point(110, 41)
        Me.lbl_PE_12.Name = "lbl_PE_12"
        Me.lbl_PE_12.Size = New System.Drawing.Size(50, 15)
        Me.lbl_PE_12.TabIndex = 338
        Me.lbl_PE_12.Text = "1"
        Me.lbl_PE_12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_PE_24
        '
        Me.lbl_PE_24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PE_24.ForeColor = System.Drawing.Color.White
        Me.lbl_PE_24.Location = New System.Drawing.Point(210, 62)
        Me.lbl_PE_24.Name = "lbl_PE_24"
        Me.lbl_PE_24.Size = New System.Drawing.Size(50, 15)
        Me.lbl_PE_24.TabIndex = 517
        Me.lbl_PE_24.Text = "1"
        Me.lbl_PE_24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_PE_20
        '
        Me.lbl_PE_20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PE_20.ForeColor = System.Drawing.Color.White
        Me.lbl_PE_20.Location = New System.Drawing.Point(10, 62)
        Me.lbl_PE_20.Name = "lbl_PE_20"
        Me.lbl_PE_20.Size = New System.Drawing.Size(50, 15)
        Me.lbl_PE_20.TabIndex = 339
        Me.lbl_PE_20.Text = "1"
        Me.lbl_PE_20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_PE_25
        '
        Me.lbl_PE_25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PE_25.ForeColor = System.Drawing.Color.White
        Me.lbl_PE_25.Location = New System.Drawing.Point(260, 62)
        Me.lbl_PE_25.Name = "lbl_PE_25"
        Me.lbl_PE_25.Size = New System.Drawing.Size(50, 15)
        Me.lbl_PE_25.TabIndex = 518
        Me.lbl_PE_25.Text = "1"
        Me.lbl_PE_25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_PE_21
        '
        Me.lbl_PE_21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PE_21.ForeColor = System.Drawing.Color.White
        Me.lbl_PE_21.Location = New System.Drawing.Point(60, 62)
        Me.lbl_PE_21.Name = "lbl_PE_21"
        Me.lbl_PE_21.Size = New System.Drawing.Size(50, 15)
        Me.lbl_PE_21.TabIndex = 340
        Me.lbl_PE_21.Text = "1"
        Me.lbl_PE_21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_PE_22
        '
        Me.lbl_PE_22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PE_22.ForeColor = System.Drawing.Color.White
        Me.lbl_PE_22.Location = New System.Drawing.Point(110, 62)
        Me.lbl_PE_22.Name = "lbl_PE_22"
        Me.lbl_PE_22.Size = New System.Drawing.Size(50, 15)
        Me.lbl_PE_22.TabIndex = 341
        Me.lbl_PE_22.Text = "1"
        Me.lbl_PE_22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBoxER
        '
        Me.GroupBoxER.Controls.Add(Me.lbl_ER_01)
        Me.GroupBoxER.Controls.Add(Me.lbl_ER_00)
        Me.GroupBoxER.Controls.Add(Me.lbl_ER_02)
        Me.GroupBoxER.Controls.Add(Me.lbl_ER_10)
        Me.GroupBoxER.Controls.Add(Me.lbl_ER_11)
        Me.GroupBoxER.Controls.Add(Me.lbl_ER_12)
        Me.GroupBoxER.Controls.Add(Me.lbl_ER_20)
        Me.GroupBoxER.Controls.Add(Me.lbl_ER_21)
        Me.GroupBoxER.Controls.Add(Me.lbl_ER_22)
        Me.GroupBoxER.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxER.ForeColor = System.Drawing.Color.DodgerBlue
        Me.GroupBoxER.Location = New System.Drawing.Point(293, 36)
        Me.GroupBoxER.Name = "GroupBoxER"
        Me.GroupBoxER.Size = New System.Drawing.Size(178, 95)
        Me.GroupBoxER.TabIndex = 510
        Me.GroupBoxER.TabStop = False
        Me.GroupBoxER.Text = " Polycrystal "
        Me.GroupBoxER.Visible = False
        '
        'lbl_ER_01
        '
        Me.lbl_ER_01.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ER_01.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_ER_01.Location = New System.Drawing.Point(60, 20)
        Me.lbl_ER_01.Name = "lbl_ER_01"
        Me.lbl_ER_01.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ER_01.TabIndex = 334
        Me.lbl_ER_01.Text = "1"
        Me.lbl_ER_01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ER_00
        '
        Me.lbl_ER_00.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ER_00.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_ER_00.Location = New System.Drawing.Point(10, 20)
        Me.lbl_ER_00.Name = "lbl_ER_00"
        Me.lbl_ER_00.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ER_00.TabIndex = 333
        Me.lbl_ER_00.Text = "1"
        Me.lbl_ER_00.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ER_02
        '
        Me.lbl_ER_02.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ER_02.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_ER_02.Location = New System.Drawing.Point(110, 20)
        Me.lbl_ER_02.Name = "lbl_ER_02"
        Me.lbl_ER_02.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ER_02.TabIndex = 335
        Me.lbl_ER_02.Text = "1"
        Me.lbl_ER_02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ER_10
        '
        Me.lbl_ER_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ER_10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_ER_10.Location = New System.Drawing.Point(10, 41)
        Me.lbl_ER_10.Name = "lbl_ER_10"
        Me.lbl_ER_10.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ER_10.TabIndex = 336
        Me.lbl_ER_10.Text = "1"
        Me.lbl_ER_10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ER_11
        '
        Me.lbl_ER_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ER_11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_ER_11.Location = New System.Drawing.Point(60, 41)
        Me.lbl_ER_11.Name = "lbl_ER_11"
        Me.lbl_ER_11.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ER_11.TabIndex = 337
        Me.lbl_ER_11.Text = "1"
        Me.lbl_ER_11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ER_12
        '
        Me.lbl_ER_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ER_12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_ER_12.Location = New System.Drawing.Point(110, 41)
        Me.lbl_ER_12.Name = "lbl_ER_12"
        Me.lbl_ER_12.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ER_12.TabIndex = 338
        Me.lbl_ER_12.Text = "1"
        Me.lbl_ER_12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ER_20
        '
        Me.lbl_ER_20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ER_20.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_ER_20.Location = New System.Drawing.Point(10, 62)
        Me.lbl_ER_20.Name = "lbl_ER_20"
        Me.lbl_ER_20.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ER_20.TabIndex = 339
        Me.lbl_ER_20.Text = "1"
        Me.lbl_ER_20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ER_21
        '
        Me.lbl_ER_21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ER_21.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_ER_21.Location = New System.Drawing.Point(60, 62)
        Me.lbl_ER_21.Name = "lbl_ER_21"
        Me.lbl_ER_21.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ER_21.TabIndex = 340
        Me.lbl_ER_21.Text = "1"
        Me.lbl_ER_21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ER_22
        '
        Me.lbl_ER_22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ER_22.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_ER_22.Location = New System.Drawing.Point(110, 62)
        Me.lbl_ER_22.Name = "lbl_ER_22"
        Me.lbl_ER_22.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ER_22.TabIndex = 341
        Me.lbl_ER_22.Text = "1"
        Me.lbl_ER_22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TB_PE04
        '
        Me.TB_PE04.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_PE04.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_PE04.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_PE04.Location = New System.Drawing.Point(270, 276)
        Me.TB_PE04.Name = "TB_PE04"
        Me.TB_PE04.Size = New System.Drawing.Size(52, 20)
        Me.TB_PE04.TabIndex = 508
        Me.TB_PE04.Text = "0"
        Me.TB_PE04.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_PE24
        '
        Me.TB_PE24.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_PE24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_PE24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_PE24.Location = New System.Drawing.Point(270, 318)
        Me.TB_PE24.Name = "TB_PE24"
        Me.TB_PE24.Size = New System.Drawing.Size(52, 20)
        Me.TB_PE24.TabIndex = 505
        Me.TB_PE24.Text = "0"
        Me.TB_PE24.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_PE05
        '
        Me.TB_PE05.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_PE05.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_PE05.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_PE05.Location = New System.Drawing.Point(323, 276)
        Me.TB_PE05.Name = "TB_PE05"
        Me.TB_PE05.Size = New System.Drawing.Size(52, 20)
        Me.TB_PE05.TabIndex = 506
        Me.TB_PE05.Text = "0"
        Me.TB_PE05.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_PE23
        '
        Me.TB_PE23.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_PE23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_PE23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_PE23.Location = New System.Drawing.Point(217, 318)
        Me.TB_PE23.Name = "TB_PE23"
        Me.TB_PE23.Size = New System.Drawing.Size(52, 20)
        Me.TB_PE23.TabIndex = 503
        Me.TB_PE23.Text = "0"
        Me.TB_PE23.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_PE15
        '
        Me.TB_PE15.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_PE15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_PE15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_PE15.Location = New System.Drawing.Point(323, 297)
        Me.TB_PE15.Name = "TB_PE15"
        Me.TB_PE15.Size = New System.Drawing.Size(52, 20)
        Me.TB_PE15.TabIndex = 507
        Me.TB_PE15.Text = "0"
        Me.TB_PE15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_PE25
        '
        Me.TB_PE25.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_PE25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_PE25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_PE25.Location = New System.Drawing.Point(323, 318)
        Me.TB_PE25.Name = "TB_PE25"
        Me.TB_PE25.Size = New System.Drawing.Size(52, 20)
        Me.TB_PE25.TabIndex = 504
        Me.TB_PE25.Text = "1"
        Me.TB_PE25.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_PE13
        '
        Me.TB_PE13.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_PE13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_PE13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_PE13.Location = New System.Drawing.Point(217, 297)
        Me.TB_PE13.Name = "TB_PE13"
        Me.TB_PE13.Size = New System.Drawing.Size(52, 20)
        Me.TB_PE13.TabIndex = 502
        Me.TB_PE13.Text = "0"
        Me.TB_PE13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_PE03
        '
        Me.TB_PE03.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_PE03.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_PE03.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_PE03.Location = New System.Drawing.Point(217, 276)
        Me.TB_PE03.Name = "TB_PE03"
        Me.TB_PE03.Size = New System.Drawing.Size(52, 20)
        Me.TB_PE03.TabIndex = 501
        Me.TB_PE03.Text = "1"
        Me.TB_PE03.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_PE14
        '
        Me.TB_PE14.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_PE14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_PE14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_PE14.Location = New System.Drawing.Point(270, 297)
        Me.TB_PE14.Name = "TB_PE14"
        Me.TB_PE14.Size = New System.Drawing.Size(52, 20)
        Me.TB_PE14.TabIndex = 509
        Me.TB_PE14.Text = "1"
        Me.TB_PE14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label25.Location = New System.Drawing.Point(30, 247)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(122, 15)
        Me.Label25.TabIndex = 443
        Me.Label25.Text = "Piezo Electric Tensor"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TB_PE01
        '
        Me.TB_PE01.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_PE01.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_PE01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_PE01.Location = New System.Drawing.Point(111, 276)
        Me.TB_PE01.Name = "TB_PE01"
        Me.TB_PE01.Size = New System.Drawing.Size(52, 20)
        Me.TB_PE01.TabIndex = 440
        Me.TB_PE01.Text = "0"
        Me.TB_PE01.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_PE21
        '
        Me.TB_PE21.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_PE21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_PE21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_PE21.Location = New System.Drawing.Point(111, 318)
        Me.TB_PE21.Name = "TB_PE21"
        Me.TB_PE21.Size = New System.Drawing.Size(52, 20)
        Me.TB_PE21.TabIndex = 437
        Me.TB_PE21.Text = "0"
        Me.TB_PE21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_PE02
        '
        Me.TB_PE02.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_PE02.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_PE02.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_PE02.Location = New System.Drawing.Point(164, 276)
        Me.TB_PE02.Name = "TB_PE02"
        Me.TB_PE02.Size = New System.Drawing.Size(52, 20)
        Me.TB_PE02.TabIndex = 438
        Me.TB_PE02.Text = "0"
        Me.TB_PE02.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_PE20
        '
        Me.TB_PE20.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_PE20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_PE20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_PE20.Location = New System.Drawing.Point(58, 318)
        Me.TB_PE20.Name = "TB_PE20"
        Me.TB_PE20.Size = New System.Drawing.Size(52, 20)
        Me.TB_PE20.TabIndex = 435
        Me.TB_PE20.Text = "0"
        Me.TB_PE20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_PE12
        '
        Me.TB_PE12.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_PE12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_PE12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_PE12.Location = New System.Drawing.Point(164, 297)
        Me.TB_PE12.Name = "TB_PE12"
        Me.TB_PE12.Size = New System.Drawing.Size(52, 20)
        Me.TB_PE12.TabIndex = 439
        Me.TB_PE12.Text = "0"
        Me.TB_PE12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_PE22
        '
        Me.TB_PE22.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_PE22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_PE22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_PE22.Location = New System.Drawing.Point(164, 318)
        Me.TB_PE22.Name = "TB_PE22"
        Me.TB_PE22.Size = New System.Drawing.Size(52, 20)
        Me.TB_PE22.TabIndex = 436
        Me.TB_PE22.Text = "0"
        Me.TB_PE22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_PE10
        '
        Me.TB_PE10.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_PE10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_PE10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_PE10.Location = New System.Drawing.Point(58, 297)
        Me.TB_PE10.Name = "TB_PE10"
        Me.TB_PE10.Size = New System.Drawing.Size(52, 20)
        Me.TB_PE10.TabIndex = 434
        Me.TB_PE10.Text = "0"
        Me.TB_PE10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_PE00
        '
        Me.TB_PE00.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_PE00.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_PE00.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_PE00.Location = New System.Drawing.Point(58, 276)
        Me.TB_PE00.Name = "TB_PE00"
        Me.TB_PE00.Size = New System.Drawing.Size(52, 20)
        Me.TB_PE00.TabIndex = 433
        Me.TB_PE00.Text = "0"
        Me.TB_PE00.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_PE11
        '
        Me.TB_PE11.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_PE11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_PE11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_PE11.Location = New System.Drawing.Point(111, 297)
        Me.TB_PE11.Name = "TB_PE11"
        Me.TB_PE11.Size = New System.Drawing.Size(52, 20)
        Me.TB_PE11.TabIndex = 441
        Me.TB_PE11.Text = "0"
        Me.TB_PE11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label35.Location = New System.Drawing.Point(30, 24)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(182, 15)
        Me.Label35.TabIndex = 432
        Me.Label35.Text = "Electrical Resistivity (µohm.cm)"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TB_ER01
        '
        Me.TB_ER01.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_ER01.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ER01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_ER01.Location = New System.Drawing.Point(111, 55)
        Me.TB_ER01.Name = "TB_ER01"
        Me.TB_ER01.Size = New System.Drawing.Size(52, 20)
        Me.TB_ER01.TabIndex = 390
        Me.TB_ER01.Text = "0"
        Me.TB_ER01.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_ER21
        '
        Me.TB_ER21.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_ER21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ER21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_ER21.Location = New System.Drawing.Point(111, 97)
        Me.TB_ER21.Name = "TB_ER21"
        Me.TB_ER21.Size = New System.Drawing.Size(52, 20)
        Me.TB_ER21.TabIndex = 387
        Me.TB_ER21.Text = "0"
        Me.TB_ER21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_ER02
        '
        Me.TB_ER02.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_ER02.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ER02.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_ER02.Location = New System.Drawing.Point(164, 55)
        Me.TB_ER02.Name = "TB_ER02"
        Me.TB_ER02.Size = New System.Drawing.Size(52, 20)
        Me.TB_ER02.TabIndex = 388
        Me.TB_ER02.Text = "0"
        Me.TB_ER02.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_ER20
        '
        Me.TB_ER20.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_ER20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ER20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_ER20.Location = New System.Drawing.Point(58, 97)
        Me.TB_ER20.Name = "TB_ER20"
        Me.TB_ER20.Size = New System.Drawing.Size(52, 20)
        Me.TB_ER20.TabIndex = 385
        Me.TB_ER20.Text = "0"
        Me.TB_ER20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_ER12
        '
        Me.TB_ER12.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_ER12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ER12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_ER12.Location = New System.Drawing.Point(164, 76)
        Me.TB_ER12.Name = "TB_ER12"
        Me.TB_ER12.Size = New System.Drawing.Size(52, 20)
        Me.TB_ER12.TabIndex = 389
        Me.TB_ER12.Text = "0"
        Me.TB_ER12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_ER22
        '
        Me.TB_ER22.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_ER22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ER22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_ER22.Location = New System.Drawing.Point(164, 97)
        Me.TB_ER22.Name = "TB_ER22"
        Me.TB_ER22.Size = New System.Drawing.Size(52, 20)
        Me.TB_ER22.TabIndex = 386
        Me.TB_ER22.Text = "1"
        Me.TB_ER22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_ER10
        '
        Me.TB_ER10.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_ER10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ER10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_ER10.Location = New System.Drawing.Point(58, 76)
        Me.TB_ER10.Name = "TB_ER10"
        Me.TB_ER10.Size = New System.Drawing.Size(52, 20)
        Me.TB_ER10.TabIndex = 384
        Me.TB_ER10.Text = "0"
        Me.TB_ER10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_ER00
        '
        Me.TB_ER00.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_ER00.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ER00.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_ER00.Location = New System.Drawing.Point(58, 55)
        Me.TB_ER00.Name = "TB_ER00"
        Me.TB_ER00.Size = New System.Drawing.Size(52, 20)
        Me.TB_ER00.TabIndex = 383
        Me.TB_ER00.Text = "1"
        Me.TB_ER00.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_ER11
        '
        Me.TB_ER11.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_ER11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ER11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_ER11.Location = New System.Drawing.Point(111, 76)
        Me.TB_ER11.Name = "TB_ER11"
        Me.TB_ER11.Size = New System.Drawing.Size(52, 20)
        Me.TB_ER11.TabIndex = 391
        Me.TB_ER11.Text = "1"
        Me.TB_ER11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TP_Mechanical
        '
        Me.TP_Mechanical.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TP_Mechanical.Controls.Add(Me.Btn_prop_ML)
        Me.TP_Mechanical.Controls.Add(Me.Label23)
        Me.TP_Mechanical.Controls.Add(Me.NUD_prop_ML2)
        Me.TP_Mechanical.Controls.Add(Me.NUD_prop_ML1)
        Me.TP_Mechanical.Controls.Add(Me.GroupBoxML)
        Me.TP_Mechanical.Controls.Add(Me.Label56)
        Me.TP_Mechanical.Controls.Add(Me.TB_ML01)
        Me.TP_Mechanical.Controls.Add(Me.TB_ML21)
        Me.TP_Mechanical.Controls.Add(Me.TB_ML02)
        Me.TP_Mechanical.Controls.Add(Me.TB_ML20)
        Me.TP_Mechanical.Controls.Add(Me.TB_ML12)
        Me.TP_Mechanical.Controls.Add(Me.TB_ML22)
        Me.TP_Mechanical.Controls.Add(Me.TB_ML10)
        Me.TP_Mechanical.Controls.Add(Me.TB_ML00)
        Me.TP_Mechanical.Controls.Add(Me.TB_ML11)
        Me.TP_Mechanical.Location = New System.Drawing.Point(4, 25)
        Me.TP_Mechanical.Name = "TP_Mechanical"
        Me.TP_Mechanical.Size = New System.Drawing.Size(793, 515)
        Me.TP_Mechanical.TabIndex = 6
        Me.TP_Mechanical.Text = "Mechanical Properties"
        '
        'Btn_prop_ML
        '
        Me.Btn_prop_ML.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_prop_ML.BackgroundImage = My.Resources.Resources.play3_ghost
        Me.Btn_prop_ML.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_prop_ML.FlatAppearance.BorderSize = 0
        Me.Btn_prop_ML.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_prop_ML.ForeColor = System.Drawing.Color.White
        Me.Btn_prop_ML.Location = New System.Drawing.Point(344, 148)
        Me.Btn_prop_ML.Name = "Btn_prop_ML"
        Me.Btn_prop_ML.Size = New System.Drawing.Size(60, 60)
        Me.Btn_prop_ML.TabIndex = 454
        Me.Btn_prop_ML.UseVisualStyleBackColor = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label23.Location = New System.Drawing.Point(52, 172)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(188, 15)
        Me.Label23.TabIndex = 438
        Me.Label23.Text = "Component (Map to be plotted):"
        '
        'NUD_prop_ML2
        '
        Me.NUD_prop_ML2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_prop_ML2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_prop_ML2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_prop_ML2.Location = New System.Drawing.Point(290, 170)
        Me.NUD_prop_ML2.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_prop_ML2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_prop_ML2.Name = "NUD_prop_ML2"
        Me.NUD_prop_ML2.Size = New System.Drawing.Size(34, 20)
        Me.NUD_prop_ML2.TabIndex = 435
        Me.NUD_prop_ML2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_prop_ML2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_prop_ML1
        '
        Me.NUD_prop_ML1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_prop_ML1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_prop_ML1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_prop_ML1.Location = New System.Drawing.Point(251, 170)
        Me.NUD_prop_ML1.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_prop_ML1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_prop_ML1.Name = "NUD_prop_ML1"
        Me.NUD_prop_ML1.Size = New System.Drawing.Size(34, 20)
        Me.NUD_prop_ML1.TabIndex = 434
        Me.NUD_prop_ML1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_prop_ML1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GroupBoxML
        '
        Me.GroupBoxML.Controls.Add(Me.lbl_ML_01)
        Me.GroupBoxML.Controls.Add(Me.lbl_ML_00)
        Me.GroupBoxML.Controls.Add(Me.lbl_ML_02)
        Me.GroupBoxML.Controls.Add(Me.lbl_ML_10)
        Me.GroupBoxML.Controls.Add(Me.lbl_ML_11)
        Me.GroupBoxML.Controls.Add(Me.lbl_ML_12)
        Me.GroupBoxML.Controls.Add(Me.lbl_ML_20)
        Me.GroupBoxML.Controls.Add(Me.lbl_ML_21)
        Me.GroupBoxML.Controls.Add(Me.lbl_ML_22)
        Me.GroupBoxML.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxML.ForeColor = System.Drawing.Color.DodgerBlue
        Me.GroupBoxML.Location = New System.Drawing.Point(293, 36)
        Me.GroupBoxML.Name = "GroupBoxML"
        Me.GroupBoxML.Size = New System.Drawing.Size(178, 95)
        Me.GroupBoxML.TabIndex = 433
        Me.GroupBoxML.TabStop = False
        Me.GroupBoxML.Text = " Polycrystal "
        Me.GroupBoxML.Visible = False
        '
        'lbl_ML_01
        '
        Me.lbl_ML_01.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ML_01.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_ML_01.Location = New System.Drawing.Point(60, 20)
        Me.lbl_ML_01.Name = "lbl_ML_01"
        Me.lbl_ML_01.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ML_01.TabIndex = 334
        Me.lbl_ML_01.Text = "1"
        Me.lbl_ML_01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ML_00
        '
        Me.lbl_ML_00.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ML_00.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_ML_00.Location = New System.Drawing.Point(10, 20)
        Me.lbl_ML_00.Name = "lbl_ML_00"
        Me.lbl_ML_00.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ML_00.TabIndex = 333
        Me.lbl_ML_00.Text = "1"
        Me.lbl_ML_00.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ML_02
        '
        Me.lbl_ML_02.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ML_02.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_ML_02.Location = New System.Drawing.Point(110, 20)
        Me.lbl_ML_02.Name = "lbl_ML_02"
        Me.lbl_ML_02.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ML_02.TabIndex = 335
        Me.lbl_ML_02.Text = "1"
        Me.lbl_ML_02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ML_10
        '
        Me.lbl_ML_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ML_10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_ML_10.Location = New System.Drawing.Point(10, 41)
        Me.lbl_ML_10.Name = "lbl_ML_10"
        Me.lbl_ML_10.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ML_10.TabIndex = 336
        Me.lbl_ML_10.Text = "1"
        Me.lbl_ML_10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ML_11
        '
        Me.lbl_ML_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ML_11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_ML_11.Location = New System.Drawing.Point(60, 41)
        Me.lbl_ML_11.Name = "lbl_ML_11"
        Me.lbl_ML_11.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ML_11.TabIndex = 337
        Me.lbl_ML_11.Text = "1"
        Me.lbl_ML_11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ML_12
        '
        Me.lbl_ML_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ML_12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_ML_12.Location = New System.Drawing.Point(110, 41)
        Me.lbl_ML_12.Name = "lbl_ML_12"
        Me.lbl_ML_12.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ML_12.TabIndex = 338
        Me.lbl_ML_12.Text = "1"
        Me.lbl_ML_12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ML_20
        '
        Me.lbl_ML_20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ML_20.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_ML_20.Location = New System.Drawing.Point(10, 62)
        Me.lbl_ML_20.Name = "lbl_ML_20"
        Me.lbl_ML_20.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ML_20.TabIndex = 339
        Me.lbl_ML_20.Text = "1"
        Me.lbl_ML_20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ML_21
        '
        Me.lbl_ML_21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ML_21.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_ML_21.Location = New System.Drawing.Point(60, 62)
        Me.lbl_ML_21.Name = "lbl_ML_21"
        Me.lbl_ML_21.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ML_21.TabIndex = 340
        Me.lbl_ML_21.Text = "1"
        Me.lbl_ML_21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ML_22
        '
        Me.lbl_ML_22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ML_22.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_ML_22.Location = New System.Drawing.Point(110, 62)
        Me.lbl_ML_22.Name = "lbl_ML_22"
        Me.lbl_ML_22.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ML_22.TabIndex = 341
        Me.lbl_ML_22.Text = "1"
        Me.lbl_ML_22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label56.Location = New System.Drawing.Point(30, 24)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(225, 15)
        Me.Label56.TabIndex = 432
        Me.Label56.Text = "Mechanical Loss Coefficients (tan delta)"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TB_ML01
        '
        Me.TB_ML01.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_ML01.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ML01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_ML01.Location = New System.Drawing.Point(111, 55)
        Me.TB_ML01.Name = "TB_ML01"
        Me.TB_ML01.Size = New System.Drawing.Size(52, 20)
        Me.TB_ML01.TabIndex = 390
        Me.TB_ML01.Text = "0"
        Me.TB_ML01.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_ML21
        '
        Me.TB_ML21.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_ML21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ML21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_ML21.Location = New System.Drawing.Point(111, 97)
        Me.TB_ML21.Name = "TB_ML21"
        Me.TB_ML21.Size = New System.Drawing.Size(52, 20)
        Me.TB_ML21.TabIndex = 387
        Me.TB_ML21.Text = "0"
    End Sub

End Class
