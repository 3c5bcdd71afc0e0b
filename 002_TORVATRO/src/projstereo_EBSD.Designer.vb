Imports System.Data.OleDb
Imports HDF.PInvoke
Imports System.ComponentModel
Imports TensileTest
Imports PureHDF
Imports Flee.PublicTypes
Imports Accord.Math
Imports Accord.Statistics
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Partial Public Class projstereo_EBSD
    Inherits System.Windows.Forms.Form

    'REQUIRED BY THE WINDOWS FORM DESIGNER
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(projstereo_EBSD))
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CB_Show_AllP = New System.Windows.Forms.CheckBox()
        Me.CB_Show_Aver = New System.Windows.Forms.CheckBox()
        Me.CB_Show_Grav = New System.Windows.Forms.CheckBox()
        Me.RBtn_Equal_Area = New System.Windows.Forms.RadioButton()
        Me.RBtn_Stereo = New System.Windows.Forms.RadioButton()
        Me.NUD_oneover = New System.Windows.Forms.NumericUpDown()
        Me.NUD_L = New System.Windows.Forms.NumericUpDown()
        Me.NUD_K = New System.Windows.Forms.NumericUpDown()
        Me.NUD_H = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblMAD = New System.Windows.Forms.Label()
        Me.lblPhase = New System.Windows.Forms.Label()
        Me.lblBC = New System.Windows.Forms.Label()
        Me.lblEuler = New System.Windows.Forms.Label()
        Me.lblBS = New System.Windows.Forms.Label()
        Me.lblPosition = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PictureBox14 = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Btn_Small_Exit = New System.Windows.Forms.Button()
        Me.Btn_Small_mini = New System.Windows.Forms.Button()
        Me.Panel6.SuspendLayout()
        CType(Me.NUD_oneover, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_L, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_K, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_H, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 30)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 433)
        Me.Panel5.TabIndex = 393
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(1080, 30)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 433)
        Me.Panel4.TabIndex = 394
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(1, 462)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1079, 1)
        Me.Panel3.TabIndex = 395
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Panel6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel6.Controls.Add(Me.Label2)
        Me.Panel6.Controls.Add(Me.CB_Show_AllP)
        Me.Panel6.Controls.Add(Me.CB_Show_Aver)
        Me.Panel6.Controls.Add(Me.CB_Show_Grav)
        Me.Panel6.Controls.Add(Me.RBtn_Equal_Area)
        Me.Panel6.Controls.Add(Me.RBtn_Stereo)
        Me.Panel6.Controls.Add(Me.NUD_oneover)
        Me.Panel6.Controls.Add(Me.NUD_L)
        Me.Panel6.Controls.Add(Me.NUD_K)
        Me.Panel6.Controls.Add(Me.NUD_H)
        Me.Panel6.Controls.Add(Me.Label5)
        Me.Panel6.Controls.Add(Me.Label4)
        Me.Panel6.Controls.Add(Me.Label6)
        Me.Panel6.Controls.Add(Me.Label1)
        Me.Panel6.Location = New System.Drawing.Point(7, 37)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(220, 250)
        Me.Panel6.TabIndex = 396
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Gray
        Me.Label2.Location = New System.Drawing.Point(46, 217)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 18)
        Me.Label2.TabIndex = 139
        Me.Label2.Text = "only one over"
        '
        'CB_Show_AllP
        '
        Me.CB_Show_AllP.AutoSize = True
        Me.CB_Show_AllP.BackColor = System.Drawing.Color.Transparent
        Me.CB_Show_AllP.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Show_AllP.ForeColor = System.Drawing.Color.Gray
        Me.CB_Show_AllP.Location = New System.Drawing.Point(15, 192)
        Me.CB_Show_AllP.Name = "CB_Show_AllP"
        Me.CB_Show_AllP.Size = New System.Drawing.Size(192, 22)
        Me.CB_Show_AllP.TabIndex = 152
        Me.CB_Show_AllP.Text = "Show All Pixels in the Grain"
        Me.CB_Show_AllP.UseVisualStyleBackColor = False
        '
        'CB_Show_Aver
        '
        Me.CB_Show_Aver.AutoSize = True
        Me.CB_Show_Aver.BackColor = System.Drawing.Color.Transparent
        Me.CB_Show_Aver.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Show_Aver.ForeColor = System.Drawing.Color.OrangeRed
        Me.CB_Show_Aver.Location = New System.Drawing.Point(15, 167)
        Me.CB_Show_Aver.Name = "CB_Show_Aver"
        Me.CB_Show_Aver.Size = New System.Drawing.Size(144, 22)
        Me.CB_Show_Aver.TabIndex = 151
        Me.CB_Show_Aver.Text = "Show Grain Avrage"
        Me.CB_Show_Aver.UseVisualStyleBackColor = False
        '
        'CB_Show_Grav
        '
        Me.CB_Show_Grav.AutoSize = True
        Me.CB_Show_Grav.BackColor = System.Drawing.Color.Transparent
        Me.CB_Show_Grav.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Show_Grav.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Show_Grav.Location = New System.Drawing.Point(15, 142)
        Me.CB_Show_Grav.Name = "CB_Show_Grav"
        Me.CB_Show_Grav.Size = New System.Drawing.Size(153, 22)
        Me.CB_Show_Grav.TabIndex = 150
        Me.CB_Show_Grav.Text = "Show Gravity Center"
        Me.CB_Show_Grav.UseVisualStyleBackColor = False
        '
        'RBtn_Equal_Area
        '
        Me.RBtn_Equal_Area.AutoSize = True
        Me.RBtn_Equal_Area.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBtn_Equal_Area.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RBtn_Equal_Area.Location = New System.Drawing.Point(15, 99)
        Me.RBtn_Equal_Area.Name = "RBtn_Equal_Area"
        Me.RBtn_Equal_Area.Size = New System.Drawing.Size(92, 22)
        Me.RBtn_Equal_Area.TabIndex = 149
        Me.RBtn_Equal_Area.Text = "Equal Area"
        Me.RBtn_Equal_Area.UseVisualStyleBackColor = True
        '
        'RBtn_Stereo
        '
        Me.RBtn_Stereo.AutoSize = True
        Me.RBtn_Stereo.Checked = True
        Me.RBtn_Stereo.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBtn_Stereo.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RBtn_Stereo.Location = New System.Drawing.Point(15, 77)
        Me.RBtn_Stereo.Name = "RBtn_Stereo"
        Me.RBtn_Stereo.Size = New System.Drawing.Size(114, 22)
        Me.RBtn_Stereo.TabIndex = 148
        Me.RBtn_Stereo.TabStop = True
        Me.RBtn_Stereo.Text = "Stereographic"
        Me.RBtn_Stereo.UseVisualStyleBackColor = True
        '
        'NUD_oneover
        '
        Me.NUD_oneover.BackColor = System.Drawing.Color.Gray
        Me.NUD_oneover.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_oneover.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_oneover.Location = New System.Drawing.Point(144, 217)
        Me.NUD_oneover.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NUD_oneover.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_oneover.Name = "NUD_oneover"
        Me.NUD_oneover.Size = New System.Drawing.Size(49, 20)
        Me.NUD_oneover.TabIndex = 147
        Me.NUD_oneover.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_oneover.Value = New Decimal(New Integer() {9, 0, 0, 0})
        '
        'NUD_L
        '
        Me.NUD_L.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_L.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_L.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_L.Location = New System.Drawing.Point(144, 48)
        Me.NUD_L.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NUD_L.Minimum = New Decimal(New Integer() {500, 0, 0, -2147483648})
        Me.NUD_L.Name = "NUD_L"
        Me.NUD_L.Size = New System.Drawing.Size(60, 20)
        Me.NUD_L.TabIndex = 146
        Me.NUD_L.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_L.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_K
        '
        Me.NUD_K.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_K.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_K.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_K.Location = New System.Drawing.Point(80, 48)
        Me.NUD_K.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NUD_K.Minimum = New Decimal(New Integer() {500, 0, 0, -2147483648})
        Me.NUD_K.Name = "NUD_K"
        Me.NUD_K.Size = New System.Drawing.Size(60, 20)
        Me.NUD_K.TabIndex = 145
        Me.NUD_K.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_K.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_H
        '
        Me.NUD_H.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_H.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_H.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_H.Location = New System.Drawing.Point(15, 48)
        Me.NUD_H.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NUD_H.Minimum = New Decimal(New Integer() {500, 0, 0, -2147483648})
        Me.NUD_H.Name = "NUD_H"
        Me.NUD_H.Size = New System.Drawing.Size(60, 20)
        Me.NUD_H.TabIndex = 144
        Me.NUD_H.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_H.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(165, 27)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(11, 18)
        Me.Label5.TabIndex = 134
        Me.Label5.Text = "l"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(98, 27)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(15, 18)
        Me.Label4.TabIndex = 137
        Me.Label4.Text = "k"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(38, 27)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(16, 18)
        Me.Label6.TabIndex = 136
        Me.Label6.Text = "h"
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
        Me.Label1.Size = New System.Drawing.Size(218, 19)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Plotting Options"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMAD
        '
        Me.lblMAD.AutoSize = True
        Me.lblMAD.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMAD.ForeColor = System.Drawing.Color.GhostWhite
        Me.lblMAD.Location = New System.Drawing.Point(12, 379)
        Me.lblMAD.Name = "lblMAD"
        Me.lblMAD.Size = New System.Drawing.Size(92, 18)
        Me.lblMAD.TabIndex = 138
        Me.lblMAD.Text = "MAD: 12.2345"
        '
        'lblPhase
        '
        Me.lblPhase.AutoSize = True
        Me.lblPhase.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPhase.ForeColor = System.Drawing.Color.GhostWhite
        Me.lblPhase.Location = New System.Drawing.Point(12, 301)
        Me.lblPhase.Name = "lblPhase"
        Me.lblPhase.Size = New System.Drawing.Size(65, 18)
        Me.lblPhase.TabIndex = 140
        Me.lblPhase.Text = "Phase: 10"
        '
        'lblBC
        '
        Me.lblBC.AutoSize = True
        Me.lblBC.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBC.ForeColor = System.Drawing.Color.GhostWhite
        Me.lblBC.Location = New System.Drawing.Point(12, 327)
        Me.lblBC.Name = "lblBC"
        Me.lblBC.Size = New System.Drawing.Size(53, 18)
        Me.lblBC.TabIndex = 141
        Me.lblBC.Text = "BC: 333"
        '
        'lblEuler
        '
        Me.lblEuler.AutoSize = True
        Me.lblEuler.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEuler.ForeColor = System.Drawing.Color.GhostWhite
        Me.lblEuler.Location = New System.Drawing.Point(12, 431)
        Me.lblEuler.Name = "lblEuler"
        Me.lblEuler.Size = New System.Drawing.Size(54, 18)
        Me.lblEuler.TabIndex = 135
        Me.lblEuler.Text = "lblEuler"
        '
        'lblBS
        '
        Me.lblBS.AutoSize = True
        Me.lblBS.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBS.ForeColor = System.Drawing.Color.GhostWhite
        Me.lblBS.Location = New System.Drawing.Point(12, 353)
        Me.lblBS.Name = "lblBS"
        Me.lblBS.Size = New System.Drawing.Size(53, 18)
        Me.lblBS.TabIndex = 143
        Me.lblBS.Text = "BS: 333"
        '
        'lblPosition
        '
        Me.lblPosition.AutoSize = True
        Me.lblPosition.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPosition.ForeColor = System.Drawing.Color.GhostWhite
        Me.lblPosition.Location = New System.Drawing.Point(12, 405)
        Me.lblPosition.Name = "lblPosition"
        Me.lblPosition.Size = New System.Drawing.Size(66, 18)
        Me.lblPosition.TabIndex = 142
        Me.lblPosition.Text = "X = - , Y = "
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label10.Location = New System.Drawing.Point(718, 220)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(314, 45)
        Me.Label10.TabIndex = 399
        Me.Label10.Text = "To see the disorientation axes please compute the ""boundaries"" calculation (in th" &
    "e ""Basic"" Tab)"
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.Label7)
        Me.Panel8.Controls.Add(Me.Label8)
        Me.Panel8.Controls.Add(Me.Label9)
        Me.Panel8.Location = New System.Drawing.Point(680, 399)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(338, 55)
        Me.Panel8.TabIndex = 400
        Me.Panel8.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Fuchsia
        Me.Label7.Location = New System.Drawing.Point(162, 26)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(155, 18)
        Me.Label7.TabIndex = 104
        Me.Label7.Text = "O with the Bottom Pixel"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label8.Location = New System.Drawing.Point(15, 26)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(141, 18)
        Me.Label8.TabIndex = 104
        Me.Label8.Text = "O with the Right Pixel"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label9.Location = New System.Drawing.Point(15, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(159, 18)
        Me.Label9.TabIndex = 104
        Me.Label9.Text = "Local Disorientation Axis"
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.Transparent
        Me.Panel7.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Panel7.Location = New System.Drawing.Point(233, 38)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(417, 417)
        Me.Panel7.TabIndex = 401
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(656, 38)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(417, 417)
        Me.PictureBox1.TabIndex = 398
        Me.PictureBox1.TabStop = False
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
        Me.Panel1.Size = New System.Drawing.Size(1081, 30)
        Me.Panel1.TabIndex = 383
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.PictureBox14)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Location = New System.Drawing.Point(3, -2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(185, 30)
        Me.Panel2.TabIndex = 388
        '
        'PictureBox14
        '
        Me.PictureBox14.BackgroundImage = My.Resources.Resources.logohenon_bleu_blanc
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
        Me.Label3.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label3.Location = New System.Drawing.Point(59, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 18)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "- Local Orientation"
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
        Me.Btn_Small_Exit.Location = New System.Drawing.Point(1053, 5)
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
        Me.Btn_Small_mini.Location = New System.Drawing.Point(1028, 5)
        Me.Btn_Small_mini.Name = "Btn_Small_mini"
        Me.Btn_Small_mini.Size = New System.Drawing.Size(17, 17)
        Me.Btn_Small_mini.TabIndex = 110
        Me.Btn_Small_mini.UseVisualStyleBackColor = False
        '
        'projstereo_EBSD
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1081, 463)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblMAD)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.lblPhase)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.lblBC)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.lblEuler)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lblPosition)
        Me.Controls.Add(Me.lblBS)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "projstereo_EBSD"
        Me.Text = "Local Orientation"
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        CType(Me.NUD_oneover, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_L, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_K, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_H, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Btn_Small_Exit As System.Windows.Forms.Button
End Class
