Partial Class triangle_standart
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(triangle_standart))
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.CB_BLACK_COLOR = New System.Windows.Forms.CheckBox()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.Button26 = New System.Windows.Forms.Button()
        Me.Button27 = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.nud_spacegoup = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.PB_Triangle = New System.Windows.Forms.PictureBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.RB_normal_Z = New System.Windows.Forms.RadioButton()
        Me.RB_normal_Y = New System.Windows.Forms.RadioButton()
        Me.RB_normal_X = New System.Windows.Forms.RadioButton()
        Me.lbl_2_1 = New System.Windows.Forms.Label()
        Me.lbl_2_2 = New System.Windows.Forms.Label()
        Me.lbl_1_1 = New System.Windows.Forms.Label()
        Me.lbl_3_2 = New System.Windows.Forms.Label()
        Me.lbl_4_2 = New System.Windows.Forms.Label()
        Me.lbl_4_1 = New System.Windows.Forms.Label()
        Me.lbl_3_1 = New System.Windows.Forms.Label()
        Me.lbl_1_2 = New System.Windows.Forms.Label()
        Me.btn_REP_4 = New System.Windows.Forms.Button()
        Me.btn_REP_3 = New System.Windows.Forms.Button()
        Me.btn_REP_1 = New System.Windows.Forms.Button()
        Me.btn_REP_2 = New System.Windows.Forms.Button()
        Me.btn_circuit = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lbl_critere = New System.Windows.Forms.Label()
        Me.lbl_w3 = New System.Windows.Forms.Label()
        Me.lbl_w1 = New System.Windows.Forms.Label()
        Me.lbl_w2 = New System.Windows.Forms.Label()
        Me.NUD_w3_index = New System.Windows.Forms.NumericUpDown()
        Me.NUD_w3_detec = New System.Windows.Forms.NumericUpDown()
        Me.NUD_w1_index = New System.Windows.Forms.NumericUpDown()
        Me.NUD_w1_detec = New System.Windows.Forms.NumericUpDown()
        Me.NUD_w2_index = New System.Windows.Forms.NumericUpDown()
        Me.NUD_w2_detec = New System.Windows.Forms.NumericUpDown()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.SplitContainer26 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer27 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer28 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer29 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer30 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer31 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer32 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer33 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer34 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer35 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer36 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer37 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer38 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer39 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer40 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer41 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer42 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer43 = New System.Windows.Forms.SplitContainer()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.SplitContainer44 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer45 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer46 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer47 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer48 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer49 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer50 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer51 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer52 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer53 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer54 = New System.Windows.Forms.SplitContainer()
        Me.Panel2 = New System.Windows.Forms.Panel()
        CType(Me.nud_spacegoup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.PB_Triangle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.NUD_w3_index, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_w3_detec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_w1_index, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_w1_detec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_w2_index, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_w2_detec, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer26, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer26.SuspendLayout()
        CType(Me.SplitContainer27, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer27.SuspendLayout()
        CType(Me.SplitContainer28, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer28.Panel1.SuspendLayout()
        Me.SplitContainer28.Panel2.SuspendLayout()
        Me.SplitContainer28.SuspendLayout()
        CType(Me.SplitContainer29, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer29.SuspendLayout()
        CType(Me.SplitContainer30, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer30.Panel1.SuspendLayout()
        Me.SplitContainer30.Panel2.SuspendLayout()
        Me.SplitContainer30.SuspendLayout()
        CType(Me.SplitContainer31, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer31.SuspendLayout()
        CType(Me.SplitContainer32, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer32.Panel1.SuspendLayout()
        Me.SplitContainer32.Panel2.SuspendLayout()
        Me.SplitContainer32.SuspendLayout()
        CType(Me.SplitContainer33, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer33.SuspendLayout()
        CType(Me.SplitContainer34, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer34.Panel2.SuspendLayout()
        Me.SplitContainer34.SuspendLayout()
        CType(Me.SplitContainer35, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer35.SuspendLayout()
        CType(Me.SplitContainer36, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer36.Panel2.SuspendLayout()
        Me.SplitContainer36.SuspendLayout()
        CType(Me.SplitContainer37, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer37.Panel1.SuspendLayout()
        Me.SplitContainer37.Panel2.SuspendLayout()
        Me.SplitContainer37.SuspendLayout()
        CType(Me.SplitContainer38, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer38.SuspendLayout()
        CType(Me.SplitContainer39, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer39.Panel2.SuspendLayout()
        Me.SplitContainer39.SuspendLayout()
        CType(Me.SplitContainer40, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer40.Panel1.SuspendLayout()
        Me.SplitContainer40.Panel2.SuspendLayout()
        Me.SplitContainer40.SuspendLayout()
        CType(Me.SplitContainer41, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer41.SuspendLayout()
        CType(Me.SplitContainer42, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer42.Panel2.SuspendLayout()
        Me.SplitContainer42.SuspendLayout()
        CType(Me.SplitContainer43, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer43.Panel1.SuspendLayout()
        Me.SplitContainer43.Panel2.SuspendLayout()
        Me.SplitContainer43.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer44, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer44.SuspendLayout()
        CType(Me.SplitContainer45, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer45.SuspendLayout()
        CType(Me.SplitContainer46, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer46.Panel1.SuspendLayout()
        Me.SplitContainer46.Panel2.SuspendLayout()
        Me.SplitContainer46.SuspendLayout()
        CType(Me.SplitContainer47, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer47.SuspendLayout()
        CType(Me.SplitContainer48, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer48.SuspendLayout()
        CType(Me.SplitContainer49, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer49.Panel1.SuspendLayout()
        Me.SplitContainer49.Panel2.SuspendLayout()
        Me.SplitContainer49.SuspendLayout()
        CType(Me.SplitContainer50, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer50.SuspendLayout()
        CType(Me.SplitContainer51, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer51.Panel1.SuspendLayout()
        Me.SplitContainer51.Panel2.SuspendLayout()
        Me.SplitContainer51.SuspendLayout()
        CType(Me.SplitContainer52, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer52.SuspendLayout()
        CType(Me.SplitContainer53, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer53.Panel1.SuspendLayout()
        Me.SplitContainer53.SuspendLayout()
        CType(Me.SplitContainer54, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer54.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(23, 540)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(955, 23)
        Me.ProgressBar1.TabIndex = 7
        '
        'CB_BLACK_COLOR
        '
        Me.CB_BLACK_COLOR.AutoSize = True
        Me.CB_BLACK_COLOR.Location = New System.Drawing.Point(820, 516)
        Me.CB_BLACK_COLOR.Name = "CB_BLACK_COLOR"
        Me.CB_BLACK_COLOR.Size = New System.Drawing.Size(53, 17)
        Me.CB_BLACK_COLOR.TabIndex = 11
        Me.CB_BLACK_COLOR.Text = "Black"
        Me.CB_BLACK_COLOR.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(23, 32)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(138, 23)
        Me.Button16.TabIndex = 24
        Me.Button16.Text = "1_m"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(23, 61)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(138, 23)
        Me.Button17.TabIndex = 24
        Me.Button17.Text = "-1_2_2sm"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(23, 89)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(138, 23)
        Me.Button18.TabIndex = 24
        Me.Button18.Text = "222_mm2_mmm"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(23, 118)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(138, 23)
        Me.Button19.TabIndex = 24
        Me.Button19.Text = "4_-4_4sm"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(23, 147)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(138, 23)
        Me.Button20.TabIndex = 24
        Me.Button20.Text = "422_4mm_-42m_4smmm"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(23, 176)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(138, 23)
        Me.Button21.TabIndex = 24
        Me.Button21.Text = "3_-6"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Button22
        '
        Me.Button22.Location = New System.Drawing.Point(23, 205)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(138, 23)
        Me.Button22.TabIndex = 24
        Me.Button22.Text = "-3_6_6sm"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'Button23
        '
        Me.Button23.Location = New System.Drawing.Point(23, 234)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(138, 23)
        Me.Button23.TabIndex = 24
        Me.Button23.Text = "32_3m_-6m2"
        Me.Button23.UseVisualStyleBackColor = True
        '
        'Button24
        '
        Me.Button24.Location = New System.Drawing.Point(23, 263)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(138, 23)
        Me.Button24.TabIndex = 24
        Me.Button24.Text = "-3m_622_6mm_6smmm"
        Me.Button24.UseVisualStyleBackColor = True
        '
        'Button25
        '
        Me.Button25.Location = New System.Drawing.Point(23, 292)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(138, 23)
        Me.Button25.TabIndex = 24
        Me.Button25.Text = "23"
        Me.Button25.UseVisualStyleBackColor = True
        '
        'Button26
        '
        Me.Button26.Location = New System.Drawing.Point(23, 321)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(138, 23)
        Me.Button26.TabIndex = 24
        Me.Button26.Text = "m3"
        Me.Button26.UseVisualStyleBackColor = True
        '
        'Button27
        '
        Me.Button27.Location = New System.Drawing.Point(23, 350)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(138, 23)
        Me.Button27.TabIndex = 24
        Me.Button27.Text = "432_-43m_m3m"
        Me.Button27.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(48, 416)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Triclinic"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(48, 397)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 26
        Me.Label2.Text = "Triclinic"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(778, 15)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(95, 25)
        Me.Button1.TabIndex = 27
        Me.Button1.Text = "MacKenzie"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'nud_spacegoup
        '
        Me.nud_spacegoup.Location = New System.Drawing.Point(879, 19)
        Me.nud_spacegoup.Maximum = New Decimal(New Integer() {230, 0, 0, 0})
        Me.nud_spacegoup.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_spacegoup.Name = "nud_spacegoup"
        Me.nud_spacegoup.Size = New System.Drawing.Size(67, 20)
        Me.nud_spacegoup.TabIndex = 30
        Me.nud_spacegoup.Value = New Decimal(New Integer() {230, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(803, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "Triclinic"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(808, 263)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(138, 23)
        Me.Button2.TabIndex = 24
        Me.Button2.Text = "test_read_mackenzie"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(95, 486)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 32
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(3, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1445, 790)
        Me.TabControl1.TabIndex = 33
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Button6)
        Me.TabPage1.Controls.Add(Me.Button23)
        Me.TabPage1.Controls.Add(Me.Panel2)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Button3)
        Me.TabPage1.Controls.Add(Me.nud_spacegoup)
        Me.TabPage1.Controls.Add(Me.PB_Triangle)
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.ProgressBar1)
        Me.TabPage1.Controls.Add(Me.Button2)
        Me.TabPage1.Controls.Add(Me.CB_BLACK_COLOR)
        Me.TabPage1.Controls.Add(Me.Button16)
        Me.TabPage1.Controls.Add(Me.Button17)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Button18)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Button19)
        Me.TabPage1.Controls.Add(Me.Button20)
        Me.TabPage1.Controls.Add(Me.Button27)
        Me.TabPage1.Controls.Add(Me.Button21)
        Me.TabPage1.Controls.Add(Me.Button26)
        Me.TabPage1.Controls.Add(Me.Button22)
        Me.TabPage1.Controls.Add(Me.Button25)
        Me.TabPage1.Controls.Add(Me.Button24)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1437, 764)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(786, 330)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(104, 23)
        Me.Button6.TabIndex = 33
        Me.Button6.Text = "colorbar"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'PB_Triangle
        '
        Me.PB_Triangle.BackColor = System.Drawing.Color.Transparent
        Me.PB_Triangle.Location = New System.Drawing.Point(226, 15)
        Me.PB_Triangle.Name = "PB_Triangle"
        Me.PB_Triangle.Size = New System.Drawing.Size(536, 518)
        Me.PB_Triangle.TabIndex = 0
        Me.PB_Triangle.TabStop = False
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TabPage2.Controls.Add(Me.Panel1)
        Me.TabPage2.Controls.Add(Me.btn_circuit)
        Me.TabPage2.Controls.Add(Me.Button5)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.lbl_critere)
        Me.TabPage2.Controls.Add(Me.lbl_w3)
        Me.TabPage2.Controls.Add(Me.lbl_w1)
        Me.TabPage2.Controls.Add(Me.lbl_w2)
        Me.TabPage2.Controls.Add(Me.NUD_w3_index)
        Me.TabPage2.Controls.Add(Me.NUD_w3_detec)
        Me.TabPage2.Controls.Add(Me.NUD_w1_index)
        Me.TabPage2.Controls.Add(Me.NUD_w1_detec)
        Me.TabPage2.Controls.Add(Me.NUD_w2_index)
        Me.TabPage2.Controls.Add(Me.NUD_w2_detec)
        Me.TabPage2.Controls.Add(Me.Button4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1437, 764)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.RB_normal_Z)
        Me.Panel1.Controls.Add(Me.RB_normal_Y)
        Me.Panel1.Controls.Add(Me.RB_normal_X)
        Me.Panel1.Controls.Add(Me.lbl_2_1)
        Me.Panel1.Controls.Add(Me.lbl_2_2)
        Me.Panel1.Controls.Add(Me.lbl_1_1)
        Me.Panel1.Controls.Add(Me.lbl_3_2)
        Me.Panel1.Controls.Add(Me.lbl_4_2)
        Me.Panel1.Controls.Add(Me.lbl_4_1)
        Me.Panel1.Controls.Add(Me.lbl_3_1)
        Me.Panel1.Controls.Add(Me.lbl_1_2)
        Me.Panel1.Controls.Add(Me.btn_REP_4)
        Me.Panel1.Controls.Add(Me.btn_REP_3)
        Me.Panel1.Controls.Add(Me.btn_REP_1)
        Me.Panel1.Controls.Add(Me.btn_REP_2)
        Me.Panel1.Location = New System.Drawing.Point(531, 90)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(234, 193)
        Me.Panel1.TabIndex = 9
        '
        'RB_normal_Z
        '
        Me.RB_normal_Z.AutoSize = True
        Me.RB_normal_Z.Checked = True
        Me.RB_normal_Z.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.RB_normal_Z.ForeColor = System.Drawing.Color.GreenYellow
        Me.RB_normal_Z.Location = New System.Drawing.Point(144, 86)
        Me.RB_normal_Z.Name = "RB_normal_Z"
        Me.RB_normal_Z.Size = New System.Drawing.Size(33, 17)
        Me.RB_normal_Z.TabIndex = 9
        Me.RB_normal_Z.TabStop = True
        Me.RB_normal_Z.Text = "Z"
        Me.RB_normal_Z.UseVisualStyleBackColor = True
        '
        'RB_normal_Y
        '
        Me.RB_normal_Y.AutoSize = True
        Me.RB_normal_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.RB_normal_Y.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_normal_Y.Location = New System.Drawing.Point(105, 86)
        Me.RB_normal_Y.Name = "RB_normal_Y"
        Me.RB_normal_Y.Size = New System.Drawing.Size(33, 17)
        Me.RB_normal_Y.TabIndex = 9
        Me.RB_normal_Y.Text = "Y"
        Me.RB_normal_Y.UseVisualStyleBackColor = True
        '
        'RB_normal_X
        '
        Me.RB_normal_X.AutoSize = True
        Me.RB_normal_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.RB_normal_X.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_normal_X.Location = New System.Drawing.Point(66, 86)
        Me.RB_normal_X.Name = "RB_normal_X"
        Me.RB_normal_X.Size = New System.Drawing.Size(33, 17)
        Me.RB_normal_X.TabIndex = 9
        Me.RB_normal_X.Text = "X"
        Me.RB_normal_X.UseVisualStyleBackColor = True
        '
        'lbl_2_1
        '
        Me.lbl_2_1.AutoSize = True
        Me.lbl_2_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_2_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_2_1.Location = New System.Drawing.Point(156, 55)
        Me.lbl_2_1.Name = "lbl_2_1"
        Me.lbl_2_1.Size = New System.Drawing.Size(15, 13)
        Me.lbl_2_1.TabIndex = 8
        Me.lbl_2_1.Text = "X"
        '
        'lbl_2_2
        '
        Me.lbl_2_2.AutoSize = True
        Me.lbl_2_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_2_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_2_2.Location = New System.Drawing.Point(139, 37)
        Me.lbl_2_2.Name = "lbl_2_2"
        Me.lbl_2_2.Size = New System.Drawing.Size(15, 13)
        Me.lbl_2_2.TabIndex = 8
        Me.lbl_2_2.Text = "Y"
        '
        'lbl_1_1
        '
        Me.lbl_1_1.AutoSize = True
        Me.lbl_1_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_1_1.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_1_1.Location = New System.Drawing.Point(83, 37)
        Me.lbl_1_1.Name = "lbl_1_1"
        Me.lbl_1_1.Size = New System.Drawing.Size(15, 13)
        Me.lbl_1_1.TabIndex = 8
        Me.lbl_1_1.Text = "X"
        '
        'lbl_3_2
        '
        Me.lbl_3_2.AutoSize = True
        Me.lbl_3_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_3_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_3_2.Location = New System.Drawing.Point(83, 139)
        Me.lbl_3_2.Name = "lbl_3_2"
        Me.lbl_3_2.Size = New System.Drawing.Size(15, 13)
        Me.lbl_3_2.TabIndex = 8
        Me.lbl_3_2.Text = "Y"
        '
        'lbl_4_2
        '
        Me.lbl_4_2.AutoSize = True
        Me.lbl_4_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_4_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_4_2.Location = New System.Drawing.Point(156, 122)
        Me.lbl_4_2.Name = "lbl_4_2"
        Me.lbl_4_2.Size = New System.Drawing.Size(15, 13)
        Me.lbl_4_2.TabIndex = 8
        Me.lbl_4_2.Text = "Y"
        '
        'lbl_4_1
        '
        Me.lbl_4_1.AutoSize = True
        Me.lbl_4_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_4_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_4_1.Location = New System.Drawing.Point(139, 139)
        Me.lbl_4_1.Name = "lbl_4_1"
        Me.lbl_4_1.Size = New System.Drawing.Size(15, 13)
        Me.lbl_4_1.TabIndex = 8
        Me.lbl_4_1.Text = "X"
        '
        'lbl_3_1
        '
        Me.lbl_3_1.AutoSize = True
        Me.lbl_3_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_3_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_3_1.Location = New System.Drawing.Point(65, 122)
        Me.lbl_3_1.Name = "lbl_3_1"
        Me.lbl_3_1.Size = New System.Drawing.Size(15, 13)
        Me.lbl_3_1.TabIndex = 8
        Me.lbl_3_1.Text = "X"
        '
        'lbl_1_2
        '
        Me.lbl_1_2.AutoSize = True
        Me.lbl_1_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_1_2.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_1_2.Location = New System.Drawing.Point(65, 55)
        Me.lbl_1_2.Name = "lbl_1_2"
        Me.lbl_1_2.Size = New System.Drawing.Size(15, 13)
        Me.lbl_1_2.TabIndex = 8
        Me.lbl_1_2.Text = "Y"
        '
        'btn_REP_4
        '
        Me.btn_REP_4.BackgroundImage = Global.TORVATRO.My.Resources.Resources._4_B
        Me.btn_REP_4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_REP_4.FlatAppearance.BorderSize = 0
        Me.btn_REP_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_REP_4.Location = New System.Drawing.Point(126, 107)
        Me.btn_REP_4.Name = "btn_REP_4"
        Me.btn_REP_4.Size = New System.Drawing.Size(45, 45)
        Me.btn_REP_4.TabIndex = 4
        Me.btn_REP_4.UseVisualStyleBackColor = True
        '
        'btn_REP_3
        '
        Me.btn_REP_3.BackgroundImage = Global.TORVATRO.My.Resources.Resources._3_B
        Me.btn_REP_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_REP_3.FlatAppearance.BorderSize = 0
        Me.btn_REP_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_REP_3.Location = New System.Drawing.Point(66, 107)
        Me.btn_REP_3.Name = "btn_REP_3"
        Me.btn_REP_3.Size = New System.Drawing.Size(45, 45)
        Me.btn_REP_3.TabIndex = 5
        Me.btn_REP_3.UseVisualStyleBackColor = True
        '
        'btn_REP_1
        '
        Me.btn_REP_1.BackgroundImage = Global.TORVATRO.My.Resources.Resources._1_V
        Me.btn_REP_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_REP_1.FlatAppearance.BorderSize = 0
        Me.btn_REP_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_REP_1.Location = New System.Drawing.Point(66, 37)
        Me.btn_REP_1.Name = "btn_REP_1"
        Me.btn_REP_1.Size = New System.Drawing.Size(45, 45)
        Me.btn_REP_1.TabIndex = 6
        Me.btn_REP_1.UseVisualStyleBackColor = True
        '
        'btn_REP_2
        '
        Me.btn_REP_2.BackgroundImage = Global.TORVATRO.My.Resources.Resources._2_B
        Me.btn_REP_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_REP_2.FlatAppearance.BorderSize = 0
        Me.btn_REP_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_REP_2.Location = New System.Drawing.Point(126, 37)
        Me.btn_REP_2.Name = "btn_REP_2"
        Me.btn_REP_2.Size = New System.Drawing.Size(45, 45)
        Me.btn_REP_2.TabIndex = 7
        Me.btn_REP_2.UseVisualStyleBackColor = True
        '
        'btn_circuit
        '
        Me.btn_circuit.Location = New System.Drawing.Point(142, 367)
        Me.btn_circuit.Name = "btn_circuit"
        Me.btn_circuit.Size = New System.Drawing.Size(119, 23)
        Me.btn_circuit.TabIndex = 3
        Me.btn_circuit.Text = "circuit"
        Me.btn_circuit.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(142, 318)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(119, 23)
        Me.Button5.TabIndex = 3
        Me.Button5.Text = "Button5"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(52, 100)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(64, 18)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "Wi Index"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(174, 101)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(95, 18)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Wi Dectector"
        '
        'lbl_critere
        '
        Me.lbl_critere.AutoSize = True
        Me.lbl_critere.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_critere.ForeColor = System.Drawing.Color.Red
        Me.lbl_critere.Location = New System.Drawing.Point(265, 230)
        Me.lbl_critere.Name = "lbl_critere"
        Me.lbl_critere.Size = New System.Drawing.Size(51, 18)
        Me.lbl_critere.TabIndex = 2
        Me.lbl_critere.Text = "Label4"
        '
        'lbl_w3
        '
        Me.lbl_w3.AutoSize = True
        Me.lbl_w3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_w3.ForeColor = System.Drawing.Color.Red
        Me.lbl_w3.Location = New System.Drawing.Point(355, 180)
        Me.lbl_w3.Name = "lbl_w3"
        Me.lbl_w3.Size = New System.Drawing.Size(51, 18)
        Me.lbl_w3.TabIndex = 2
        Me.lbl_w3.Text = "Label4"
        '
        'lbl_w1
        '
        Me.lbl_w1.AutoSize = True
        Me.lbl_w1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_w1.ForeColor = System.Drawing.Color.Red
        Me.lbl_w1.Location = New System.Drawing.Point(354, 127)
        Me.lbl_w1.Name = "lbl_w1"
        Me.lbl_w1.Size = New System.Drawing.Size(51, 18)
        Me.lbl_w1.TabIndex = 2
        Me.lbl_w1.Text = "Label4"
        '
        'lbl_w2
        '
        Me.lbl_w2.AutoSize = True
        Me.lbl_w2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_w2.ForeColor = System.Drawing.Color.Red
        Me.lbl_w2.Location = New System.Drawing.Point(352, 153)
        Me.lbl_w2.Name = "lbl_w2"
        Me.lbl_w2.Size = New System.Drawing.Size(51, 18)
        Me.lbl_w2.TabIndex = 2
        Me.lbl_w2.Text = "Label4"
        '
        'NUD_w3_index
        '
        Me.NUD_w3_index.DecimalPlaces = 5
        Me.NUD_w3_index.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_w3_index.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_w3_index.Location = New System.Drawing.Point(32, 171)
        Me.NUD_w3_index.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_w3_index.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NUD_w3_index.Name = "NUD_w3_index"
        Me.NUD_w3_index.Size = New System.Drawing.Size(120, 24)
        Me.NUD_w3_index.TabIndex = 1
        '
        'NUD_w3_detec
        '
        Me.NUD_w3_detec.DecimalPlaces = 5
        Me.NUD_w3_detec.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_w3_detec.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_w3_detec.Location = New System.Drawing.Point(163, 172)
        Me.NUD_w3_detec.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_w3_detec.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NUD_w3_detec.Name = "NUD_w3_detec"
        Me.NUD_w3_detec.Size = New System.Drawing.Size(120, 24)
        Me.NUD_w3_detec.TabIndex = 1
        '
        'NUD_w1_index
        '
        Me.NUD_w1_index.DecimalPlaces = 5
        Me.NUD_w1_index.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_w1_index.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_w1_index.Location = New System.Drawing.Point(32, 123)
        Me.NUD_w1_index.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_w1_index.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NUD_w1_index.Name = "NUD_w1_index"
        Me.NUD_w1_index.Size = New System.Drawing.Size(120, 24)
        Me.NUD_w1_index.TabIndex = 1
        '
        'NUD_w1_detec
        '
        Me.NUD_w1_detec.DecimalPlaces = 5
        Me.NUD_w1_detec.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_w1_detec.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_w1_detec.Location = New System.Drawing.Point(163, 124)
        Me.NUD_w1_detec.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_w1_detec.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NUD_w1_detec.Name = "NUD_w1_detec"
        Me.NUD_w1_detec.Size = New System.Drawing.Size(120, 24)
        Me.NUD_w1_detec.TabIndex = 1
        '
        'NUD_w2_index
        '
        Me.NUD_w2_index.DecimalPlaces = 5
        Me.NUD_w2_index.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_w2_index.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_w2_index.Location = New System.Drawing.Point(32, 147)
        Me.NUD_w2_index.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_w2_index.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NUD_w2_index.Name = "NUD_w2_index"
        Me.NUD_w2_index.Size = New System.Drawing.Size(120, 24)
        Me.NUD_w2_index.TabIndex = 1
        '
        'NUD_w2_detec
        '
        Me.NUD_w2_detec.DecimalPlaces = 5
        Me.NUD_w2_detec.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_w2_detec.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_w2_detec.Location = New System.Drawing.Point(163, 148)
        Me.NUD_w2_detec.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_w2_detec.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NUD_w2_detec.Name = "NUD_w2_detec"
        Me.NUD_w2_detec.Size = New System.Drawing.Size(120, 24)
        Me.NUD_w2_detec.TabIndex = 1
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(108, 59)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(123, 23)
        Me.Button4.TabIndex = 0
        Me.Button4.Text = "bouton test wij"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.NumericUpDown1)
        Me.TabPage3.Controls.Add(Me.Button8)
        Me.TabPage3.Controls.Add(Me.Button7)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1437, 764)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Location = New System.Drawing.Point(270, 169)
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(120, 20)
        Me.NumericUpDown1.TabIndex = 26
        Me.NumericUpDown1.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(61, 167)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(138, 23)
        Me.Button8.TabIndex = 25
        Me.Button8.Text = "1_m"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(45, 49)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(138, 23)
        Me.Button7.TabIndex = 25
        Me.Button7.Text = "1_m"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        ' The stream's three colour-bar images are not in the sources: blank placeholders stand for them.
        Me.ImageList1.Images.AddRange({New Bitmap(100, 16), New Bitmap(100, 16), New Bitmap(100, 16)})
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "COLORBAR_TORVATRO_100.jpg")
        Me.ImageList1.Images.SetKeyName(1, "COLORBAR_TORVATRO_JET_100.jpg")
        Me.ImageList1.Images.SetKeyName(2, "COLORBAR_TORVATRO_GRAY_100.jpg")
        '
        'SplitContainer26
        '
        Me.SplitContainer26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer26.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer26.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer26.Name = "SplitContainer26"
        Me.SplitContainer26.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer26.Size = New System.Drawing.Size(25, 151)
        Me.SplitContainer26.SplitterDistance = 25
        Me.SplitContainer26.TabIndex = 0
        '
        'SplitContainer27
        '
        Me.SplitContainer27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer27.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer27.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer27.Name = "SplitContainer27"
        Me.SplitContainer27.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer27.Size = New System.Drawing.Size(26, 151)
        Me.SplitContainer27.SplitterDistance = 25
        Me.SplitContainer27.TabIndex = 0
        '
        'SplitContainer28
        '
        Me.SplitContainer28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer28.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer28.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer28.Name = "SplitContainer28"
        '
        'SplitContainer28.Panel1
        '
        Me.SplitContainer28.Panel1.Controls.Add(Me.SplitContainer26)
        '
        'SplitContainer28.Panel2
        '
        Me.SplitContainer28.Panel2.Controls.Add(Me.SplitContainer27)
        Me.SplitContainer28.Size = New System.Drawing.Size(55, 151)
        Me.SplitContainer28.SplitterDistance = 25
        Me.SplitContainer28.TabIndex = 0
        '
        'SplitContainer29
        '
        Me.SplitContainer29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer29.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer29.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer29.Name = "SplitContainer29"
        Me.SplitContainer29.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer29.Size = New System.Drawing.Size(106, 151)
        Me.SplitContainer29.SplitterDistance = 58
        Me.SplitContainer29.TabIndex = 0
        '
        'SplitContainer30
        '
        Me.SplitContainer30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer30.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer30.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer30.Name = "SplitContainer30"
        '
        'SplitContainer30.Panel1
        '
        Me.SplitContainer30.Panel1.Controls.Add(Me.SplitContainer28)
        '
        'SplitContainer30.Panel2
        '
        Me.SplitContainer30.Panel2.Controls.Add(Me.SplitContainer29)
        Me.SplitContainer30.Size = New System.Drawing.Size(165, 151)
        Me.SplitContainer30.SplitterDistance = 55
        Me.SplitContainer30.TabIndex = 0
        '
        'SplitContainer31
        '
        Me.SplitContainer31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer31.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer31.Name = "SplitContainer31"
        Me.SplitContainer31.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer31.Size = New System.Drawing.Size(57, 151)
        Me.SplitContainer31.SplitterDistance = 31
        Me.SplitContainer31.TabIndex = 0
        '
        'SplitContainer32
        '
        Me.SplitContainer32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer32.Location = New System.Drawing.Point(52, 291)
        Me.SplitContainer32.Name = "SplitContainer32"
        '
        'SplitContainer32.Panel1
        '
        Me.SplitContainer32.Panel1.Controls.Add(Me.SplitContainer30)
        '
        'SplitContainer32.Panel2
        '
        Me.SplitContainer32.Panel2.Controls.Add(Me.SplitContainer31)
        Me.SplitContainer32.Size = New System.Drawing.Size(226, 151)
        Me.SplitContainer32.SplitterDistance = 165
        Me.SplitContainer32.TabIndex = 335
        '
        'SplitContainer33
        '
        Me.SplitContainer33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer33.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer33.Name = "SplitContainer33"
        Me.SplitContainer33.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer33.Size = New System.Drawing.Size(60, 81)
        Me.SplitContainer33.SplitterDistance = 25
        Me.SplitContainer33.TabIndex = 0
        '
        'SplitContainer34
        '
        Me.SplitContainer34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer34.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer34.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer34.Name = "SplitContainer34"
        Me.SplitContainer34.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer34.Panel2
        '
        Me.SplitContainer34.Panel2.Controls.Add(Me.SplitContainer33)
        Me.SplitContainer34.Size = New System.Drawing.Size(60, 110)
        Me.SplitContainer34.SplitterDistance = 25
        Me.SplitContainer34.TabIndex = 0
        '
        'SplitContainer35
        '
        Me.SplitContainer35.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer35.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer35.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer35.Name = "SplitContainer35"
        Me.SplitContainer35.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer35.Size = New System.Drawing.Size(36, 81)
        Me.SplitContainer35.SplitterDistance = 25
        Me.SplitContainer35.TabIndex = 0
        '
        'SplitContainer36
        '
        Me.SplitContainer36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer36.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer36.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer36.Name = "SplitContainer36"
        Me.SplitContainer36.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer36.Panel2
        '
        Me.SplitContainer36.Panel2.Controls.Add(Me.SplitContainer35)
        Me.SplitContainer36.Size = New System.Drawing.Size(36, 110)
        Me.SplitContainer36.SplitterDistance = 25
        Me.SplitContainer36.TabIndex = 0
        '
        'SplitContainer37
        '
        Me.SplitContainer37.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer37.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer37.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer37.Name = "SplitContainer37"
        '
        'SplitContainer37.Panel1
        '
        Me.SplitContainer37.Panel1.Controls.Add(Me.SplitContainer34)
        '
        'SplitContainer37.Panel2
        '
        Me.SplitContainer37.Panel2.Controls.Add(Me.SplitContainer36)
        Me.SplitContainer37.Size = New System.Drawing.Size(100, 110)
        Me.SplitContainer37.SplitterDistance = 60
        Me.SplitContainer37.TabIndex = 0
        '
        'SplitContainer38
        '
        Me.SplitContainer38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer38.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer38.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer38.Name = "SplitContainer38"
        Me.SplitContainer38.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer38.Size = New System.Drawing.Size(38, 81)
        Me.SplitContainer38.SplitterDistance = 25
        Me.SplitContainer38.TabIndex = 0
        '
        'SplitContainer39
        '
        Me.SplitContainer39.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer39.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer39.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer39.Name = "SplitContainer39"
        Me.SplitContainer39.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer39.Panel2
        '
        Me.SplitContainer39.Panel2.Controls.Add(Me.SplitContainer38)
        Me.SplitContainer39.Size = New System.Drawing.Size(38, 110)
        Me.SplitContainer39.SplitterDistance = 25
        Me.SplitContainer39.TabIndex = 0
        '
        'SplitContainer40
        '
        Me.SplitContainer40.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer40.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer40.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer40.Name = "SplitContainer40"
        '
        'SplitContainer40.Panel1
        '
        Me.SplitContainer40.Panel1.Controls.Add(Me.SplitContainer37)
        '
        'SplitContainer40.Panel2
        '
        Me.SplitContainer40.Panel2.Controls.Add(Me.SplitContainer39)
        Me.SplitContainer40.Size = New System.Drawing.Size(142, 110)
        Me.SplitContainer40.SplitterDistance = 100
        Me.SplitContainer40.TabIndex = 0
        '
        'SplitContainer41
        '
        Me.SplitContainer41.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer41.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer41.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer41.Name = "SplitContainer41"
        Me.SplitContainer41.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer41.Size = New System.Drawing.Size(37, 81)
        Me.SplitContainer41.SplitterDistance = 25
        Me.SplitContainer41.TabIndex = 0
        '
        'SplitContainer42
        '
        Me.SplitContainer42.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer42.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer42.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer42.Name = "SplitContainer42"
        Me.SplitContainer42.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer42.Panel2
        '
        Me.SplitContainer42.Panel2.Controls.Add(Me.SplitContainer41)
        Me.SplitContainer42.Size = New System.Drawing.Size(37, 110)
        Me.SplitContainer42.SplitterDistance = 25
        Me.SplitContainer42.TabIndex = 0
        '
        'SplitContainer43
        '
        Me.SplitContainer43.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer43.Location = New System.Drawing.Point(338, 292)
        Me.SplitContainer43.Name = "SplitContainer43"
        '
        'SplitContainer43.Panel1
        '
        Me.SplitContainer43.Panel1.Controls.Add(Me.SplitContainer40)
        '
        'SplitContainer43.Panel2
        '
        Me.SplitContainer43.Panel2.Controls.Add(Me.SplitContainer42)
        Me.SplitContainer43.Size = New System.Drawing.Size(183, 110)
        Me.SplitContainer43.SplitterDistance = 142
        Me.SplitContainer43.TabIndex = 336
        '
        'PictureBox3
        '
        Me.PictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox3.Location = New System.Drawing.Point(290, 161)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(54, 43)
        Me.PictureBox3.TabIndex = 330
        Me.PictureBox3.TabStop = False
        '
        'SplitContainer44
        '
        Me.SplitContainer44.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer44.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer44.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer44.Name = "SplitContainer44"
        Me.SplitContainer44.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer44.Size = New System.Drawing.Size(50, 100)
        Me.SplitContainer44.SplitterDistance = 25
        Me.SplitContainer44.TabIndex = 0
        '
        'SplitContainer45
        '
        Me.SplitContainer45.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer45.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer45.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer45.Name = "SplitContainer45"
        Me.SplitContainer45.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer45.Size = New System.Drawing.Size(96, 100)
        Me.SplitContainer45.SplitterDistance = 31
        Me.SplitContainer45.TabIndex = 0
        '
        'SplitContainer46
        '
        Me.SplitContainer46.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer46.Location = New System.Drawing.Point(71, 161)
        Me.SplitContainer46.Name = "SplitContainer46"
        '
        'SplitContainer46.Panel1
        '
        Me.SplitContainer46.Panel1.Controls.Add(Me.SplitContainer44)
        '
        'SplitContainer46.Panel2
        '
        Me.SplitContainer46.Panel2.Controls.Add(Me.SplitContainer45)
        Me.SplitContainer46.Size = New System.Drawing.Size(150, 100)
        Me.SplitContainer46.TabIndex = 333
        '
        'SplitContainer47
        '
        Me.SplitContainer47.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer47.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer47.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer47.Name = "SplitContainer47"
        Me.SplitContainer47.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer47.Size = New System.Drawing.Size(34, 89)
        Me.SplitContainer47.SplitterDistance = 25
        Me.SplitContainer47.TabIndex = 0
        '
        'SplitContainer48
        '
        Me.SplitContainer48.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer48.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer48.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer48.Name = "SplitContainer48"
        Me.SplitContainer48.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer48.Size = New System.Drawing.Size(25, 89)
        Me.SplitContainer48.SplitterDistance = 25
        Me.SplitContainer48.TabIndex = 0
        '
        'SplitContainer49
        '
        Me.SplitContainer49.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer49.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer49.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer49.Name = "SplitContainer49"
        '
        'SplitContainer49.Panel1
        '
        Me.SplitContainer49.Panel1.Controls.Add(Me.SplitContainer47)
        '
        'SplitContainer49.Panel2
        '
        Me.SplitContainer49.Panel2.Controls.Add(Me.SplitContainer48)
        Me.SplitContainer49.Size = New System.Drawing.Size(63, 89)
        Me.SplitContainer49.SplitterDistance = 34
        Me.SplitContainer49.TabIndex = 0
        '
        'SplitContainer50
        '
        Me.SplitContainer50.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer50.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer50.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer50.Name = "SplitContainer50"
        Me.SplitContainer50.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.SplitContainer50.Size = New System.Drawing.Size(49, 89)
        Me.SplitContainer50.SplitterDistance = 25
        Me.SplitContainer50.TabIndex = 0
        '
        'SplitContainer51
        '
        Me.SplitContainer51.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer51.Location = New System.Drawing.Point(458, 21)
        Me.SplitContainer51.Name = "SplitContainer51"
        '
        'SplitContainer51.Panel1
        '
        Me.SplitContainer51.Panel1.Controls.Add(Me.SplitContainer49)
        '
        'SplitContainer51.Panel2
        '
        Me.SplitContainer51.Panel2.Controls.Add(Me.SplitContainer50)
        Me.SplitContainer51.Size = New System.Drawing.Size(116, 89)
        Me.SplitContainer51.SplitterDistance = 63
        Me.SplitContainer51.TabIndex = 334
        '
        'SplitContainer52
        '
        Me.SplitContainer52.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer52.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer52.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer52.Name = "SplitContainer52"
        Me.SplitContainer52.Size = New System.Drawing.Size(36, 43)
        Me.SplitContainer52.SplitterDistance = 25
        Me.SplitContainer52.TabIndex = 0
        '
        'SplitContainer53
        '
        Me.SplitContainer53.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer53.Location = New System.Drawing.Point(71, 101)
        Me.SplitContainer53.Name = "SplitContainer53"
        '
        'SplitContainer53.Panel1
        '
        Me.SplitContainer53.Panel1.Controls.Add(Me.SplitContainer52)
        Me.SplitContainer53.Size = New System.Drawing.Size(110, 43)
        Me.SplitContainer53.SplitterDistance = 36
        Me.SplitContainer53.TabIndex = 332
        '
        'SplitContainer54
        '
        Me.SplitContainer54.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer54.Location = New System.Drawing.Point(361, 205)
        Me.SplitContainer54.Name = "SplitContainer54"
        Me.SplitContainer54.Size = New System.Drawing.Size(91, 43)
        Me.SplitContainer54.SplitterDistance = 29
        Me.SplitContainer54.TabIndex = 331
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.SplitContainer32)
        Me.Panel2.Controls.Add(Me.SplitContainer43)
        Me.Panel2.Controls.Add(Me.PictureBox3)
        Me.Panel2.Controls.Add(Me.SplitContainer46)
        Me.Panel2.Controls.Add(Me.SplitContainer51)
        Me.Panel2.Controls.Add(Me.SplitContainer53)
        Me.Panel2.Controls.Add(Me.SplitContainer54)
        Me.Panel2.Location = New System.Drawing.Point(998, 469)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(640, 460)
        Me.Panel2.TabIndex = 337
        '
        'triangle_standart
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1449, 797)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "triangle_standart"
        Me.Text = "triangle_standart"
        CType(Me.nud_spacegoup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.PB_Triangle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.NUD_w3_index, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_w3_detec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_w1_index, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_w1_detec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_w2_index, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_w2_detec, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainer26, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer26.ResumeLayout(False)
        CType(Me.SplitContainer27, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer27.ResumeLayout(False)
        Me.SplitContainer28.Panel1.ResumeLayout(False)
        Me.SplitContainer28.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer28, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer28.ResumeLayout(False)
        CType(Me.SplitContainer29, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer29.ResumeLayout(False)
        Me.SplitContainer30.Panel1.ResumeLayout(False)
        Me.SplitContainer30.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer30, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer30.ResumeLayout(False)
        CType(Me.SplitContainer31, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer31.ResumeLayout(False)
        Me.SplitContainer32.Panel1.ResumeLayout(False)
        Me.SplitContainer32.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer32, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer32.ResumeLayout(False)
        CType(Me.SplitContainer33, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer33.ResumeLayout(False)
        Me.SplitContainer34.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer34, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer34.ResumeLayout(False)
        CType(Me.SplitContainer35, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer35.ResumeLayout(False)
        Me.SplitContainer36.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer36, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer36.ResumeLayout(False)
        Me.SplitContainer37.Panel1.ResumeLayout(False)
        Me.SplitContainer37.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer37, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer37.ResumeLayout(False)
        CType(Me.SplitContainer38, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer38.ResumeLayout(False)
        Me.SplitContainer39.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer39, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer39.ResumeLayout(False)
        Me.SplitContainer40.Panel1.ResumeLayout(False)
        Me.SplitContainer40.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer40, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer40.ResumeLayout(False)
        CType(Me.SplitContainer41, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer41.ResumeLayout(False)
        Me.SplitContainer42.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer42, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer42.ResumeLayout(False)
        Me.SplitContainer43.Panel1.ResumeLayout(False)
        Me.SplitContainer43.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer43, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer43.ResumeLayout(False)
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitContainer44, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer44.ResumeLayout(False)
        CType(Me.SplitContainer45, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer45.ResumeLayout(False)
        Me.SplitContainer46.Panel1.ResumeLayout(False)
        Me.SplitContainer46.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer46, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer46.ResumeLayout(False)
        CType(Me.SplitContainer47, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer47.ResumeLayout(False)
        CType(Me.SplitContainer48, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer48.ResumeLayout(False)
        Me.SplitContainer49.Panel1.ResumeLayout(False)
        Me.SplitContainer49.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer49, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer49.ResumeLayout(False)
        CType(Me.SplitContainer50, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer50.ResumeLayout(False)
        Me.SplitContainer51.Panel1.ResumeLayout(False)
        Me.SplitContainer51.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer51, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer51.ResumeLayout(False)
        CType(Me.SplitContainer52, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer52.ResumeLayout(False)
        Me.SplitContainer53.Panel1.ResumeLayout(False)
        CType(Me.SplitContainer53, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer53.ResumeLayout(False)
        CType(Me.SplitContainer54, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer54.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
