Partial Class Lattice3D
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Lattice3D))
        Me.ElementHost1 = New System.Windows.Forms.Integration.ElementHost()
        Me.UserControl11 = New WpfControlLibrary3D.HostingWpfUserControlInWf.UserControl1()
        Me.CB_showarrete = New System.Windows.Forms.CheckBox()
        Me.CB_showface = New System.Windows.Forms.CheckBox()
        Me.lblEuler = New System.Windows.Forms.Label()
        Me.lblPosition = New System.Windows.Forms.Label()
        Me.lblBS = New System.Windows.Forms.Label()
        Me.lblBC = New System.Windows.Forms.Label()
        Me.lblMAD = New System.Windows.Forms.Label()
        Me.lblPhase = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TrB_Zoom = New System.Windows.Forms.TrackBar()
        Me.TrB_Theta = New System.Windows.Forms.TrackBar()
        Me.TrB_Alpha = New System.Windows.Forms.TrackBar()
        Me.lbl_info = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.ComboBoxColoringProj = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.lbl_miller = New System.Windows.Forms.Label()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.CB_ShowAtoms = New System.Windows.Forms.CheckBox()
        Me.NUD_Atom_Transparency = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.NUD_Taille_Atome = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.CmB_Draw_Quality = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.NUD_Edges_Size = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CB_Maille_Multiple = New System.Windows.Forms.CheckBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        CType(Me.TrB_Zoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrB_Theta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrB_Alpha, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel17.SuspendLayout()
        CType(Me.NUD_Atom_Transparency, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Taille_Atome, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Edges_Size, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ElementHost1
        '
        Me.ElementHost1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ElementHost1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ElementHost1.Location = New System.Drawing.Point(317, -45)
        Me.ElementHost1.Name = "ElementHost1"
        Me.ElementHost1.Size = New System.Drawing.Size(584, 536)
        Me.ElementHost1.TabIndex = 97
        Me.ElementHost1.Text = "ElementHost1"
        Me.ElementHost1.Child = Me.UserControl11
        '
        'CB_showarrete
        '
        Me.CB_showarrete.AutoSize = True
        Me.CB_showarrete.BackColor = System.Drawing.Color.Transparent
        Me.CB_showarrete.Checked = True
        Me.CB_showarrete.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_showarrete.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_showarrete.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_showarrete.Location = New System.Drawing.Point(39, 55)
        Me.CB_showarrete.Name = "CB_showarrete"
        Me.CB_showarrete.Size = New System.Drawing.Size(103, 22)
        Me.CB_showarrete.TabIndex = 133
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
        Me.CB_showface.Location = New System.Drawing.Point(39, 30)
        Me.CB_showface.Name = "CB_showface"
        Me.CB_showface.Size = New System.Drawing.Size(100, 22)
        Me.CB_showface.TabIndex = 132
        Me.CB_showface.Text = "Show Faces"
        Me.CB_showface.UseVisualStyleBackColor = False
        '
        'lblEuler
        '
        Me.lblEuler.AutoSize = True
        Me.lblEuler.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEuler.ForeColor = System.Drawing.Color.GhostWhite
        Me.lblEuler.Location = New System.Drawing.Point(11, 169)
        Me.lblEuler.Name = "lblEuler"
        Me.lblEuler.Size = New System.Drawing.Size(94, 19)
        Me.lblEuler.TabIndex = 131
        Me.lblEuler.Text = "Euler Angles"
        '
        'lblPosition
        '
        Me.lblPosition.AutoSize = True
        Me.lblPosition.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPosition.ForeColor = System.Drawing.Color.GhostWhite
        Me.lblPosition.Location = New System.Drawing.Point(11, 141)
        Me.lblPosition.Name = "lblPosition"
        Me.lblPosition.Size = New System.Drawing.Size(69, 19)
        Me.lblPosition.TabIndex = 129
        Me.lblPosition.Text = "X = - , Y = "
        '
        'lblBS
        '
        Me.lblBS.AutoSize = True
        Me.lblBS.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBS.ForeColor = System.Drawing.Color.GhostWhite
        Me.lblBS.Location = New System.Drawing.Point(11, 85)
        Me.lblBS.Name = "lblBS"
        Me.lblBS.Size = New System.Drawing.Size(57, 19)
        Me.lblBS.TabIndex = 130
        Me.lblBS.Text = "BS: 333"
        '
        'lblBC
        '
        Me.lblBC.AutoSize = True
        Me.lblBC.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBC.ForeColor = System.Drawing.Color.GhostWhite
        Me.lblBC.Location = New System.Drawing.Point(11, 57)
        Me.lblBC.Name = "lblBC"
        Me.lblBC.Size = New System.Drawing.Size(58, 19)
        Me.lblBC.TabIndex = 128
        Me.lblBC.Text = "BC: 333"
        '
        'lblMAD
        '
        Me.lblMAD.AutoSize = True
        Me.lblMAD.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMAD.ForeColor = System.Drawing.Color.GhostWhite
        Me.lblMAD.Location = New System.Drawing.Point(11, 113)
        Me.lblMAD.Name = "lblMAD"
        Me.lblMAD.Size = New System.Drawing.Size(99, 19)
        Me.lblMAD.TabIndex = 126
        Me.lblMAD.Text = "MAD: 12.2345"
        '
        'lblPhase
        '
        Me.lblPhase.AutoSize = True
        Me.lblPhase.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhase.ForeColor = System.Drawing.Color.GhostWhite
        Me.lblPhase.Location = New System.Drawing.Point(11, 29)
        Me.lblPhase.Name = "lblPhase"
        Me.lblPhase.Size = New System.Drawing.Size(72, 19)
        Me.lblPhase.TabIndex = 127
        Me.lblPhase.Text = "Phase: 10"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label3.Location = New System.Drawing.Point(869, 554)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(20, 20)
        Me.Label3.TabIndex = 135
        Me.Label3.Text = "Z"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label2.Location = New System.Drawing.Point(848, 554)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(21, 20)
        Me.Label2.TabIndex = 137
        Me.Label2.Text = "Y"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(826, 554)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(21, 20)
        Me.Label1.TabIndex = 136
        Me.Label1.Text = "X"
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label7.Location = New System.Drawing.Point(938, 38)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(39, 15)
        Me.Label7.TabIndex = 141
        Me.Label7.Text = "Zoom"
        '
        'TrB_Zoom
        '
        Me.TrB_Zoom.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrB_Zoom.LargeChange = 25
        Me.TrB_Zoom.Location = New System.Drawing.Point(946, 56)
        Me.TrB_Zoom.Maximum = 100
        Me.TrB_Zoom.Name = "TrB_Zoom"
        Me.TrB_Zoom.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TrB_Zoom.Size = New System.Drawing.Size(45, 232)
        Me.TrB_Zoom.SmallChange = 10
        Me.TrB_Zoom.TabIndex = 140
        Me.TrB_Zoom.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrB_Zoom.Value = 60
        '
        'TrB_Theta
        '
        Me.TrB_Theta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrB_Theta.LargeChange = 10
        Me.TrB_Theta.Location = New System.Drawing.Point(317, 505)
        Me.TrB_Theta.Maximum = 360
        Me.TrB_Theta.Name = "TrB_Theta"
        Me.TrB_Theta.Size = New System.Drawing.Size(584, 45)
        Me.TrB_Theta.SmallChange = 5
        Me.TrB_Theta.TabIndex = 139
        Me.TrB_Theta.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrB_Theta.Value = 45
        '
        'TrB_Alpha
        '
        Me.TrB_Alpha.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrB_Alpha.LargeChange = 10
        Me.TrB_Alpha.Location = New System.Drawing.Point(910, 36)
        Me.TrB_Alpha.Maximum = 90
        Me.TrB_Alpha.Name = "TrB_Alpha"
        Me.TrB_Alpha.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TrB_Alpha.Size = New System.Drawing.Size(45, 486)
        Me.TrB_Alpha.SmallChange = 5
        Me.TrB_Alpha.TabIndex = 138
        Me.TrB_Alpha.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrB_Alpha.Value = 45
        '
        'lbl_info
        '
        Me.lbl_info.AutoSize = True
        Me.lbl_info.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_info.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_info.Location = New System.Drawing.Point(319, 555)
        Me.lbl_info.Name = "lbl_info"
        Me.lbl_info.Size = New System.Drawing.Size(453, 16)
        Me.lbl_info.TabIndex = 134
        Me.lbl_info.Text = "Right click on a point on the map to save a png file of the unit cell"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 589)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(987, 1)
        Me.Panel4.TabIndex = 391
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 589)
        Me.Panel5.TabIndex = 393
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(1, 588)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(986, 1)
        Me.Panel6.TabIndex = 394
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel7.Location = New System.Drawing.Point(986, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1, 588)
        Me.Panel7.TabIndex = 395
        '
        'ComboBoxColoringProj
        '
        Me.ComboBoxColoringProj.BackColor = System.Drawing.Color.DodgerBlue
        Me.ComboBoxColoringProj.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxColoringProj.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxColoringProj.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ComboBoxColoringProj.FormattingEnabled = True
        Me.ComboBoxColoringProj.Items.AddRange(New Object() {"Current Map", "Custom Color..."})
        Me.ComboBoxColoringProj.Location = New System.Drawing.Point(132, 185)
        Me.ComboBoxColoringProj.Name = "ComboBoxColoringProj"
        Me.ComboBoxColoringProj.Size = New System.Drawing.Size(108, 21)
        Me.ComboBoxColoringProj.TabIndex = 397
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label15.Location = New System.Drawing.Point(49, 186)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(76, 18)
        Me.Label15.TabIndex = 396
        Me.Label15.Text = "Color With:"
        '
        'lbl_miller
        '
        Me.lbl_miller.AutoSize = True
        Me.lbl_miller.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_miller.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_miller.Location = New System.Drawing.Point(11, 197)
        Me.lbl_miller.Name = "lbl_miller"
        Me.lbl_miller.Size = New System.Drawing.Size(97, 19)
        Me.lbl_miller.TabIndex = 398
        Me.lbl_miller.Text = "Miller indices"
        '
        'Panel17
        '
        Me.Panel17.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel17.Controls.Add(Me.CB_ShowAtoms)
        Me.Panel17.Controls.Add(Me.NUD_Atom_Transparency)
        Me.Panel17.Controls.Add(Me.Label14)
        Me.Panel17.Controls.Add(Me.ComboBoxColoringProj)
        Me.Panel17.Controls.Add(Me.Label15)
        Me.Panel17.Controls.Add(Me.Label80)
        Me.Panel17.Controls.Add(Me.NUD_Taille_Atome)
        Me.Panel17.Controls.Add(Me.Label10)
        Me.Panel17.Controls.Add(Me.Button2)
        Me.Panel17.Controls.Add(Me.CmB_Draw_Quality)
        Me.Panel17.Controls.Add(Me.Label11)
        Me.Panel17.Controls.Add(Me.NUD_Edges_Size)
        Me.Panel17.Controls.Add(Me.Label12)
        Me.Panel17.Controls.Add(Me.CB_Maille_Multiple)
        Me.Panel17.Controls.Add(Me.CB_showface)
        Me.Panel17.Controls.Add(Me.CB_showarrete)
        Me.Panel17.Location = New System.Drawing.Point(5, 270)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(307, 229)
        Me.Panel17.TabIndex = 555
        '
        'CB_ShowAtoms
        '
        Me.CB_ShowAtoms.AutoSize = True
        Me.CB_ShowAtoms.BackColor = System.Drawing.Color.Transparent
        Me.CB_ShowAtoms.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_ShowAtoms.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_ShowAtoms.Location = New System.Drawing.Point(161, 30)
        Me.CB_ShowAtoms.Name = "CB_ShowAtoms"
        Me.CB_ShowAtoms.Size = New System.Drawing.Size(105, 22)
        Me.CB_ShowAtoms.TabIndex = 554
        Me.CB_ShowAtoms.Text = "Show Atoms"
        Me.CB_ShowAtoms.UseVisualStyleBackColor = False
        '
        'NUD_Atom_Transparency
        '
        Me.NUD_Atom_Transparency.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Atom_Transparency.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Atom_Transparency.DecimalPlaces = 2
        Me.NUD_Atom_Transparency.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Atom_Transparency.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Atom_Transparency.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_Atom_Transparency.Location = New System.Drawing.Point(132, 161)
        Me.NUD_Atom_Transparency.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Atom_Transparency.Name = "NUD_Atom_Transparency"
        Me.NUD_Atom_Transparency.Size = New System.Drawing.Size(108, 20)
        Me.NUD_Atom_Transparency.TabIndex = 552
        Me.NUD_Atom_Transparency.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label14.Location = New System.Drawing.Point(36, 162)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(89, 18)
        Me.Label14.TabIndex = 553
        Me.Label14.Text = "Tranparency:"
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
        Me.Label80.Size = New System.Drawing.Size(307, 19)
        Me.Label80.TabIndex = 42
        Me.Label80.Text = "Drawing Options"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUD_Taille_Atome
        '
        Me.NUD_Taille_Atome.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Taille_Atome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Taille_Atome.DecimalPlaces = 2
        Me.NUD_Taille_Atome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Taille_Atome.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Taille_Atome.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_Taille_Atome.Location = New System.Drawing.Point(132, 112)
        Me.NUD_Taille_Atome.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_Taille_Atome.Name = "NUD_Taille_Atome"
        Me.NUD_Taille_Atome.Size = New System.Drawing.Size(108, 20)
        Me.NUD_Taille_Atome.TabIndex = 523
        Me.NUD_Taille_Atome.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Taille_Atome.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(52, 113)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(73, 18)
        Me.Label10.TabIndex = 524
        Me.Label10.Text = "Atom size:"
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button2.Location = New System.Drawing.Point(281, 472)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(94, 24)
        Me.Button2.TabIndex = 551
        Me.Button2.Text = "Add Atom"
        Me.Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button2.UseVisualStyleBackColor = False
        '
        'CmB_Draw_Quality
        '
        Me.CmB_Draw_Quality.BackColor = System.Drawing.Color.DodgerBlue
        Me.CmB_Draw_Quality.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmB_Draw_Quality.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmB_Draw_Quality.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CmB_Draw_Quality.FormattingEnabled = True
        Me.CmB_Draw_Quality.Items.AddRange(New Object() {"Low", "Medium", "High"})
        Me.CmB_Draw_Quality.Location = New System.Drawing.Point(132, 136)
        Me.CmB_Draw_Quality.Name = "CmB_Draw_Quality"
        Me.CmB_Draw_Quality.Size = New System.Drawing.Size(108, 21)
        Me.CmB_Draw_Quality.TabIndex = 525
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label11.Location = New System.Drawing.Point(36, 137)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(89, 18)
        Me.Label11.TabIndex = 526
        Me.Label11.Text = "Draw quality:"
        '
        'NUD_Edges_Size
        '
        Me.NUD_Edges_Size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Edges_Size.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Edges_Size.DecimalPlaces = 2
        Me.NUD_Edges_Size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Edges_Size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Edges_Size.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_Edges_Size.Location = New System.Drawing.Point(132, 88)
        Me.NUD_Edges_Size.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_Edges_Size.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_Edges_Size.Name = "NUD_Edges_Size"
        Me.NUD_Edges_Size.Size = New System.Drawing.Size(108, 20)
        Me.NUD_Edges_Size.TabIndex = 527
        Me.NUD_Edges_Size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Edges_Size.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.Location = New System.Drawing.Point(54, 89)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(71, 18)
        Me.Label12.TabIndex = 528
        Me.Label12.Text = "Edge size:"
        '
        'CB_Maille_Multiple
        '
        Me.CB_Maille_Multiple.AutoSize = True
        Me.CB_Maille_Multiple.BackColor = System.Drawing.Color.Transparent
        Me.CB_Maille_Multiple.Checked = True
        Me.CB_Maille_Multiple.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Maille_Multiple.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Maille_Multiple.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Maille_Multiple.Location = New System.Drawing.Point(161, 55)
        Me.CB_Maille_Multiple.Name = "CB_Maille_Multiple"
        Me.CB_Maille_Multiple.Size = New System.Drawing.Size(89, 22)
        Me.CB_Maille_Multiple.TabIndex = 529
        Me.CB_Maille_Multiple.Text = "Multi cells"
        Me.CB_Maille_Multiple.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.Button1)
        Me.Panel3.Controls.Add(Me.lbl_miller)
        Me.Panel3.Controls.Add(Me.lblPhase)
        Me.Panel3.Controls.Add(Me.lblBC)
        Me.Panel3.Controls.Add(Me.lblBS)
        Me.Panel3.Controls.Add(Me.lblMAD)
        Me.Panel3.Controls.Add(Me.lblPosition)
        Me.Panel3.Controls.Add(Me.lblEuler)
        Me.Panel3.Location = New System.Drawing.Point(5, 9)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(307, 255)
        Me.Panel3.TabIndex = 556
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label8.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label8.Location = New System.Drawing.Point(0, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(307, 19)
        Me.Label8.TabIndex = 42
        Me.Label8.Text = "Pixel Info"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button1.Location = New System.Drawing.Point(281, 472)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(94, 24)
        Me.Button1.TabIndex = 551
        Me.Button1.Text = "Add Atom"
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Lattice3D
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(987, 590)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel17)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TrB_Zoom)
        Me.Controls.Add(Me.TrB_Theta)
        Me.Controls.Add(Me.TrB_Alpha)
        Me.Controls.Add(Me.lbl_info)
        Me.Controls.Add(Me.ElementHost1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Lattice3D"
        Me.Text = "- Lattice Orientation"
        CType(Me.TrB_Zoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrB_Theta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrB_Alpha, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        CType(Me.NUD_Atom_Transparency, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Taille_Atome, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Edges_Size, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
