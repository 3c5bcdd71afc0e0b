<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SplashScreen2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SplashScreen2))
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel_acceuil = New System.Windows.Forms.Panel()
        Me.Label286 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LinkLabel_prirarex = New System.Windows.Forms.LinkLabel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LinkLabel_marc = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel_bratavan = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel_lorrania = New System.Windows.Forms.LinkLabel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label363 = New System.Windows.Forms.Label()
        Me.Label316 = New System.Windows.Forms.Label()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Btn_Small_Exit = New System.Windows.Forms.Button()
        Me.LinkLabel_clement = New System.Windows.Forms.LinkLabel()
        Me.lbl_version_licence = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.PB_MELNOVEL = New System.Windows.Forms.PictureBox()
        Me.PB_selbevel = New System.Windows.Forms.PictureBox()
        Me.PB_UL = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel_acceuil.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_MELNOVEL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_selbevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_UL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.DodgerBlue
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Panel4.Location = New System.Drawing.Point(0, 426)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(747, 1)
        Me.Panel4.TabIndex = 396
        Me.Panel4.Visible = False
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.DodgerBlue
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 426)
        Me.Panel5.TabIndex = 397
        Me.Panel5.Visible = False
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.DodgerBlue
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Panel7.Location = New System.Drawing.Point(746, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1, 426)
        Me.Panel7.TabIndex = 398
        Me.Panel7.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.DodgerBlue
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Panel1.Location = New System.Drawing.Point(1, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(745, 1)
        Me.Panel1.TabIndex = 399
        Me.Panel1.Visible = False
        '
        'Panel_acceuil
        '
        Me.Panel_acceuil.BackColor = System.Drawing.Color.Transparent
        Me.Panel_acceuil.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Panel_acceuil.Controls.Add(Me.Label286)
        Me.Panel_acceuil.Controls.Add(Me.Label6)
        Me.Panel_acceuil.Controls.Add(Me.LinkLabel_marc)
        Me.Panel_acceuil.Controls.Add(Me.LinkLabel_lorrania)
        Me.Panel_acceuil.Controls.Add(Me.Label5)
        Me.Panel_acceuil.Controls.Add(Me.Label363)
        Me.Panel_acceuil.Controls.Add(Me.Label316)
        Me.Panel_acceuil.Controls.Add(Me.LinkLabel4)
        Me.Panel_acceuil.Controls.Add(Me.LinkLabel2)
        Me.Panel_acceuil.Controls.Add(Me.Label4)
        Me.Panel_acceuil.Controls.Add(Me.Label1)
        Me.Panel_acceuil.Controls.Add(Me.Btn_Small_Exit)
        Me.Panel_acceuil.Controls.Add(Me.LinkLabel_clement)
        Me.Panel_acceuil.Controls.Add(Me.lbl_version_licence)
        Me.Panel_acceuil.Controls.Add(Me.Label40)
        Me.Panel_acceuil.Controls.Add(Me.Label47)
        Me.Panel_acceuil.Controls.Add(Me.Label43)
        Me.Panel_acceuil.Controls.Add(Me.PictureBox5)
        Me.Panel_acceuil.Controls.Add(Me.Label41)
        Me.Panel_acceuil.Controls.Add(Me.LinkLabel1)
        Me.Panel_acceuil.Controls.Add(Me.LinkLabel3)
        Me.Panel_acceuil.Controls.Add(Me.Label2)
        Me.Panel_acceuil.Controls.Add(Me.Label39)
        Me.Panel_acceuil.Controls.Add(Me.PB_MELNOVEL)
        Me.Panel_acceuil.Controls.Add(Me.PB_selbevel)
        Me.Panel_acceuil.Controls.Add(Me.PB_UL)
        Me.Panel_acceuil.Location = New System.Drawing.Point(10, 27)
        Me.Panel_acceuil.Name = "Panel_acceuil"
        Me.Panel_acceuil.Size = New System.Drawing.Size(725, 360)
        Me.Panel_acceuil.TabIndex = 400
        '
        'Label286
        '
        Me.Label286.AutoSize = True
        Me.Label286.BackColor = System.Drawing.Color.Transparent
        Me.Label286.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label286.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label286.Location = New System.Drawing.Point(237, 20)
        Me.Label286.Name = "Label286"
        Me.Label286.Size = New System.Drawing.Size(441, 26)
        Me.Label286.TabIndex = 12
        Me.Label286.Text = "Analysis Tools for Electron and X-ray diffraction"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Honeydew
        Me.Label7.Location = New System.Drawing.Point(215, 400)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 18)
        Me.Label7.TabIndex = 418
        Me.Label7.Text = "and"
        Me.Label7.Visible = False
        '
        'LinkLabel_prirarex
        '
        Me.LinkLabel_prirarex.AutoSize = True
        Me.LinkLabel_prirarex.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel_prirarex.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel_prirarex.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel_prirarex.LinkColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel_prirarex.Location = New System.Drawing.Point(245, 399)
        Me.LinkLabel_prirarex.Name = "LinkLabel_prirarex"
        Me.LinkLabel_prirarex.Size = New System.Drawing.Size(138, 19)
        Me.LinkLabel_prirarex.TabIndex = 417
        Me.LinkLabel_prirarex.TabStop = True
        Me.LinkLabel_prirarex.Text = "Paul Girard"
        Me.ToolTip1.SetToolTip(Me.LinkLabel_prirarex, "Link to personal webpage")
        Me.LinkLabel_prirarex.Visible = False
        Me.LinkLabel_prirarex.VisitedLinkColor = System.Drawing.Color.DodgerBlue
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Honeydew
        Me.Label6.Location = New System.Drawing.Point(230, 140)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(248, 18)
        Me.Label6.TabIndex = 416
        Me.Label6.Text = "Phases Collection / Tensile Test Module"
        '
        'LinkLabel_marc
        '
        Me.LinkLabel_marc.AutoSize = True
        Me.LinkLabel_marc.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel_marc.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel_marc.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel_marc.LinkColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel_marc.Location = New System.Drawing.Point(133, 139)
        Me.LinkLabel_marc.Name = "LinkLabel_marc"
        Me.LinkLabel_marc.Size = New System.Drawing.Size(94, 19)
        Me.LinkLabel_marc.TabIndex = 415
        Me.LinkLabel_marc.TabStop = True
        Me.LinkLabel_marc.Text = "Louis Mercier"
        Me.ToolTip1.SetToolTip(Me.LinkLabel_marc, "Link to personal webpage")
        Me.LinkLabel_marc.VisitedLinkColor = System.Drawing.Color.DodgerBlue
        '
        'LinkLabel_bratavan
        '
        Me.LinkLabel_bratavan.AutoSize = True
        Me.LinkLabel_bratavan.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel_bratavan.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel_bratavan.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel_bratavan.LinkColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel_bratavan.Location = New System.Drawing.Point(105, 399)
        Me.LinkLabel_bratavan.Name = "LinkLabel_bratavan"
        Me.LinkLabel_bratavan.Size = New System.Drawing.Size(108, 19)
        Me.LinkLabel_bratavan.TabIndex = 414
        Me.LinkLabel_bratavan.TabStop = True
        Me.LinkLabel_bratavan.Text = "Henri Lambert"
        Me.LinkLabel_bratavan.Visible = False
        Me.LinkLabel_bratavan.VisitedLinkColor = System.Drawing.Color.DodgerBlue
        '
        'LinkLabel_lorrania
        '
        Me.LinkLabel_lorrania.AutoSize = True
        Me.LinkLabel_lorrania.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel_lorrania.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel_lorrania.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel_lorrania.LinkColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel_lorrania.Location = New System.Drawing.Point(133, 162)
        Me.LinkLabel_lorrania.Name = "LinkLabel_lorrania"
        Me.LinkLabel_lorrania.Size = New System.Drawing.Size(111, 19)
        Me.LinkLabel_lorrania.TabIndex = 414
        Me.LinkLabel_lorrania.TabStop = True
        Me.LinkLabel_lorrania.Text = "Julien Roux"
        Me.ToolTip1.SetToolTip(Me.LinkLabel_lorrania, "Link to personal webpage")
        Me.LinkLabel_lorrania.VisitedLinkColor = System.Drawing.Color.DodgerBlue
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label5.Location = New System.Drawing.Point(134, 242)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(519, 43)
        Me.Label5.TabIndex = 413
        Me.Label5.Text = """A. Martin and C. Durand, Analysis Tools for Electron and X-ray diffract" &
    "ion, TORVATRO - software, www.diffraction-suite.example, Example University - Northtown, 2017"""
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Honeydew
        Me.Label3.Location = New System.Drawing.Point(389, 400)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(230, 18)
        Me.Label3.TabIndex = 413
        Me.Label3.Text = "Field Dislocation Mechanics EVP FFT"
        Me.Label3.Visible = False
        '
        'Label363
        '
        Me.Label363.AutoSize = True
        Me.Label363.BackColor = System.Drawing.Color.Transparent
        Me.Label363.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label363.ForeColor = System.Drawing.Color.Honeydew
        Me.Label363.Location = New System.Drawing.Point(246, 163)
        Me.Label363.Name = "Label363"
        Me.Label363.Size = New System.Drawing.Size(174, 18)
        Me.Label363.TabIndex = 413
        Me.Label363.Text = "XRD tools developpement."
        '
        'Label316
        '
        Me.Label316.AutoSize = True
        Me.Label316.BackColor = System.Drawing.Color.Transparent
        Me.Label316.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label316.ForeColor = System.Drawing.Color.Honeydew
        Me.Label316.Location = New System.Drawing.Point(526, 82)
        Me.Label316.Name = "Label316"
        Me.Label316.Size = New System.Drawing.Size(31, 18)
        Me.Label316.TabIndex = 410
        Me.Label316.Text = "and"
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel4.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel4.LinkColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel4.Location = New System.Drawing.Point(325, 81)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(201, 19)
        Me.LinkLabel4.TabIndex = 408
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "Claude Durand"
        Me.ToolTip1.SetToolTip(Me.LinkLabel4, "Link to personal webpage")
        Me.LinkLabel4.VisitedLinkColor = System.Drawing.Color.DodgerBlue
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel2.LinkColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel2.Location = New System.Drawing.Point(556, 81)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(106, 19)
        Me.LinkLabel2.TabIndex = 409
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "André Martin"
        Me.ToolTip1.SetToolTip(Me.LinkLabel2, "Link to personal webpage")
        Me.LinkLabel2.VisitedLinkColor = System.Drawing.Color.DodgerBlue
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Honeydew
        Me.Label4.Location = New System.Drawing.Point(35, 82)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(123, 18)
        Me.Label4.TabIndex = 407
        Me.Label4.Text = "A T E X © Software"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Honeydew
        Me.Label1.Location = New System.Drawing.Point(233, 82)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(94, 18)
        Me.Label1.TabIndex = 407
        Me.Label1.Text = "is powered by"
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
        Me.Btn_Small_Exit.Location = New System.Drawing.Point(705, 3)
        Me.Btn_Small_Exit.Name = "Btn_Small_Exit"
        Me.Btn_Small_Exit.Size = New System.Drawing.Size(17, 17)
        Me.Btn_Small_Exit.TabIndex = 401
        Me.ToolTip1.SetToolTip(Me.Btn_Small_Exit, "Close")
        Me.Btn_Small_Exit.UseVisualStyleBackColor = False
        '
        'LinkLabel_clement
        '
        Me.LinkLabel_clement.AutoSize = True
        Me.LinkLabel_clement.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel_clement.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel_clement.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel_clement.LinkColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel_clement.Location = New System.Drawing.Point(134, 116)
        Me.LinkLabel_clement.Name = "LinkLabel_clement"
        Me.LinkLabel_clement.Size = New System.Drawing.Size(123, 19)
        Me.LinkLabel_clement.TabIndex = 400
        Me.LinkLabel_clement.TabStop = True
        Me.LinkLabel_clement.Text = "Lucas Bernard"
        Me.ToolTip1.SetToolTip(Me.LinkLabel_clement, "Link to personal webpage")
        Me.LinkLabel_clement.VisitedLinkColor = System.Drawing.Color.DodgerBlue
        '
        'lbl_version_licence
        '
        Me.lbl_version_licence.AutoSize = True
        Me.lbl_version_licence.BackColor = System.Drawing.Color.Transparent
        Me.lbl_version_licence.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_version_licence.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_version_licence.Location = New System.Drawing.Point(155, 82)
        Me.lbl_version_licence.Name = "lbl_version_licence"
        Me.lbl_version_licence.Size = New System.Drawing.Size(80, 18)
        Me.lbl_version_licence.TabIndex = 395
        Me.lbl_version_licence.Text = "Version 1.25"
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Honeydew
        Me.Label40.Location = New System.Drawing.Point(35, 239)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(94, 21)
        Me.Label40.TabIndex = 393
        Me.Label40.Text = "Reference :"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.Honeydew
        Me.Label47.Location = New System.Drawing.Point(62, 216)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(67, 21)
        Me.Label47.TabIndex = 393
        Me.Label47.Text = "contact:"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.Honeydew
        Me.Label43.Location = New System.Drawing.Point(59, 193)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(70, 21)
        Me.Label43.TabIndex = 393
        Me.Label43.Text = "website:"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PictureBox5
        '
        Me.PictureBox5.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox5.BackgroundImage = My.Resources.Resources.TORVATRO_LOGO_1
        Me.PictureBox5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox5.Location = New System.Drawing.Point(44, 3)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(210, 61)
        Me.PictureBox5.TabIndex = 391
        Me.PictureBox5.TabStop = False
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Honeydew
        Me.Label41.Location = New System.Drawing.Point(121, 308)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(516, 47)
        Me.Label41.TabIndex = 14
        Me.Label41.Text = "A T E X © Software (2018) source codes and documentations are copyrighted (IDDN.F" &
    "R.001.420015.000.R.P.2014.000.20700). All Rights Reserved."
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel1.LinkColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel1.Location = New System.Drawing.Point(134, 215)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(193, 19)
        Me.LinkLabel1.TabIndex = 22
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "contact@diffraction-suite.example"
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel3.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel3.LinkColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel3.Location = New System.Drawing.Point(134, 192)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(125, 19)
        Me.LinkLabel3.TabIndex = 22
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "diffraction-suite.example"
        Me.LinkLabel3.VisitedLinkColor = System.Drawing.Color.DodgerBlue
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Honeydew
        Me.Label2.Location = New System.Drawing.Point(261, 117)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(126, 18)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "HR-EBSD / HR-TKD"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Honeydew
        Me.Label39.Location = New System.Drawing.Point(41, 117)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(89, 18)
        Me.Label39.TabIndex = 12
        Me.Label39.Text = "Contributors:"
        '
        'PB_MELNOVEL
        '
        Me.PB_MELNOVEL.BackColor = System.Drawing.Color.Transparent
        Me.PB_MELNOVEL.BackgroundImage = CType(resources.GetObject("PB_MELNOVEL.BackgroundImage"), System.Drawing.Image)
        Me.PB_MELNOVEL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PB_MELNOVEL.Location = New System.Drawing.Point(434, 350)
        Me.PB_MELNOVEL.Name = "PB_MELNOVEL"
        Me.PB_MELNOVEL.Size = New System.Drawing.Size(57, 44)
        Me.PB_MELNOVEL.TabIndex = 19
        Me.PB_MELNOVEL.TabStop = False
        Me.PB_MELNOVEL.Visible = False
        '
        'PB_selbevel
        '
        Me.PB_selbevel.BackColor = System.Drawing.Color.Transparent
        Me.PB_selbevel.BackgroundImage = CType(resources.GetObject("PB_selbevel.BackgroundImage"), System.Drawing.Image)
        Me.PB_selbevel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PB_selbevel.Location = New System.Drawing.Point(529, 336)
        Me.PB_selbevel.Name = "PB_selbevel"
        Me.PB_selbevel.Size = New System.Drawing.Size(149, 57)
        Me.PB_selbevel.TabIndex = 18
        Me.PB_selbevel.TabStop = False
        Me.PB_selbevel.Visible = False
        '
        'PB_UL
        '
        Me.PB_UL.BackColor = System.Drawing.Color.Transparent
        Me.PB_UL.BackgroundImage = CType(resources.GetObject("PB_UL.BackgroundImage"), System.Drawing.Image)
        Me.PB_UL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PB_UL.Location = New System.Drawing.Point(465, 336)
        Me.PB_UL.Name = "PB_UL"
        Me.PB_UL.Size = New System.Drawing.Size(119, 44)
        Me.PB_UL.TabIndex = 20
        Me.PB_UL.TabStop = False
        Me.PB_UL.Visible = False
        '
        'SplashScreen2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.spalshfonce
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(747, 427)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel_acceuil)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.LinkLabel_prirarex)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.LinkLabel_bratavan)
        Me.Controls.Add(Me.Label3)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SplashScreen2"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TransparencyKey = System.Drawing.Color.Coral
        Me.Panel_acceuil.ResumeLayout(False)
        Me.Panel_acceuil.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_MELNOVEL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_selbevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_UL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel_acceuil As Panel
    Friend WithEvents LinkLabel_clement As LinkLabel
    Friend WithEvents lbl_version_licence As Label
    Friend WithEvents Label40 As Label
    Friend WithEvents Label47 As Label
    Friend WithEvents Label43 As Label
    Friend WithEvents PictureBox5 As PictureBox
    Friend WithEvents LinkLabel1 As LinkLabel
    Friend WithEvents LinkLabel3 As LinkLabel
    Friend WithEvents Label286 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label39 As Label
    Friend WithEvents PB_MELNOVEL As PictureBox
    Friend WithEvents PB_selbevel As PictureBox
    Friend WithEvents PB_UL As PictureBox
    Friend WithEvents Btn_Small_Exit As Button
    Friend WithEvents Label316 As Label
    Friend WithEvents LinkLabel4 As LinkLabel
    Friend WithEvents LinkLabel2 As LinkLabel
    Friend WithEvents Label1 As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Label4 As Label
    Friend WithEvents LinkLabel_lorrania As LinkLabel
    Friend WithEvents Label363 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents LinkLabel_marc As LinkLabel
    Friend WithEvents Label41 As Label
    Friend WithEvents LinkLabel_bratavan As LinkLabel
    Friend WithEvents Label3 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents LinkLabel_prirarex As LinkLabel
End Class
