<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Simulations_Textures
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Simulations_Textures))
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TP_PF = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btn_default = New System.Windows.Forms.Button()
        Me.Btn_save = New System.Windows.Forms.Button()
        Me.TB_slipsystems = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TB_vel00 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TB_vel01 = New System.Windows.Forms.TextBox()
        Me.TB_vel11 = New System.Windows.Forms.TextBox()
        Me.TB_vel21 = New System.Windows.Forms.TextBox()
        Me.TB_vel02 = New System.Windows.Forms.TextBox()
        Me.TB_vel10 = New System.Windows.Forms.TextBox()
        Me.TB_vel20 = New System.Windows.Forms.TextBox()
        Me.TB_vel22 = New System.Windows.Forms.TextBox()
        Me.TB_vel12 = New System.Windows.Forms.TextBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RB_Shape_Spher = New System.Windows.Forms.RadioButton()
        Me.RB_Shape_Ellip = New System.Windows.Forms.RadioButton()
        Me.RB_Sachs = New System.Windows.Forms.RadioButton()
        Me.NUD_NbOr = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TB_SRS = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TB_EqvM = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NUD_nbincrem = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.RB_Taylor = New System.Windows.Forms.RadioButton()
        Me.RB_VPSC = New System.Windows.Forms.RadioButton()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TP_Level = New System.Windows.Forms.TabPage()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabControl1.SuspendLayout()
        Me.TP_PF.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NUD_NbOr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_nbincrem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TP_Level.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(1171, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 615)
        Me.Panel4.TabIndex = 393
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 614)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1171, 1)
        Me.Panel3.TabIndex = 395
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 614)
        Me.Panel5.TabIndex = 396
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TP_PF)
        Me.TabControl1.Controls.Add(Me.TP_Level)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.ItemSize = New System.Drawing.Size(72, 21)
        Me.TabControl1.Location = New System.Drawing.Point(9, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = New System.Drawing.Point(0, 0)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1152, 569)
        Me.TabControl1.TabIndex = 457
        '
        'TP_PF
        '
        Me.TP_PF.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TP_PF.Controls.Add(Me.GroupBox3)
        Me.TP_PF.Controls.Add(Me.GroupBox2)
        Me.TP_PF.Controls.Add(Me.GroupBox1)
        Me.TP_PF.Controls.Add(Me.TextBox1)
        Me.TP_PF.Controls.Add(Me.Label14)
        Me.TP_PF.Location = New System.Drawing.Point(4, 25)
        Me.TP_PF.Name = "TP_PF"
        Me.TP_PF.Padding = New System.Windows.Forms.Padding(3)
        Me.TP_PF.Size = New System.Drawing.Size(1144, 540)
        Me.TP_PF.TabIndex = 0
        Me.TP_PF.Text = "VPSC"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.btn_default)
        Me.GroupBox3.Controls.Add(Me.Btn_save)
        Me.GroupBox3.Controls.Add(Me.TB_slipsystems)
        Me.GroupBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox3.ForeColor = System.Drawing.Color.GhostWhite
        Me.GroupBox3.Location = New System.Drawing.Point(776, 119)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(283, 368)
        Me.GroupBox3.TabIndex = 437
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = " Materials"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(42, 18)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(124, 15)
        Me.Label5.TabIndex = 280
        Me.Label5.Text = "Slip System Families:"
        '
        'btn_default
        '
        Me.btn_default.ForeColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.btn_default.Location = New System.Drawing.Point(145, 338)
        Me.btn_default.Name = "btn_default"
        Me.btn_default.Size = New System.Drawing.Size(76, 27)
        Me.btn_default.TabIndex = 279
        Me.btn_default.Text = "Default"
        Me.btn_default.UseVisualStyleBackColor = True
        '
        'Btn_save
        '
        Me.Btn_save.ForeColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.Btn_save.Location = New System.Drawing.Point(63, 338)
        Me.Btn_save.Name = "Btn_save"
        Me.Btn_save.Size = New System.Drawing.Size(76, 27)
        Me.Btn_save.TabIndex = 278
        Me.Btn_save.Text = "Save"
        Me.Btn_save.UseVisualStyleBackColor = True
        Me.Btn_save.Visible = False
        '
        'TB_slipsystems
        '
        Me.TB_slipsystems.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_slipsystems.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_slipsystems.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_slipsystems.ForeColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(202, Byte), Integer))
        Me.TB_slipsystems.Location = New System.Drawing.Point(45, 41)
        Me.TB_slipsystems.Multiline = True
        Me.TB_slipsystems.Name = "TB_slipsystems"
        Me.TB_slipsystems.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TB_slipsystems.Size = New System.Drawing.Size(176, 291)
        Me.TB_slipsystems.TabIndex = 277
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.TabControl2)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.GhostWhite
        Me.GroupBox2.Location = New System.Drawing.Point(273, 119)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(497, 368)
        Me.GroupBox2.TabIndex = 436
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = " Loading"
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage3)
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.TabPage5)
        Me.TabControl2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl2.Location = New System.Drawing.Point(8, 19)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(483, 343)
        Me.TabControl2.TabIndex = 280
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TabPage3.Controls.Add(Me.TB_vel00)
        Me.TabPage3.Controls.Add(Me.Label1)
        Me.TabPage3.Controls.Add(Me.TB_vel01)
        Me.TabPage3.Controls.Add(Me.TB_vel11)
        Me.TabPage3.Controls.Add(Me.TB_vel21)
        Me.TabPage3.Controls.Add(Me.TB_vel02)
        Me.TabPage3.Controls.Add(Me.TB_vel10)
        Me.TabPage3.Controls.Add(Me.TB_vel20)
        Me.TabPage3.Controls.Add(Me.TB_vel22)
        Me.TabPage3.Controls.Add(Me.TB_vel12)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(475, 317)
        Me.TabPage3.TabIndex = 0
        Me.TabPage3.Text = "Fixed"
        '
        'TB_vel00
        '
        Me.TB_vel00.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel00.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel00.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel00.Location = New System.Drawing.Point(154, 18)
        Me.TB_vel00.Name = "TB_vel00"
        Me.TB_vel00.Size = New System.Drawing.Size(35, 20)
        Me.TB_vel00.TabIndex = 270
        Me.TB_vel00.Text = "0"
        Me.TB_vel00.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(13, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(136, 15)
        Me.Label1.TabIndex = 279
        Me.Label1.Text = "Velocity gradient shape:"
        '
        'TB_vel01
        '
        Me.TB_vel01.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel01.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel01.Location = New System.Drawing.Point(195, 18)
        Me.TB_vel01.Name = "TB_vel01"
        Me.TB_vel01.Size = New System.Drawing.Size(35, 20)
        Me.TB_vel01.TabIndex = 277
        Me.TB_vel01.Text = "1"
        Me.TB_vel01.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel11
        '
        Me.TB_vel11.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel11.Location = New System.Drawing.Point(195, 44)
        Me.TB_vel11.Name = "TB_vel11"
        Me.TB_vel11.Size = New System.Drawing.Size(35, 20)
        Me.TB_vel11.TabIndex = 278
        Me.TB_vel11.Text = "0"
        Me.TB_vel11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel21
        '
        Me.TB_vel21.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel21.Location = New System.Drawing.Point(195, 70)
        Me.TB_vel21.Name = "TB_vel21"
        Me.TB_vel21.Size = New System.Drawing.Size(35, 20)
        Me.TB_vel21.TabIndex = 274
        Me.TB_vel21.Text = "0"
        Me.TB_vel21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel02
        '
        Me.TB_vel02.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel02.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel02.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel02.Location = New System.Drawing.Point(236, 18)
        Me.TB_vel02.Name = "TB_vel02"
        Me.TB_vel02.Size = New System.Drawing.Size(35, 20)
        Me.TB_vel02.TabIndex = 275
        Me.TB_vel02.Text = "0"
        Me.TB_vel02.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel10
        '
        Me.TB_vel10.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel10.Location = New System.Drawing.Point(154, 44)
        Me.TB_vel10.Name = "TB_vel10"
        Me.TB_vel10.Size = New System.Drawing.Size(35, 20)
        Me.TB_vel10.TabIndex = 271
        Me.TB_vel10.Text = "0"
        Me.TB_vel10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel20
        '
        Me.TB_vel20.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel20.Location = New System.Drawing.Point(154, 70)
        Me.TB_vel20.Name = "TB_vel20"
        Me.TB_vel20.Size = New System.Drawing.Size(35, 20)
        Me.TB_vel20.TabIndex = 272
        Me.TB_vel20.Text = "0"
        Me.TB_vel20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel22
        '
        Me.TB_vel22.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel22.Location = New System.Drawing.Point(236, 70)
        Me.TB_vel22.Name = "TB_vel22"
        Me.TB_vel22.Size = New System.Drawing.Size(35, 20)
        Me.TB_vel22.TabIndex = 273
        Me.TB_vel22.Text = "0"
        Me.TB_vel22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel12
        '
        Me.TB_vel12.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel12.Location = New System.Drawing.Point(236, 44)
        Me.TB_vel12.Name = "TB_vel12"
        Me.TB_vel12.Size = New System.Drawing.Size(35, 20)
        Me.TB_vel12.TabIndex = 276
        Me.TB_vel12.Text = "0"
        Me.TB_vel12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(475, 317)
        Me.TabPage4.TabIndex = 1
        Me.TabPage4.Text = "ECAE Flowline"
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(475, 317)
        Me.TabPage5.TabIndex = 2
        Me.TabPage5.Text = "Rolling Flowline"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.RB_Shape_Spher)
        Me.GroupBox1.Controls.Add(Me.RB_Shape_Ellip)
        Me.GroupBox1.Controls.Add(Me.RB_Sachs)
        Me.GroupBox1.Controls.Add(Me.NUD_NbOr)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.TB_SRS)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TB_EqvM)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.NUD_nbincrem)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.RB_Taylor)
        Me.GroupBox1.Controls.Add(Me.RB_VPSC)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.GhostWhite
        Me.GroupBox1.Location = New System.Drawing.Point(9, 119)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(258, 368)
        Me.GroupBox1.TabIndex = 435
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " Parameters"
        '
        'RB_Shape_Spher
        '
        Me.RB_Shape_Spher.AutoSize = True
        Me.RB_Shape_Spher.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.RB_Shape_Spher.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Shape_Spher.Location = New System.Drawing.Point(140, 172)
        Me.RB_Shape_Spher.Name = "RB_Shape_Spher"
        Me.RB_Shape_Spher.Size = New System.Drawing.Size(97, 19)
        Me.RB_Shape_Spher.TabIndex = 327
        Me.RB_Shape_Spher.Text = "Keep Sphere"
        Me.RB_Shape_Spher.UseVisualStyleBackColor = True
        '
        'RB_Shape_Ellip
        '
        Me.RB_Shape_Ellip.AutoSize = True
        Me.RB_Shape_Ellip.Checked = True
        Me.RB_Shape_Ellip.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.RB_Shape_Ellip.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Shape_Ellip.Location = New System.Drawing.Point(20, 172)
        Me.RB_Shape_Ellip.Name = "RB_Shape_Ellip"
        Me.RB_Shape_Ellip.Size = New System.Drawing.Size(118, 19)
        Me.RB_Shape_Ellip.TabIndex = 326
        Me.RB_Shape_Ellip.TabStop = True
        Me.RB_Shape_Ellip.Text = "Sphere to Ellipse"
        Me.RB_Shape_Ellip.UseVisualStyleBackColor = True
        '
        'RB_Sachs
        '
        Me.RB_Sachs.AutoSize = True
        Me.RB_Sachs.BackColor = System.Drawing.Color.Transparent
        Me.RB_Sachs.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Sachs.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Sachs.Location = New System.Drawing.Point(192, 23)
        Me.RB_Sachs.Name = "RB_Sachs"
        Me.RB_Sachs.Size = New System.Drawing.Size(59, 19)
        Me.RB_Sachs.TabIndex = 322
        Me.RB_Sachs.Text = "Sachs"
        Me.RB_Sachs.UseVisualStyleBackColor = False
        '
        'NUD_NbOr
        '
        Me.NUD_NbOr.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_NbOr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_NbOr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_NbOr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_NbOr.Location = New System.Drawing.Point(177, 136)
        Me.NUD_NbOr.Maximum = New Decimal(New Integer() {20000, 0, 0, 0})
        Me.NUD_NbOr.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_NbOr.Name = "NUD_NbOr"
        Me.NUD_NbOr.Size = New System.Drawing.Size(60, 20)
        Me.NUD_NbOr.TabIndex = 280
        Me.NUD_NbOr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_NbOr.Value = New Decimal(New Integer() {6000, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(36, 136)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(135, 15)
        Me.Label6.TabIndex = 279
        Me.Label6.Text = "Number of orientations:"
        '
        'TB_SRS
        '
        Me.TB_SRS.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_SRS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_SRS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_SRS.Location = New System.Drawing.Point(177, 110)
        Me.TB_SRS.Name = "TB_SRS"
        Me.TB_SRS.Size = New System.Drawing.Size(60, 20)
        Me.TB_SRS.TabIndex = 241
        Me.TB_SRS.Text = "0.05"
        Me.TB_SRS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(51, 111)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 15)
        Me.Label2.TabIndex = 242
        Me.Label2.Text = "Strain rate sens. (m):"
        '
        'TB_EqvM
        '
        Me.TB_EqvM.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_EqvM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_EqvM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_EqvM.Location = New System.Drawing.Point(177, 83)
        Me.TB_EqvM.Name = "TB_EqvM"
        Me.TB_EqvM.Size = New System.Drawing.Size(60, 20)
        Me.TB_EqvM.TabIndex = 239
        Me.TB_EqvM.Text = "0.001"
        Me.TB_EqvM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(39, 84)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(132, 15)
        Me.Label4.TabIndex = 240
        Me.Label4.Text = "EqvM strain increment:"
        '
        'NUD_nbincrem
        '
        Me.NUD_nbincrem.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_nbincrem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_nbincrem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_nbincrem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_nbincrem.Location = New System.Drawing.Point(177, 57)
        Me.NUD_nbincrem.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_nbincrem.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_nbincrem.Name = "NUD_nbincrem"
        Me.NUD_nbincrem.Size = New System.Drawing.Size(60, 20)
        Me.NUD_nbincrem.TabIndex = 238
        Me.NUD_nbincrem.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_nbincrem.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label16.Location = New System.Drawing.Point(39, 57)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(132, 15)
        Me.Label16.TabIndex = 237
        Me.Label16.Text = "Number of increments:"
        '
        'RB_Taylor
        '
        Me.RB_Taylor.AutoSize = True
        Me.RB_Taylor.BackColor = System.Drawing.Color.Transparent
        Me.RB_Taylor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Taylor.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Taylor.Location = New System.Drawing.Point(128, 23)
        Me.RB_Taylor.Name = "RB_Taylor"
        Me.RB_Taylor.Size = New System.Drawing.Size(58, 19)
        Me.RB_Taylor.TabIndex = 140
        Me.RB_Taylor.Text = "Taylor"
        Me.RB_Taylor.UseVisualStyleBackColor = False
        '
        'RB_VPSC
        '
        Me.RB_VPSC.AutoSize = True
        Me.RB_VPSC.BackColor = System.Drawing.Color.Transparent
        Me.RB_VPSC.Checked = True
        Me.RB_VPSC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_VPSC.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_VPSC.Location = New System.Drawing.Point(12, 23)
        Me.RB_VPSC.Name = "RB_VPSC"
        Me.RB_VPSC.Size = New System.Drawing.Size(107, 19)
        Me.RB_VPSC.TabIndex = 139
        Me.RB_VPSC.TabStop = True
        Me.RB_VPSC.Text = "Self-Consistent"
        Me.RB_VPSC.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.TextBox1.Location = New System.Drawing.Point(13, 12)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(674, 88)
        Me.TextBox1.TabIndex = 434
        Me.TextBox1.Text = resources.GetString("TextBox1.Text")
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label14.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label14.Location = New System.Drawing.Point(43, 55)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(0, 15)
        Me.Label14.TabIndex = 433
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TP_Level
        '
        Me.TP_Level.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TP_Level.Controls.Add(Me.TextBox2)
        Me.TP_Level.Location = New System.Drawing.Point(4, 25)
        Me.TP_Level.Name = "TP_Level"
        Me.TP_Level.Size = New System.Drawing.Size(1144, 513)
        Me.TP_Level.TabIndex = 4
        Me.TP_Level.Text = "VPSC8"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.TextBox2.Location = New System.Drawing.Point(13, 12)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(674, 88)
        Me.TextBox2.TabIndex = 435
        Me.TextBox2.Text = resources.GetString("TextBox2.Text")
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.TextBox3)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(1144, 513)
        Me.TabPage1.TabIndex = 5
        Me.TabPage1.Text = "EVPSC"
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.TextBox3.Location = New System.Drawing.Point(12, 13)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(674, 88)
        Me.TextBox3.TabIndex = 435
        Me.TextBox3.Text = resources.GetString("TextBox3.Text")
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(1144, 513)
        Me.TabPage2.TabIndex = 6
        Me.TabPage2.Text = "Mechanical Properties"
        '
        'Simulations_Textures
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1172, 615)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Simulations_Textures"
        Me.Text = "Textures Simulation"
        Me.TabControl1.ResumeLayout(False)
        Me.TP_PF.ResumeLayout(False)
        Me.TP_PF.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.NUD_NbOr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_nbincrem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TP_Level.ResumeLayout(False)
        Me.TP_Level.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TP_PF As System.Windows.Forms.TabPage
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TP_Level As System.Windows.Forms.TabPage
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btn_default As System.Windows.Forms.Button
    Friend WithEvents Btn_save As System.Windows.Forms.Button
    Friend WithEvents TB_slipsystems As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl2 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TB_vel00 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TB_vel01 As System.Windows.Forms.TextBox
    Friend WithEvents TB_vel11 As System.Windows.Forms.TextBox
    Friend WithEvents TB_vel21 As System.Windows.Forms.TextBox
    Friend WithEvents TB_vel02 As System.Windows.Forms.TextBox
    Friend WithEvents TB_vel10 As System.Windows.Forms.TextBox
    Friend WithEvents TB_vel20 As System.Windows.Forms.TextBox
    Friend WithEvents TB_vel22 As System.Windows.Forms.TextBox
    Friend WithEvents TB_vel12 As System.Windows.Forms.TextBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RB_Shape_Spher As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Shape_Ellip As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Sachs As System.Windows.Forms.RadioButton
    Friend WithEvents NUD_NbOr As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TB_SRS As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TB_EqvM As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents NUD_nbincrem As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents RB_Taylor As System.Windows.Forms.RadioButton
    Friend WithEvents RB_VPSC As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents TextBox3 As TextBox
End Class
