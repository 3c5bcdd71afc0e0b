<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MemoRX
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
    Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MemoRX))
    Me.Panel1 = New System.Windows.Forms.Panel()
    Me.Panel2 = New System.Windows.Forms.Panel()
    Me.PictureBox14 = New System.Windows.Forms.PictureBox()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.Btn_Small_mini = New System.Windows.Forms.Button()
    Me.Btn_Small_Exit = New System.Windows.Forms.Button()
    Me.Panel7 = New System.Windows.Forms.Panel()
    Me.Panel5 = New System.Windows.Forms.Panel()
    Me.Panel6 = New System.Windows.Forms.Panel()
    Me.Panel4 = New System.Windows.Forms.Panel()
    Me.lbl_name = New System.Windows.Forms.Label()
    Me.lbl_Symbol = New System.Windows.Forms.Label()
    Me.Label14 = New System.Windows.Forms.Label()
    Me.Label11 = New System.Windows.Forms.Label()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.Label13 = New System.Windows.Forms.Label()
    Me.Label10 = New System.Windows.Forms.Label()
    Me.lbl_b = New System.Windows.Forms.Label()
    Me.Label9 = New System.Windows.Forms.Label()
    Me.lbl_a = New System.Windows.Forms.Label()
    Me.Label16 = New System.Windows.Forms.Label()
    Me.lbl_ICDD = New System.Windows.Forms.Label()
    Me.lbl_Ka1 = New System.Windows.Forms.Label()
    Me.lbl_Ka2 = New System.Windows.Forms.Label()
    Me.lbl_al = New System.Windows.Forms.Label()
    Me.Label15 = New System.Windows.Forms.Label()
    Me.lbl_c = New System.Windows.Forms.Label()
    Me.lbl_structure = New System.Windows.Forms.Label()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.lbl_be = New System.Windows.Forms.Label()
    Me.lbl_ga = New System.Windows.Forms.Label()
    Me.lbl_Kb = New System.Windows.Forms.Label()
    Me.CB_Substance = New System.Windows.Forms.ComboBox()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.DGW_XRAYMEMO = New System.Windows.Forms.DataGridView()
    Me.Label7 = New System.Windows.Forms.Label()
    Me.Label8 = New System.Windows.Forms.Label()
    Me.Label12 = New System.Windows.Forms.Label()
    Me.Label17 = New System.Windows.Forms.Label()
    Me.Label18 = New System.Windows.Forms.Label()
    Me.Label19 = New System.Windows.Forms.Label()
    Me.Label20 = New System.Windows.Forms.Label()
    Me.Label21 = New System.Windows.Forms.Label()
    Me.Label22 = New System.Windows.Forms.Label()
    Me.Label23 = New System.Windows.Forms.Label()
    Me.Panel1.SuspendLayout()
    Me.Panel2.SuspendLayout()
    CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.DGW_XRAYMEMO, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'Panel1
    '
    Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
    Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.Panel1.Controls.Add(Me.Panel2)
    Me.Panel1.Controls.Add(Me.Btn_Small_mini)
    Me.Panel1.Controls.Add(Me.Btn_Small_Exit)
    Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
    Me.Panel1.Location = New System.Drawing.Point(0, 0)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(839, 30)
    Me.Panel1.TabIndex = 387
    '
    'Panel2
    '
    Me.Panel2.BackColor = System.Drawing.Color.Transparent
    Me.Panel2.Controls.Add(Me.PictureBox14)
    Me.Panel2.Controls.Add(Me.Label4)
    Me.Panel2.Location = New System.Drawing.Point(0, 0)
    Me.Panel2.Name = "Panel2"
    Me.Panel2.Size = New System.Drawing.Size(178, 30)
    Me.Panel2.TabIndex = 379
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
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.BackColor = System.Drawing.Color.Transparent
    Me.Label4.Font = New System.Drawing.Font("Candara", 11.25!)
    Me.Label4.ForeColor = System.Drawing.Color.GhostWhite
    Me.Label4.Location = New System.Drawing.Point(58, 5)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(114, 18)
    Me.Label4.TabIndex = 0
    Me.Label4.Text = "- X-Ray Reminder"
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
    Me.Btn_Small_mini.Location = New System.Drawing.Point(788, 6)
    Me.Btn_Small_mini.Name = "Btn_Small_mini"
    Me.Btn_Small_mini.Size = New System.Drawing.Size(17, 17)
    Me.Btn_Small_mini.TabIndex = 110
    Me.Btn_Small_mini.UseVisualStyleBackColor = False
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
    Me.Btn_Small_Exit.Location = New System.Drawing.Point(813, 6)
    Me.Btn_Small_Exit.Name = "Btn_Small_Exit"
    Me.Btn_Small_Exit.Size = New System.Drawing.Size(17, 17)
    Me.Btn_Small_Exit.TabIndex = 109
    Me.Btn_Small_Exit.UseVisualStyleBackColor = False
    '
    'Panel7
    '
    Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
    Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
    Me.Panel7.Location = New System.Drawing.Point(838, 30)
    Me.Panel7.Name = "Panel7"
    Me.Panel7.Size = New System.Drawing.Size(1, 569)
    Me.Panel7.TabIndex = 405
    '
    'Panel5
    '
    Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
    Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
    Me.Panel5.Location = New System.Drawing.Point(0, 30)
    Me.Panel5.Name = "Panel5"
    Me.Panel5.Size = New System.Drawing.Size(1, 569)
    Me.Panel5.TabIndex = 406
    '
    'Panel6
    '
    Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
    Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.Panel6.Location = New System.Drawing.Point(1, 597)
    Me.Panel6.Name = "Panel6"
    Me.Panel6.Size = New System.Drawing.Size(837, 1)
    Me.Panel6.TabIndex = 408
    '
    'Panel4
    '
    Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
    Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.Panel4.Location = New System.Drawing.Point(1, 598)
    Me.Panel4.Name = "Panel4"
    Me.Panel4.Size = New System.Drawing.Size(837, 1)
    Me.Panel4.TabIndex = 407
    '
    'lbl_name
    '
    Me.lbl_name.AutoSize = True
    Me.lbl_name.Font = New System.Drawing.Font("Segoe UI", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lbl_name.ForeColor = System.Drawing.Color.Gold
    Me.lbl_name.Location = New System.Drawing.Point(551, 63)
    Me.lbl_name.Name = "lbl_name"
    Me.lbl_name.Size = New System.Drawing.Size(149, 32)
    Me.lbl_name.TabIndex = 572
    Me.lbl_name.Text = "Magnesium"
    Me.lbl_name.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'lbl_Symbol
    '
    Me.lbl_Symbol.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
    Me.lbl_Symbol.Font = New System.Drawing.Font("Segoe UI", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lbl_Symbol.ForeColor = System.Drawing.Color.Gold
    Me.lbl_Symbol.Location = New System.Drawing.Point(328, 35)
    Me.lbl_Symbol.Name = "lbl_Symbol"
    Me.lbl_Symbol.Size = New System.Drawing.Size(173, 69)
    Me.lbl_Symbol.TabIndex = 571
    Me.lbl_Symbol.Text = "Fe"
    Me.lbl_Symbol.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Label14
    '
    Me.Label14.AutoSize = True
    Me.Label14.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label14.ForeColor = System.Drawing.Color.DodgerBlue
    Me.Label14.Location = New System.Drawing.Point(667, 173)
    Me.Label14.Name = "Label14"
    Me.Label14.Size = New System.Drawing.Size(43, 17)
    Me.Label14.TabIndex = 649
    Me.Label14.Text = "Ka1 ="
    '
    'Label11
    '
    Me.Label11.AutoSize = True
    Me.Label11.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
    Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
    Me.Label11.Location = New System.Drawing.Point(514, 174)
    Me.Label11.Name = "Label11"
    Me.Label11.Size = New System.Drawing.Size(26, 16)
    Me.Label11.TabIndex = 650
    Me.Label11.Text = "a ="
    '
    'Label6
    '
    Me.Label6.AutoSize = True
    Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
    Me.Label6.Location = New System.Drawing.Point(648, 135)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(63, 17)
    Me.Label6.TabIndex = 651
    Me.Label6.Text = "Structure:"
    '
    'Label13
    '
    Me.Label13.AutoSize = True
    Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
    Me.Label13.Location = New System.Drawing.Point(663, 115)
    Me.Label13.Name = "Label13"
    Me.Label13.Size = New System.Drawing.Size(48, 17)
    Me.Label13.TabIndex = 652
    Me.Label13.Text = "#ICDD:"
    '
    'Label10
    '
    Me.Label10.AutoSize = True
    Me.Label10.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
    Me.Label10.Location = New System.Drawing.Point(673, 212)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(37, 17)
    Me.Label10.TabIndex = 653
    Me.Label10.Text = "Kb ="
    '
    'lbl_b
    '
    Me.lbl_b.AutoSize = True
    Me.lbl_b.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lbl_b.ForeColor = System.Drawing.Color.Gold
    Me.lbl_b.Location = New System.Drawing.Point(542, 134)
    Me.lbl_b.Name = "lbl_b"
    Me.lbl_b.Size = New System.Drawing.Size(21, 17)
    Me.lbl_b.TabIndex = 644
    Me.lbl_b.Text = "Fe"
    '
    'Label9
    '
    Me.Label9.AutoSize = True
    Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label9.ForeColor = System.Drawing.Color.DodgerBlue
    Me.Label9.Location = New System.Drawing.Point(513, 154)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(27, 17)
    Me.Label9.TabIndex = 654
    Me.Label9.Text = "c ="
    '
    'lbl_a
    '
    Me.lbl_a.AutoSize = True
    Me.lbl_a.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lbl_a.ForeColor = System.Drawing.Color.Gold
    Me.lbl_a.Location = New System.Drawing.Point(542, 114)
    Me.lbl_a.Name = "lbl_a"
    Me.lbl_a.Size = New System.Drawing.Size(21, 17)
    Me.lbl_a.TabIndex = 641
    Me.lbl_a.Text = "Fe"
    '
    'Label16
    '
    Me.Label16.AutoSize = True
    Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label16.ForeColor = System.Drawing.Color.DodgerBlue
    Me.Label16.Location = New System.Drawing.Point(511, 134)
    Me.Label16.Name = "Label16"
    Me.Label16.Size = New System.Drawing.Size(29, 17)
    Me.Label16.TabIndex = 655
    Me.Label16.Text = "b ="
    '
    'lbl_ICDD
    '
    Me.lbl_ICDD.AutoSize = True
    Me.lbl_ICDD.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lbl_ICDD.ForeColor = System.Drawing.Color.Gold
    Me.lbl_ICDD.Location = New System.Drawing.Point(712, 115)
    Me.lbl_ICDD.Name = "lbl_ICDD"
    Me.lbl_ICDD.Size = New System.Drawing.Size(21, 17)
    Me.lbl_ICDD.TabIndex = 645
    Me.lbl_ICDD.Text = "Fe"
    '
    'lbl_Ka1
    '
    Me.lbl_Ka1.AutoSize = True
    Me.lbl_Ka1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lbl_Ka1.ForeColor = System.Drawing.Color.Gold
    Me.lbl_Ka1.Location = New System.Drawing.Point(712, 173)
    Me.lbl_Ka1.Name = "lbl_Ka1"
    Me.lbl_Ka1.Size = New System.Drawing.Size(21, 17)
    Me.lbl_Ka1.TabIndex = 642
    Me.lbl_Ka1.Text = "Fe"
    '
    'lbl_Ka2
    '
    Me.lbl_Ka2.AutoSize = True
    Me.lbl_Ka2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lbl_Ka2.ForeColor = System.Drawing.Color.Gold
    Me.lbl_Ka2.Location = New System.Drawing.Point(712, 193)
    Me.lbl_Ka2.Name = "lbl_Ka2"
    Me.lbl_Ka2.Size = New System.Drawing.Size(21, 17)
    Me.lbl_Ka2.TabIndex = 646
    Me.lbl_Ka2.Text = "Fe"
    '
    'lbl_al
    '
    Me.lbl_al.AutoSize = True
    Me.lbl_al.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lbl_al.ForeColor = System.Drawing.Color.Gold
    Me.lbl_al.Location = New System.Drawing.Point(542, 174)
    Me.lbl_al.Name = "lbl_al"
    Me.lbl_al.Size = New System.Drawing.Size(21, 17)
    Me.lbl_al.TabIndex = 643
    Me.lbl_al.Text = "Fe"
    '
    'Label15
    '
    Me.Label15.AutoSize = True
    Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label15.ForeColor = System.Drawing.Color.DodgerBlue
    Me.Label15.Location = New System.Drawing.Point(512, 114)
    Me.Label15.Name = "Label15"
    Me.Label15.Size = New System.Drawing.Size(28, 17)
    Me.Label15.TabIndex = 656
    Me.Label15.Text = "a ="
    '
    'lbl_c
    '
    Me.lbl_c.AutoSize = True
    Me.lbl_c.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lbl_c.ForeColor = System.Drawing.Color.Gold
    Me.lbl_c.Location = New System.Drawing.Point(542, 154)
    Me.lbl_c.Name = "lbl_c"
    Me.lbl_c.Size = New System.Drawing.Size(21, 17)
    Me.lbl_c.TabIndex = 647
    Me.lbl_c.Text = "Fe"
    '
    'lbl_structure
    '
    Me.lbl_structure.AutoSize = True
    Me.lbl_structure.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lbl_structure.ForeColor = System.Drawing.Color.Gold
    Me.lbl_structure.Location = New System.Drawing.Point(712, 135)
    Me.lbl_structure.Name = "lbl_structure"
    Me.lbl_structure.Size = New System.Drawing.Size(21, 17)
    Me.lbl_structure.TabIndex = 648
    Me.lbl_structure.Text = "Fe"
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
    Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
    Me.Label1.Location = New System.Drawing.Point(515, 193)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(25, 16)
    Me.Label1.TabIndex = 657
    Me.Label1.Text = "b ="
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
    Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
    Me.Label2.Location = New System.Drawing.Point(517, 212)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(23, 16)
    Me.Label2.TabIndex = 658
    Me.Label2.Text = "g ="
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
    Me.Label3.Location = New System.Drawing.Point(667, 193)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(43, 17)
    Me.Label3.TabIndex = 653
    Me.Label3.Text = "Ka2 ="
    '
    'lbl_be
    '
    Me.lbl_be.AutoSize = True
    Me.lbl_be.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lbl_be.ForeColor = System.Drawing.Color.Gold
    Me.lbl_be.Location = New System.Drawing.Point(542, 193)
    Me.lbl_be.Name = "lbl_be"
    Me.lbl_be.Size = New System.Drawing.Size(21, 17)
    Me.lbl_be.TabIndex = 659
    Me.lbl_be.Text = "Fe"
    '
    'lbl_ga
    '
    Me.lbl_ga.AutoSize = True
    Me.lbl_ga.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lbl_ga.ForeColor = System.Drawing.Color.Gold
    Me.lbl_ga.Location = New System.Drawing.Point(542, 212)
    Me.lbl_ga.Name = "lbl_ga"
    Me.lbl_ga.Size = New System.Drawing.Size(21, 17)
    Me.lbl_ga.TabIndex = 660
    Me.lbl_ga.Text = "Fe"
    '
    'lbl_Kb
    '
    Me.lbl_Kb.AutoSize = True
    Me.lbl_Kb.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lbl_Kb.ForeColor = System.Drawing.Color.Gold
    Me.lbl_Kb.Location = New System.Drawing.Point(712, 212)
    Me.lbl_Kb.Name = "lbl_Kb"
    Me.lbl_Kb.Size = New System.Drawing.Size(21, 17)
    Me.lbl_Kb.TabIndex = 661
    Me.lbl_Kb.Text = "Fe"
    '
    'CB_Substance
    '
    Me.CB_Substance.BackColor = System.Drawing.Color.Gold
    Me.CB_Substance.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.CB_Substance.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.CB_Substance.FormattingEnabled = True
    Me.CB_Substance.Items.AddRange(New Object() {"Aluminium", "Copper", "Corindon", "Iron", "LaB6", "Lead", "Magnesium", "Molybdenum", "Nickel", "Silicon", "Silver", "Titanium", "Tungsten", "Zinc", "Zirconium"})
    Me.CB_Substance.Location = New System.Drawing.Point(143, 58)
    Me.CB_Substance.Name = "CB_Substance"
    Me.CB_Substance.Size = New System.Drawing.Size(161, 29)
    Me.CB_Substance.TabIndex = 662
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
    Me.Label5.Location = New System.Drawing.Point(20, 63)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(118, 17)
    Me.Label5.TabIndex = 663
    Me.Label5.Text = "Choose Substance:"
    '
    'DGW_XRAYMEMO
    '
    Me.DGW_XRAYMEMO.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
    Me.DGW_XRAYMEMO.BorderStyle = System.Windows.Forms.BorderStyle.None
    Me.DGW_XRAYMEMO.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
    Me.DGW_XRAYMEMO.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
    DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
    DataGridViewCellStyle1.BackColor = System.Drawing.Color.DodgerBlue
    DataGridViewCellStyle1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle1.ForeColor = System.Drawing.Color.GhostWhite
    DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.GhostWhite
    DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.DodgerBlue
    DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
    Me.DGW_XRAYMEMO.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
    Me.DGW_XRAYMEMO.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
    DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
    DataGridViewCellStyle2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Gold
    DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
    DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Gold
    DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
    Me.DGW_XRAYMEMO.DefaultCellStyle = DataGridViewCellStyle2
    Me.DGW_XRAYMEMO.Location = New System.Drawing.Point(49, 247)
    Me.DGW_XRAYMEMO.Name = "DGW_XRAYMEMO"
    Me.DGW_XRAYMEMO.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
    DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
    DataGridViewCellStyle3.BackColor = System.Drawing.Color.DodgerBlue
    DataGridViewCellStyle3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle3.ForeColor = System.Drawing.Color.GhostWhite
    DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
    DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
    Me.DGW_XRAYMEMO.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
    Me.DGW_XRAYMEMO.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
    Me.DGW_XRAYMEMO.Size = New System.Drawing.Size(762, 340)
    Me.DGW_XRAYMEMO.TabIndex = 664
    '
    'Label7
    '
    Me.Label7.AutoSize = True
    Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
    Me.Label7.Location = New System.Drawing.Point(57, 211)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(81, 17)
    Me.Label7.TabIndex = 665
    Me.Label7.Text = "Bragg’s Law:"
    '
    'Label8
    '
    Me.Label8.AutoSize = True
    Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
    Me.Label8.Location = New System.Drawing.Point(53, 186)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(85, 17)
    Me.Label8.TabIndex = 665
    Me.Label8.Text = "Wave Length:"
    '
    'Label12
    '
    Me.Label12.AutoSize = True
    Me.Label12.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
    Me.Label12.Location = New System.Drawing.Point(36, 161)
    Me.Label12.Name = "Label12"
    Me.Label12.Size = New System.Drawing.Size(102, 17)
    Me.Label12.TabIndex = 665
    Me.Label12.Text = "Planck Constant:"
    '
    'Label17
    '
    Me.Label17.AutoSize = True
    Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label17.ForeColor = System.Drawing.Color.DodgerBlue
    Me.Label17.Location = New System.Drawing.Point(52, 136)
    Me.Label17.Name = "Label17"
    Me.Label17.Size = New System.Drawing.Size(86, 17)
    Me.Label17.TabIndex = 665
    Me.Label17.Text = "Light Celerity:"
    '
    'Label18
    '
    Me.Label18.AutoSize = True
    Me.Label18.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label18.ForeColor = System.Drawing.Color.DodgerBlue
    Me.Label18.Location = New System.Drawing.Point(17, 111)
    Me.Label18.Name = "Label18"
    Me.Label18.Size = New System.Drawing.Size(121, 17)
    Me.Label18.TabIndex = 665
    Me.Label18.Text = "Elementary Charge:"
    '
    'Label19
    '
    Me.Label19.AutoSize = True
    Me.Label19.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label19.ForeColor = System.Drawing.Color.Gold
    Me.Label19.Location = New System.Drawing.Point(141, 211)
    Me.Label19.Name = "Label19"
    Me.Label19.Size = New System.Drawing.Size(107, 17)
    Me.Label19.TabIndex = 665
    Me.Label19.Text = "2.dhkl.sin(θ) = nλ"
    '
    'Label20
    '
    Me.Label20.AutoSize = True
    Me.Label20.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label20.ForeColor = System.Drawing.Color.Gold
    Me.Label20.Location = New System.Drawing.Point(141, 186)
    Me.Label20.Name = "Label20"
    Me.Label20.Size = New System.Drawing.Size(267, 17)
    Me.Label20.TabIndex = 665
    Me.Label20.Text = "λ = hc/eVk = 1239.82/Vk, Vk in Volts, λ in nm"
    '
    'Label21
    '
    Me.Label21.AutoSize = True
    Me.Label21.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label21.ForeColor = System.Drawing.Color.Gold
    Me.Label21.Location = New System.Drawing.Point(141, 161)
    Me.Label21.Name = "Label21"
    Me.Label21.Size = New System.Drawing.Size(301, 17)
    Me.Label21.TabIndex = 665
    Me.Label21.Text = "h = 6.626 069 x 10-34 J.s = 4.135 668 x 10-15 eV.s"
    '
    'Label22
    '
    Me.Label22.AutoSize = True
    Me.Label22.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label22.ForeColor = System.Drawing.Color.Gold
    Me.Label22.Location = New System.Drawing.Point(141, 136)
    Me.Label22.Name = "Label22"
    Me.Label22.Size = New System.Drawing.Size(128, 17)
    Me.Label22.TabIndex = 665
    Me.Label22.Text = "c = 299 792 458 m/s"
    '
    'Label23
    '
    Me.Label23.AutoSize = True
    Me.Label23.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label23.ForeColor = System.Drawing.Color.Gold
    Me.Label23.Location = New System.Drawing.Point(141, 111)
    Me.Label23.Name = "Label23"
    Me.Label23.Size = New System.Drawing.Size(144, 17)
    Me.Label23.TabIndex = 665
    Me.Label23.Text = "e = 1.602 177 x 10-19 J"
    '
    'MemoRX
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
    Me.ClientSize = New System.Drawing.Size(839, 599)
    Me.Controls.Add(Me.Label23)
    Me.Controls.Add(Me.Label18)
    Me.Controls.Add(Me.Label22)
    Me.Controls.Add(Me.Label17)
    Me.Controls.Add(Me.Label21)
    Me.Controls.Add(Me.Label12)
    Me.Controls.Add(Me.Label20)
    Me.Controls.Add(Me.Label19)
    Me.Controls.Add(Me.Label8)
    Me.Controls.Add(Me.Label7)
    Me.Controls.Add(Me.DGW_XRAYMEMO)
    Me.Controls.Add(Me.Label5)
    Me.Controls.Add(Me.CB_Substance)
    Me.Controls.Add(Me.lbl_Kb)
    Me.Controls.Add(Me.lbl_ga)
    Me.Controls.Add(Me.lbl_be)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.Label14)
    Me.Controls.Add(Me.Label11)
    Me.Controls.Add(Me.Label6)
    Me.Controls.Add(Me.Label13)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.Label10)
    Me.Controls.Add(Me.lbl_b)
    Me.Controls.Add(Me.Label9)
    Me.Controls.Add(Me.lbl_a)
    Me.Controls.Add(Me.Label16)
    Me.Controls.Add(Me.lbl_ICDD)
    Me.Controls.Add(Me.lbl_Ka1)
    Me.Controls.Add(Me.lbl_Ka2)
    Me.Controls.Add(Me.lbl_al)
    Me.Controls.Add(Me.Label15)
    Me.Controls.Add(Me.lbl_c)
    Me.Controls.Add(Me.lbl_structure)
    Me.Controls.Add(Me.lbl_name)
    Me.Controls.Add(Me.lbl_Symbol)
    Me.Controls.Add(Me.Panel6)
    Me.Controls.Add(Me.Panel4)
    Me.Controls.Add(Me.Panel5)
    Me.Controls.Add(Me.Panel7)
    Me.Controls.Add(Me.Panel1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "MemoRX"
    Me.Text = "TORVATRO - X-Ray Reminder"
    Me.Panel1.ResumeLayout(False)
    Me.Panel2.ResumeLayout(False)
    Me.Panel2.PerformLayout()
    CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.DGW_XRAYMEMO, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents Panel1 As System.Windows.Forms.Panel
  Friend WithEvents Panel2 As System.Windows.Forms.Panel
  Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents Btn_Small_mini As System.Windows.Forms.Button
  Friend WithEvents Btn_Small_Exit As System.Windows.Forms.Button
  Friend WithEvents Panel7 As System.Windows.Forms.Panel
  Friend WithEvents Panel5 As System.Windows.Forms.Panel
  Friend WithEvents Panel6 As System.Windows.Forms.Panel
  Friend WithEvents Panel4 As System.Windows.Forms.Panel
  Friend WithEvents lbl_name As System.Windows.Forms.Label
  Friend WithEvents lbl_Symbol As System.Windows.Forms.Label
  Friend WithEvents Label14 As System.Windows.Forms.Label
  Friend WithEvents Label11 As System.Windows.Forms.Label
  Friend WithEvents Label6 As System.Windows.Forms.Label
  Friend WithEvents Label13 As System.Windows.Forms.Label
  Friend WithEvents Label10 As System.Windows.Forms.Label
  Friend WithEvents lbl_b As System.Windows.Forms.Label
  Friend WithEvents Label9 As System.Windows.Forms.Label
  Friend WithEvents lbl_a As System.Windows.Forms.Label
  Friend WithEvents Label16 As System.Windows.Forms.Label
  Friend WithEvents lbl_ICDD As System.Windows.Forms.Label
  Friend WithEvents lbl_Ka1 As System.Windows.Forms.Label
  Friend WithEvents lbl_Ka2 As System.Windows.Forms.Label
  Friend WithEvents lbl_al As System.Windows.Forms.Label
  Friend WithEvents Label15 As System.Windows.Forms.Label
  Friend WithEvents lbl_c As System.Windows.Forms.Label
  Friend WithEvents lbl_structure As System.Windows.Forms.Label
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents lbl_be As System.Windows.Forms.Label
  Friend WithEvents lbl_ga As System.Windows.Forms.Label
  Friend WithEvents lbl_Kb As System.Windows.Forms.Label
  Friend WithEvents CB_Substance As System.Windows.Forms.ComboBox
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents DGW_XRAYMEMO As System.Windows.Forms.DataGridView
  Friend WithEvents Label7 As System.Windows.Forms.Label
  Friend WithEvents Label8 As System.Windows.Forms.Label
  Friend WithEvents Label12 As System.Windows.Forms.Label
  Friend WithEvents Label17 As System.Windows.Forms.Label
  Friend WithEvents Label18 As System.Windows.Forms.Label
  Friend WithEvents Label19 As System.Windows.Forms.Label
  Friend WithEvents Label20 As System.Windows.Forms.Label
  Friend WithEvents Label21 As System.Windows.Forms.Label
  Friend WithEvents Label22 As System.Windows.Forms.Label
  Friend WithEvents Label23 As System.Windows.Forms.Label
End Class
