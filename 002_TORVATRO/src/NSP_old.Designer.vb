<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
<Global.System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Naming", "CA1726")>
Partial Class NSP_old
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NSP_old))
        Me.Panelim = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.Btnini = New System.Windows.Forms.Button()
        Me.Btn1 = New System.Windows.Forms.Button()
        Me.Btn2 = New System.Windows.Forms.Button()
        Me.Btn3 = New System.Windows.Forms.Button()
        Me.Btn4 = New System.Windows.Forms.Button()
        Me.Btn5 = New System.Windows.Forms.Button()
        Me.Btn6 = New System.Windows.Forms.Button()
        Me.Btn7 = New System.Windows.Forms.Button()
        Me.Btn8 = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripBtnZoomPlus = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtnZoomMoins = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtnResize = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.CB_BCex = New System.Windows.Forms.CheckBox()
        Me.NUD_BCex = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NUD_minneigh = New System.Windows.Forms.NumericUpDown()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NUD_StopNei = New System.Windows.Forms.NumericUpDown()
        Me.NUD_angletolspike = New System.Windows.Forms.NumericUpDown()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.NUDneig = New System.Windows.Forms.NumericUpDown()
        Me.NUDspike = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btn_NSP = New System.Windows.Forms.Button()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.GB_btn = New System.Windows.Forms.Panel()
        Me.BtnAbort = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btn_multi = New System.Windows.Forms.Button()
        Me.BtnSaveMap = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GB_trim = New System.Windows.Forms.Panel()
        Me.lbl_trimedarea = New System.Windows.Forms.Label()
        Me.NUD_trim_Y2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_trim_Y1 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_trim_X2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_trim_X1 = New System.Windows.Forms.NumericUpDown()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ResultsBox = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Lblini = New System.Windows.Forms.Label()
        Me.Lblafter8 = New System.Windows.Forms.Label()
        Me.Lblafter7 = New System.Windows.Forms.Label()
        Me.LblSpike = New System.Windows.Forms.Label()
        Me.Lblafter1 = New System.Windows.Forms.Label()
        Me.Lblafter2 = New System.Windows.Forms.Label()
        Me.Lblafter3 = New System.Windows.Forms.Label()
        Me.Lblafter4 = New System.Windows.Forms.Label()
        Me.Lblafter5 = New System.Windows.Forms.Label()
        Me.Lblafter6 = New System.Windows.Forms.Label()
        Me.Labelavv = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PictureBox14 = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Btn_Small_Exit = New System.Windows.Forms.Button()
        Me.Btn_Small_mini = New System.Windows.Forms.Button()
        Me.Panelim.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel19.SuspendLayout()
        CType(Me.NUD_BCex, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_minneigh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_StopNei, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_angletolspike, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDneig, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDspike, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_btn.SuspendLayout()
        Me.GB_trim.SuspendLayout()
        CType(Me.NUD_trim_Y2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_trim_Y1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_trim_X2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_trim_X1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ResultsBox.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panelim
        '
        Me.Panelim.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panelim.AutoScroll = True
        Me.Panelim.Controls.Add(Me.PictureBox1)
        Me.Panelim.Location = New System.Drawing.Point(353, 38)
        Me.Panelim.Margin = New System.Windows.Forms.Padding(0)
        Me.Panelim.Name = "Panelim"
        Me.Panelim.Size = New System.Drawing.Size(920, 724)
        Me.Panelim.TabIndex = 55
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(920, 721)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 30)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 741)
        Me.Panel5.TabIndex = 394
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(1, 770)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1331, 1)
        Me.Panel4.TabIndex = 395
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel7.Location = New System.Drawing.Point(1331, 30)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1, 740)
        Me.Panel7.TabIndex = 397
        '
        'TrackBar1
        '
        Me.TrackBar1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrackBar1.LargeChange = 1
        Me.TrackBar1.Location = New System.Drawing.Point(1283, 319)
        Me.TrackBar1.Margin = New System.Windows.Forms.Padding(0)
        Me.TrackBar1.Maximum = 8
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TrackBar1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TrackBar1.Size = New System.Drawing.Size(45, 270)
        Me.TrackBar1.TabIndex = 403
        Me.TrackBar1.Visible = False
        '
        'Btnini
        '
        Me.Btnini.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btnini.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btnini.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btnini.FlatAppearance.BorderSize = 0
        Me.Btnini.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btnini.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btnini.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btnini.Location = New System.Drawing.Point(1284, 282)
        Me.Btnini.Name = "Btnini"
        Me.Btnini.Size = New System.Drawing.Size(40, 30)
        Me.Btnini.TabIndex = 407
        Me.Btnini.Text = "ini"
        Me.Btnini.UseVisualStyleBackColor = False
        Me.Btnini.Visible = False
        '
        'Btn1
        '
        Me.Btn1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn1.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn1.FlatAppearance.BorderSize = 0
        Me.Btn1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn1.Location = New System.Drawing.Point(1284, 42)
        Me.Btn1.Name = "Btn1"
        Me.Btn1.Size = New System.Drawing.Size(40, 30)
        Me.Btn1.TabIndex = 398
        Me.Btn1.Text = "full"
        Me.Btn1.UseVisualStyleBackColor = False
        Me.Btn1.Visible = False
        '
        'Btn2
        '
        Me.Btn2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn2.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn2.FlatAppearance.BorderSize = 0
        Me.Btn2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn2.Location = New System.Drawing.Point(1284, 72)
        Me.Btn2.Name = "Btn2"
        Me.Btn2.Size = New System.Drawing.Size(40, 30)
        Me.Btn2.TabIndex = 400
        Me.Btn2.Text = "2"
        Me.Btn2.UseVisualStyleBackColor = False
        Me.Btn2.Visible = False
        '
        'Btn3
        '
        Me.Btn3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn3.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn3.FlatAppearance.BorderSize = 0
        Me.Btn3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn3.Location = New System.Drawing.Point(1284, 102)
        Me.Btn3.Name = "Btn3"
        Me.Btn3.Size = New System.Drawing.Size(40, 30)
        Me.Btn3.TabIndex = 401
        Me.Btn3.Text = "3"
        Me.Btn3.UseVisualStyleBackColor = False
        Me.Btn3.Visible = False
        '
        'Btn4
        '
        Me.Btn4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn4.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn4.FlatAppearance.BorderSize = 0
        Me.Btn4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn4.Location = New System.Drawing.Point(1284, 132)
        Me.Btn4.Name = "Btn4"
        Me.Btn4.Size = New System.Drawing.Size(40, 30)
        Me.Btn4.TabIndex = 399
        Me.Btn4.Text = "4"
        Me.Btn4.UseVisualStyleBackColor = False
        Me.Btn4.Visible = False
        '
        'Btn5
        '
        Me.Btn5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn5.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn5.FlatAppearance.BorderSize = 0
        Me.Btn5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn5.Location = New System.Drawing.Point(1284, 162)
        Me.Btn5.Name = "Btn5"
        Me.Btn5.Size = New System.Drawing.Size(40, 30)
        Me.Btn5.TabIndex = 402
        Me.Btn5.Text = "5"
        Me.Btn5.UseVisualStyleBackColor = False
        Me.Btn5.Visible = False
        '
        'Btn6
        '
        Me.Btn6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn6.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn6.FlatAppearance.BorderSize = 0
        Me.Btn6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn6.Location = New System.Drawing.Point(1284, 192)
        Me.Btn6.Name = "Btn6"
        Me.Btn6.Size = New System.Drawing.Size(40, 30)
        Me.Btn6.TabIndex = 406
        Me.Btn6.Text = "6"
        Me.Btn6.UseVisualStyleBackColor = False
        Me.Btn6.Visible = False
        '
        'Btn7
        '
        Me.Btn7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn7.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn7.FlatAppearance.BorderSize = 0
        Me.Btn7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn7.Location = New System.Drawing.Point(1284, 222)
        Me.Btn7.Name = "Btn7"
        Me.Btn7.Size = New System.Drawing.Size(40, 30)
        Me.Btn7.TabIndex = 405
        Me.Btn7.Text = "7"
        Me.Btn7.UseVisualStyleBackColor = False
        Me.Btn7.Visible = False
        '
        'Btn8
        '
        Me.Btn8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn8.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn8.FlatAppearance.BorderSize = 0
        Me.Btn8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn8.Location = New System.Drawing.Point(1284, 252)
        Me.Btn8.Name = "Btn8"
        Me.Btn8.Size = New System.Drawing.Size(40, 30)
        Me.Btn8.TabIndex = 404
        Me.Btn8.Text = "8"
        Me.Btn8.UseVisualStyleBackColor = False
        Me.Btn8.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.DodgerBlue
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Left
        Me.ToolStrip1.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripBtnZoomPlus, Me.ToolStripBtnZoomMoins, Me.ToolStripBtnResize, Me.ToolStripSeparator1})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(1, 30)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.ToolStrip1.Size = New System.Drawing.Size(41, 740)
        Me.ToolStrip1.TabIndex = 408
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripBtnZoomPlus
        '
        Me.ToolStripBtnZoomPlus.AutoSize = False
        Me.ToolStripBtnZoomPlus.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnZoomPlus.BackgroundImage = My.Resources.Resources.zoom_in1
        Me.ToolStripBtnZoomPlus.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ToolStripBtnZoomPlus.Font = New System.Drawing.Font("Wingdings 2", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtnZoomPlus.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtnZoomPlus.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnZoomPlus.Margin = New System.Windows.Forms.Padding(0, 10, 0, 2)
        Me.ToolStripBtnZoomPlus.Name = "ToolStripBtnZoomPlus"
        Me.ToolStripBtnZoomPlus.Size = New System.Drawing.Size(32, 37)
        Me.ToolStripBtnZoomPlus.ToolTipText = "Zoom In"
        '
        'ToolStripBtnZoomMoins
        '
        Me.ToolStripBtnZoomMoins.AutoSize = False
        Me.ToolStripBtnZoomMoins.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnZoomMoins.BackgroundImage = My.Resources.Resources.zoom_out1
        Me.ToolStripBtnZoomMoins.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ToolStripBtnZoomMoins.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripBtnZoomMoins.Font = New System.Drawing.Font("Webdings", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtnZoomMoins.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtnZoomMoins.Image = CType(resources.GetObject("ToolStripBtnZoomMoins.Image"), System.Drawing.Image)
        Me.ToolStripBtnZoomMoins.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnZoomMoins.Name = "ToolStripBtnZoomMoins"
        Me.ToolStripBtnZoomMoins.Size = New System.Drawing.Size(32, 37)
        Me.ToolStripBtnZoomMoins.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripBtnZoomMoins.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical90
        Me.ToolStripBtnZoomMoins.ToolTipText = "Zoom Out"
        '
        'ToolStripBtnResize
        '
        Me.ToolStripBtnResize.AutoSize = False
        Me.ToolStripBtnResize.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnResize.BackgroundImage = My.Resources.Resources.enlarge1
        Me.ToolStripBtnResize.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ToolStripBtnResize.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripBtnResize.Font = New System.Drawing.Font("Webdings", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtnResize.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtnResize.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnResize.Name = "ToolStripBtnResize"
        Me.ToolStripBtnResize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStripBtnResize.Size = New System.Drawing.Size(32, 37)
        Me.ToolStripBtnResize.ToolTipText = "Resize"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.BackColor = System.Drawing.Color.OliveDrab
        Me.ToolStripSeparator1.ForeColor = System.Drawing.Color.Black
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(39, 6)
        '
        'Panel19
        '
        Me.Panel19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel19.Controls.Add(Me.CB_BCex)
        Me.Panel19.Controls.Add(Me.NUD_BCex)
        Me.Panel19.Controls.Add(Me.Label5)
        Me.Panel19.Controls.Add(Me.NUD_minneigh)
        Me.Panel19.Controls.Add(Me.Label22)
        Me.Panel19.Controls.Add(Me.Label21)
        Me.Panel19.Controls.Add(Me.Label4)
        Me.Panel19.Controls.Add(Me.NUD_StopNei)
        Me.Panel19.Controls.Add(Me.NUD_angletolspike)
        Me.Panel19.Controls.Add(Me.Label20)
        Me.Panel19.Controls.Add(Me.Label19)
        Me.Panel19.Controls.Add(Me.NUDneig)
        Me.Panel19.Controls.Add(Me.NUDspike)
        Me.Panel19.Controls.Add(Me.Label2)
        Me.Panel19.Controls.Add(Me.btn_NSP)
        Me.Panel19.Controls.Add(Me.Label99)
        Me.Panel19.Location = New System.Drawing.Point(49, 37)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(298, 210)
        Me.Panel19.TabIndex = 409
        '
        'CB_BCex
        '
        Me.CB_BCex.AutoSize = True
        Me.CB_BCex.BackColor = System.Drawing.Color.Transparent
        Me.CB_BCex.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_BCex.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_BCex.Location = New System.Drawing.Point(15, 180)
        Me.CB_BCex.Name = "CB_BCex"
        Me.CB_BCex.Size = New System.Drawing.Size(105, 19)
        Me.CB_BCex.TabIndex = 255
        Me.CB_BCex.Text = "Exclude BC <="
        Me.CB_BCex.UseVisualStyleBackColor = False
        '
        'NUD_BCex
        '
        Me.NUD_BCex.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_BCex.Enabled = False
        Me.NUD_BCex.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_BCex.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_BCex.Location = New System.Drawing.Point(126, 180)
        Me.NUD_BCex.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NUD_BCex.Name = "NUD_BCex"
        Me.NUD_BCex.Size = New System.Drawing.Size(65, 20)
        Me.NUD_BCex.TabIndex = 254
        Me.NUD_BCex.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(12, 90)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(160, 15)
        Me.Label5.TabIndex = 253
        Me.Label5.Text = "Spike Min. Nb of Neighbors:"
        '
        'NUD_minneigh
        '
        Me.NUD_minneigh.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_minneigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_minneigh.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_minneigh.Location = New System.Drawing.Point(181, 88)
        Me.NUD_minneigh.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.NUD_minneigh.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_minneigh.Name = "NUD_minneigh"
        Me.NUD_minneigh.Size = New System.Drawing.Size(43, 20)
        Me.NUD_minneigh.TabIndex = 252
        Me.NUD_minneigh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_minneigh.Value = New Decimal(New Integer() {7, 0, 0, 0})
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label22.Location = New System.Drawing.Point(180, 149)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(48, 15)
        Me.Label22.TabIndex = 249
        Me.Label22.Text = "neighb."
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label21.Location = New System.Drawing.Point(12, 149)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(125, 15)
        Me.Label21.TabIndex = 250
        Me.Label21.Text = "Stop Correction after"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(12, 120)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(148, 15)
        Me.Label4.TabIndex = 251
        Me.Label4.Text = "Spike Tolerance Angle (°):"
        '
        'NUD_StopNei
        '
        Me.NUD_StopNei.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_StopNei.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_StopNei.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_StopNei.Location = New System.Drawing.Point(140, 147)
        Me.NUD_StopNei.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.NUD_StopNei.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_StopNei.Name = "NUD_StopNei"
        Me.NUD_StopNei.Size = New System.Drawing.Size(34, 20)
        Me.NUD_StopNei.TabIndex = 247
        Me.NUD_StopNei.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_StopNei.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_angletolspike
        '
        Me.NUD_angletolspike.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_angletolspike.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_angletolspike.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_angletolspike.Location = New System.Drawing.Point(170, 118)
        Me.NUD_angletolspike.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_angletolspike.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_angletolspike.Name = "NUD_angletolspike"
        Me.NUD_angletolspike.Size = New System.Drawing.Size(54, 20)
        Me.NUD_angletolspike.TabIndex = 248
        Me.NUD_angletolspike.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_angletolspike.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label20.Location = New System.Drawing.Point(133, 60)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(101, 15)
        Me.Label20.TabIndex = 245
        Me.Label20.Text = "neighbor(s) corr."
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label19.Location = New System.Drawing.Point(12, 60)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(77, 15)
        Me.Label19.TabIndex = 246
        Me.Label19.Text = "Spike before"
        '
        'NUDneig
        '
        Me.NUDneig.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUDneig.Enabled = False
        Me.NUDneig.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUDneig.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUDneig.Location = New System.Drawing.Point(94, 58)
        Me.NUDneig.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.NUDneig.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDneig.Name = "NUDneig"
        Me.NUDneig.Size = New System.Drawing.Size(32, 20)
        Me.NUDneig.TabIndex = 243
        Me.NUDneig.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDneig.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUDspike
        '
        Me.NUDspike.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUDspike.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUDspike.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUDspike.Location = New System.Drawing.Point(165, 27)
        Me.NUDspike.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUDspike.Name = "NUDspike"
        Me.NUDspike.Size = New System.Drawing.Size(43, 20)
        Me.NUDspike.TabIndex = 244
        Me.NUDspike.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(12, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(144, 15)
        Me.Label2.TabIndex = 242
        Me.Label2.Text = "Number of loop for spike"
        '
        'btn_NSP
        '
        Me.btn_NSP.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_NSP.BackgroundImage = My.Resources.Resources.play3_ghost
        Me.btn_NSP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_NSP.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_NSP.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_NSP.FlatAppearance.BorderSize = 0
        Me.btn_NSP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_NSP.Location = New System.Drawing.Point(272, 19)
        Me.btn_NSP.Name = "btn_NSP"
        Me.btn_NSP.Size = New System.Drawing.Size(24, 189)
        Me.btn_NSP.TabIndex = 122
        Me.btn_NSP.UseVisualStyleBackColor = False
        '
        'Label99
        '
        Me.Label99.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label99.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label99.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label99.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label99.Location = New System.Drawing.Point(0, 0)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(296, 19)
        Me.Label99.TabIndex = 42
        Me.Label99.Text = "Plotting Options"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GB_btn
        '
        Me.GB_btn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GB_btn.Controls.Add(Me.BtnAbort)
        Me.GB_btn.Controls.Add(Me.Label8)
        Me.GB_btn.Controls.Add(Me.Label9)
        Me.GB_btn.Controls.Add(Me.Label6)
        Me.GB_btn.Controls.Add(Me.btn_multi)
        Me.GB_btn.Controls.Add(Me.BtnSaveMap)
        Me.GB_btn.Controls.Add(Me.Label12)
        Me.GB_btn.Location = New System.Drawing.Point(49, 253)
        Me.GB_btn.Name = "GB_btn"
        Me.GB_btn.Size = New System.Drawing.Size(298, 117)
        Me.GB_btn.TabIndex = 410
        '
        'BtnAbort
        '
        Me.BtnAbort.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnAbort.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.BtnAbort.BackgroundImage = My.Resources.Resources.cross_bleu
        Me.BtnAbort.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BtnAbort.FlatAppearance.BorderSize = 0
        Me.BtnAbort.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAbort.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAbort.ForeColor = System.Drawing.Color.White
        Me.BtnAbort.Location = New System.Drawing.Point(34, 28)
        Me.BtnAbort.Name = "BtnAbort"
        Me.BtnAbort.Size = New System.Drawing.Size(60, 60)
        Me.BtnAbort.TabIndex = 59
        Me.BtnAbort.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Location = New System.Drawing.Point(45, 92)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(39, 15)
        Me.Label8.TabIndex = 62
        Me.Label8.Text = "Abort"
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label9.Location = New System.Drawing.Point(196, 92)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(63, 15)
        Me.Label9.TabIndex = 58
        Me.Label9.Text = "Multi Files"
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(129, 92)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(33, 15)
        Me.Label6.TabIndex = 57
        Me.Label6.Text = "Save"
        '
        'btn_multi
        '
        Me.btn_multi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_multi.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_multi.BackgroundImage = My.Resources.Resources.stackoverflow_bleu
        Me.btn_multi.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_multi.FlatAppearance.BorderSize = 0
        Me.btn_multi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_multi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_multi.ForeColor = System.Drawing.Color.White
        Me.btn_multi.Location = New System.Drawing.Point(199, 28)
        Me.btn_multi.Name = "btn_multi"
        Me.btn_multi.Size = New System.Drawing.Size(60, 60)
        Me.btn_multi.TabIndex = 61
        Me.btn_multi.UseVisualStyleBackColor = False
        '
        'BtnSaveMap
        '
        Me.BtnSaveMap.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.BtnSaveMap.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.BtnSaveMap.BackgroundImage = My.Resources.Resources.floppy_disk_bleu
        Me.BtnSaveMap.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.BtnSaveMap.FlatAppearance.BorderSize = 0
        Me.BtnSaveMap.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnSaveMap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnSaveMap.ForeColor = System.Drawing.Color.White
        Me.BtnSaveMap.Location = New System.Drawing.Point(116, 28)
        Me.BtnSaveMap.Name = "BtnSaveMap"
        Me.BtnSaveMap.Size = New System.Drawing.Size(60, 60)
        Me.BtnSaveMap.TabIndex = 60
        Me.BtnSaveMap.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label12.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label12.Location = New System.Drawing.Point(0, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(296, 19)
        Me.Label12.TabIndex = 42
        Me.Label12.Text = "Actions"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GB_trim
        '
        Me.GB_trim.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GB_trim.Controls.Add(Me.lbl_trimedarea)
        Me.GB_trim.Controls.Add(Me.NUD_trim_Y2)
        Me.GB_trim.Controls.Add(Me.NUD_trim_Y1)
        Me.GB_trim.Controls.Add(Me.NUD_trim_X2)
        Me.GB_trim.Controls.Add(Me.NUD_trim_X1)
        Me.GB_trim.Controls.Add(Me.Label26)
        Me.GB_trim.Controls.Add(Me.Label25)
        Me.GB_trim.Controls.Add(Me.Label24)
        Me.GB_trim.Controls.Add(Me.Label23)
        Me.GB_trim.Controls.Add(Me.Label11)
        Me.GB_trim.Location = New System.Drawing.Point(49, 377)
        Me.GB_trim.Name = "GB_trim"
        Me.GB_trim.Size = New System.Drawing.Size(298, 105)
        Me.GB_trim.TabIndex = 411
        '
        'lbl_trimedarea
        '
        Me.lbl_trimedarea.AutoSize = True
        Me.lbl_trimedarea.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_trimedarea.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_trimedarea.Location = New System.Drawing.Point(119, 82)
        Me.lbl_trimedarea.Name = "lbl_trimedarea"
        Me.lbl_trimedarea.Size = New System.Drawing.Size(138, 15)
        Me.lbl_trimedarea.TabIndex = 49
        Me.lbl_trimedarea.Text = "Trimmed Area : 100.00%"
        '
        'NUD_trim_Y2
        '
        Me.NUD_trim_Y2.BackColor = System.Drawing.Color.Yellow
        Me.NUD_trim_Y2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_trim_Y2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_trim_Y2.Location = New System.Drawing.Point(167, 58)
        Me.NUD_trim_Y2.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_trim_Y2.Name = "NUD_trim_Y2"
        Me.NUD_trim_Y2.Size = New System.Drawing.Size(82, 20)
        Me.NUD_trim_Y2.TabIndex = 51
        Me.NUD_trim_Y2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_trim_Y1
        '
        Me.NUD_trim_Y1.BackColor = System.Drawing.Color.YellowGreen
        Me.NUD_trim_Y1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_trim_Y1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_trim_Y1.Location = New System.Drawing.Point(167, 30)
        Me.NUD_trim_Y1.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_trim_Y1.Name = "NUD_trim_Y1"
        Me.NUD_trim_Y1.Size = New System.Drawing.Size(82, 20)
        Me.NUD_trim_Y1.TabIndex = 48
        Me.NUD_trim_Y1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_trim_X2
        '
        Me.NUD_trim_X2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_trim_X2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_trim_X2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_trim_X2.Location = New System.Drawing.Point(50, 57)
        Me.NUD_trim_X2.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_trim_X2.Name = "NUD_trim_X2"
        Me.NUD_trim_X2.Size = New System.Drawing.Size(82, 20)
        Me.NUD_trim_X2.TabIndex = 50
        Me.NUD_trim_X2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_trim_X1
        '
        Me.NUD_trim_X1.BackColor = System.Drawing.Color.OrangeRed
        Me.NUD_trim_X1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_trim_X1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_trim_X1.Location = New System.Drawing.Point(50, 30)
        Me.NUD_trim_X1.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_trim_X1.Name = "NUD_trim_X1"
        Me.NUD_trim_X1.Size = New System.Drawing.Size(82, 20)
        Me.NUD_trim_X1.TabIndex = 43
        Me.NUD_trim_X1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label26.Location = New System.Drawing.Point(144, 60)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(20, 15)
        Me.Label26.TabIndex = 44
        Me.Label26.Text = "Y2"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label25.Location = New System.Drawing.Point(145, 32)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(19, 15)
        Me.Label25.TabIndex = 45
        Me.Label25.Text = "Y1"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label24.Location = New System.Drawing.Point(27, 59)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(20, 15)
        Me.Label24.TabIndex = 46
        Me.Label24.Text = "X2"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label23.Location = New System.Drawing.Point(28, 32)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(19, 15)
        Me.Label23.TabIndex = 47
        Me.Label23.Text = "X1"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label11.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label11.Location = New System.Drawing.Point(0, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(296, 19)
        Me.Label11.TabIndex = 42
        Me.Label11.Text = "Trim (Only for multi files)"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ResultsBox
        '
        Me.ResultsBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ResultsBox.Controls.Add(Me.Label17)
        Me.ResultsBox.Controls.Add(Me.Label14)
        Me.ResultsBox.Controls.Add(Me.Label7)
        Me.ResultsBox.Controls.Add(Me.Label15)
        Me.ResultsBox.Controls.Add(Me.Lblini)
        Me.ResultsBox.Controls.Add(Me.Lblafter8)
        Me.ResultsBox.Controls.Add(Me.Lblafter7)
        Me.ResultsBox.Controls.Add(Me.LblSpike)
        Me.ResultsBox.Controls.Add(Me.Lblafter1)
        Me.ResultsBox.Controls.Add(Me.Lblafter2)
        Me.ResultsBox.Controls.Add(Me.Lblafter3)
        Me.ResultsBox.Controls.Add(Me.Lblafter4)
        Me.ResultsBox.Controls.Add(Me.Lblafter5)
        Me.ResultsBox.Controls.Add(Me.Lblafter6)
        Me.ResultsBox.Controls.Add(Me.Labelavv)
        Me.ResultsBox.Controls.Add(Me.Label18)
        Me.ResultsBox.Controls.Add(Me.Label16)
        Me.ResultsBox.Controls.Add(Me.Label13)
        Me.ResultsBox.Controls.Add(Me.Label10)
        Me.ResultsBox.Controls.Add(Me.Label27)
        Me.ResultsBox.Controls.Add(Me.Label28)
        Me.ResultsBox.Controls.Add(Me.Label29)
        Me.ResultsBox.Controls.Add(Me.Label1)
        Me.ResultsBox.Location = New System.Drawing.Point(49, 489)
        Me.ResultsBox.Name = "ResultsBox"
        Me.ResultsBox.Size = New System.Drawing.Size(298, 270)
        Me.ResultsBox.TabIndex = 412
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label17.Location = New System.Drawing.Point(12, 243)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(72, 15)
        Me.Label17.TabIndex = 64
        Me.Label17.Text = "After Spike:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label14.Location = New System.Drawing.Point(11, 222)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(73, 15)
        Me.Label14.TabIndex = 62
        Me.Label14.Text = "1 neighbors:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Location = New System.Drawing.Point(11, 201)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(74, 15)
        Me.Label7.TabIndex = 63
        Me.Label7.Text = "2 neighbors:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label15.Location = New System.Drawing.Point(11, 180)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(74, 15)
        Me.Label15.TabIndex = 61
        Me.Label15.Text = "3 neighbors:"
        '
        'Lblini
        '
        Me.Lblini.AutoSize = True
        Me.Lblini.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblini.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lblini.Location = New System.Drawing.Point(88, 55)
        Me.Lblini.Name = "Lblini"
        Me.Lblini.Size = New System.Drawing.Size(10, 15)
        Me.Lblini.TabIndex = 52
        Me.Lblini.Text = "-"
        '
        'Lblafter8
        '
        Me.Lblafter8.AutoSize = True
        Me.Lblafter8.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblafter8.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lblafter8.Location = New System.Drawing.Point(88, 76)
        Me.Lblafter8.Name = "Lblafter8"
        Me.Lblafter8.Size = New System.Drawing.Size(10, 15)
        Me.Lblafter8.TabIndex = 54
        Me.Lblafter8.Text = "-"
        '
        'Lblafter7
        '
        Me.Lblafter7.AutoSize = True
        Me.Lblafter7.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblafter7.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lblafter7.Location = New System.Drawing.Point(88, 97)
        Me.Lblafter7.Name = "Lblafter7"
        Me.Lblafter7.Size = New System.Drawing.Size(10, 15)
        Me.Lblafter7.TabIndex = 53
        Me.Lblafter7.Text = "-"
        Me.Lblafter7.Visible = False
        '
        'LblSpike
        '
        Me.LblSpike.AutoSize = True
        Me.LblSpike.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblSpike.ForeColor = System.Drawing.Color.GhostWhite
        Me.LblSpike.Location = New System.Drawing.Point(88, 244)
        Me.LblSpike.Name = "LblSpike"
        Me.LblSpike.Size = New System.Drawing.Size(10, 15)
        Me.LblSpike.TabIndex = 46
        Me.LblSpike.Text = "-"
        '
        'Lblafter1
        '
        Me.Lblafter1.AutoSize = True
        Me.Lblafter1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblafter1.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lblafter1.Location = New System.Drawing.Point(88, 223)
        Me.Lblafter1.Name = "Lblafter1"
        Me.Lblafter1.Size = New System.Drawing.Size(10, 15)
        Me.Lblafter1.TabIndex = 45
        Me.Lblafter1.Text = "-"
        '
        'Lblafter2
        '
        Me.Lblafter2.AutoSize = True
        Me.Lblafter2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblafter2.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lblafter2.Location = New System.Drawing.Point(88, 202)
        Me.Lblafter2.Name = "Lblafter2"
        Me.Lblafter2.Size = New System.Drawing.Size(10, 15)
        Me.Lblafter2.TabIndex = 47
        Me.Lblafter2.Text = "-"
        '
        'Lblafter3
        '
        Me.Lblafter3.AutoSize = True
        Me.Lblafter3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblafter3.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lblafter3.Location = New System.Drawing.Point(88, 181)
        Me.Lblafter3.Name = "Lblafter3"
        Me.Lblafter3.Size = New System.Drawing.Size(10, 15)
        Me.Lblafter3.TabIndex = 51
        Me.Lblafter3.Text = "-"
        '
        'Lblafter4
        '
        Me.Lblafter4.AutoSize = True
        Me.Lblafter4.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblafter4.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lblafter4.Location = New System.Drawing.Point(88, 160)
        Me.Lblafter4.Name = "Lblafter4"
        Me.Lblafter4.Size = New System.Drawing.Size(10, 15)
        Me.Lblafter4.TabIndex = 48
        Me.Lblafter4.Text = "-"
        '
        'Lblafter5
        '
        Me.Lblafter5.AutoSize = True
        Me.Lblafter5.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblafter5.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lblafter5.Location = New System.Drawing.Point(88, 139)
        Me.Lblafter5.Name = "Lblafter5"
        Me.Lblafter5.Size = New System.Drawing.Size(10, 15)
        Me.Lblafter5.TabIndex = 49
        Me.Lblafter5.Text = "-"
        '
        'Lblafter6
        '
        Me.Lblafter6.AutoSize = True
        Me.Lblafter6.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lblafter6.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lblafter6.Location = New System.Drawing.Point(88, 118)
        Me.Lblafter6.Name = "Lblafter6"
        Me.Lblafter6.Size = New System.Drawing.Size(10, 15)
        Me.Lblafter6.TabIndex = 50
        Me.Lblafter6.Text = "-"
        '
        'Labelavv
        '
        Me.Labelavv.AutoSize = True
        Me.Labelavv.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelavv.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Labelavv.Location = New System.Drawing.Point(11, 159)
        Me.Labelavv.Name = "Labelavv"
        Me.Labelavv.Size = New System.Drawing.Size(75, 15)
        Me.Labelavv.TabIndex = 60
        Me.Labelavv.Text = "4 neighbors:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label18.Location = New System.Drawing.Point(153, 26)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(103, 15)
        Me.Label18.TabIndex = 43
        Me.Label18.Text = "Corrected points:"
        Me.Label18.Visible = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label16.Location = New System.Drawing.Point(47, 26)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(99, 15)
        Me.Label16.TabIndex = 44
        Me.Label16.Text = "Indexation Rate:"
        Me.Label16.Visible = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label13.Location = New System.Drawing.Point(11, 138)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(74, 15)
        Me.Label13.TabIndex = 57
        Me.Label13.Text = "5 neighbors:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(11, 117)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(75, 15)
        Me.Label10.TabIndex = 56
        Me.Label10.Text = "6 neighbors:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label27.Location = New System.Drawing.Point(11, 96)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(74, 15)
        Me.Label27.TabIndex = 59
        Me.Label27.Text = "7 neighbors:"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label28.Location = New System.Drawing.Point(11, 75)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(75, 15)
        Me.Label28.TabIndex = 58
        Me.Label28.Text = "8 neighbors:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label29.Location = New System.Drawing.Point(43, 54)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(40, 15)
        Me.Label29.TabIndex = 55
        Me.Label29.Text = "initial:"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label1.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(296, 19)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "Results"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel1.BackgroundImage = My.Resources.Resources.fondsplash
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Btn_Small_Exit)
        Me.Panel1.Controls.Add(Me.Btn_Small_mini)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1332, 30)
        Me.Panel1.TabIndex = 384
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.PictureBox14)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Location = New System.Drawing.Point(1, -1)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(185, 30)
        Me.Panel2.TabIndex = 387
        '
        'PictureBox14
        '
        Me.PictureBox14.BackgroundImage = My.Resources.Resources.TORVATRO_bleublanc
        Me.PictureBox14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox14.Location = New System.Drawing.Point(7, 5)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(50, 20)
        Me.PictureBox14.TabIndex = 385
        Me.PictureBox14.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Candara", 11.25!)
        Me.Label3.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label3.Location = New System.Drawing.Point(59, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(117, 18)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "- Noise Reduction"
        '
        'Btn_Small_Exit
        '
        Me.Btn_Small_Exit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Small_Exit.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Small_Exit.BackgroundImage = My.Resources.Resources.cancel_circle_bleu
        Me.Btn_Small_Exit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Small_Exit.FlatAppearance.BorderSize = 0
        Me.Btn_Small_Exit.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Small_Exit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Small_Exit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Small_Exit.Location = New System.Drawing.Point(1304, 5)
        Me.Btn_Small_Exit.Name = "Btn_Small_Exit"
        Me.Btn_Small_Exit.Size = New System.Drawing.Size(17, 17)
        Me.Btn_Small_Exit.TabIndex = 109
        Me.Btn_Small_Exit.UseVisualStyleBackColor = False
        '
        'Btn_Small_mini
        '
        Me.Btn_Small_mini.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Small_mini.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Small_mini.BackgroundImage = My.Resources.Resources.circle_down_bleu
        Me.Btn_Small_mini.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Small_mini.FlatAppearance.BorderSize = 0
        Me.Btn_Small_mini.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Small_mini.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Small_mini.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Small_mini.Location = New System.Drawing.Point(1279, 5)
        Me.Btn_Small_mini.Name = "Btn_Small_mini"
        Me.Btn_Small_mini.Size = New System.Drawing.Size(17, 17)
        Me.Btn_Small_mini.TabIndex = 110
        Me.Btn_Small_mini.UseVisualStyleBackColor = False
        '
        'NSP_old
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1332, 771)
        Me.Controls.Add(Me.ResultsBox)
        Me.Controls.Add(Me.GB_trim)
        Me.Controls.Add(Me.GB_btn)
        Me.Controls.Add(Me.Panel19)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.TrackBar1)
        Me.Controls.Add(Me.Btnini)
        Me.Controls.Add(Me.Btn1)
        Me.Controls.Add(Me.Btn2)
        Me.Controls.Add(Me.Btn3)
        Me.Controls.Add(Me.Btn4)
        Me.Controls.Add(Me.Btn5)
        Me.Controls.Add(Me.Btn6)
        Me.Controls.Add(Me.Btn7)
        Me.Controls.Add(Me.Btn8)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panelim)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "NSP_old"
        Me.Text = "Noise Reduction"
        Me.Panelim.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        CType(Me.NUD_BCex, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_minneigh, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_StopNei, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_angletolspike, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDneig, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDspike, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_btn.ResumeLayout(False)
        Me.GB_btn.PerformLayout()
        Me.GB_trim.ResumeLayout(False)
        Me.GB_trim.PerformLayout()
        CType(Me.NUD_trim_Y2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_trim_Y1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_trim_X2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_trim_X1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResultsBox.ResumeLayout(False)
        Me.ResultsBox.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panelim As Panel
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Btn_Small_Exit As Button
    Friend WithEvents Btn_Small_mini As Button
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel7 As Panel
    Friend WithEvents TrackBar1 As TrackBar
    Friend WithEvents Btnini As Button
    Friend WithEvents Btn1 As Button
    Friend WithEvents Btn2 As Button
    Friend WithEvents Btn3 As Button
    Friend WithEvents Btn4 As Button
    Friend WithEvents Btn5 As Button
    Friend WithEvents Btn6 As Button
    Friend WithEvents Btn7 As Button
    Friend WithEvents Btn8 As Button
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripBtnZoomPlus As ToolStripButton
    Friend WithEvents ToolStripBtnZoomMoins As ToolStripButton
    Friend WithEvents ToolStripBtnResize As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents Panel19 As Panel
    Friend WithEvents CB_BCex As CheckBox
    Friend WithEvents NUD_BCex As NumericUpDown
    Friend WithEvents Label5 As Label
    Friend WithEvents NUD_minneigh As NumericUpDown
    Friend WithEvents Label22 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents NUD_StopNei As NumericUpDown
    Friend WithEvents NUD_angletolspike As NumericUpDown
    Friend WithEvents Label20 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents NUDneig As NumericUpDown
    Friend WithEvents NUDspike As NumericUpDown
    Friend WithEvents Label2 As Label
    Friend WithEvents btn_NSP As Button
    Friend WithEvents Label99 As Label
    Friend WithEvents GB_btn As Panel
    Friend WithEvents BtnAbort As Button
    Friend WithEvents Label8 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents btn_multi As Button
    Friend WithEvents BtnSaveMap As Button
    Friend WithEvents Label12 As Label
    Friend WithEvents GB_trim As Panel
    Friend WithEvents lbl_trimedarea As Label
    Friend WithEvents NUD_trim_Y2 As NumericUpDown
    Friend WithEvents NUD_trim_Y1 As NumericUpDown
    Friend WithEvents NUD_trim_X2 As NumericUpDown
    Friend WithEvents NUD_trim_X1 As NumericUpDown
    Friend WithEvents Label26 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents ResultsBox As Panel
    Friend WithEvents Label17 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Lblini As Label
    Friend WithEvents Lblafter8 As Label
    Friend WithEvents Lblafter7 As Label
    Friend WithEvents LblSpike As Label
    Friend WithEvents Lblafter1 As Label
    Friend WithEvents Lblafter2 As Label
    Friend WithEvents Lblafter3 As Label
    Friend WithEvents Lblafter4 As Label
    Friend WithEvents Lblafter5 As Label
    Friend WithEvents Lblafter6 As Label
    Friend WithEvents Labelavv As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents Panel2 As Panel
    Friend WithEvents PictureBox14 As PictureBox
    Friend WithEvents Label3 As Label
End Class
