Partial Class Colorbars
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Colorbars))
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.PB_colorbar_TORVATRO = New System.Windows.Forms.PictureBox()
        Me.PB_colorbar_ATEXPOSNEG = New System.Windows.Forms.PictureBox()
        Me.PB_colorbar_PRWCOOLTOWARMEXT = New System.Windows.Forms.PictureBox()
        Me.PB_colorbar_PRWBBRADIATION = New System.Windows.Forms.PictureBox()
        Me.PB_colorbar_PRWBBW = New System.Windows.Forms.PictureBox()
        Me.PB_colorbar_PRWBGO = New System.Windows.Forms.PictureBox()
        Me.PB_colorbar_PRWLINEARGREEN = New System.Windows.Forms.PictureBox()
        Me.PB_colorbar_PRWRAINBOWUNI = New System.Windows.Forms.PictureBox()
        Me.PB_colorbar_PRWCOLDANDHOT = New System.Windows.Forms.PictureBox()
        Me.PB_colorbar_PRWRAINBOWDES = New System.Windows.Forms.PictureBox()
        Me.PB_colorbar_PRWCOOLTOWARM = New System.Windows.Forms.PictureBox()
        Me.lbl_colorbar_ATEXPOSNEG = New System.Windows.Forms.Label()
        Me.lbl_colorbar_TORVATRO = New System.Windows.Forms.Label()
        Me.PB_colorbar_PRWGRAYANDHOT = New System.Windows.Forms.PictureBox()
        Me.lbl_colorbar_MATPLOTLIBSEISMICPOSNEG = New System.Windows.Forms.Label()
        Me.lbl_colorbar_MATPLOTLIBCIVIDIS = New System.Windows.Forms.Label()
        Me.lbl_colorbar_MATPLOTLIBMAGMA = New System.Windows.Forms.Label()
        Me.lbl_colorbar_MATPLOTLIBINFERNO = New System.Windows.Forms.Label()
        Me.lbl_colorbar_MATPLOTLIBPLASMA = New System.Windows.Forms.Label()
        Me.lbl_colorbar_MATPLOTLIBVIRIDIS = New System.Windows.Forms.Label()
        Me.lbl_colorbar_MATPLOTLIBTURBO = New System.Windows.Forms.Label()
        Me.PB_colorbar_MATPLOTLIBPLASMA = New System.Windows.Forms.PictureBox()
        Me.PB_colorbar_MATPLOTLIBTURBO = New System.Windows.Forms.PictureBox()
        Me.PB_colorbar_MATPLOTLIBVIRIDIS = New System.Windows.Forms.PictureBox()
        Me.PB_colorbar_MATPLOTLIBINFERNO = New System.Windows.Forms.PictureBox()
        Me.PB_colorbar_MATPLOTLIBMAGMA = New System.Windows.Forms.PictureBox()
        Me.PB_colorbar_MATPLOTLIBCIVIDIS = New System.Windows.Forms.PictureBox()
        Me.PB_colorbar_MATPLOTLIBSEISMICPOSNEG = New System.Windows.Forms.PictureBox()
        Me.lbl_colorbar_MATLABPARULA = New System.Windows.Forms.Label()
        Me.PB_colorbar_MATLABPARULA = New System.Windows.Forms.PictureBox()
        Me.lbl_colorbar_MATLABPINK = New System.Windows.Forms.Label()
        Me.lbl_colorbar_MATLABWINTER = New System.Windows.Forms.Label()
        Me.lbl_colorbar_MATLABCOPPER = New System.Windows.Forms.Label()
        Me.lbl_colorbar_MATLABAUTOMN = New System.Windows.Forms.Label()
        Me.lbl_colorbar_MATLABBONE = New System.Windows.Forms.Label()
        Me.lbl_colorbar_MATLABCOOL = New System.Windows.Forms.Label()
        Me.lbl_colorbar_MATLABSUMMER = New System.Windows.Forms.Label()
        Me.lbl_colorbar_MATLABHOT = New System.Windows.Forms.Label()
        Me.lbl_colorbar_MATLABSPRING = New System.Windows.Forms.Label()
        Me.lbl_colorbar_MATLABHSV = New System.Windows.Forms.Label()
        Me.lbl_colorbar_MATLABJET = New System.Windows.Forms.Label()
        Me.PB_colorbar_MATLABPINK = New System.Windows.Forms.PictureBox()
        Me.PB_colorbar_MATLABCOPPER = New System.Windows.Forms.PictureBox()
        Me.PB_colorbar_MATLABHOT = New System.Windows.Forms.PictureBox()
        Me.PB_colorbar_MATLABJET = New System.Windows.Forms.PictureBox()
        Me.PB_colorbar_MATLABHSV = New System.Windows.Forms.PictureBox()
        Me.PB_colorbar_MATLABCOOL = New System.Windows.Forms.PictureBox()
        Me.PB_colorbar_MATLABBONE = New System.Windows.Forms.PictureBox()
        Me.PB_colorbar_MATLABSPRING = New System.Windows.Forms.PictureBox()
        Me.PB_colorbar_MATLABSUMMER = New System.Windows.Forms.PictureBox()
        Me.PB_colorbar_MATLABAUTOMN = New System.Windows.Forms.PictureBox()
        Me.PB_colorbar_MATLABWINTER = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbl_colorbar_PRWCOOLTOWARM = New System.Windows.Forms.Label()
        Me.lbl_colorbar_PRWRAINBOWDES = New System.Windows.Forms.Label()
        Me.lbl_colorbar_PRWCOLDANDHOT = New System.Windows.Forms.Label()
        Me.lbl_colorbar_PRWRAINBOWUNI = New System.Windows.Forms.Label()
        Me.lbl_colorbar_PRWLINEARGREEN = New System.Windows.Forms.Label()
        Me.lbl_colorbar_PRWBGO = New System.Windows.Forms.Label()
        Me.lbl_colorbar_PRWBBW = New System.Windows.Forms.Label()
        Me.lbl_colorbar_PRWBBRADIATION = New System.Windows.Forms.Label()
        Me.lbl_colorbar_PRWCOOLTOWARMEXT = New System.Windows.Forms.Label()
        Me.lbl_colorbar_PRWGRAYANDHOT = New System.Windows.Forms.Label()
        Me.Btn_Select = New System.Windows.Forms.Button()
        Me.btn_cancel = New System.Windows.Forms.Button()
        Me.PB_colorbar_BLACKANDWHITE = New System.Windows.Forms.PictureBox()
        Me.lbl_colorbar_BLACKANDWHITE = New System.Windows.Forms.Label()
        Me.CB_colorbar_reverse = New System.Windows.Forms.CheckBox()
        Me.PB_colorbar_CUSTOM = New System.Windows.Forms.PictureBox()
        Me.btn_color2 = New System.Windows.Forms.Button()
        Me.btn_color1 = New System.Windows.Forms.Button()
        Me.ColorDialog_colorbars = New System.Windows.Forms.ColorDialog()
        Me.lbl_colorbar_CUSTOM = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CB_log = New System.Windows.Forms.CheckBox()
        Me.lbl_colorbar_MONOCHROME = New System.Windows.Forms.Label()
        Me.btn_monochrome = New System.Windows.Forms.Button()
        Me.lbl_colorbar_TORVATRO_EXT = New System.Windows.Forms.Label()
        Me.PB_colorbar_TORVATRO_EXT = New System.Windows.Forms.PictureBox()
        Me.lbl_colorbar_ATEXPOSNEGII = New System.Windows.Forms.Label()
        Me.PB_colorbar_ATEXPOSNEGII = New System.Windows.Forms.PictureBox()
        Me.lbl_colorbar_ATEXPOSNEGIII = New System.Windows.Forms.Label()
        Me.PB_colorbar_ATEXPOSNEGIII = New System.Windows.Forms.PictureBox()
        Me.lbl_colorbar_ATEXPOSNEG_EXT = New System.Windows.Forms.Label()
        Me.PB_colorbar_ATEXPOSNEG_EXT = New System.Windows.Forms.PictureBox()
        Me.lbl_colorbar_ATEXPOSNEGII_EXT = New System.Windows.Forms.Label()
        Me.PB_colorbar_ATEXPOSNEGII_EXT = New System.Windows.Forms.PictureBox()
        Me.lbl_colorbar_ATEXPOSNEGIII_EXT = New System.Windows.Forms.Label()
        Me.PB_colorbar_ATEXPOSNEGIII_EXT = New System.Windows.Forms.PictureBox()
        Me.lbl_colorbar_ATEXPOSNEGIV = New System.Windows.Forms.Label()
        Me.lbl_colorbar_ATEXPOSNEGIV_EXT = New System.Windows.Forms.Label()
        Me.PB_colorbar_ATEXPOSNEGIV = New System.Windows.Forms.PictureBox()
        Me.PB_colorbar_ATEXPOSNEGIV_EXT = New System.Windows.Forms.PictureBox()
        Me.lbl_colorbar_TORVATRO_SPECTRE = New System.Windows.Forms.Label()
        Me.PB_colorbar_TORVATRO_SPECTRE = New System.Windows.Forms.PictureBox()
        Me.lbl_colorbar_TORVATRO_SOLAR = New System.Windows.Forms.Label()
        Me.PB_colorbar_TORVATRO_SOLAR = New System.Windows.Forms.PictureBox()
        Me.PB_colorbar_TORVATRO_COLORS = New System.Windows.Forms.PictureBox()
        Me.lbl_colorbar_TORVATRO_COLORS = New System.Windows.Forms.Label()
        Me.CB_sector = New System.Windows.Forms.CheckBox()
        Me.lbl_colorbar_BLINDLESS__TOL = New System.Windows.Forms.Label()
        Me.lbl_colorbar_BLINDLESS_WONG = New System.Windows.Forms.Label()
        Me.lbl_colorbar_BLINDLESS__IBM = New System.Windows.Forms.Label()
        Me.PB_colorbar_BLINDLESS__TOL = New System.Windows.Forms.PictureBox()
        Me.PB_colorbar_BLINDLESS__IBM = New System.Windows.Forms.PictureBox()
        Me.PB_colorbar_BLINDLESS_WONG = New System.Windows.Forms.PictureBox()
        CType(Me.PB_colorbar_TORVATRO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_ATEXPOSNEG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_PRWCOOLTOWARMEXT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_PRWBBRADIATION, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_PRWBBW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_PRWBGO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_PRWLINEARGREEN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_PRWRAINBOWUNI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_PRWCOLDANDHOT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_PRWRAINBOWDES, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_PRWCOOLTOWARM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_PRWGRAYANDHOT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_MATPLOTLIBPLASMA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_MATPLOTLIBTURBO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_MATPLOTLIBVIRIDIS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_MATPLOTLIBINFERNO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_MATPLOTLIBMAGMA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_MATPLOTLIBCIVIDIS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_MATPLOTLIBSEISMICPOSNEG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_MATLABPARULA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_MATLABPINK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_MATLABCOPPER, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_MATLABHOT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_MATLABJET, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_MATLABHSV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_MATLABCOOL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_MATLABBONE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_MATLABSPRING, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_MATLABSUMMER, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_MATLABAUTOMN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_MATLABWINTER, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_BLACKANDWHITE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_CUSTOM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_TORVATRO_EXT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_ATEXPOSNEGII, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_ATEXPOSNEGIII, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_ATEXPOSNEG_EXT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_ATEXPOSNEGII_EXT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_ATEXPOSNEGIII_EXT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_ATEXPOSNEGIV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_ATEXPOSNEGIV_EXT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_TORVATRO_SPECTRE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_TORVATRO_SOLAR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_TORVATRO_COLORS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_BLINDLESS__TOL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_BLINDLESS__IBM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_colorbar_BLINDLESS_WONG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel7.Location = New System.Drawing.Point(933, 0)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1, 721)
        Me.Panel7.TabIndex = 405
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 721)
        Me.Panel5.TabIndex = 406
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(1, 719)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(932, 1)
        Me.Panel6.TabIndex = 408
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(1, 720)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(932, 1)
        Me.Panel4.TabIndex = 407
        '
        'PB_colorbar_TORVATRO
        '
        Me.PB_colorbar_TORVATRO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_TORVATRO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_TORVATRO.Location = New System.Drawing.Point(140, 39)
        Me.PB_colorbar_TORVATRO.Name = "PB_colorbar_TORVATRO"
        Me.PB_colorbar_TORVATRO.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_TORVATRO.TabIndex = 410
        Me.PB_colorbar_TORVATRO.TabStop = False
        '
        'PB_colorbar_ATEXPOSNEG
        '
        Me.PB_colorbar_ATEXPOSNEG.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_ATEXPOSNEG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_ATEXPOSNEG.Location = New System.Drawing.Point(621, 336)
        Me.PB_colorbar_ATEXPOSNEG.Name = "PB_colorbar_ATEXPOSNEG"
        Me.PB_colorbar_ATEXPOSNEG.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_ATEXPOSNEG.TabIndex = 411
        Me.PB_colorbar_ATEXPOSNEG.TabStop = False
        '
        'PB_colorbar_PRWCOOLTOWARMEXT
        '
        Me.PB_colorbar_PRWCOOLTOWARMEXT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_PRWCOOLTOWARMEXT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_PRWCOOLTOWARMEXT.Location = New System.Drawing.Point(621, 607)
        Me.PB_colorbar_PRWCOOLTOWARMEXT.Name = "PB_colorbar_PRWCOOLTOWARMEXT"
        Me.PB_colorbar_PRWCOOLTOWARMEXT.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_PRWCOOLTOWARMEXT.TabIndex = 434
        Me.PB_colorbar_PRWCOOLTOWARMEXT.TabStop = False
        '
        'PB_colorbar_PRWBBRADIATION
        '
        Me.PB_colorbar_PRWBBRADIATION.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_PRWBBRADIATION.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_PRWBBRADIATION.Location = New System.Drawing.Point(621, 202)
        Me.PB_colorbar_PRWBBRADIATION.Name = "PB_colorbar_PRWBBRADIATION"
        Me.PB_colorbar_PRWBBRADIATION.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_PRWBBRADIATION.TabIndex = 433
        Me.PB_colorbar_PRWBBRADIATION.TabStop = False
        '
        'PB_colorbar_PRWBBW
        '
        Me.PB_colorbar_PRWBBW.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_PRWBBW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_PRWBBW.Location = New System.Drawing.Point(621, 175)
        Me.PB_colorbar_PRWBBW.Name = "PB_colorbar_PRWBBW"
        Me.PB_colorbar_PRWBBW.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_PRWBBW.TabIndex = 432
        Me.PB_colorbar_PRWBBW.TabStop = False
        '
        'PB_colorbar_PRWBGO
        '
        Me.PB_colorbar_PRWBGO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_PRWBGO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_PRWBGO.Location = New System.Drawing.Point(621, 148)
        Me.PB_colorbar_PRWBGO.Name = "PB_colorbar_PRWBGO"
        Me.PB_colorbar_PRWBGO.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_PRWBGO.TabIndex = 431
        Me.PB_colorbar_PRWBGO.TabStop = False
        '
        'PB_colorbar_PRWLINEARGREEN
        '
        Me.PB_colorbar_PRWLINEARGREEN.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_PRWLINEARGREEN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_PRWLINEARGREEN.Location = New System.Drawing.Point(140, 552)
        Me.PB_colorbar_PRWLINEARGREEN.Name = "PB_colorbar_PRWLINEARGREEN"
        Me.PB_colorbar_PRWLINEARGREEN.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_PRWLINEARGREEN.TabIndex = 430
        Me.PB_colorbar_PRWLINEARGREEN.TabStop = False
        '
        'PB_colorbar_PRWRAINBOWUNI
        '
        Me.PB_colorbar_PRWRAINBOWUNI.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_PRWRAINBOWUNI.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_PRWRAINBOWUNI.Location = New System.Drawing.Point(140, 525)
        Me.PB_colorbar_PRWRAINBOWUNI.Name = "PB_colorbar_PRWRAINBOWUNI"
        Me.PB_colorbar_PRWRAINBOWUNI.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_PRWRAINBOWUNI.TabIndex = 429
        Me.PB_colorbar_PRWRAINBOWUNI.TabStop = False
        '
        'PB_colorbar_PRWCOLDANDHOT
        '
        Me.PB_colorbar_PRWCOLDANDHOT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_PRWCOLDANDHOT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_PRWCOLDANDHOT.Location = New System.Drawing.Point(621, 634)
        Me.PB_colorbar_PRWCOLDANDHOT.Name = "PB_colorbar_PRWCOLDANDHOT"
        Me.PB_colorbar_PRWCOLDANDHOT.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_PRWCOLDANDHOT.TabIndex = 428
        Me.PB_colorbar_PRWCOLDANDHOT.TabStop = False
        '
        'PB_colorbar_PRWRAINBOWDES
        '
        Me.PB_colorbar_PRWRAINBOWDES.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_PRWRAINBOWDES.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_PRWRAINBOWDES.Location = New System.Drawing.Point(140, 498)
        Me.PB_colorbar_PRWRAINBOWDES.Name = "PB_colorbar_PRWRAINBOWDES"
        Me.PB_colorbar_PRWRAINBOWDES.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_PRWRAINBOWDES.TabIndex = 427
        Me.PB_colorbar_PRWRAINBOWDES.TabStop = False
        '
        'PB_colorbar_PRWCOOLTOWARM
        '
        Me.PB_colorbar_PRWCOOLTOWARM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_PRWCOOLTOWARM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_PRWCOOLTOWARM.Location = New System.Drawing.Point(621, 580)
        Me.PB_colorbar_PRWCOOLTOWARM.Name = "PB_colorbar_PRWCOOLTOWARM"
        Me.PB_colorbar_PRWCOOLTOWARM.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_PRWCOOLTOWARM.TabIndex = 426
        Me.PB_colorbar_PRWCOOLTOWARM.TabStop = False
        '
        'lbl_colorbar_ATEXPOSNEG
        '
        Me.lbl_colorbar_ATEXPOSNEG.AutoSize = True
        Me.lbl_colorbar_ATEXPOSNEG.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_ATEXPOSNEG.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_ATEXPOSNEG.Location = New System.Drawing.Point(555, 336)
        Me.lbl_colorbar_ATEXPOSNEG.Name = "lbl_colorbar_ATEXPOSNEG"
        Me.lbl_colorbar_ATEXPOSNEG.Size = New System.Drawing.Size(61, 17)
        Me.lbl_colorbar_ATEXPOSNEG.TabIndex = 437
        Me.lbl_colorbar_ATEXPOSNEG.Text = "TORVATRO -/+"
        Me.lbl_colorbar_ATEXPOSNEG.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_colorbar_TORVATRO
        '
        Me.lbl_colorbar_TORVATRO.AutoSize = True
        Me.lbl_colorbar_TORVATRO.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_TORVATRO.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_TORVATRO.Location = New System.Drawing.Point(98, 39)
        Me.lbl_colorbar_TORVATRO.Name = "lbl_colorbar_TORVATRO"
        Me.lbl_colorbar_TORVATRO.Size = New System.Drawing.Size(38, 17)
        Me.lbl_colorbar_TORVATRO.TabIndex = 437
        Me.lbl_colorbar_TORVATRO.Text = "TORVATRO"
        Me.lbl_colorbar_TORVATRO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PB_colorbar_PRWGRAYANDHOT
        '
        Me.PB_colorbar_PRWGRAYANDHOT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_PRWGRAYANDHOT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_PRWGRAYANDHOT.Location = New System.Drawing.Point(621, 229)
        Me.PB_colorbar_PRWGRAYANDHOT.Name = "PB_colorbar_PRWGRAYANDHOT"
        Me.PB_colorbar_PRWGRAYANDHOT.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_PRWGRAYANDHOT.TabIndex = 435
        Me.PB_colorbar_PRWGRAYANDHOT.TabStop = False
        '
        'lbl_colorbar_MATPLOTLIBSEISMICPOSNEG
        '
        Me.lbl_colorbar_MATPLOTLIBSEISMICPOSNEG.AutoSize = True
        Me.lbl_colorbar_MATPLOTLIBSEISMICPOSNEG.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_MATPLOTLIBSEISMICPOSNEG.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_MATPLOTLIBSEISMICPOSNEG.Location = New System.Drawing.Point(536, 553)
        Me.lbl_colorbar_MATPLOTLIBSEISMICPOSNEG.Name = "lbl_colorbar_MATPLOTLIBSEISMICPOSNEG"
        Me.lbl_colorbar_MATPLOTLIBSEISMICPOSNEG.Size = New System.Drawing.Size(80, 17)
        Me.lbl_colorbar_MATPLOTLIBSEISMICPOSNEG.TabIndex = 443
        Me.lbl_colorbar_MATPLOTLIBSEISMICPOSNEG.Text = "SEISMIC -/+"
        Me.lbl_colorbar_MATPLOTLIBSEISMICPOSNEG.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_colorbar_MATPLOTLIBCIVIDIS
        '
        Me.lbl_colorbar_MATPLOTLIBCIVIDIS.AutoSize = True
        Me.lbl_colorbar_MATPLOTLIBCIVIDIS.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_MATPLOTLIBCIVIDIS.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_MATPLOTLIBCIVIDIS.Location = New System.Drawing.Point(564, 121)
        Me.lbl_colorbar_MATPLOTLIBCIVIDIS.Name = "lbl_colorbar_MATPLOTLIBCIVIDIS"
        Me.lbl_colorbar_MATPLOTLIBCIVIDIS.Size = New System.Drawing.Size(52, 17)
        Me.lbl_colorbar_MATPLOTLIBCIVIDIS.TabIndex = 443
        Me.lbl_colorbar_MATPLOTLIBCIVIDIS.Text = "CIVIDIS"
        Me.lbl_colorbar_MATPLOTLIBCIVIDIS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_colorbar_MATPLOTLIBMAGMA
        '
        Me.lbl_colorbar_MATPLOTLIBMAGMA.AutoSize = True
        Me.lbl_colorbar_MATPLOTLIBMAGMA.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_MATPLOTLIBMAGMA.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_MATPLOTLIBMAGMA.Location = New System.Drawing.Point(557, 94)
        Me.lbl_colorbar_MATPLOTLIBMAGMA.Name = "lbl_colorbar_MATPLOTLIBMAGMA"
        Me.lbl_colorbar_MATPLOTLIBMAGMA.Size = New System.Drawing.Size(59, 17)
        Me.lbl_colorbar_MATPLOTLIBMAGMA.TabIndex = 442
        Me.lbl_colorbar_MATPLOTLIBMAGMA.Text = "MAGMA"
        Me.lbl_colorbar_MATPLOTLIBMAGMA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_colorbar_MATPLOTLIBINFERNO
        '
        Me.lbl_colorbar_MATPLOTLIBINFERNO.AutoSize = True
        Me.lbl_colorbar_MATPLOTLIBINFERNO.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_MATPLOTLIBINFERNO.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_MATPLOTLIBINFERNO.Location = New System.Drawing.Point(552, 67)
        Me.lbl_colorbar_MATPLOTLIBINFERNO.Name = "lbl_colorbar_MATPLOTLIBINFERNO"
        Me.lbl_colorbar_MATPLOTLIBINFERNO.Size = New System.Drawing.Size(64, 17)
        Me.lbl_colorbar_MATPLOTLIBINFERNO.TabIndex = 441
        Me.lbl_colorbar_MATPLOTLIBINFERNO.Text = "INFERNO"
        Me.lbl_colorbar_MATPLOTLIBINFERNO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_colorbar_MATPLOTLIBPLASMA
        '
        Me.lbl_colorbar_MATPLOTLIBPLASMA.AutoSize = True
        Me.lbl_colorbar_MATPLOTLIBPLASMA.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_MATPLOTLIBPLASMA.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_MATPLOTLIBPLASMA.Location = New System.Drawing.Point(557, 40)
        Me.lbl_colorbar_MATPLOTLIBPLASMA.Name = "lbl_colorbar_MATPLOTLIBPLASMA"
        Me.lbl_colorbar_MATPLOTLIBPLASMA.Size = New System.Drawing.Size(59, 17)
        Me.lbl_colorbar_MATPLOTLIBPLASMA.TabIndex = 440
        Me.lbl_colorbar_MATPLOTLIBPLASMA.Text = "PLASMA"
        Me.lbl_colorbar_MATPLOTLIBPLASMA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_colorbar_MATPLOTLIBVIRIDIS
        '
        Me.lbl_colorbar_MATPLOTLIBVIRIDIS.AutoSize = True
        Me.lbl_colorbar_MATPLOTLIBVIRIDIS.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_MATPLOTLIBVIRIDIS.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_MATPLOTLIBVIRIDIS.Location = New System.Drawing.Point(83, 606)
        Me.lbl_colorbar_MATPLOTLIBVIRIDIS.Name = "lbl_colorbar_MATPLOTLIBVIRIDIS"
        Me.lbl_colorbar_MATPLOTLIBVIRIDIS.Size = New System.Drawing.Size(52, 17)
        Me.lbl_colorbar_MATPLOTLIBVIRIDIS.TabIndex = 439
        Me.lbl_colorbar_MATPLOTLIBVIRIDIS.Text = "VIRIDIS"
        Me.lbl_colorbar_MATPLOTLIBVIRIDIS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_colorbar_MATPLOTLIBTURBO
        '
        Me.lbl_colorbar_MATPLOTLIBTURBO.AutoSize = True
        Me.lbl_colorbar_MATPLOTLIBTURBO.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_MATPLOTLIBTURBO.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_MATPLOTLIBTURBO.Location = New System.Drawing.Point(86, 580)
        Me.lbl_colorbar_MATPLOTLIBTURBO.Name = "lbl_colorbar_MATPLOTLIBTURBO"
        Me.lbl_colorbar_MATPLOTLIBTURBO.Size = New System.Drawing.Size(50, 17)
        Me.lbl_colorbar_MATPLOTLIBTURBO.TabIndex = 438
        Me.lbl_colorbar_MATPLOTLIBTURBO.Text = "TURBO"
        Me.lbl_colorbar_MATPLOTLIBTURBO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PB_colorbar_MATPLOTLIBPLASMA
        '
        Me.PB_colorbar_MATPLOTLIBPLASMA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_MATPLOTLIBPLASMA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_MATPLOTLIBPLASMA.Location = New System.Drawing.Point(621, 40)
        Me.PB_colorbar_MATPLOTLIBPLASMA.Name = "PB_colorbar_MATPLOTLIBPLASMA"
        Me.PB_colorbar_MATPLOTLIBPLASMA.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_MATPLOTLIBPLASMA.TabIndex = 428
        Me.PB_colorbar_MATPLOTLIBPLASMA.TabStop = False
        '
        'PB_colorbar_MATPLOTLIBTURBO
        '
        Me.PB_colorbar_MATPLOTLIBTURBO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_MATPLOTLIBTURBO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_MATPLOTLIBTURBO.Location = New System.Drawing.Point(140, 580)
        Me.PB_colorbar_MATPLOTLIBTURBO.Name = "PB_colorbar_MATPLOTLIBTURBO"
        Me.PB_colorbar_MATPLOTLIBTURBO.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_MATPLOTLIBTURBO.TabIndex = 426
        Me.PB_colorbar_MATPLOTLIBTURBO.TabStop = False
        '
        'PB_colorbar_MATPLOTLIBVIRIDIS
        '
        Me.PB_colorbar_MATPLOTLIBVIRIDIS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_MATPLOTLIBVIRIDIS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_MATPLOTLIBVIRIDIS.Location = New System.Drawing.Point(140, 607)
        Me.PB_colorbar_MATPLOTLIBVIRIDIS.Name = "PB_colorbar_MATPLOTLIBVIRIDIS"
        Me.PB_colorbar_MATPLOTLIBVIRIDIS.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_MATPLOTLIBVIRIDIS.TabIndex = 427
        Me.PB_colorbar_MATPLOTLIBVIRIDIS.TabStop = False
        '
        'PB_colorbar_MATPLOTLIBINFERNO
        '
        Me.PB_colorbar_MATPLOTLIBINFERNO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_MATPLOTLIBINFERNO.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_MATPLOTLIBINFERNO.Location = New System.Drawing.Point(621, 67)
        Me.PB_colorbar_MATPLOTLIBINFERNO.Name = "PB_colorbar_MATPLOTLIBINFERNO"
        Me.PB_colorbar_MATPLOTLIBINFERNO.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_MATPLOTLIBINFERNO.TabIndex = 429
        Me.PB_colorbar_MATPLOTLIBINFERNO.TabStop = False
        '
        'PB_colorbar_MATPLOTLIBMAGMA
        '
        Me.PB_colorbar_MATPLOTLIBMAGMA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_MATPLOTLIBMAGMA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_MATPLOTLIBMAGMA.Location = New System.Drawing.Point(621, 94)
        Me.PB_colorbar_MATPLOTLIBMAGMA.Name = "PB_colorbar_MATPLOTLIBMAGMA"
        Me.PB_colorbar_MATPLOTLIBMAGMA.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_MATPLOTLIBMAGMA.TabIndex = 430
        Me.PB_colorbar_MATPLOTLIBMAGMA.TabStop = False
        '
        'PB_colorbar_MATPLOTLIBCIVIDIS
        '
        Me.PB_colorbar_MATPLOTLIBCIVIDIS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_MATPLOTLIBCIVIDIS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_MATPLOTLIBCIVIDIS.Location = New System.Drawing.Point(621, 121)
        Me.PB_colorbar_MATPLOTLIBCIVIDIS.Name = "PB_colorbar_MATPLOTLIBCIVIDIS"
        Me.PB_colorbar_MATPLOTLIBCIVIDIS.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_MATPLOTLIBCIVIDIS.TabIndex = 431
        Me.PB_colorbar_MATPLOTLIBCIVIDIS.TabStop = False
        '
        'PB_colorbar_MATPLOTLIBSEISMICPOSNEG
        '
        Me.PB_colorbar_MATPLOTLIBSEISMICPOSNEG.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_MATPLOTLIBSEISMICPOSNEG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_MATPLOTLIBSEISMICPOSNEG.Location = New System.Drawing.Point(621, 553)
        Me.PB_colorbar_MATPLOTLIBSEISMICPOSNEG.Name = "PB_colorbar_MATPLOTLIBSEISMICPOSNEG"
        Me.PB_colorbar_MATPLOTLIBSEISMICPOSNEG.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_MATPLOTLIBSEISMICPOSNEG.TabIndex = 432
        Me.PB_colorbar_MATPLOTLIBSEISMICPOSNEG.TabStop = False
        '
        'lbl_colorbar_MATLABPARULA
        '
        Me.lbl_colorbar_MATLABPARULA.AutoSize = True
        Me.lbl_colorbar_MATLABPARULA.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_MATLABPARULA.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_MATLABPARULA.Location = New System.Drawing.Point(80, 174)
        Me.lbl_colorbar_MATLABPARULA.Name = "lbl_colorbar_MATLABPARULA"
        Me.lbl_colorbar_MATLABPARULA.Size = New System.Drawing.Size(56, 17)
        Me.lbl_colorbar_MATLABPARULA.TabIndex = 439
        Me.lbl_colorbar_MATLABPARULA.Text = "PARULA"
        Me.lbl_colorbar_MATLABPARULA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PB_colorbar_MATLABPARULA
        '
        Me.PB_colorbar_MATLABPARULA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_MATLABPARULA.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_MATLABPARULA.Location = New System.Drawing.Point(140, 174)
        Me.PB_colorbar_MATLABPARULA.Name = "PB_colorbar_MATLABPARULA"
        Me.PB_colorbar_MATLABPARULA.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_MATLABPARULA.TabIndex = 438
        Me.PB_colorbar_MATLABPARULA.TabStop = False
        '
        'lbl_colorbar_MATLABPINK
        '
        Me.lbl_colorbar_MATLABPINK.AutoSize = True
        Me.lbl_colorbar_MATLABPINK.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_MATLABPINK.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_MATLABPINK.Location = New System.Drawing.Point(98, 471)
        Me.lbl_colorbar_MATLABPINK.Name = "lbl_colorbar_MATLABPINK"
        Me.lbl_colorbar_MATLABPINK.Size = New System.Drawing.Size(38, 17)
        Me.lbl_colorbar_MATLABPINK.TabIndex = 437
        Me.lbl_colorbar_MATLABPINK.Text = "PINK"
        Me.lbl_colorbar_MATLABPINK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_colorbar_MATLABWINTER
        '
        Me.lbl_colorbar_MATLABWINTER.AutoSize = True
        Me.lbl_colorbar_MATLABWINTER.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_MATLABWINTER.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_MATLABWINTER.Location = New System.Drawing.Point(79, 390)
        Me.lbl_colorbar_MATLABWINTER.Name = "lbl_colorbar_MATLABWINTER"
        Me.lbl_colorbar_MATLABWINTER.Size = New System.Drawing.Size(57, 17)
        Me.lbl_colorbar_MATLABWINTER.TabIndex = 437
        Me.lbl_colorbar_MATLABWINTER.Text = "WINTER"
        Me.lbl_colorbar_MATLABWINTER.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_colorbar_MATLABCOPPER
        '
        Me.lbl_colorbar_MATLABCOPPER.AutoSize = True
        Me.lbl_colorbar_MATLABCOPPER.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_MATLABCOPPER.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_MATLABCOPPER.Location = New System.Drawing.Point(79, 444)
        Me.lbl_colorbar_MATLABCOPPER.Name = "lbl_colorbar_MATLABCOPPER"
        Me.lbl_colorbar_MATLABCOPPER.Size = New System.Drawing.Size(57, 17)
        Me.lbl_colorbar_MATLABCOPPER.TabIndex = 437
        Me.lbl_colorbar_MATLABCOPPER.Text = "COPPER"
        Me.lbl_colorbar_MATLABCOPPER.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_colorbar_MATLABAUTOMN
        '
        Me.lbl_colorbar_MATLABAUTOMN.AutoSize = True
        Me.lbl_colorbar_MATLABAUTOMN.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_MATLABAUTOMN.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_MATLABAUTOMN.Location = New System.Drawing.Point(72, 363)
        Me.lbl_colorbar_MATLABAUTOMN.Name = "lbl_colorbar_MATLABAUTOMN"
        Me.lbl_colorbar_MATLABAUTOMN.Size = New System.Drawing.Size(64, 17)
        Me.lbl_colorbar_MATLABAUTOMN.TabIndex = 437
        Me.lbl_colorbar_MATLABAUTOMN.Text = "AUTUMN"
        Me.lbl_colorbar_MATLABAUTOMN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_colorbar_MATLABBONE
        '
        Me.lbl_colorbar_MATLABBONE.AutoSize = True
        Me.lbl_colorbar_MATLABBONE.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_MATLABBONE.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_MATLABBONE.Location = New System.Drawing.Point(93, 417)
        Me.lbl_colorbar_MATLABBONE.Name = "lbl_colorbar_MATLABBONE"
        Me.lbl_colorbar_MATLABBONE.Size = New System.Drawing.Size(43, 17)
        Me.lbl_colorbar_MATLABBONE.TabIndex = 437
        Me.lbl_colorbar_MATLABBONE.Text = "BONE"
        Me.lbl_colorbar_MATLABBONE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_colorbar_MATLABCOOL
        '
        Me.lbl_colorbar_MATLABCOOL.AutoSize = True
        Me.lbl_colorbar_MATLABCOOL.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_MATLABCOOL.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_MATLABCOOL.Location = New System.Drawing.Point(94, 282)
        Me.lbl_colorbar_MATLABCOOL.Name = "lbl_colorbar_MATLABCOOL"
        Me.lbl_colorbar_MATLABCOOL.Size = New System.Drawing.Size(42, 17)
        Me.lbl_colorbar_MATLABCOOL.TabIndex = 437
        Me.lbl_colorbar_MATLABCOOL.Text = "COOL"
        Me.lbl_colorbar_MATLABCOOL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_colorbar_MATLABSUMMER
        '
        Me.lbl_colorbar_MATLABSUMMER.AutoSize = True
        Me.lbl_colorbar_MATLABSUMMER.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_MATLABSUMMER.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_MATLABSUMMER.Location = New System.Drawing.Point(73, 336)
        Me.lbl_colorbar_MATLABSUMMER.Name = "lbl_colorbar_MATLABSUMMER"
        Me.lbl_colorbar_MATLABSUMMER.Size = New System.Drawing.Size(63, 17)
        Me.lbl_colorbar_MATLABSUMMER.TabIndex = 437
        Me.lbl_colorbar_MATLABSUMMER.Text = "SUMMER"
        Me.lbl_colorbar_MATLABSUMMER.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_colorbar_MATLABHOT
        '
        Me.lbl_colorbar_MATLABHOT.AutoSize = True
        Me.lbl_colorbar_MATLABHOT.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_MATLABHOT.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_MATLABHOT.Location = New System.Drawing.Point(102, 255)
        Me.lbl_colorbar_MATLABHOT.Name = "lbl_colorbar_MATLABHOT"
        Me.lbl_colorbar_MATLABHOT.Size = New System.Drawing.Size(34, 17)
        Me.lbl_colorbar_MATLABHOT.TabIndex = 437
        Me.lbl_colorbar_MATLABHOT.Text = "HOT"
        Me.lbl_colorbar_MATLABHOT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_colorbar_MATLABSPRING
        '
        Me.lbl_colorbar_MATLABSPRING.AutoSize = True
        Me.lbl_colorbar_MATLABSPRING.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_MATLABSPRING.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_MATLABSPRING.Location = New System.Drawing.Point(82, 309)
        Me.lbl_colorbar_MATLABSPRING.Name = "lbl_colorbar_MATLABSPRING"
        Me.lbl_colorbar_MATLABSPRING.Size = New System.Drawing.Size(54, 17)
        Me.lbl_colorbar_MATLABSPRING.TabIndex = 437
        Me.lbl_colorbar_MATLABSPRING.Text = "SPRING"
        Me.lbl_colorbar_MATLABSPRING.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_colorbar_MATLABHSV
        '
        Me.lbl_colorbar_MATLABHSV.AutoSize = True
        Me.lbl_colorbar_MATLABHSV.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_MATLABHSV.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_MATLABHSV.Location = New System.Drawing.Point(103, 201)
        Me.lbl_colorbar_MATLABHSV.Name = "lbl_colorbar_MATLABHSV"
        Me.lbl_colorbar_MATLABHSV.Size = New System.Drawing.Size(33, 17)
        Me.lbl_colorbar_MATLABHSV.TabIndex = 437
        Me.lbl_colorbar_MATLABHSV.Text = "HSV"
        Me.lbl_colorbar_MATLABHSV.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_colorbar_MATLABJET
        '
        Me.lbl_colorbar_MATLABJET.AutoSize = True
        Me.lbl_colorbar_MATLABJET.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_MATLABJET.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_MATLABJET.Location = New System.Drawing.Point(109, 228)
        Me.lbl_colorbar_MATLABJET.Name = "lbl_colorbar_MATLABJET"
        Me.lbl_colorbar_MATLABJET.Size = New System.Drawing.Size(27, 17)
        Me.lbl_colorbar_MATLABJET.TabIndex = 437
        Me.lbl_colorbar_MATLABJET.Text = "JET"
        Me.lbl_colorbar_MATLABJET.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PB_colorbar_MATLABPINK
        '
        Me.PB_colorbar_MATLABPINK.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_MATLABPINK.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_MATLABPINK.Location = New System.Drawing.Point(140, 471)
        Me.PB_colorbar_MATLABPINK.Name = "PB_colorbar_MATLABPINK"
        Me.PB_colorbar_MATLABPINK.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_MATLABPINK.TabIndex = 436
        Me.PB_colorbar_MATLABPINK.TabStop = False
        '
        'PB_colorbar_MATLABCOPPER
        '
        Me.PB_colorbar_MATLABCOPPER.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_MATLABCOPPER.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_MATLABCOPPER.Location = New System.Drawing.Point(140, 443)
        Me.PB_colorbar_MATLABCOPPER.Name = "PB_colorbar_MATLABCOPPER"
        Me.PB_colorbar_MATLABCOPPER.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_MATLABCOPPER.TabIndex = 435
        Me.PB_colorbar_MATLABCOPPER.TabStop = False
        '
        'PB_colorbar_MATLABHOT
        '
        Me.PB_colorbar_MATLABHOT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_MATLABHOT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_MATLABHOT.Location = New System.Drawing.Point(140, 255)
        Me.PB_colorbar_MATLABHOT.Name = "PB_colorbar_MATLABHOT"
        Me.PB_colorbar_MATLABHOT.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_MATLABHOT.TabIndex = 428
        Me.PB_colorbar_MATLABHOT.TabStop = False
        '
        'PB_colorbar_MATLABJET
        '
        Me.PB_colorbar_MATLABJET.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_MATLABJET.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_MATLABJET.Location = New System.Drawing.Point(140, 228)
        Me.PB_colorbar_MATLABJET.Name = "PB_colorbar_MATLABJET"
        Me.PB_colorbar_MATLABJET.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_MATLABJET.TabIndex = 426
        Me.PB_colorbar_MATLABJET.TabStop = False
        '
        'PB_colorbar_MATLABHSV
        '
        Me.PB_colorbar_MATLABHSV.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_MATLABHSV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_MATLABHSV.Location = New System.Drawing.Point(140, 201)
        Me.PB_colorbar_MATLABHSV.Name = "PB_colorbar_MATLABHSV"
        Me.PB_colorbar_MATLABHSV.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_MATLABHSV.TabIndex = 427
        Me.PB_colorbar_MATLABHSV.TabStop = False
        '
        'PB_colorbar_MATLABCOOL
        '
        Me.PB_colorbar_MATLABCOOL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_MATLABCOOL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_MATLABCOOL.Location = New System.Drawing.Point(140, 282)
        Me.PB_colorbar_MATLABCOOL.Name = "PB_colorbar_MATLABCOOL"
        Me.PB_colorbar_MATLABCOOL.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_MATLABCOOL.TabIndex = 429
        Me.PB_colorbar_MATLABCOOL.TabStop = False
        '
        'PB_colorbar_MATLABBONE
        '
        Me.PB_colorbar_MATLABBONE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_MATLABBONE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_MATLABBONE.Location = New System.Drawing.Point(140, 417)
        Me.PB_colorbar_MATLABBONE.Name = "PB_colorbar_MATLABBONE"
        Me.PB_colorbar_MATLABBONE.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_MATLABBONE.TabIndex = 434
        Me.PB_colorbar_MATLABBONE.TabStop = False
        '
        'PB_colorbar_MATLABSPRING
        '
        Me.PB_colorbar_MATLABSPRING.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_MATLABSPRING.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_MATLABSPRING.Location = New System.Drawing.Point(140, 309)
        Me.PB_colorbar_MATLABSPRING.Name = "PB_colorbar_MATLABSPRING"
        Me.PB_colorbar_MATLABSPRING.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_MATLABSPRING.TabIndex = 430
        Me.PB_colorbar_MATLABSPRING.TabStop = False
        '
        'PB_colorbar_MATLABSUMMER
        '
        Me.PB_colorbar_MATLABSUMMER.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_MATLABSUMMER.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_MATLABSUMMER.Location = New System.Drawing.Point(140, 336)
        Me.PB_colorbar_MATLABSUMMER.Name = "PB_colorbar_MATLABSUMMER"
        Me.PB_colorbar_MATLABSUMMER.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_MATLABSUMMER.TabIndex = 431
        Me.PB_colorbar_MATLABSUMMER.TabStop = False
        '
        'PB_colorbar_MATLABAUTOMN
        '
        Me.PB_colorbar_MATLABAUTOMN.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_MATLABAUTOMN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_MATLABAUTOMN.Location = New System.Drawing.Point(140, 363)
        Me.PB_colorbar_MATLABAUTOMN.Name = "PB_colorbar_MATLABAUTOMN"
        Me.PB_colorbar_MATLABAUTOMN.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_MATLABAUTOMN.TabIndex = 432
        Me.PB_colorbar_MATLABAUTOMN.TabStop = False
        '
        'PB_colorbar_MATLABWINTER
        '
        Me.PB_colorbar_MATLABWINTER.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_MATLABWINTER.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_MATLABWINTER.Location = New System.Drawing.Point(140, 390)
        Me.PB_colorbar_MATLABWINTER.Name = "PB_colorbar_MATLABWINTER"
        Me.PB_colorbar_MATLABWINTER.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_MATLABWINTER.TabIndex = 433
        Me.PB_colorbar_MATLABWINTER.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label1.Location = New System.Drawing.Point(14, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(187, 17)
        Me.Label1.TabIndex = 444
        Me.Label1.Text = "Click on a colorbar to select it"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_colorbar_PRWCOOLTOWARM
        '
        Me.lbl_colorbar_PRWCOOLTOWARM.AutoSize = True
        Me.lbl_colorbar_PRWCOOLTOWARM.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_PRWCOOLTOWARM.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_PRWCOOLTOWARM.Location = New System.Drawing.Point(485, 580)
        Me.lbl_colorbar_PRWCOOLTOWARM.Name = "lbl_colorbar_PRWCOOLTOWARM"
        Me.lbl_colorbar_PRWCOOLTOWARM.Size = New System.Drawing.Size(131, 17)
        Me.lbl_colorbar_PRWCOOLTOWARM.TabIndex = 437
        Me.lbl_colorbar_PRWCOOLTOWARM.Text = "COOL TO WARM -/+"
        Me.lbl_colorbar_PRWCOOLTOWARM.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_colorbar_PRWRAINBOWDES
        '
        Me.lbl_colorbar_PRWRAINBOWDES.AutoSize = True
        Me.lbl_colorbar_PRWRAINBOWDES.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_PRWRAINBOWDES.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_PRWRAINBOWDES.Location = New System.Drawing.Point(58, 498)
        Me.lbl_colorbar_PRWRAINBOWDES.Name = "lbl_colorbar_PRWRAINBOWDES"
        Me.lbl_colorbar_PRWRAINBOWDES.Size = New System.Drawing.Size(78, 17)
        Me.lbl_colorbar_PRWRAINBOWDES.TabIndex = 437
        Me.lbl_colorbar_PRWRAINBOWDES.Text = "RAINBOW I"
        Me.lbl_colorbar_PRWRAINBOWDES.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_colorbar_PRWCOLDANDHOT
        '
        Me.lbl_colorbar_PRWCOLDANDHOT.AutoSize = True
        Me.lbl_colorbar_PRWCOLDANDHOT.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_PRWCOLDANDHOT.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_PRWCOLDANDHOT.Location = New System.Drawing.Point(490, 634)
        Me.lbl_colorbar_PRWCOLDANDHOT.Name = "lbl_colorbar_PRWCOLDANDHOT"
        Me.lbl_colorbar_PRWCOLDANDHOT.Size = New System.Drawing.Size(126, 17)
        Me.lbl_colorbar_PRWCOLDANDHOT.TabIndex = 437
        Me.lbl_colorbar_PRWCOLDANDHOT.Text = "COLD AND HOT -/+"
        Me.lbl_colorbar_PRWCOLDANDHOT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_colorbar_PRWRAINBOWUNI
        '
        Me.lbl_colorbar_PRWRAINBOWUNI.AutoSize = True
        Me.lbl_colorbar_PRWRAINBOWUNI.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_PRWRAINBOWUNI.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_PRWRAINBOWUNI.Location = New System.Drawing.Point(54, 525)
        Me.lbl_colorbar_PRWRAINBOWUNI.Name = "lbl_colorbar_PRWRAINBOWUNI"
        Me.lbl_colorbar_PRWRAINBOWUNI.Size = New System.Drawing.Size(82, 17)
        Me.lbl_colorbar_PRWRAINBOWUNI.TabIndex = 445
        Me.lbl_colorbar_PRWRAINBOWUNI.Text = "RAINBOW II"
        Me.lbl_colorbar_PRWRAINBOWUNI.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_colorbar_PRWLINEARGREEN
        '
        Me.lbl_colorbar_PRWLINEARGREEN.AutoSize = True
        Me.lbl_colorbar_PRWLINEARGREEN.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_PRWLINEARGREEN.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_PRWLINEARGREEN.Location = New System.Drawing.Point(39, 552)
        Me.lbl_colorbar_PRWLINEARGREEN.Name = "lbl_colorbar_PRWLINEARGREEN"
        Me.lbl_colorbar_PRWLINEARGREEN.Size = New System.Drawing.Size(97, 17)
        Me.lbl_colorbar_PRWLINEARGREEN.TabIndex = 445
        Me.lbl_colorbar_PRWLINEARGREEN.Text = "LINEAR GREEN"
        Me.lbl_colorbar_PRWLINEARGREEN.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_colorbar_PRWBGO
        '
        Me.lbl_colorbar_PRWBGO.AutoSize = True
        Me.lbl_colorbar_PRWBGO.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_PRWBGO.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_PRWBGO.Location = New System.Drawing.Point(476, 148)
        Me.lbl_colorbar_PRWBGO.Name = "lbl_colorbar_PRWBGO"
        Me.lbl_colorbar_PRWBGO.Size = New System.Drawing.Size(140, 17)
        Me.lbl_colorbar_PRWBGO.TabIndex = 445
        Me.lbl_colorbar_PRWBGO.Text = "BLUE GREEN ORANGE"
        Me.lbl_colorbar_PRWBGO.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_colorbar_PRWBBW
        '
        Me.lbl_colorbar_PRWBBW.AutoSize = True
        Me.lbl_colorbar_PRWBBW.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_PRWBBW.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_PRWBBW.Location = New System.Drawing.Point(490, 175)
        Me.lbl_colorbar_PRWBBW.Name = "lbl_colorbar_PRWBBW"
        Me.lbl_colorbar_PRWBBW.Size = New System.Drawing.Size(126, 17)
        Me.lbl_colorbar_PRWBBW.TabIndex = 445
        Me.lbl_colorbar_PRWBBW.Text = "BLACK BLUE WHITE"
        Me.lbl_colorbar_PRWBBW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_colorbar_PRWBBRADIATION
        '
        Me.lbl_colorbar_PRWBBRADIATION.AutoSize = True
        Me.lbl_colorbar_PRWBBRADIATION.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_PRWBBRADIATION.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_PRWBBRADIATION.Location = New System.Drawing.Point(457, 202)
        Me.lbl_colorbar_PRWBBRADIATION.Name = "lbl_colorbar_PRWBBRADIATION"
        Me.lbl_colorbar_PRWBBRADIATION.Size = New System.Drawing.Size(159, 17)
        Me.lbl_colorbar_PRWBBRADIATION.TabIndex = 445
        Me.lbl_colorbar_PRWBBRADIATION.Text = "BLACK BODY RADIATION"
        Me.lbl_colorbar_PRWBBRADIATION.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_colorbar_PRWCOOLTOWARMEXT
        '
        Me.lbl_colorbar_PRWCOOLTOWARMEXT.AutoSize = True
        Me.lbl_colorbar_PRWCOOLTOWARMEXT.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_PRWCOOLTOWARMEXT.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_PRWCOOLTOWARMEXT.Location = New System.Drawing.Point(457, 607)
        Me.lbl_colorbar_PRWCOOLTOWARMEXT.Name = "lbl_colorbar_PRWCOOLTOWARMEXT"
        Me.lbl_colorbar_PRWCOOLTOWARMEXT.Size = New System.Drawing.Size(159, 17)
        Me.lbl_colorbar_PRWCOOLTOWARMEXT.TabIndex = 445
        Me.lbl_colorbar_PRWCOOLTOWARMEXT.Text = "COOL TO WARM EXT. -/+"
        Me.lbl_colorbar_PRWCOOLTOWARMEXT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_colorbar_PRWGRAYANDHOT
        '
        Me.lbl_colorbar_PRWGRAYANDHOT.AutoSize = True
        Me.lbl_colorbar_PRWGRAYANDHOT.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_PRWGRAYANDHOT.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_PRWGRAYANDHOT.Location = New System.Drawing.Point(513, 229)
        Me.lbl_colorbar_PRWGRAYANDHOT.Name = "lbl_colorbar_PRWGRAYANDHOT"
        Me.lbl_colorbar_PRWGRAYANDHOT.Size = New System.Drawing.Size(103, 17)
        Me.lbl_colorbar_PRWGRAYANDHOT.TabIndex = 445
        Me.lbl_colorbar_PRWGRAYANDHOT.Text = "GRAY AND HOT"
        Me.lbl_colorbar_PRWGRAYANDHOT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Btn_Select
        '
        Me.Btn_Select.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Select.FlatAppearance.BorderSize = 0
        Me.Btn_Select.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Select.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Select.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Select.Location = New System.Drawing.Point(723, 666)
        Me.Btn_Select.Name = "Btn_Select"
        Me.Btn_Select.Size = New System.Drawing.Size(194, 35)
        Me.Btn_Select.TabIndex = 468
        Me.Btn_Select.Text = "Select"
        Me.Btn_Select.UseVisualStyleBackColor = False
        '
        'btn_cancel
        '
        Me.btn_cancel.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_cancel.FlatAppearance.BorderSize = 0
        Me.btn_cancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_cancel.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_cancel.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_cancel.Location = New System.Drawing.Point(621, 666)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(91, 35)
        Me.btn_cancel.TabIndex = 468
        Me.btn_cancel.Text = "Cancel"
        Me.btn_cancel.UseVisualStyleBackColor = False
        '
        'PB_colorbar_BLACKANDWHITE
        '
        Me.PB_colorbar_BLACKANDWHITE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_BLACKANDWHITE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_BLACKANDWHITE.Location = New System.Drawing.Point(140, 634)
        Me.PB_colorbar_BLACKANDWHITE.Name = "PB_colorbar_BLACKANDWHITE"
        Me.PB_colorbar_BLACKANDWHITE.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_BLACKANDWHITE.TabIndex = 435
        Me.PB_colorbar_BLACKANDWHITE.TabStop = False
        '
        'lbl_colorbar_BLACKANDWHITE
        '
        Me.lbl_colorbar_BLACKANDWHITE.AutoSize = True
        Me.lbl_colorbar_BLACKANDWHITE.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_BLACKANDWHITE.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_BLACKANDWHITE.Location = New System.Drawing.Point(11, 634)
        Me.lbl_colorbar_BLACKANDWHITE.Name = "lbl_colorbar_BLACKANDWHITE"
        Me.lbl_colorbar_BLACKANDWHITE.Size = New System.Drawing.Size(124, 17)
        Me.lbl_colorbar_BLACKANDWHITE.TabIndex = 445
        Me.lbl_colorbar_BLACKANDWHITE.Text = "BLACK AND WHITE"
        Me.lbl_colorbar_BLACKANDWHITE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CB_colorbar_reverse
        '
        Me.CB_colorbar_reverse.AutoSize = True
        Me.CB_colorbar_reverse.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CB_colorbar_reverse.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_colorbar_reverse.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_colorbar_reverse.Location = New System.Drawing.Point(483, 685)
        Me.CB_colorbar_reverse.Name = "CB_colorbar_reverse"
        Me.CB_colorbar_reverse.Size = New System.Drawing.Size(129, 21)
        Me.CB_colorbar_reverse.TabIndex = 469
        Me.CB_colorbar_reverse.Text = "Reverse Colorbar"
        Me.CB_colorbar_reverse.UseVisualStyleBackColor = True
        '
        'PB_colorbar_CUSTOM
        '
        Me.PB_colorbar_CUSTOM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_CUSTOM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_CUSTOM.Location = New System.Drawing.Point(179, 664)
        Me.PB_colorbar_CUSTOM.Name = "PB_colorbar_CUSTOM"
        Me.PB_colorbar_CUSTOM.Size = New System.Drawing.Size(214, 16)
        Me.PB_colorbar_CUSTOM.TabIndex = 429
        Me.PB_colorbar_CUSTOM.TabStop = False
        '
        'btn_color2
        '
        Me.btn_color2.BackColor = System.Drawing.Color.Red
        Me.btn_color2.FlatAppearance.BorderSize = 0
        Me.btn_color2.Location = New System.Drawing.Point(402, 663)
        Me.btn_color2.Name = "btn_color2"
        Me.btn_color2.Size = New System.Drawing.Size(33, 18)
        Me.btn_color2.TabIndex = 470
        Me.btn_color2.UseVisualStyleBackColor = False
        '
        'btn_color1
        '
        Me.btn_color1.BackColor = System.Drawing.Color.White
        Me.btn_color1.FlatAppearance.BorderSize = 0
        Me.btn_color1.Location = New System.Drawing.Point(138, 663)
        Me.btn_color1.Name = "btn_color1"
        Me.btn_color1.Size = New System.Drawing.Size(33, 18)
        Me.btn_color1.TabIndex = 470
        Me.btn_color1.UseVisualStyleBackColor = False
        '
        'lbl_colorbar_CUSTOM
        '
        Me.lbl_colorbar_CUSTOM.AutoSize = True
        Me.lbl_colorbar_CUSTOM.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_CUSTOM.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_CUSTOM.Location = New System.Drawing.Point(74, 664)
        Me.lbl_colorbar_CUSTOM.Name = "lbl_colorbar_CUSTOM"
        Me.lbl_colorbar_CUSTOM.Size = New System.Drawing.Size(62, 17)
        Me.lbl_colorbar_CUSTOM.TabIndex = 445
        Me.lbl_colorbar_CUSTOM.Text = "BICOLOR"
        Me.lbl_colorbar_CUSTOM.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Candara Light", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label2.Location = New System.Drawing.Point(564, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(346, 15)
        Me.Label2.TabIndex = 444
        Me.Label2.Text = "Some colorbars are coming from Matlab, Paraview or Matplotlib"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CB_log
        '
        Me.CB_log.AutoSize = True
        Me.CB_log.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_log.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_log.Location = New System.Drawing.Point(450, 660)
        Me.CB_log.Name = "CB_log"
        Me.CB_log.Size = New System.Drawing.Size(101, 21)
        Me.CB_log.TabIndex = 469
        Me.CB_log.Text = "Intervals Log"
        Me.CB_log.UseVisualStyleBackColor = True
        Me.CB_log.Visible = False
        '
        'lbl_colorbar_MONOCHROME
        '
        Me.lbl_colorbar_MONOCHROME.AutoSize = True
        Me.lbl_colorbar_MONOCHROME.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_MONOCHROME.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_MONOCHROME.Location = New System.Drawing.Point(31, 690)
        Me.lbl_colorbar_MONOCHROME.Name = "lbl_colorbar_MONOCHROME"
        Me.lbl_colorbar_MONOCHROME.Size = New System.Drawing.Size(105, 17)
        Me.lbl_colorbar_MONOCHROME.TabIndex = 471
        Me.lbl_colorbar_MONOCHROME.Text = "MONOCHROME"
        Me.lbl_colorbar_MONOCHROME.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn_monochrome
        '
        Me.btn_monochrome.BackColor = System.Drawing.Color.Red
        Me.btn_monochrome.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_monochrome.FlatAppearance.BorderSize = 0
        Me.btn_monochrome.Location = New System.Drawing.Point(138, 689)
        Me.btn_monochrome.Name = "btn_monochrome"
        Me.btn_monochrome.Size = New System.Drawing.Size(298, 18)
        Me.btn_monochrome.TabIndex = 470
        Me.btn_monochrome.UseVisualStyleBackColor = False
        '
        'lbl_colorbar_TORVATRO_EXT
        '
        Me.lbl_colorbar_TORVATRO_EXT.AutoSize = True
        Me.lbl_colorbar_TORVATRO_EXT.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_TORVATRO_EXT.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_TORVATRO_EXT.Location = New System.Drawing.Point(30, 66)
        Me.lbl_colorbar_TORVATRO_EXT.Name = "lbl_colorbar_TORVATRO_EXT"
        Me.lbl_colorbar_TORVATRO_EXT.Size = New System.Drawing.Size(106, 17)
        Me.lbl_colorbar_TORVATRO_EXT.TabIndex = 437
        Me.lbl_colorbar_TORVATRO_EXT.Text = "TORVATRO EXTENDED"
        Me.lbl_colorbar_TORVATRO_EXT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PB_colorbar_TORVATRO_EXT
        '
        Me.PB_colorbar_TORVATRO_EXT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_TORVATRO_EXT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_TORVATRO_EXT.Location = New System.Drawing.Point(140, 66)
        Me.PB_colorbar_TORVATRO_EXT.Name = "PB_colorbar_TORVATRO_EXT"
        Me.PB_colorbar_TORVATRO_EXT.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_TORVATRO_EXT.TabIndex = 410
        Me.PB_colorbar_TORVATRO_EXT.TabStop = False
        '
        'lbl_colorbar_ATEXPOSNEGII
        '
        Me.lbl_colorbar_ATEXPOSNEGII.AutoSize = True
        Me.lbl_colorbar_ATEXPOSNEGII.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_ATEXPOSNEGII.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_ATEXPOSNEGII.Location = New System.Drawing.Point(543, 390)
        Me.lbl_colorbar_ATEXPOSNEGII.Name = "lbl_colorbar_ATEXPOSNEGII"
        Me.lbl_colorbar_ATEXPOSNEGII.Size = New System.Drawing.Size(73, 17)
        Me.lbl_colorbar_ATEXPOSNEGII.TabIndex = 437
        Me.lbl_colorbar_ATEXPOSNEGII.Text = "TORVATRO II -/+"
        Me.lbl_colorbar_ATEXPOSNEGII.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PB_colorbar_ATEXPOSNEGII
        '
        Me.PB_colorbar_ATEXPOSNEGII.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_ATEXPOSNEGII.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_ATEXPOSNEGII.Location = New System.Drawing.Point(621, 390)
        Me.PB_colorbar_ATEXPOSNEGII.Name = "PB_colorbar_ATEXPOSNEGII"
        Me.PB_colorbar_ATEXPOSNEGII.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_ATEXPOSNEGII.TabIndex = 411
        Me.PB_colorbar_ATEXPOSNEGII.TabStop = False
        '
        'lbl_colorbar_ATEXPOSNEGIII
        '
        Me.lbl_colorbar_ATEXPOSNEGIII.AutoSize = True
        Me.lbl_colorbar_ATEXPOSNEGIII.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_ATEXPOSNEGIII.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_ATEXPOSNEGIII.Location = New System.Drawing.Point(539, 444)
        Me.lbl_colorbar_ATEXPOSNEGIII.Name = "lbl_colorbar_ATEXPOSNEGIII"
        Me.lbl_colorbar_ATEXPOSNEGIII.Size = New System.Drawing.Size(77, 17)
        Me.lbl_colorbar_ATEXPOSNEGIII.TabIndex = 437
        Me.lbl_colorbar_ATEXPOSNEGIII.Text = "TORVATRO III -/+"
        Me.lbl_colorbar_ATEXPOSNEGIII.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PB_colorbar_ATEXPOSNEGIII
        '
        Me.PB_colorbar_ATEXPOSNEGIII.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_ATEXPOSNEGIII.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_ATEXPOSNEGIII.Location = New System.Drawing.Point(621, 444)
        Me.PB_colorbar_ATEXPOSNEGIII.Name = "PB_colorbar_ATEXPOSNEGIII"
        Me.PB_colorbar_ATEXPOSNEGIII.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_ATEXPOSNEGIII.TabIndex = 411
        Me.PB_colorbar_ATEXPOSNEGIII.TabStop = False
        '
        'lbl_colorbar_ATEXPOSNEG_EXT
        '
        Me.lbl_colorbar_ATEXPOSNEG_EXT.AutoSize = True
        Me.lbl_colorbar_ATEXPOSNEG_EXT.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_ATEXPOSNEG_EXT.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_ATEXPOSNEG_EXT.Location = New System.Drawing.Point(527, 363)
        Me.lbl_colorbar_ATEXPOSNEG_EXT.Name = "lbl_colorbar_ATEXPOSNEG_EXT"
        Me.lbl_colorbar_ATEXPOSNEG_EXT.Size = New System.Drawing.Size(89, 17)
        Me.lbl_colorbar_ATEXPOSNEG_EXT.TabIndex = 437
        Me.lbl_colorbar_ATEXPOSNEG_EXT.Text = "TORVATRO EXT. -/+"
        Me.lbl_colorbar_ATEXPOSNEG_EXT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PB_colorbar_ATEXPOSNEG_EXT
        '
        Me.PB_colorbar_ATEXPOSNEG_EXT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_ATEXPOSNEG_EXT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_ATEXPOSNEG_EXT.Location = New System.Drawing.Point(621, 363)
        Me.PB_colorbar_ATEXPOSNEG_EXT.Name = "PB_colorbar_ATEXPOSNEG_EXT"
        Me.PB_colorbar_ATEXPOSNEG_EXT.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_ATEXPOSNEG_EXT.TabIndex = 411
        Me.PB_colorbar_ATEXPOSNEG_EXT.TabStop = False
        '
        'lbl_colorbar_ATEXPOSNEGII_EXT
        '
        Me.lbl_colorbar_ATEXPOSNEGII_EXT.AutoSize = True
        Me.lbl_colorbar_ATEXPOSNEGII_EXT.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_ATEXPOSNEGII_EXT.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_ATEXPOSNEGII_EXT.Location = New System.Drawing.Point(515, 416)
        Me.lbl_colorbar_ATEXPOSNEGII_EXT.Name = "lbl_colorbar_ATEXPOSNEGII_EXT"
        Me.lbl_colorbar_ATEXPOSNEGII_EXT.Size = New System.Drawing.Size(101, 17)
        Me.lbl_colorbar_ATEXPOSNEGII_EXT.TabIndex = 437
        Me.lbl_colorbar_ATEXPOSNEGII_EXT.Text = "TORVATRO II EXT. -/+"
        Me.lbl_colorbar_ATEXPOSNEGII_EXT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PB_colorbar_ATEXPOSNEGII_EXT
        '
        Me.PB_colorbar_ATEXPOSNEGII_EXT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_ATEXPOSNEGII_EXT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_ATEXPOSNEGII_EXT.Location = New System.Drawing.Point(621, 416)
        Me.PB_colorbar_ATEXPOSNEGII_EXT.Name = "PB_colorbar_ATEXPOSNEGII_EXT"
        Me.PB_colorbar_ATEXPOSNEGII_EXT.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_ATEXPOSNEGII_EXT.TabIndex = 411
        Me.PB_colorbar_ATEXPOSNEGII_EXT.TabStop = False
        '
        'lbl_colorbar_ATEXPOSNEGIII_EXT
        '
        Me.lbl_colorbar_ATEXPOSNEGIII_EXT.AutoSize = True
        Me.lbl_colorbar_ATEXPOSNEGIII_EXT.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_ATEXPOSNEGIII_EXT.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_ATEXPOSNEGIII_EXT.Location = New System.Drawing.Point(513, 471)
        Me.lbl_colorbar_ATEXPOSNEGIII_EXT.Name = "lbl_colorbar_ATEXPOSNEGIII_EXT"
        Me.lbl_colorbar_ATEXPOSNEGIII_EXT.Size = New System.Drawing.Size(103, 17)
        Me.lbl_colorbar_ATEXPOSNEGIII_EXT.TabIndex = 437
        Me.lbl_colorbar_ATEXPOSNEGIII_EXT.Text = "TORVATRO III EXT -/+"
        Me.lbl_colorbar_ATEXPOSNEGIII_EXT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PB_colorbar_ATEXPOSNEGIII_EXT
        '
        Me.PB_colorbar_ATEXPOSNEGIII_EXT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_ATEXPOSNEGIII_EXT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_ATEXPOSNEGIII_EXT.Location = New System.Drawing.Point(621, 471)
        Me.PB_colorbar_ATEXPOSNEGIII_EXT.Name = "PB_colorbar_ATEXPOSNEGIII_EXT"
        Me.PB_colorbar_ATEXPOSNEGIII_EXT.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_ATEXPOSNEGIII_EXT.TabIndex = 411
        Me.PB_colorbar_ATEXPOSNEGIII_EXT.TabStop = False
        '
        'lbl_colorbar_ATEXPOSNEGIV
        '
        Me.lbl_colorbar_ATEXPOSNEGIV.AutoSize = True
        Me.lbl_colorbar_ATEXPOSNEGIV.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_ATEXPOSNEGIV.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_ATEXPOSNEGIV.Location = New System.Drawing.Point(539, 498)
        Me.lbl_colorbar_ATEXPOSNEGIV.Name = "lbl_colorbar_ATEXPOSNEGIV"
        Me.lbl_colorbar_ATEXPOSNEGIV.Size = New System.Drawing.Size(77, 17)
        Me.lbl_colorbar_ATEXPOSNEGIV.TabIndex = 437
        Me.lbl_colorbar_ATEXPOSNEGIV.Text = "TORVATRO IV -/+"
        Me.lbl_colorbar_ATEXPOSNEGIV.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_colorbar_ATEXPOSNEGIV_EXT
        '
        Me.lbl_colorbar_ATEXPOSNEGIV_EXT.AutoSize = True
        Me.lbl_colorbar_ATEXPOSNEGIV_EXT.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_ATEXPOSNEGIV_EXT.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_ATEXPOSNEGIV_EXT.Location = New System.Drawing.Point(513, 525)
        Me.lbl_colorbar_ATEXPOSNEGIV_EXT.Name = "lbl_colorbar_ATEXPOSNEGIV_EXT"
        Me.lbl_colorbar_ATEXPOSNEGIV_EXT.Size = New System.Drawing.Size(103, 17)
        Me.lbl_colorbar_ATEXPOSNEGIV_EXT.TabIndex = 437
        Me.lbl_colorbar_ATEXPOSNEGIV_EXT.Text = "TORVATRO IV EXT -/+"
        Me.lbl_colorbar_ATEXPOSNEGIV_EXT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PB_colorbar_ATEXPOSNEGIV
        '
        Me.PB_colorbar_ATEXPOSNEGIV.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_ATEXPOSNEGIV.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_ATEXPOSNEGIV.Location = New System.Drawing.Point(621, 498)
        Me.PB_colorbar_ATEXPOSNEGIV.Name = "PB_colorbar_ATEXPOSNEGIV"
        Me.PB_colorbar_ATEXPOSNEGIV.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_ATEXPOSNEGIV.TabIndex = 411
        Me.PB_colorbar_ATEXPOSNEGIV.TabStop = False
        '
        'PB_colorbar_ATEXPOSNEGIV_EXT
        '
        Me.PB_colorbar_ATEXPOSNEGIV_EXT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_ATEXPOSNEGIV_EXT.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_ATEXPOSNEGIV_EXT.Location = New System.Drawing.Point(621, 525)
        Me.PB_colorbar_ATEXPOSNEGIV_EXT.Name = "PB_colorbar_ATEXPOSNEGIV_EXT"
        Me.PB_colorbar_ATEXPOSNEGIV_EXT.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_ATEXPOSNEGIV_EXT.TabIndex = 411
        Me.PB_colorbar_ATEXPOSNEGIV_EXT.TabStop = False
        '
        'lbl_colorbar_TORVATRO_SPECTRE
        '
        Me.lbl_colorbar_TORVATRO_SPECTRE.AutoSize = True
        Me.lbl_colorbar_TORVATRO_SPECTRE.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_TORVATRO_SPECTRE.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_TORVATRO_SPECTRE.Location = New System.Drawing.Point(42, 93)
        Me.lbl_colorbar_TORVATRO_SPECTRE.Name = "lbl_colorbar_TORVATRO_SPECTRE"
        Me.lbl_colorbar_TORVATRO_SPECTRE.Size = New System.Drawing.Size(94, 17)
        Me.lbl_colorbar_TORVATRO_SPECTRE.TabIndex = 437
        Me.lbl_colorbar_TORVATRO_SPECTRE.Text = "TORVATRO SPECTRE"
        Me.lbl_colorbar_TORVATRO_SPECTRE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PB_colorbar_TORVATRO_SPECTRE
        '
        Me.PB_colorbar_TORVATRO_SPECTRE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_TORVATRO_SPECTRE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_TORVATRO_SPECTRE.Location = New System.Drawing.Point(140, 93)
        Me.PB_colorbar_TORVATRO_SPECTRE.Name = "PB_colorbar_TORVATRO_SPECTRE"
        Me.PB_colorbar_TORVATRO_SPECTRE.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_TORVATRO_SPECTRE.TabIndex = 410
        Me.PB_colorbar_TORVATRO_SPECTRE.TabStop = False
        '
        'lbl_colorbar_TORVATRO_SOLAR
        '
        Me.lbl_colorbar_TORVATRO_SOLAR.AutoSize = True
        Me.lbl_colorbar_TORVATRO_SOLAR.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_TORVATRO_SOLAR.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_TORVATRO_SOLAR.Location = New System.Drawing.Point(54, 120)
        Me.lbl_colorbar_TORVATRO_SOLAR.Name = "lbl_colorbar_TORVATRO_SOLAR"
        Me.lbl_colorbar_TORVATRO_SOLAR.Size = New System.Drawing.Size(82, 17)
        Me.lbl_colorbar_TORVATRO_SOLAR.TabIndex = 437
        Me.lbl_colorbar_TORVATRO_SOLAR.Text = "TORVATRO SOLAR"
        Me.lbl_colorbar_TORVATRO_SOLAR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PB_colorbar_TORVATRO_SOLAR
        '
        Me.PB_colorbar_TORVATRO_SOLAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_TORVATRO_SOLAR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_TORVATRO_SOLAR.Location = New System.Drawing.Point(140, 120)
        Me.PB_colorbar_TORVATRO_SOLAR.Name = "PB_colorbar_TORVATRO_SOLAR"
        Me.PB_colorbar_TORVATRO_SOLAR.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_TORVATRO_SOLAR.TabIndex = 410
        Me.PB_colorbar_TORVATRO_SOLAR.TabStop = False
        '
        'PB_colorbar_TORVATRO_COLORS
        '
        Me.PB_colorbar_TORVATRO_COLORS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_TORVATRO_COLORS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_TORVATRO_COLORS.Location = New System.Drawing.Point(140, 147)
        Me.PB_colorbar_TORVATRO_COLORS.Name = "PB_colorbar_TORVATRO_COLORS"
        Me.PB_colorbar_TORVATRO_COLORS.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_TORVATRO_COLORS.TabIndex = 472
        Me.PB_colorbar_TORVATRO_COLORS.TabStop = False
        '
        'lbl_colorbar_TORVATRO_COLORS
        '
        Me.lbl_colorbar_TORVATRO_COLORS.AutoSize = True
        Me.lbl_colorbar_TORVATRO_COLORS.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_TORVATRO_COLORS.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_TORVATRO_COLORS.Location = New System.Drawing.Point(45, 147)
        Me.lbl_colorbar_TORVATRO_COLORS.Name = "lbl_colorbar_TORVATRO_COLORS"
        Me.lbl_colorbar_TORVATRO_COLORS.Size = New System.Drawing.Size(91, 17)
        Me.lbl_colorbar_TORVATRO_COLORS.TabIndex = 473
        Me.lbl_colorbar_TORVATRO_COLORS.Text = "TORVATRO COLORS"
        Me.lbl_colorbar_TORVATRO_COLORS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CB_sector
        '
        Me.CB_sector.AutoSize = True
        Me.CB_sector.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CB_sector.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_sector.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_sector.Location = New System.Drawing.Point(524, 664)
        Me.CB_sector.Name = "CB_sector"
        Me.CB_sector.Size = New System.Drawing.Size(88, 21)
        Me.CB_sector.TabIndex = 474
        Me.CB_sector.Text = "Qualitative"
        Me.CB_sector.UseVisualStyleBackColor = True
        '
        'lbl_colorbar_BLINDLESS__TOL
        '
        Me.lbl_colorbar_BLINDLESS__TOL.AutoSize = True
        Me.lbl_colorbar_BLINDLESS__TOL.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_BLINDLESS__TOL.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_BLINDLESS__TOL.Location = New System.Drawing.Point(510, 309)
        Me.lbl_colorbar_BLINDLESS__TOL.Name = "lbl_colorbar_BLINDLESS__TOL"
        Me.lbl_colorbar_BLINDLESS__TOL.Size = New System.Drawing.Size(106, 17)
        Me.lbl_colorbar_BLINDLESS__TOL.TabIndex = 478
        Me.lbl_colorbar_BLINDLESS__TOL.Text = "BLINDLESS (TOL)"
        Me.lbl_colorbar_BLINDLESS__TOL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_colorbar_BLINDLESS_WONG
        '
        Me.lbl_colorbar_BLINDLESS_WONG.AutoSize = True
        Me.lbl_colorbar_BLINDLESS_WONG.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_BLINDLESS_WONG.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_BLINDLESS_WONG.Location = New System.Drawing.Point(490, 282)
        Me.lbl_colorbar_BLINDLESS_WONG.Name = "lbl_colorbar_BLINDLESS_WONG"
        Me.lbl_colorbar_BLINDLESS_WONG.Size = New System.Drawing.Size(126, 17)
        Me.lbl_colorbar_BLINDLESS_WONG.TabIndex = 479
        Me.lbl_colorbar_BLINDLESS_WONG.Text = "BLINDLESS (WONG)"
        Me.lbl_colorbar_BLINDLESS_WONG.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_colorbar_BLINDLESS__IBM
        '
        Me.lbl_colorbar_BLINDLESS__IBM.AutoSize = True
        Me.lbl_colorbar_BLINDLESS__IBM.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_colorbar_BLINDLESS__IBM.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_colorbar_BLINDLESS__IBM.Location = New System.Drawing.Point(508, 255)
        Me.lbl_colorbar_BLINDLESS__IBM.Name = "lbl_colorbar_BLINDLESS__IBM"
        Me.lbl_colorbar_BLINDLESS__IBM.Size = New System.Drawing.Size(108, 17)
        Me.lbl_colorbar_BLINDLESS__IBM.TabIndex = 480
        Me.lbl_colorbar_BLINDLESS__IBM.Text = "BLINDLESS (IBM)"
        Me.lbl_colorbar_BLINDLESS__IBM.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PB_colorbar_BLINDLESS__TOL
        '
        Me.PB_colorbar_BLINDLESS__TOL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_BLINDLESS__TOL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_BLINDLESS__TOL.Location = New System.Drawing.Point(621, 309)
        Me.PB_colorbar_BLINDLESS__TOL.Name = "PB_colorbar_BLINDLESS__TOL"
        Me.PB_colorbar_BLINDLESS__TOL.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_BLINDLESS__TOL.TabIndex = 477
        Me.PB_colorbar_BLINDLESS__TOL.TabStop = False
        '
        'PB_colorbar_BLINDLESS__IBM
        '
        Me.PB_colorbar_BLINDLESS__IBM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_BLINDLESS__IBM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_BLINDLESS__IBM.Location = New System.Drawing.Point(621, 255)
        Me.PB_colorbar_BLINDLESS__IBM.Name = "PB_colorbar_BLINDLESS__IBM"
        Me.PB_colorbar_BLINDLESS__IBM.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_BLINDLESS__IBM.TabIndex = 475
        Me.PB_colorbar_BLINDLESS__IBM.TabStop = False
        '
        'PB_colorbar_BLINDLESS_WONG
        '
        Me.PB_colorbar_BLINDLESS_WONG.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_colorbar_BLINDLESS_WONG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_colorbar_BLINDLESS_WONG.Location = New System.Drawing.Point(621, 282)
        Me.PB_colorbar_BLINDLESS_WONG.Name = "PB_colorbar_BLINDLESS_WONG"
        Me.PB_colorbar_BLINDLESS_WONG.Size = New System.Drawing.Size(296, 16)
        Me.PB_colorbar_BLINDLESS_WONG.TabIndex = 476
        Me.PB_colorbar_BLINDLESS_WONG.TabStop = False
        '
        'Colorbars
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(934, 721)
        Me.Controls.Add(Me.lbl_colorbar_BLINDLESS__TOL)
        Me.Controls.Add(Me.lbl_colorbar_BLINDLESS_WONG)
        Me.Controls.Add(Me.lbl_colorbar_BLINDLESS__IBM)
        Me.Controls.Add(Me.PB_colorbar_BLINDLESS__TOL)
        Me.Controls.Add(Me.PB_colorbar_BLINDLESS__IBM)
        Me.Controls.Add(Me.PB_colorbar_BLINDLESS_WONG)
        Me.Controls.Add(Me.CB_sector)
        Me.Controls.Add(Me.PB_colorbar_TORVATRO_COLORS)
        Me.Controls.Add(Me.lbl_colorbar_TORVATRO_COLORS)
        Me.Controls.Add(Me.lbl_colorbar_MONOCHROME)
        Me.Controls.Add(Me.btn_color1)
        Me.Controls.Add(Me.btn_monochrome)
        Me.Controls.Add(Me.btn_color2)
        Me.Controls.Add(Me.CB_log)
        Me.Controls.Add(Me.CB_colorbar_reverse)
        Me.Controls.Add(Me.btn_cancel)
        Me.Controls.Add(Me.Btn_Select)
        Me.Controls.Add(Me.lbl_colorbar_BLACKANDWHITE)
        Me.Controls.Add(Me.lbl_colorbar_PRWGRAYANDHOT)
        Me.Controls.Add(Me.lbl_colorbar_PRWCOOLTOWARMEXT)
        Me.Controls.Add(Me.lbl_colorbar_PRWBBRADIATION)
        Me.Controls.Add(Me.lbl_colorbar_PRWBBW)
        Me.Controls.Add(Me.lbl_colorbar_PRWBGO)
        Me.Controls.Add(Me.lbl_colorbar_CUSTOM)
        Me.Controls.Add(Me.lbl_colorbar_PRWLINEARGREEN)
        Me.Controls.Add(Me.lbl_colorbar_PRWRAINBOWUNI)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbl_colorbar_MATPLOTLIBSEISMICPOSNEG)
        Me.Controls.Add(Me.lbl_colorbar_MATPLOTLIBCIVIDIS)
        Me.Controls.Add(Me.PB_colorbar_ATEXPOSNEGIV_EXT)
        Me.Controls.Add(Me.PB_colorbar_ATEXPOSNEGIII_EXT)
        Me.Controls.Add(Me.PB_colorbar_ATEXPOSNEGII_EXT)
        Me.Controls.Add(Me.PB_colorbar_ATEXPOSNEGIV)
        Me.Controls.Add(Me.PB_colorbar_ATEXPOSNEG_EXT)
        Me.Controls.Add(Me.PB_colorbar_ATEXPOSNEGIII)
        Me.Controls.Add(Me.PB_colorbar_ATEXPOSNEGII)
        Me.Controls.Add(Me.PB_colorbar_ATEXPOSNEG)
        Me.Controls.Add(Me.lbl_colorbar_MATPLOTLIBMAGMA)
        Me.Controls.Add(Me.PB_colorbar_BLACKANDWHITE)
        Me.Controls.Add(Me.PB_colorbar_PRWGRAYANDHOT)
        Me.Controls.Add(Me.lbl_colorbar_MATPLOTLIBINFERNO)
        Me.Controls.Add(Me.PB_colorbar_TORVATRO_SOLAR)
        Me.Controls.Add(Me.PB_colorbar_TORVATRO_SPECTRE)
        Me.Controls.Add(Me.PB_colorbar_TORVATRO_EXT)
        Me.Controls.Add(Me.lbl_colorbar_ATEXPOSNEGIV_EXT)
        Me.Controls.Add(Me.PB_colorbar_TORVATRO)
        Me.Controls.Add(Me.lbl_colorbar_ATEXPOSNEGIII_EXT)
        Me.Controls.Add(Me.lbl_colorbar_MATPLOTLIBPLASMA)
        Me.Controls.Add(Me.lbl_colorbar_ATEXPOSNEGII_EXT)
        Me.Controls.Add(Me.lbl_colorbar_MATPLOTLIBVIRIDIS)
        Me.Controls.Add(Me.lbl_colorbar_ATEXPOSNEG_EXT)
        Me.Controls.Add(Me.lbl_colorbar_ATEXPOSNEGIV)
        Me.Controls.Add(Me.lbl_colorbar_MATLABPARULA)
        Me.Controls.Add(Me.lbl_colorbar_ATEXPOSNEGIII)
        Me.Controls.Add(Me.lbl_colorbar_MATPLOTLIBTURBO)
        Me.Controls.Add(Me.lbl_colorbar_ATEXPOSNEGII)
        Me.Controls.Add(Me.PB_colorbar_MATPLOTLIBPLASMA)
        Me.Controls.Add(Me.lbl_colorbar_ATEXPOSNEG)
        Me.Controls.Add(Me.PB_colorbar_MATPLOTLIBTURBO)
        Me.Controls.Add(Me.PB_colorbar_CUSTOM)
        Me.Controls.Add(Me.PB_colorbar_PRWRAINBOWUNI)
        Me.Controls.Add(Me.PB_colorbar_MATPLOTLIBVIRIDIS)
        Me.Controls.Add(Me.PB_colorbar_PRWCOLDANDHOT)
        Me.Controls.Add(Me.PB_colorbar_MATPLOTLIBINFERNO)
        Me.Controls.Add(Me.PB_colorbar_MATPLOTLIBMAGMA)
        Me.Controls.Add(Me.PB_colorbar_PRWCOOLTOWARMEXT)
        Me.Controls.Add(Me.PB_colorbar_MATPLOTLIBCIVIDIS)
        Me.Controls.Add(Me.PB_colorbar_MATLABPARULA)
        Me.Controls.Add(Me.PB_colorbar_MATPLOTLIBSEISMICPOSNEG)
        Me.Controls.Add(Me.lbl_colorbar_TORVATRO_SOLAR)
        Me.Controls.Add(Me.PB_colorbar_PRWLINEARGREEN)
        Me.Controls.Add(Me.lbl_colorbar_TORVATRO_SPECTRE)
        Me.Controls.Add(Me.PB_colorbar_PRWCOOLTOWARM)
        Me.Controls.Add(Me.lbl_colorbar_TORVATRO_EXT)
        Me.Controls.Add(Me.PB_colorbar_PRWBGO)
        Me.Controls.Add(Me.lbl_colorbar_TORVATRO)
        Me.Controls.Add(Me.PB_colorbar_PRWBBW)
        Me.Controls.Add(Me.PB_colorbar_PRWBBRADIATION)
        Me.Controls.Add(Me.PB_colorbar_PRWRAINBOWDES)
        Me.Controls.Add(Me.lbl_colorbar_PRWCOLDANDHOT)
        Me.Controls.Add(Me.lbl_colorbar_PRWRAINBOWDES)
        Me.Controls.Add(Me.lbl_colorbar_PRWCOOLTOWARM)
        Me.Controls.Add(Me.lbl_colorbar_MATLABPINK)
        Me.Controls.Add(Me.lbl_colorbar_MATLABWINTER)
        Me.Controls.Add(Me.lbl_colorbar_MATLABCOPPER)
        Me.Controls.Add(Me.lbl_colorbar_MATLABAUTOMN)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.lbl_colorbar_MATLABBONE)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.lbl_colorbar_MATLABCOOL)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.lbl_colorbar_MATLABSUMMER)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.lbl_colorbar_MATLABHOT)
        Me.Controls.Add(Me.lbl_colorbar_MATLABSPRING)
        Me.Controls.Add(Me.PB_colorbar_MATLABWINTER)
        Me.Controls.Add(Me.lbl_colorbar_MATLABHSV)
        Me.Controls.Add(Me.PB_colorbar_MATLABAUTOMN)
        Me.Controls.Add(Me.lbl_colorbar_MATLABJET)
        Me.Controls.Add(Me.PB_colorbar_MATLABSUMMER)
        Me.Controls.Add(Me.PB_colorbar_MATLABPINK)
        Me.Controls.Add(Me.PB_colorbar_MATLABSPRING)
        Me.Controls.Add(Me.PB_colorbar_MATLABCOPPER)
        Me.Controls.Add(Me.PB_colorbar_MATLABBONE)
        Me.Controls.Add(Me.PB_colorbar_MATLABHOT)
        Me.Controls.Add(Me.PB_colorbar_MATLABCOOL)
        Me.Controls.Add(Me.PB_colorbar_MATLABJET)
        Me.Controls.Add(Me.PB_colorbar_MATLABHSV)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Colorbars"
        Me.Text = "- Colorbars"
        CType(Me.PB_colorbar_TORVATRO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_ATEXPOSNEG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_PRWCOOLTOWARMEXT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_PRWBBRADIATION, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_PRWBBW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_PRWBGO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_PRWLINEARGREEN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_PRWRAINBOWUNI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_PRWCOLDANDHOT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_PRWRAINBOWDES, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_PRWCOOLTOWARM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_PRWGRAYANDHOT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_MATPLOTLIBPLASMA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_MATPLOTLIBTURBO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_MATPLOTLIBVIRIDIS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_MATPLOTLIBINFERNO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_MATPLOTLIBMAGMA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_MATPLOTLIBCIVIDIS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_MATPLOTLIBSEISMICPOSNEG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_MATLABPARULA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_MATLABPINK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_MATLABCOPPER, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_MATLABHOT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_MATLABJET, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_MATLABHSV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_MATLABCOOL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_MATLABBONE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_MATLABSPRING, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_MATLABSUMMER, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_MATLABAUTOMN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_MATLABWINTER, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_BLACKANDWHITE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_CUSTOM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_TORVATRO_EXT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_ATEXPOSNEGII, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_ATEXPOSNEGIII, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_ATEXPOSNEG_EXT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_ATEXPOSNEGII_EXT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_ATEXPOSNEGIII_EXT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_ATEXPOSNEGIV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_ATEXPOSNEGIV_EXT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_TORVATRO_SPECTRE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_TORVATRO_SOLAR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_TORVATRO_COLORS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_BLINDLESS__TOL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_BLINDLESS__IBM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_colorbar_BLINDLESS_WONG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
