Partial Class import_patterns
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(import_patterns))
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel_Constructor = New System.Windows.Forms.Panel()
        Me.RB_Config_TKDonaxis = New System.Windows.Forms.RadioButton()
        Me.RB_Config_TKDoffaxis = New System.Windows.Forms.RadioButton()
        Me.RB_Config_EBSD = New System.Windows.Forms.RadioButton()
        Me.CBox_FileType = New System.Windows.Forms.ComboBox()
        Me.lbl_fmt = New System.Windows.Forms.Label()
        Me.OpenFileDialog_ImportPatterns = New System.Windows.Forms.OpenFileDialog()
        Me.Lbl_Filename_Info = New System.Windows.Forms.Label()
        Me.Panel_Common = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.NUD_Map_Step = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Map_NbPixY = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Map_NbPixX = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Btn_import_Pattern = New System.Windows.Forms.Button()
        Me.Btn_Neutron = New System.Windows.Forms.Button()
        Me.btn_SEIFERT = New System.Windows.Forms.Button()
        Me.Panel_Oxford_Opt = New System.Windows.Forms.Panel()
        Me.CBox_Oxford_Filename_Format = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CB_Calibration_File = New System.Windows.Forms.CheckBox()
        Me.FlowPanel_ImportPatterns = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel_Selbevel_Opt = New System.Windows.Forms.Panel()
        Me.CBox_SELBEVEL_Filename_Format = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.RB_SELBEVEL_Kiku_BigEndian = New System.Windows.Forms.RadioButton()
        Me.RB_SELBEVEL_Kiku_LittleEndian = New System.Windows.Forms.RadioButton()
        Me.CBox_SELBEVEL_Kiku_NbBits = New System.Windows.Forms.ComboBox()
        Me.NUD_SELBEVEL_Kiku_H = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NUD_SELBEVEL_Kiku_W = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel_Options = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CB_Kiku_File = New System.Windows.Forms.CheckBox()
        Me.CB_Export_Raw = New System.Windows.Forms.CheckBox()
        Me.CB_Export_Tiff = New System.Windows.Forms.CheckBox()
        Me.Panel_Info = New System.Windows.Forms.Panel()
        Me.Btn_OXFORD = New System.Windows.Forms.Button()
        Me.Btn_SELBEVEL = New System.Windows.Forms.Button()
        Me.Btn_NTNU = New System.Windows.Forms.Button()
        Me.Btn_EDAX = New System.Windows.Forms.Button()
        Me.Btn_BRUKER = New System.Windows.Forms.Button()
        Me.Panel_Constructor.SuspendLayout()
        Me.Panel_Common.SuspendLayout()
        CType(Me.NUD_Map_Step, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Map_NbPixY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Map_NbPixX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Oxford_Opt.SuspendLayout()
        Me.FlowPanel_ImportPatterns.SuspendLayout()
        Me.Panel_Selbevel_Opt.SuspendLayout()
        CType(Me.NUD_SELBEVEL_Kiku_H, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_SELBEVEL_Kiku_W, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Options.SuspendLayout()
        Me.Panel_Info.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel7.Location = New System.Drawing.Point(792, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1, 311)
        Me.Panel7.TabIndex = 399
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 311)
        Me.Panel5.TabIndex = 400
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(1, 309)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(791, 1)
        Me.Panel6.TabIndex = 402
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(1, 310)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(791, 1)
        Me.Panel4.TabIndex = 401
        '
        'Panel_Constructor
        '
        Me.Panel_Constructor.Controls.Add(Me.RB_Config_TKDonaxis)
        Me.Panel_Constructor.Controls.Add(Me.RB_Config_TKDoffaxis)
        Me.Panel_Constructor.Controls.Add(Me.RB_Config_EBSD)
        Me.Panel_Constructor.Controls.Add(Me.Btn_OXFORD)
        Me.Panel_Constructor.Controls.Add(Me.Btn_SELBEVEL)
        Me.Panel_Constructor.Controls.Add(Me.Btn_NTNU)
        Me.Panel_Constructor.Controls.Add(Me.Btn_EDAX)
        Me.Panel_Constructor.Controls.Add(Me.Btn_BRUKER)
        Me.Panel_Constructor.Location = New System.Drawing.Point(3, 3)
        Me.Panel_Constructor.Name = "Panel_Constructor"
        Me.Panel_Constructor.Size = New System.Drawing.Size(770, 70)
        Me.Panel_Constructor.TabIndex = 403
        '
        'RB_Config_TKDonaxis
        '
        Me.RB_Config_TKDonaxis.AutoSize = True
        Me.RB_Config_TKDonaxis.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_Config_TKDonaxis.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Config_TKDonaxis.Location = New System.Drawing.Point(681, 23)
        Me.RB_Config_TKDonaxis.Name = "RB_Config_TKDonaxis"
        Me.RB_Config_TKDonaxis.Size = New System.Drawing.Size(88, 19)
        Me.RB_Config_TKDonaxis.TabIndex = 439
        Me.RB_Config_TKDonaxis.Text = "on-axis TKD"
        Me.RB_Config_TKDonaxis.UseVisualStyleBackColor = True
        '
        'RB_Config_TKDoffaxis
        '
        Me.RB_Config_TKDoffaxis.AutoSize = True
        Me.RB_Config_TKDoffaxis.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_Config_TKDoffaxis.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Config_TKDoffaxis.Location = New System.Drawing.Point(681, 44)
        Me.RB_Config_TKDoffaxis.Name = "RB_Config_TKDoffaxis"
        Me.RB_Config_TKDoffaxis.Size = New System.Drawing.Size(89, 19)
        Me.RB_Config_TKDoffaxis.TabIndex = 438
        Me.RB_Config_TKDoffaxis.Text = "off-axis TKD"
        Me.RB_Config_TKDoffaxis.UseVisualStyleBackColor = True
        '
        'RB_Config_EBSD
        '
        Me.RB_Config_EBSD.AutoSize = True
        Me.RB_Config_EBSD.Checked = True
        Me.RB_Config_EBSD.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_Config_EBSD.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Config_EBSD.Location = New System.Drawing.Point(681, 2)
        Me.RB_Config_EBSD.Name = "RB_Config_EBSD"
        Me.RB_Config_EBSD.Size = New System.Drawing.Size(52, 19)
        Me.RB_Config_EBSD.TabIndex = 437
        Me.RB_Config_EBSD.TabStop = True
        Me.RB_Config_EBSD.Text = "EBSD"
        Me.RB_Config_EBSD.UseVisualStyleBackColor = True
        '
        'CBox_FileType
        '
        Me.CBox_FileType.BackColor = System.Drawing.Color.DodgerBlue
        Me.CBox_FileType.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CBox_FileType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBox_FileType.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CBox_FileType.FormattingEnabled = True
        Me.CBox_FileType.Items.AddRange(New Object() {"TXT", "RAW", "BMP", "TIF", "TIFF"})
        Me.CBox_FileType.Location = New System.Drawing.Point(134, 3)
        Me.CBox_FileType.Name = "CBox_FileType"
        Me.CBox_FileType.Size = New System.Drawing.Size(80, 21)
        Me.CBox_FileType.TabIndex = 365
        '
        'lbl_fmt
        '
        Me.lbl_fmt.AutoSize = True
        Me.lbl_fmt.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbl_fmt.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_fmt.Location = New System.Drawing.Point(4, 8)
        Me.lbl_fmt.Name = "lbl_fmt"
        Me.lbl_fmt.Size = New System.Drawing.Size(123, 15)
        Me.lbl_fmt.TabIndex = 362
        Me.lbl_fmt.Text = "Select your file format"
        '
        'OpenFileDialog_ImportPatterns
        '
        Me.OpenFileDialog_ImportPatterns.FileName = "OpenFileDialog1"
        '
        'Lbl_Filename_Info
        '
        Me.Lbl_Filename_Info.AutoSize = True
        Me.Lbl_Filename_Info.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Lbl_Filename_Info.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Filename_Info.Location = New System.Drawing.Point(4, 3)
        Me.Lbl_Filename_Info.Name = "Lbl_Filename_Info"
        Me.Lbl_Filename_Info.Size = New System.Drawing.Size(613, 15)
        Me.Lbl_Filename_Info.TabIndex = 333
        Me.Lbl_Filename_Info.Text = "Your bmp files have to be named mydataname_pixX_pixY and started from 0, select o" &
    "nly one of the collection"
        '
        'Panel_Common
        '
        Me.Panel_Common.Controls.Add(Me.Label7)
        Me.Panel_Common.Controls.Add(Me.CBox_FileType)
        Me.Panel_Common.Controls.Add(Me.NUD_Map_Step)
        Me.Panel_Common.Controls.Add(Me.lbl_fmt)
        Me.Panel_Common.Controls.Add(Me.NUD_Map_NbPixY)
        Me.Panel_Common.Controls.Add(Me.NUD_Map_NbPixX)
        Me.Panel_Common.Controls.Add(Me.Label1)
        Me.Panel_Common.Controls.Add(Me.Label23)
        Me.Panel_Common.Controls.Add(Me.Label25)
        Me.Panel_Common.Location = New System.Drawing.Point(3, 79)
        Me.Panel_Common.Name = "Panel_Common"
        Me.Panel_Common.Size = New System.Drawing.Size(770, 30)
        Me.Panel_Common.TabIndex = 406
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Location = New System.Drawing.Point(685, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(33, 15)
        Me.Label7.TabIndex = 411
        Me.Label7.Text = "[µm]"
        '
        'NUD_Map_Step
        '
        Me.NUD_Map_Step.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Map_Step.DecimalPlaces = 3
        Me.NUD_Map_Step.Enabled = False
        Me.NUD_Map_Step.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Map_Step.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Map_Step.Location = New System.Drawing.Point(600, 5)
        Me.NUD_Map_Step.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Map_Step.Name = "NUD_Map_Step"
        Me.NUD_Map_Step.Size = New System.Drawing.Size(79, 20)
        Me.NUD_Map_Step.TabIndex = 410
        Me.NUD_Map_Step.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_Map_NbPixY
        '
        Me.NUD_Map_NbPixY.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Map_NbPixY.Enabled = False
        Me.NUD_Map_NbPixY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Map_NbPixY.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Map_NbPixY.Location = New System.Drawing.Point(446, 5)
        Me.NUD_Map_NbPixY.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_Map_NbPixY.Name = "NUD_Map_NbPixY"
        Me.NUD_Map_NbPixY.Size = New System.Drawing.Size(79, 20)
        Me.NUD_Map_NbPixY.TabIndex = 410
        Me.NUD_Map_NbPixY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_Map_NbPixX
        '
        Me.NUD_Map_NbPixX.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Map_NbPixX.Enabled = False
        Me.NUD_Map_NbPixX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Map_NbPixX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Map_NbPixX.Location = New System.Drawing.Point(295, 5)
        Me.NUD_Map_NbPixX.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_Map_NbPixX.Name = "NUD_Map_NbPixX"
        Me.NUD_Map_NbPixX.Size = New System.Drawing.Size(79, 20)
        Me.NUD_Map_NbPixX.TabIndex = 407
        Me.NUD_Map_NbPixX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(542, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(52, 15)
        Me.Label1.TabIndex = 409
        Me.Label1.Text = "Step size"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label23.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label23.Location = New System.Drawing.Point(229, 8)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(58, 15)
        Me.Label23.TabIndex = 408
        Me.Label23.Text = "Nb. Pix. X"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label25.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label25.Location = New System.Drawing.Point(381, 8)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(58, 15)
        Me.Label25.TabIndex = 409
        Me.Label25.Text = "Nb. Pix. Y"
        '
        'Btn_import_Pattern
        '
        Me.Btn_import_Pattern.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_import_Pattern.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Btn_import_Pattern.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_import_Pattern.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Btn_import_Pattern.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_import_Pattern.Location = New System.Drawing.Point(0, 311)
        Me.Btn_import_Pattern.Name = "Btn_import_Pattern"
        Me.Btn_import_Pattern.Size = New System.Drawing.Size(793, 45)
        Me.Btn_import_Pattern.TabIndex = 407
        Me.Btn_import_Pattern.Text = "Select the first pattern and Create TORVATRO and CALIBRATION files"
        Me.Btn_import_Pattern.UseVisualStyleBackColor = False
        '
        'Btn_Neutron
        '
        Me.Btn_Neutron.BackColor = System.Drawing.Color.GhostWhite
        Me.Btn_Neutron.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Neutron.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Btn_Neutron.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Neutron.Location = New System.Drawing.Point(95, 8)
        Me.Btn_Neutron.Name = "Btn_Neutron"
        Me.Btn_Neutron.Size = New System.Drawing.Size(84, 30)
        Me.Btn_Neutron.TabIndex = 362
        Me.Btn_Neutron.UseVisualStyleBackColor = False
        '
        'btn_SEIFERT
        '
        Me.btn_SEIFERT.BackColor = System.Drawing.Color.GhostWhite
        Me.btn_SEIFERT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_SEIFERT.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_SEIFERT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_SEIFERT.Location = New System.Drawing.Point(295, 8)
        Me.btn_SEIFERT.Name = "btn_SEIFERT"
        Me.btn_SEIFERT.Size = New System.Drawing.Size(80, 30)
        Me.btn_SEIFERT.TabIndex = 353
        Me.btn_SEIFERT.UseVisualStyleBackColor = False
        '
        'Panel_Oxford_Opt
        '
        Me.Panel_Oxford_Opt.Controls.Add(Me.CBox_Oxford_Filename_Format)
        Me.Panel_Oxford_Opt.Controls.Add(Me.Label6)
        Me.Panel_Oxford_Opt.Location = New System.Drawing.Point(3, 181)
        Me.Panel_Oxford_Opt.Name = "Panel_Oxford_Opt"
        Me.Panel_Oxford_Opt.Size = New System.Drawing.Size(770, 25)
        Me.Panel_Oxford_Opt.TabIndex = 416
        Me.Panel_Oxford_Opt.Visible = False
        '
        'CBox_Oxford_Filename_Format
        '
        Me.CBox_Oxford_Filename_Format.BackColor = System.Drawing.Color.DodgerBlue
        Me.CBox_Oxford_Filename_Format.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CBox_Oxford_Filename_Format.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBox_Oxford_Filename_Format.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CBox_Oxford_Filename_Format.FormattingEnabled = True
        Me.CBox_Oxford_Filename_Format.Items.AddRange(New Object() {"mydataname_Y_X", "mydataname_X_Y", "mydataname_N (X varying first)", "mydataname_N (Y varying first)"})
        Me.CBox_Oxford_Filename_Format.Location = New System.Drawing.Point(135, 1)
        Me.CBox_Oxford_Filename_Format.Name = "CBox_Oxford_Filename_Format"
        Me.CBox_Oxford_Filename_Format.Size = New System.Drawing.Size(239, 21)
        Me.CBox_Oxford_Filename_Format.TabIndex = 418
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(18, 4)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(109, 15)
        Me.Label6.TabIndex = 417
        Me.Label6.Text = "Patterns are named"
        '
        'CB_Calibration_File
        '
        Me.CB_Calibration_File.AutoSize = True
        Me.CB_Calibration_File.BackColor = System.Drawing.Color.Transparent
        Me.CB_Calibration_File.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CB_Calibration_File.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Calibration_File.Location = New System.Drawing.Point(148, 22)
        Me.CB_Calibration_File.Name = "CB_Calibration_File"
        Me.CB_Calibration_File.Size = New System.Drawing.Size(146, 19)
        Me.CB_Calibration_File.TabIndex = 416
        Me.CB_Calibration_File.Text = "Calibration (*.cali.torvatro)"
        Me.CB_Calibration_File.UseVisualStyleBackColor = False
        '
        'FlowPanel_ImportPatterns
        '
        Me.FlowPanel_ImportPatterns.Controls.Add(Me.Panel_Constructor)
        Me.FlowPanel_ImportPatterns.Controls.Add(Me.Panel_Common)
        Me.FlowPanel_ImportPatterns.Controls.Add(Me.Panel_Selbevel_Opt)
        Me.FlowPanel_ImportPatterns.Controls.Add(Me.Panel_Oxford_Opt)
        Me.FlowPanel_ImportPatterns.Controls.Add(Me.Panel_Options)
        Me.FlowPanel_ImportPatterns.Controls.Add(Me.Panel_Info)
        Me.FlowPanel_ImportPatterns.Location = New System.Drawing.Point(8, 10)
        Me.FlowPanel_ImportPatterns.Name = "FlowPanel_ImportPatterns"
        Me.FlowPanel_ImportPatterns.Size = New System.Drawing.Size(779, 293)
        Me.FlowPanel_ImportPatterns.TabIndex = 417
        '
        'Panel_Selbevel_Opt
        '
        Me.Panel_Selbevel_Opt.Controls.Add(Me.CBox_SELBEVEL_Filename_Format)
        Me.Panel_Selbevel_Opt.Controls.Add(Me.Label8)
        Me.Panel_Selbevel_Opt.Controls.Add(Me.RB_SELBEVEL_Kiku_BigEndian)
        Me.Panel_Selbevel_Opt.Controls.Add(Me.RB_SELBEVEL_Kiku_LittleEndian)
        Me.Panel_Selbevel_Opt.Controls.Add(Me.CBox_SELBEVEL_Kiku_NbBits)
        Me.Panel_Selbevel_Opt.Controls.Add(Me.NUD_SELBEVEL_Kiku_H)
        Me.Panel_Selbevel_Opt.Controls.Add(Me.Label5)
        Me.Panel_Selbevel_Opt.Controls.Add(Me.NUD_SELBEVEL_Kiku_W)
        Me.Panel_Selbevel_Opt.Controls.Add(Me.Label2)
        Me.Panel_Selbevel_Opt.Controls.Add(Me.Label3)
        Me.Panel_Selbevel_Opt.Location = New System.Drawing.Point(3, 115)
        Me.Panel_Selbevel_Opt.Name = "Panel_Selbevel_Opt"
        Me.Panel_Selbevel_Opt.Size = New System.Drawing.Size(770, 60)
        Me.Panel_Selbevel_Opt.TabIndex = 415
        Me.Panel_Selbevel_Opt.Visible = False
        '
        'CBox_SELBEVEL_Filename_Format
        '
        Me.CBox_SELBEVEL_Filename_Format.BackColor = System.Drawing.Color.DodgerBlue
        Me.CBox_SELBEVEL_Filename_Format.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CBox_SELBEVEL_Filename_Format.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBox_SELBEVEL_Filename_Format.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CBox_SELBEVEL_Filename_Format.FormattingEnabled = True
        Me.CBox_SELBEVEL_Filename_Format.Items.AddRange(New Object() {"mydataname_Y_X", "mydataname_X_Y", "mydataname_N (X varying first)", "mydataname_N (Y varying first)"})
        Me.CBox_SELBEVEL_Filename_Format.Location = New System.Drawing.Point(134, 31)
        Me.CBox_SELBEVEL_Filename_Format.Name = "CBox_SELBEVEL_Filename_Format"
        Me.CBox_SELBEVEL_Filename_Format.Size = New System.Drawing.Size(240, 21)
        Me.CBox_SELBEVEL_Filename_Format.TabIndex = 439
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Location = New System.Drawing.Point(18, 34)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(109, 15)
        Me.Label8.TabIndex = 438
        Me.Label8.Text = "Patterns are named"
        '
        'RB_SELBEVEL_Kiku_BigEndian
        '
        Me.RB_SELBEVEL_Kiku_BigEndian.AutoSize = True
        Me.RB_SELBEVEL_Kiku_BigEndian.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_SELBEVEL_Kiku_BigEndian.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_SELBEVEL_Kiku_BigEndian.Location = New System.Drawing.Point(598, 32)
        Me.RB_SELBEVEL_Kiku_BigEndian.Name = "RB_SELBEVEL_Kiku_BigEndian"
        Me.RB_SELBEVEL_Kiku_BigEndian.Size = New System.Drawing.Size(104, 19)
        Me.RB_SELBEVEL_Kiku_BigEndian.TabIndex = 437
        Me.RB_SELBEVEL_Kiku_BigEndian.Text = "Big endianness"
        Me.RB_SELBEVEL_Kiku_BigEndian.UseVisualStyleBackColor = True
        '
        'RB_SELBEVEL_Kiku_LittleEndian
        '
        Me.RB_SELBEVEL_Kiku_LittleEndian.AutoSize = True
        Me.RB_SELBEVEL_Kiku_LittleEndian.Checked = True
        Me.RB_SELBEVEL_Kiku_LittleEndian.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_SELBEVEL_Kiku_LittleEndian.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_SELBEVEL_Kiku_LittleEndian.Location = New System.Drawing.Point(598, 4)
        Me.RB_SELBEVEL_Kiku_LittleEndian.Name = "RB_SELBEVEL_Kiku_LittleEndian"
        Me.RB_SELBEVEL_Kiku_LittleEndian.Size = New System.Drawing.Size(113, 19)
        Me.RB_SELBEVEL_Kiku_LittleEndian.TabIndex = 436
        Me.RB_SELBEVEL_Kiku_LittleEndian.TabStop = True
        Me.RB_SELBEVEL_Kiku_LittleEndian.Text = "Little endianness"
        Me.RB_SELBEVEL_Kiku_LittleEndian.UseVisualStyleBackColor = True
        '
        'CBox_SELBEVEL_Kiku_NbBits
        '
        Me.CBox_SELBEVEL_Kiku_NbBits.BackColor = System.Drawing.Color.DodgerBlue
        Me.CBox_SELBEVEL_Kiku_NbBits.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CBox_SELBEVEL_Kiku_NbBits.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBox_SELBEVEL_Kiku_NbBits.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CBox_SELBEVEL_Kiku_NbBits.FormattingEnabled = True
        Me.CBox_SELBEVEL_Kiku_NbBits.Items.AddRange(New Object() {"8", "16"})
        Me.CBox_SELBEVEL_Kiku_NbBits.Location = New System.Drawing.Point(446, 3)
        Me.CBox_SELBEVEL_Kiku_NbBits.Name = "CBox_SELBEVEL_Kiku_NbBits"
        Me.CBox_SELBEVEL_Kiku_NbBits.Size = New System.Drawing.Size(79, 21)
        Me.CBox_SELBEVEL_Kiku_NbBits.TabIndex = 365
        '
        'NUD_SELBEVEL_Kiku_H
        '
        Me.NUD_SELBEVEL_Kiku_H.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_SELBEVEL_Kiku_H.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_SELBEVEL_Kiku_H.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_SELBEVEL_Kiku_H.Location = New System.Drawing.Point(295, 3)
        Me.NUD_SELBEVEL_Kiku_H.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_SELBEVEL_Kiku_H.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NUD_SELBEVEL_Kiku_H.Name = "NUD_SELBEVEL_Kiku_H"
        Me.NUD_SELBEVEL_Kiku_H.Size = New System.Drawing.Size(79, 20)
        Me.NUD_SELBEVEL_Kiku_H.TabIndex = 414
        Me.NUD_SELBEVEL_Kiku_H.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_SELBEVEL_Kiku_H.Value = New Decimal(New Integer() {1200, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(413, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(26, 15)
        Me.Label5.TabIndex = 362
        Me.Label5.Text = "Bits"
        '
        'NUD_SELBEVEL_Kiku_W
        '
        Me.NUD_SELBEVEL_Kiku_W.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_SELBEVEL_Kiku_W.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_SELBEVEL_Kiku_W.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_SELBEVEL_Kiku_W.Location = New System.Drawing.Point(135, 3)
        Me.NUD_SELBEVEL_Kiku_W.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_SELBEVEL_Kiku_W.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NUD_SELBEVEL_Kiku_W.Name = "NUD_SELBEVEL_Kiku_W"
        Me.NUD_SELBEVEL_Kiku_W.Size = New System.Drawing.Size(79, 20)
        Me.NUD_SELBEVEL_Kiku_W.TabIndex = 411
        Me.NUD_SELBEVEL_Kiku_W.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_SELBEVEL_Kiku_W.Value = New Decimal(New Integer() {1200, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(23, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(104, 15)
        Me.Label2.TabIndex = 412
        Me.Label2.Text = "Pattern Width [px]"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label3.Location = New System.Drawing.Point(222, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 15)
        Me.Label3.TabIndex = 413
        Me.Label3.Text = "Height [px]"
        '
        'Panel_Options
        '
        Me.Panel_Options.Controls.Add(Me.Label9)
        Me.Panel_Options.Controls.Add(Me.Label4)
        Me.Panel_Options.Controls.Add(Me.CB_Kiku_File)
        Me.Panel_Options.Controls.Add(Me.CB_Export_Raw)
        Me.Panel_Options.Controls.Add(Me.CB_Export_Tiff)
        Me.Panel_Options.Controls.Add(Me.CB_Calibration_File)
        Me.Panel_Options.Location = New System.Drawing.Point(3, 212)
        Me.Panel_Options.Name = "Panel_Options"
        Me.Panel_Options.Size = New System.Drawing.Size(770, 42)
        Me.Panel_Options.TabIndex = 417
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label9.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label9.Location = New System.Drawing.Point(325, 4)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(200, 15)
        Me.Label9.TabIndex = 419
        Me.Label9.Text = "Export patterns as individual images:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label4.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label4.Location = New System.Drawing.Point(4, 4)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(207, 15)
        Me.Label4.TabIndex = 418
        Me.Label4.Text = "Load in TORVATRO (leave ticked by default):"
        '
        'CB_Kiku_File
        '
        Me.CB_Kiku_File.AutoSize = True
        Me.CB_Kiku_File.BackColor = System.Drawing.Color.Transparent
        Me.CB_Kiku_File.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CB_Kiku_File.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Kiku_File.Location = New System.Drawing.Point(7, 22)
        Me.CB_Kiku_File.Name = "CB_Kiku_File"
        Me.CB_Kiku_File.Size = New System.Drawing.Size(135, 19)
        Me.CB_Kiku_File.TabIndex = 417
        Me.CB_Kiku_File.Text = "Patterns (*.kiku.torvatro)"
        Me.CB_Kiku_File.UseVisualStyleBackColor = False
        '
        'CB_Export_Raw
        '
        Me.CB_Export_Raw.AutoSize = True
        Me.CB_Export_Raw.BackColor = System.Drawing.Color.Transparent
        Me.CB_Export_Raw.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CB_Export_Raw.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Export_Raw.Location = New System.Drawing.Point(384, 22)
        Me.CB_Export_Raw.Name = "CB_Export_Raw"
        Me.CB_Export_Raw.Size = New System.Drawing.Size(361, 19)
        Me.CB_Export_Raw.TabIndex = 416
        Me.CB_Export_Raw.Text = " *.raw  (1D array of bytes + 3 singles for calibration if applicable)"
        Me.CB_Export_Raw.UseVisualStyleBackColor = False
        '
        'CB_Export_Tiff
        '
        Me.CB_Export_Tiff.AutoSize = True
        Me.CB_Export_Tiff.BackColor = System.Drawing.Color.Transparent
        Me.CB_Export_Tiff.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CB_Export_Tiff.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Export_Tiff.Location = New System.Drawing.Point(328, 22)
        Me.CB_Export_Tiff.Name = "CB_Export_Tiff"
        Me.CB_Export_Tiff.Size = New System.Drawing.Size(49, 19)
        Me.CB_Export_Tiff.TabIndex = 416
        Me.CB_Export_Tiff.Text = "*.tiff"
        Me.CB_Export_Tiff.UseVisualStyleBackColor = False
        '
        'Panel_Info
        '
        Me.Panel_Info.Controls.Add(Me.Lbl_Filename_Info)
        Me.Panel_Info.Location = New System.Drawing.Point(3, 260)
        Me.Panel_Info.Name = "Panel_Info"
        Me.Panel_Info.Size = New System.Drawing.Size(770, 20)
        Me.Panel_Info.TabIndex = 418
        '
        'Btn_OXFORD
        '
        Me.Btn_OXFORD.BackColor = System.Drawing.Color.GhostWhite
        Me.Btn_OXFORD.BackgroundImage = My.Resources.Resources.OXFORD2
        Me.Btn_OXFORD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_OXFORD.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Btn_OXFORD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_OXFORD.Location = New System.Drawing.Point(140, 1)
        Me.Btn_OXFORD.Name = "Btn_OXFORD"
        Me.Btn_OXFORD.Size = New System.Drawing.Size(130, 60)
        Me.Btn_OXFORD.TabIndex = 362
        Me.Btn_OXFORD.UseVisualStyleBackColor = False
        '
        'Btn_SELBEVEL
        '
        Me.Btn_SELBEVEL.BackColor = System.Drawing.Color.GhostWhite
        Me.Btn_SELBEVEL.BackgroundImage = My.Resources.Resources.XRAY_SELBEVEL
        Me.Btn_SELBEVEL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_SELBEVEL.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Btn_SELBEVEL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_SELBEVEL.Location = New System.Drawing.Point(6, 1)
        Me.Btn_SELBEVEL.Name = "Btn_SELBEVEL"
        Me.Btn_SELBEVEL.Size = New System.Drawing.Size(130, 60)
        Me.Btn_SELBEVEL.TabIndex = 350
        Me.Btn_SELBEVEL.UseVisualStyleBackColor = False
        '
        'Btn_NTNU
        '
        Me.Btn_NTNU.BackColor = System.Drawing.Color.GhostWhite
        Me.Btn_NTNU.BackgroundImage = My.Resources.Resources.NORDIF6
        Me.Btn_NTNU.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_NTNU.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Btn_NTNU.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_NTNU.Location = New System.Drawing.Point(542, 1)
        Me.Btn_NTNU.Name = "Btn_NTNU"
        Me.Btn_NTNU.Size = New System.Drawing.Size(130, 60)
        Me.Btn_NTNU.TabIndex = 417
        Me.Btn_NTNU.UseVisualStyleBackColor = False
        '
        'Btn_EDAX
        '
        Me.Btn_EDAX.BackColor = System.Drawing.Color.GhostWhite
        Me.Btn_EDAX.BackgroundImage = My.Resources.Resources.edax
        Me.Btn_EDAX.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_EDAX.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Btn_EDAX.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_EDAX.Location = New System.Drawing.Point(408, 1)
        Me.Btn_EDAX.Name = "Btn_EDAX"
        Me.Btn_EDAX.Size = New System.Drawing.Size(130, 60)
        Me.Btn_EDAX.TabIndex = 355
        Me.Btn_EDAX.UseVisualStyleBackColor = False
        '
        'Btn_BRUKER
        '
        Me.Btn_BRUKER.BackColor = System.Drawing.Color.GhostWhite
        Me.Btn_BRUKER.BackgroundImage = My.Resources.Resources.XRAY_BRUKER
        Me.Btn_BRUKER.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_BRUKER.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Btn_BRUKER.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_BRUKER.Location = New System.Drawing.Point(274, 1)
        Me.Btn_BRUKER.Name = "Btn_BRUKER"
        Me.Btn_BRUKER.Size = New System.Drawing.Size(130, 60)
        Me.Btn_BRUKER.TabIndex = 354
        Me.Btn_BRUKER.UseVisualStyleBackColor = False
        '
        'import_patterns
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(793, 356)
        Me.Controls.Add(Me.FlowPanel_ImportPatterns)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Btn_import_Pattern)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "import_patterns"
        Me.Text = "- Import Patterns"
        Me.Panel_Constructor.ResumeLayout(False)
        Me.Panel_Constructor.PerformLayout()
        Me.Panel_Common.ResumeLayout(False)
        Me.Panel_Common.PerformLayout()
        CType(Me.NUD_Map_Step, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Map_NbPixY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Map_NbPixX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Oxford_Opt.ResumeLayout(False)
        Me.Panel_Oxford_Opt.PerformLayout()
        Me.FlowPanel_ImportPatterns.ResumeLayout(False)
        Me.Panel_Selbevel_Opt.ResumeLayout(False)
        Me.Panel_Selbevel_Opt.PerformLayout()
        CType(Me.NUD_SELBEVEL_Kiku_H, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_SELBEVEL_Kiku_W, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Options.ResumeLayout(False)
        Me.Panel_Options.PerformLayout()
        Me.Panel_Info.ResumeLayout(False)
        Me.Panel_Info.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
