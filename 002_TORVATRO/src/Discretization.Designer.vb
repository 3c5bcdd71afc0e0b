<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Discretization
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Discretization))
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.lbl_file_discret = New System.Windows.Forms.Label()
        Me.btn_load_discret = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btn_ref_bf12 = New System.Windows.Forms.Button()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.RB_random = New System.Windows.Forms.RadioButton()
        Me.NUD_random = New System.Windows.Forms.NumericUpDown()
        Me.RB_nbor = New System.Windows.Forms.RadioButton()
        Me.NUD_NbOr = New System.Windows.Forms.NumericUpDown()
        Me.lbl_nbor = New System.Windows.Forms.Label()
        Me.RB_Regul = New System.Windows.Forms.RadioButton()
        Me.NUD_PC_nbor = New System.Windows.Forms.NumericUpDown()
        Me.lbl_poidscst = New System.Windows.Forms.Label()
        Me.NUD_Regul = New System.Windows.Forms.NumericUpDown()
        Me.lbl_regul = New System.Windows.Forms.Label()
        Me.RB_AngRes = New System.Windows.Forms.RadioButton()
        Me.NUD_AngRes = New System.Windows.Forms.NumericUpDown()
        Me.lbl_angres = New System.Windows.Forms.Label()
        Me.RB_PoidsCst = New System.Windows.Forms.RadioButton()
        Me.NUD_PoidsCst = New System.Windows.Forms.NumericUpDown()
        Me.btn_discret = New System.Windows.Forms.Button()
        Me.CB_ascii = New System.Windows.Forms.CheckBox()
        Me.OpenFileDialog_discretization = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel3.SuspendLayout()
        CType(Me.NUD_random, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_NbOr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_PC_nbor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Regul, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_AngRes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_PoidsCst, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(737, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 347)
        Me.Panel4.TabIndex = 461
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 347)
        Me.Panel5.TabIndex = 462
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(1, 346)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(736, 1)
        Me.Panel6.TabIndex = 463
        '
        'lbl_file_discret
        '
        Me.lbl_file_discret.AutoSize = True
        Me.lbl_file_discret.BackColor = System.Drawing.Color.Transparent
        Me.lbl_file_discret.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_file_discret.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_file_discret.Location = New System.Drawing.Point(116, 23)
        Me.lbl_file_discret.Name = "lbl_file_discret"
        Me.lbl_file_discret.Size = New System.Drawing.Size(289, 15)
        Me.lbl_file_discret.TabIndex = 502
        Me.lbl_file_discret.Text = "Please load the data (*.h5atex, CLMN dataset type)"
        '
        'btn_load_discret
        '
        Me.btn_load_discret.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_load_discret.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btn_load_discret.FlatAppearance.BorderSize = 0
        Me.btn_load_discret.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_load_discret.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_load_discret.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_load_discret.Location = New System.Drawing.Point(15, 14)
        Me.btn_load_discret.Name = "btn_load_discret"
        Me.btn_load_discret.Size = New System.Drawing.Size(92, 31)
        Me.btn_load_discret.TabIndex = 503
        Me.btn_load_discret.Text = "Load Data"
        Me.btn_load_discret.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel3.Controls.Add(Me.Button4)
        Me.Panel3.Controls.Add(Me.Button3)
        Me.Panel3.Controls.Add(Me.Button2)
        Me.Panel3.Controls.Add(Me.Button1)
        Me.Panel3.Controls.Add(Me.btn_ref_bf12)
        Me.Panel3.Controls.Add(Me.Label27)
        Me.Panel3.Controls.Add(Me.RB_random)
        Me.Panel3.Controls.Add(Me.NUD_random)
        Me.Panel3.Controls.Add(Me.RB_nbor)
        Me.Panel3.Controls.Add(Me.NUD_NbOr)
        Me.Panel3.Controls.Add(Me.lbl_nbor)
        Me.Panel3.Controls.Add(Me.RB_Regul)
        Me.Panel3.Controls.Add(Me.NUD_PC_nbor)
        Me.Panel3.Controls.Add(Me.lbl_poidscst)
        Me.Panel3.Controls.Add(Me.NUD_Regul)
        Me.Panel3.Controls.Add(Me.lbl_regul)
        Me.Panel3.Controls.Add(Me.RB_AngRes)
        Me.Panel3.Controls.Add(Me.NUD_AngRes)
        Me.Panel3.Controls.Add(Me.lbl_angres)
        Me.Panel3.Controls.Add(Me.RB_PoidsCst)
        Me.Panel3.Controls.Add(Me.NUD_PoidsCst)
        Me.Panel3.Location = New System.Drawing.Point(15, 57)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(707, 238)
        Me.Panel3.TabIndex = 499
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Transparent
        Me.Button4.BackgroundImage = CType(resources.GetObject("Button4.BackgroundImage"), System.Drawing.Image)
        Me.Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button4.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Location = New System.Drawing.Point(421, 195)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(20, 20)
        Me.Button4.TabIndex = 504
        Me.ToolTip1.SetToolTip(Me.Button4, resources.GetString("Button4.ToolTip"))
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.BackgroundImage = CType(resources.GetObject("Button3.BackgroundImage"), System.Drawing.Image)
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Location = New System.Drawing.Point(400, 154)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(20, 20)
        Me.Button3.TabIndex = 504
        Me.ToolTip1.SetToolTip(Me.Button3, resources.GetString("Button3.ToolTip"))
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = CType(resources.GetObject("Button2.BackgroundImage"), System.Drawing.Image)
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Location = New System.Drawing.Point(291, 113)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(20, 20)
        Me.Button2.TabIndex = 504
        Me.ToolTip1.SetToolTip(Me.Button2, resources.GetString("Button2.ToolTip"))
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = CType(resources.GetObject("Button1.BackgroundImage"), System.Drawing.Image)
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(287, 72)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(20, 20)
        Me.Button1.TabIndex = 504
        Me.ToolTip1.SetToolTip(Me.Button1, resources.GetString("Button1.ToolTip"))
        Me.Button1.UseVisualStyleBackColor = False
        '
        'btn_ref_bf12
        '
        Me.btn_ref_bf12.BackColor = System.Drawing.Color.Transparent
        Me.btn_ref_bf12.BackgroundImage = CType(resources.GetObject("btn_ref_bf12.BackgroundImage"), System.Drawing.Image)
        Me.btn_ref_bf12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_ref_bf12.FlatAppearance.BorderSize = 0
        Me.btn_ref_bf12.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_ref_bf12.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_ref_bf12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ref_bf12.Location = New System.Drawing.Point(381, 31)
        Me.btn_ref_bf12.Name = "btn_ref_bf12"
        Me.btn_ref_bf12.Size = New System.Drawing.Size(20, 20)
        Me.btn_ref_bf12.TabIndex = 504
        Me.ToolTip1.SetToolTip(Me.btn_ref_bf12, resources.GetString("btn_ref_bf12.ToolTip"))
        Me.btn_ref_bf12.UseVisualStyleBackColor = False
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label27.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label27.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label27.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label27.Location = New System.Drawing.Point(0, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(707, 19)
        Me.Label27.TabIndex = 42
        Me.Label27.Text = "Discretization Methods"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RB_random
        '
        Me.RB_random.AutoSize = True
        Me.RB_random.Checked = True
        Me.RB_random.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_random.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_random.Location = New System.Drawing.Point(10, 32)
        Me.RB_random.Name = "RB_random"
        Me.RB_random.Size = New System.Drawing.Size(286, 19)
        Me.RB_random.TabIndex = 477
        Me.RB_random.TabStop = True
        Me.RB_random.Text = "Random Distribution -  Number of Orientations:"
        Me.ToolTip1.SetToolTip(Me.RB_random, resources.GetString("RB_random.ToolTip"))
        Me.RB_random.UseVisualStyleBackColor = True
        '
        'NUD_random
        '
        Me.NUD_random.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_random.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_random.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_random.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_random.Location = New System.Drawing.Point(302, 31)
        Me.NUD_random.Maximum = New Decimal(New Integer() {200000, 0, 0, 0})
        Me.NUD_random.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_random.Name = "NUD_random"
        Me.NUD_random.Size = New System.Drawing.Size(73, 20)
        Me.NUD_random.TabIndex = 478
        Me.NUD_random.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_random, resources.GetString("NUD_random.ToolTip"))
        Me.NUD_random.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'RB_nbor
        '
        Me.RB_nbor.AutoSize = True
        Me.RB_nbor.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_nbor.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_nbor.Location = New System.Drawing.Point(10, 73)
        Me.RB_nbor.Name = "RB_nbor"
        Me.RB_nbor.Size = New System.Drawing.Size(193, 19)
        Me.RB_nbor.TabIndex = 465
        Me.RB_nbor.Text = "Fixed Number of Orientations:"
        Me.ToolTip1.SetToolTip(Me.RB_nbor, resources.GetString("RB_nbor.ToolTip"))
        Me.RB_nbor.UseVisualStyleBackColor = True
        '
        'NUD_NbOr
        '
        Me.NUD_NbOr.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_NbOr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_NbOr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_NbOr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_NbOr.Location = New System.Drawing.Point(206, 72)
        Me.NUD_NbOr.Maximum = New Decimal(New Integer() {200000, 0, 0, 0})
        Me.NUD_NbOr.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_NbOr.Name = "NUD_NbOr"
        Me.NUD_NbOr.Size = New System.Drawing.Size(75, 20)
        Me.NUD_NbOr.TabIndex = 461
        Me.NUD_NbOr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_NbOr, resources.GetString("NUD_NbOr.ToolTip"))
        Me.NUD_NbOr.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'lbl_nbor
        '
        Me.lbl_nbor.AutoSize = True
        Me.lbl_nbor.BackColor = System.Drawing.Color.Transparent
        Me.lbl_nbor.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_nbor.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_nbor.Location = New System.Drawing.Point(316, 75)
        Me.lbl_nbor.Name = "lbl_nbor"
        Me.lbl_nbor.Size = New System.Drawing.Size(37, 15)
        Me.lbl_nbor.TabIndex = 472
        Me.lbl_nbor.Text = "angle"
        '
        'RB_Regul
        '
        Me.RB_Regul.AutoSize = True
        Me.RB_Regul.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Regul.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Regul.Location = New System.Drawing.Point(10, 114)
        Me.RB_Regul.Name = "RB_Regul"
        Me.RB_Regul.Size = New System.Drawing.Size(227, 19)
        Me.RB_Regul.TabIndex = 468
        Me.RB_Regul.Text = "Regular Grid - Angular Resolution (°):"
        Me.ToolTip1.SetToolTip(Me.RB_Regul, resources.GetString("RB_Regul.ToolTip"))
        Me.RB_Regul.UseVisualStyleBackColor = True
        '
        'NUD_PC_nbor
        '
        Me.NUD_PC_nbor.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_PC_nbor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_PC_nbor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_PC_nbor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_PC_nbor.Location = New System.Drawing.Point(322, 195)
        Me.NUD_PC_nbor.Maximum = New Decimal(New Integer() {200000, 0, 0, 0})
        Me.NUD_PC_nbor.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_PC_nbor.Name = "NUD_PC_nbor"
        Me.NUD_PC_nbor.Size = New System.Drawing.Size(92, 20)
        Me.NUD_PC_nbor.TabIndex = 476
        Me.NUD_PC_nbor.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_PC_nbor, resources.GetString("NUD_PC_nbor.ToolTip"))
        Me.NUD_PC_nbor.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'lbl_poidscst
        '
        Me.lbl_poidscst.AutoSize = True
        Me.lbl_poidscst.BackColor = System.Drawing.Color.Transparent
        Me.lbl_poidscst.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_poidscst.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_poidscst.Location = New System.Drawing.Point(448, 198)
        Me.lbl_poidscst.Name = "lbl_poidscst"
        Me.lbl_poidscst.Size = New System.Drawing.Size(41, 15)
        Me.lbl_poidscst.TabIndex = 475
        Me.lbl_poidscst.Text = "points"
        Me.lbl_poidscst.Visible = False
        '
        'NUD_Regul
        '
        Me.NUD_Regul.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Regul.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Regul.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Regul.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Regul.Location = New System.Drawing.Point(243, 113)
        Me.NUD_Regul.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_Regul.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_Regul.Name = "NUD_Regul"
        Me.NUD_Regul.Size = New System.Drawing.Size(41, 20)
        Me.NUD_Regul.TabIndex = 469
        Me.NUD_Regul.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_Regul, resources.GetString("NUD_Regul.ToolTip"))
        Me.NUD_Regul.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'lbl_regul
        '
        Me.lbl_regul.AutoSize = True
        Me.lbl_regul.BackColor = System.Drawing.Color.Transparent
        Me.lbl_regul.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_regul.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_regul.Location = New System.Drawing.Point(319, 116)
        Me.lbl_regul.Name = "lbl_regul"
        Me.lbl_regul.Size = New System.Drawing.Size(41, 15)
        Me.lbl_regul.TabIndex = 474
        Me.lbl_regul.Text = "points"
        '
        'RB_AngRes
        '
        Me.RB_AngRes.AutoSize = True
        Me.RB_AngRes.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_AngRes.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_AngRes.Location = New System.Drawing.Point(10, 155)
        Me.RB_AngRes.Name = "RB_AngRes"
        Me.RB_AngRes.Size = New System.Drawing.Size(336, 19)
        Me.RB_AngRes.TabIndex = 466
        Me.RB_AngRes.Text = "Random Distribution - Minimum Disorientation Angle (°):"
        Me.ToolTip1.SetToolTip(Me.RB_AngRes, resources.GetString("RB_AngRes.ToolTip"))
        Me.RB_AngRes.UseVisualStyleBackColor = True
        '
        'NUD_AngRes
        '
        Me.NUD_AngRes.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_AngRes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_AngRes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_AngRes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_AngRes.Location = New System.Drawing.Point(352, 154)
        Me.NUD_AngRes.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_AngRes.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_AngRes.Name = "NUD_AngRes"
        Me.NUD_AngRes.Size = New System.Drawing.Size(41, 20)
        Me.NUD_AngRes.TabIndex = 467
        Me.NUD_AngRes.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_AngRes, resources.GetString("NUD_AngRes.ToolTip"))
        Me.NUD_AngRes.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'lbl_angres
        '
        Me.lbl_angres.AutoSize = True
        Me.lbl_angres.BackColor = System.Drawing.Color.Transparent
        Me.lbl_angres.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_angres.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_angres.Location = New System.Drawing.Point(427, 157)
        Me.lbl_angres.Name = "lbl_angres"
        Me.lbl_angres.Size = New System.Drawing.Size(41, 15)
        Me.lbl_angres.TabIndex = 473
        Me.lbl_angres.Text = "points"
        '
        'RB_PoidsCst
        '
        Me.RB_PoidsCst.AutoSize = True
        Me.RB_PoidsCst.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_PoidsCst.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_PoidsCst.Location = New System.Drawing.Point(10, 196)
        Me.RB_PoidsCst.Name = "RB_PoidsCst"
        Me.RB_PoidsCst.Size = New System.Drawing.Size(251, 19)
        Me.RB_PoidsCst.TabIndex = 470
        Me.RB_PoidsCst.Text = "Constant Weight - Angular Resolution (°):"
        Me.ToolTip1.SetToolTip(Me.RB_PoidsCst, resources.GetString("RB_PoidsCst.ToolTip"))
        Me.RB_PoidsCst.UseVisualStyleBackColor = True
        '
        'NUD_PoidsCst
        '
        Me.NUD_PoidsCst.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_PoidsCst.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_PoidsCst.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_PoidsCst.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_PoidsCst.Location = New System.Drawing.Point(275, 195)
        Me.NUD_PoidsCst.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.NUD_PoidsCst.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_PoidsCst.Name = "NUD_PoidsCst"
        Me.NUD_PoidsCst.Size = New System.Drawing.Size(41, 20)
        Me.NUD_PoidsCst.TabIndex = 471
        Me.NUD_PoidsCst.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip1.SetToolTip(Me.NUD_PoidsCst, resources.GetString("NUD_PoidsCst.ToolTip"))
        Me.NUD_PoidsCst.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'btn_discret
        '
        Me.btn_discret.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_discret.FlatAppearance.BorderSize = 0
        Me.btn_discret.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_discret.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_discret.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_discret.Location = New System.Drawing.Point(185, 304)
        Me.btn_discret.Name = "btn_discret"
        Me.btn_discret.Size = New System.Drawing.Size(537, 33)
        Me.btn_discret.TabIndex = 500
        Me.btn_discret.Text = "Run Discretization"
        Me.btn_discret.UseVisualStyleBackColor = False
        '
        'CB_ascii
        '
        Me.CB_ascii.AutoSize = True
        Me.CB_ascii.Checked = True
        Me.CB_ascii.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_ascii.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_ascii.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_ascii.Location = New System.Drawing.Point(25, 312)
        Me.CB_ascii.Name = "CB_ascii"
        Me.CB_ascii.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_ascii.Size = New System.Drawing.Size(152, 19)
        Me.CB_ascii.TabIndex = 501
        Me.CB_ascii.Text = "Create also a ASCII file "
        Me.CB_ascii.UseVisualStyleBackColor = True
        '
        'OpenFileDialog_discretization
        '
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 20000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        '
        'Discretization
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(738, 347)
        Me.Controls.Add(Me.lbl_file_discret)
        Me.Controls.Add(Me.btn_load_discret)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.btn_discret)
        Me.Controls.Add(Me.CB_ascii)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Discretization"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "- Textures Discretization"
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.NUD_random, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_NbOr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_PC_nbor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Regul, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_AngRes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_PoidsCst, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents lbl_file_discret As Label
    Friend WithEvents btn_load_discret As Button
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label27 As Label
    Friend WithEvents RB_random As RadioButton
    Friend WithEvents NUD_random As NumericUpDown
    Friend WithEvents RB_nbor As RadioButton
    Friend WithEvents NUD_NbOr As NumericUpDown
    Friend WithEvents lbl_nbor As Label
    Friend WithEvents RB_Regul As RadioButton
    Friend WithEvents NUD_PC_nbor As NumericUpDown
    Friend WithEvents lbl_poidscst As Label
    Friend WithEvents NUD_Regul As NumericUpDown
    Friend WithEvents lbl_regul As Label
    Friend WithEvents RB_AngRes As RadioButton
    Friend WithEvents NUD_AngRes As NumericUpDown
    Friend WithEvents lbl_angres As Label
    Friend WithEvents RB_PoidsCst As RadioButton
    Friend WithEvents NUD_PoidsCst As NumericUpDown
    Friend WithEvents btn_discret As Button
    Friend WithEvents CB_ascii As CheckBox
    Friend WithEvents OpenFileDialog_discretization As OpenFileDialog
    Friend WithEvents Button4 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents btn_ref_bf12 As Button
    Friend WithEvents ToolTip1 As ToolTip
End Class
