Partial Class PROF_Imports
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PROF_Imports))
        Me.OpenFileDialogPROF = New System.Windows.Forms.OpenFileDialog()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel_profile_import = New System.Windows.Forms.Panel()
        Me.Btn_PulseTec = New System.Windows.Forms.Button()
        Me.btn_ResMat = New System.Windows.Forms.Button()
        Me.btn_SYNC = New System.Windows.Forms.Button()
        Me.btn_SELBEVEL = New System.Windows.Forms.Button()
        Me.btn_RIGAKU = New System.Windows.Forms.Button()
        Me.btn_Pana = New System.Windows.Forms.Button()
        Me.btn_SEIFERT = New System.Windows.Forms.Button()
        Me.btn_BRUKER = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.NUD_Intens = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.NUD_Khi = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel_data_help = New System.Windows.Forms.Panel()
        Me.Lbl_Nb_Lignes = New System.Windows.Forms.Label()
        Me.TextBoxNbLineHeader = New System.Windows.Forms.TextBox()
        Me.Label185 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.RdBtonDegre = New System.Windows.Forms.RadioButton()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.RdBtonRadian = New System.Windows.Forms.RadioButton()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Btn_Import_XRAY = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Panel_xray_loaded = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.lbl_defuckloaded = New System.Windows.Forms.Label()
        Me.lbl_corrloaded = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lbl_pfloaded = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.TB_outfilename = New System.Windows.Forms.TextBox()
        Me.TB_JTEX_Notes = New System.Windows.Forms.TextBox()
        Me.btn_RAZ = New System.Windows.Forms.Button()
        Me.Btn_importxray = New System.Windows.Forms.Button()
        Me.Panel_xrayPF = New System.Windows.Forms.Panel()
        Me.btn_profiles = New System.Windows.Forms.Button()
        Me.btn_phikhi = New System.Windows.Forms.Button()
        Me.btn_KU_Velvitec = New System.Windows.Forms.Button()
        Me.btn_LABOTEX = New System.Windows.Forms.Button()
        Me.Panel_load_file_xray = New System.Windows.Forms.Panel()
        Me.CB_filetypePF = New System.Windows.Forms.ComboBox()
        Me.lbl_PF = New System.Windows.Forms.Label()
        Me.btn_load_data_file = New System.Windows.Forms.Button()
        Me.Panel_xray_2D = New System.Windows.Forms.Panel()
        Me.btn_2D = New System.Windows.Forms.Button()
        Me.Panel_structure = New System.Windows.Forms.Panel()
        Me.NUD_nbphase_prof = New System.Windows.Forms.NumericUpDown()
        Me.Flow_prof_phase_4 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Btn_Edit_Phase_4 = New System.Windows.Forms.Button()
        Me.Lbl_Phase_4 = New System.Windows.Forms.Label()
        Me.Lbl_a_4 = New System.Windows.Forms.Label()
        Me.Lbl_b_4 = New System.Windows.Forms.Label()
        Me.Lbl_c_4 = New System.Windows.Forms.Label()
        Me.Lbl_al_4 = New System.Windows.Forms.Label()
        Me.Lbl_be_4 = New System.Windows.Forms.Label()
        Me.Lbl_ga_4 = New System.Windows.Forms.Label()
        Me.Flow_prof_phase_3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Btn_Edit_Phase_3 = New System.Windows.Forms.Button()
        Me.Lbl_Phase_3 = New System.Windows.Forms.Label()
        Me.Lbl_a_3 = New System.Windows.Forms.Label()
        Me.Lbl_b_3 = New System.Windows.Forms.Label()
        Me.Lbl_c_3 = New System.Windows.Forms.Label()
        Me.Lbl_al_3 = New System.Windows.Forms.Label()
        Me.Lbl_be_3 = New System.Windows.Forms.Label()
        Me.Lbl_ga_3 = New System.Windows.Forms.Label()
        Me.Flow_prof_phase_2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Btn_Edit_Phase_2 = New System.Windows.Forms.Button()
        Me.Lbl_Phase_2 = New System.Windows.Forms.Label()
        Me.Lbl_a_2 = New System.Windows.Forms.Label()
        Me.Lbl_b_2 = New System.Windows.Forms.Label()
        Me.Lbl_c_2 = New System.Windows.Forms.Label()
        Me.Lbl_al_2 = New System.Windows.Forms.Label()
        Me.Lbl_be_2 = New System.Windows.Forms.Label()
        Me.Lbl_ga_2 = New System.Windows.Forms.Label()
        Me.Flow_prof_phase_1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Btn_Edit_Phase_1 = New System.Windows.Forms.Button()
        Me.Lbl_Phase_1 = New System.Windows.Forms.Label()
        Me.Lbl_a_1 = New System.Windows.Forms.Label()
        Me.Lbl_b_1 = New System.Windows.Forms.Label()
        Me.Lbl_c_1 = New System.Windows.Forms.Label()
        Me.Lbl_al_1 = New System.Windows.Forms.Label()
        Me.Lbl_be_1 = New System.Windows.Forms.Label()
        Me.Lbl_ga_1 = New System.Windows.Forms.Label()
        Me.Label295 = New System.Windows.Forms.Label()
        Me.Label294 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CB_Export_Detector_TIFF = New System.Windows.Forms.CheckBox()
        Me.btn_help_youtube2 = New System.Windows.Forms.Button()
        Me.btn_help_youtube = New System.Windows.Forms.Button()
        Me.Panel_Option_Pulstec = New System.Windows.Forms.Panel()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.RdB_Pulstec_First_set = New System.Windows.Forms.RadioButton()
        Me.RdB_Pulstec_Second_set = New System.Windows.Forms.RadioButton()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel_profile_import.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.NUD_Intens, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Khi, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_data_help.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel_xray_loaded.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel_xrayPF.SuspendLayout()
        Me.Panel_load_file_xray.SuspendLayout()
        Me.Panel_xray_2D.SuspendLayout()
        Me.Panel_structure.SuspendLayout()
        CType(Me.NUD_nbphase_prof, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Flow_prof_phase_4.SuspendLayout()
        Me.Flow_prof_phase_3.SuspendLayout()
        Me.Flow_prof_phase_2.SuspendLayout()
        Me.Flow_prof_phase_1.SuspendLayout()
        Me.Panel_Option_Pulstec.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialogPROF
        '
        Me.OpenFileDialogPROF.FileName = "OpenFileDialog1"
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(1477, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 557)
        Me.Panel4.TabIndex = 400
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 556)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1477, 1)
        Me.Panel3.TabIndex = 401
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 556)
        Me.Panel5.TabIndex = 402
        '
        'Panel_profile_import
        '
        Me.Panel_profile_import.Controls.Add(Me.Btn_PulseTec)
        Me.Panel_profile_import.Controls.Add(Me.btn_ResMat)
        Me.Panel_profile_import.Controls.Add(Me.btn_SYNC)
        Me.Panel_profile_import.Controls.Add(Me.btn_SELBEVEL)
        Me.Panel_profile_import.Controls.Add(Me.btn_RIGAKU)
        Me.Panel_profile_import.Controls.Add(Me.btn_Pana)
        Me.Panel_profile_import.Controls.Add(Me.btn_SEIFERT)
        Me.Panel_profile_import.Controls.Add(Me.btn_BRUKER)
        Me.Panel_profile_import.Location = New System.Drawing.Point(6, 9)
        Me.Panel_profile_import.Name = "Panel_profile_import"
        Me.Panel_profile_import.Size = New System.Drawing.Size(521, 44)
        Me.Panel_profile_import.TabIndex = 409
        Me.Panel_profile_import.Visible = False
        '
        'Btn_PulseTec
        '
        Me.Btn_PulseTec.BackColor = System.Drawing.Color.GhostWhite
        Me.Btn_PulseTec.BackgroundImage = My.Resources.Resources.pulstec_logo
        Me.Btn_PulseTec.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_PulseTec.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Btn_PulseTec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_PulseTec.Location = New System.Drawing.Point(264, 7)
        Me.Btn_PulseTec.Name = "Btn_PulseTec"
        Me.Btn_PulseTec.Size = New System.Drawing.Size(80, 30)
        Me.Btn_PulseTec.TabIndex = 356
        Me.Btn_PulseTec.UseVisualStyleBackColor = False
        '
        'btn_ResMat
        '
        Me.btn_ResMat.BackColor = System.Drawing.Color.GhostWhite
        Me.btn_ResMat.BackgroundImage = My.Resources.Resources.XRAY_ResMat
        Me.btn_ResMat.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_ResMat.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_ResMat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ResMat.Location = New System.Drawing.Point(521, 7)
        Me.btn_ResMat.Name = "btn_ResMat"
        Me.btn_ResMat.Size = New System.Drawing.Size(80, 30)
        Me.btn_ResMat.TabIndex = 355
        Me.btn_ResMat.UseVisualStyleBackColor = False
        Me.btn_ResMat.Visible = False
        '
        'btn_SYNC
        '
        Me.btn_SYNC.BackColor = System.Drawing.Color.GhostWhite
        Me.btn_SYNC.BackgroundImage = My.Resources.Resources.XRAY_synchrotron
        Me.btn_SYNC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_SYNC.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_SYNC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_SYNC.Location = New System.Drawing.Point(436, 7)
        Me.btn_SYNC.Name = "btn_SYNC"
        Me.btn_SYNC.Size = New System.Drawing.Size(80, 30)
        Me.btn_SYNC.TabIndex = 360
        Me.btn_SYNC.UseVisualStyleBackColor = False
        '
        'btn_SELBEVEL
        '
        Me.btn_SELBEVEL.BackColor = System.Drawing.Color.GhostWhite
        Me.btn_SELBEVEL.BackgroundImage = My.Resources.Resources.XRAY_SELBEVEL
        Me.btn_SELBEVEL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_SELBEVEL.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_SELBEVEL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_SELBEVEL.Location = New System.Drawing.Point(7, 7)
        Me.btn_SELBEVEL.Name = "btn_SELBEVEL"
        Me.btn_SELBEVEL.Size = New System.Drawing.Size(80, 30)
        Me.btn_SELBEVEL.TabIndex = 350
        Me.btn_SELBEVEL.UseVisualStyleBackColor = False
        '
        'btn_RIGAKU
        '
        Me.btn_RIGAKU.BackColor = System.Drawing.Color.GhostWhite
        Me.btn_RIGAKU.BackgroundImage = My.Resources.Resources.XRAY_RIGAKU
        Me.btn_RIGAKU.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_RIGAKU.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_RIGAKU.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_RIGAKU.Location = New System.Drawing.Point(92, 7)
        Me.btn_RIGAKU.Name = "btn_RIGAKU"
        Me.btn_RIGAKU.Size = New System.Drawing.Size(80, 30)
        Me.btn_RIGAKU.TabIndex = 351
        Me.btn_RIGAKU.UseVisualStyleBackColor = False
        '
        'btn_Pana
        '
        Me.btn_Pana.BackColor = System.Drawing.Color.GhostWhite
        Me.btn_Pana.BackgroundImage = My.Resources.Resources.MALVERNPANALYTICAL
        Me.btn_Pana.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_Pana.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_Pana.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Pana.Location = New System.Drawing.Point(350, 7)
        Me.btn_Pana.Name = "btn_Pana"
        Me.btn_Pana.Size = New System.Drawing.Size(80, 30)
        Me.btn_Pana.TabIndex = 352
        Me.btn_Pana.UseVisualStyleBackColor = False
        '
        'btn_SEIFERT
        '
        Me.btn_SEIFERT.BackColor = System.Drawing.Color.GhostWhite
        Me.btn_SEIFERT.BackgroundImage = My.Resources.Resources.XRAY_SEIFERT
        Me.btn_SEIFERT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_SEIFERT.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_SEIFERT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_SEIFERT.Location = New System.Drawing.Point(606, 7)
        Me.btn_SEIFERT.Name = "btn_SEIFERT"
        Me.btn_SEIFERT.Size = New System.Drawing.Size(80, 30)
        Me.btn_SEIFERT.TabIndex = 353
        Me.btn_SEIFERT.UseVisualStyleBackColor = False
        Me.btn_SEIFERT.Visible = False
        '
        'btn_BRUKER
        '
        Me.btn_BRUKER.BackColor = System.Drawing.Color.GhostWhite
        Me.btn_BRUKER.BackgroundImage = My.Resources.Resources.XRAY_BRUKER
        Me.btn_BRUKER.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_BRUKER.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_BRUKER.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_BRUKER.Location = New System.Drawing.Point(178, 7)
        Me.btn_BRUKER.Name = "btn_BRUKER"
        Me.btn_BRUKER.Size = New System.Drawing.Size(80, 30)
        Me.btn_BRUKER.TabIndex = 354
        Me.btn_BRUKER.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(52, 56)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(59, 15)
        Me.Label10.TabIndex = 446
        Me.Label10.Text = "Structure:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Location = New System.Drawing.Point(518, 55)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(15, 16)
        Me.Label7.TabIndex = 337
        Me.Label7.Text = "g:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(453, 55)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(17, 16)
        Me.Label6.TabIndex = 337
        Me.Label6.Text = "b:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(386, 55)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(18, 16)
        Me.Label5.TabIndex = 337
        Me.Label5.Text = "a:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(322, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 15)
        Me.Label4.TabIndex = 337
        Me.Label4.Text = "c:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(254, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 15)
        Me.Label1.TabIndex = 337
        Me.Label1.Text = "b:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(188, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 15)
        Me.Label2.TabIndex = 337
        Me.Label2.Text = "a:"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.Panel8)
        Me.Panel7.Controls.Add(Me.Label14)
        Me.Panel7.Controls.Add(Me.Panel_data_help)
        Me.Panel7.Controls.Add(Me.Btn_Import_XRAY)
        Me.Panel7.Controls.Add(Me.TabControl1)
        Me.Panel7.Location = New System.Drawing.Point(613, 123)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(531, 410)
        Me.Panel7.TabIndex = 407
        Me.Panel7.Visible = False
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel8.Controls.Add(Me.Label16)
        Me.Panel8.Controls.Add(Me.Label8)
        Me.Panel8.Controls.Add(Me.NUD_Intens)
        Me.Panel8.Controls.Add(Me.Label12)
        Me.Panel8.Controls.Add(Me.NUD_Khi)
        Me.Panel8.Location = New System.Drawing.Point(8, 155)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(223, 101)
        Me.Panel8.TabIndex = 401
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label16.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label16.Location = New System.Drawing.Point(0, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(223, 19)
        Me.Label16.TabIndex = 8
        Me.Label16.Text = "Columns Selection"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(23, 38)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(45, 15)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "2Theta"
        '
        'NUD_Intens
        '
        Me.NUD_Intens.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Intens.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Intens.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Intens.Location = New System.Drawing.Point(68, 65)
        Me.NUD_Intens.Name = "NUD_Intens"
        Me.NUD_Intens.Size = New System.Drawing.Size(40, 20)
        Me.NUD_Intens.TabIndex = 31
        Me.NUD_Intens.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label12.Location = New System.Drawing.Point(23, 67)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(40, 15)
        Me.Label12.TabIndex = 11
        Me.Label12.Text = "Intens"
        '
        'NUD_Khi
        '
        Me.NUD_Khi.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Khi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Khi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Khi.Location = New System.Drawing.Point(68, 36)
        Me.NUD_Khi.Name = "NUD_Khi"
        Me.NUD_Khi.Size = New System.Drawing.Size(40, 20)
        Me.NUD_Khi.TabIndex = 31
        Me.NUD_Khi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label14.Location = New System.Drawing.Point(9, 357)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(29, 13)
        Me.Label14.TabIndex = 359
        Me.Label14.Text = "File :"
        '
        'Panel_data_help
        '
        Me.Panel_data_help.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_data_help.Controls.Add(Me.Lbl_Nb_Lignes)
        Me.Panel_data_help.Controls.Add(Me.TextBoxNbLineHeader)
        Me.Panel_data_help.Controls.Add(Me.Label185)
        Me.Panel_data_help.Controls.Add(Me.Label13)
        Me.Panel_data_help.Controls.Add(Me.RdBtonDegre)
        Me.Panel_data_help.Controls.Add(Me.ComboBox1)
        Me.Panel_data_help.Controls.Add(Me.RdBtonRadian)
        Me.Panel_data_help.Controls.Add(Me.Label9)
        Me.Panel_data_help.Location = New System.Drawing.Point(8, 9)
        Me.Panel_data_help.Name = "Panel_data_help"
        Me.Panel_data_help.Size = New System.Drawing.Size(223, 140)
        Me.Panel_data_help.TabIndex = 400
        '
        'Lbl_Nb_Lignes
        '
        Me.Lbl_Nb_Lignes.AutoSize = True
        Me.Lbl_Nb_Lignes.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Nb_Lignes.Location = New System.Drawing.Point(22, 85)
        Me.Lbl_Nb_Lignes.Name = "Lbl_Nb_Lignes"
        Me.Lbl_Nb_Lignes.Size = New System.Drawing.Size(48, 13)
        Me.Lbl_Nb_Lignes.TabIndex = 42
        Me.Lbl_Nb_Lignes.Text = "Lines # :"
        '
        'TextBoxNbLineHeader
        '
        Me.TextBoxNbLineHeader.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBoxNbLineHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxNbLineHeader.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBoxNbLineHeader.Location = New System.Drawing.Point(143, 29)
        Me.TextBoxNbLineHeader.Name = "TextBoxNbLineHeader"
        Me.TextBoxNbLineHeader.Size = New System.Drawing.Size(40, 20)
        Me.TextBoxNbLineHeader.TabIndex = 35
        '
        'Label185
        '
        Me.Label185.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label185.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label185.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label185.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label185.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label185.Location = New System.Drawing.Point(0, 0)
        Me.Label185.Name = "Label185"
        Me.Label185.Size = New System.Drawing.Size(223, 19)
        Me.Label185.TabIndex = 8
        Me.Label185.Text = "General"
        Me.Label185.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label13.Location = New System.Drawing.Point(21, 30)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(101, 13)
        Me.Label13.TabIndex = 11
        Me.Label13.Text = "Nb Lines in Header:"
        '
        'RdBtonDegre
        '
        Me.RdBtonDegre.AutoSize = True
        Me.RdBtonDegre.Checked = True
        Me.RdBtonDegre.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdBtonDegre.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RdBtonDegre.Location = New System.Drawing.Point(27, 106)
        Me.RdBtonDegre.Name = "RdBtonDegre"
        Me.RdBtonDegre.Size = New System.Drawing.Size(65, 17)
        Me.RdBtonDegre.TabIndex = 40
        Me.RdBtonDegre.TabStop = True
        Me.RdBtonDegre.Text = "Degrees"
        Me.RdBtonDegre.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.BackColor = System.Drawing.Color.DodgerBlue
        Me.ComboBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"", "Tab", "Space", ";", ":", "/", ","})
        Me.ComboBox1.Location = New System.Drawing.Point(143, 57)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(67, 21)
        Me.ComboBox1.TabIndex = 39
        '
        'RdBtonRadian
        '
        Me.RdBtonRadian.AutoSize = True
        Me.RdBtonRadian.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdBtonRadian.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RdBtonRadian.Location = New System.Drawing.Point(102, 106)
        Me.RdBtonRadian.Name = "RdBtonRadian"
        Me.RdBtonRadian.Size = New System.Drawing.Size(64, 17)
        Me.RdBtonRadian.TabIndex = 41
        Me.RdBtonRadian.Text = "Radians"
        Me.RdBtonRadian.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(21, 58)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(113, 15)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Colmuns Separator"
        '
        'Btn_Import_XRAY
        '
        Me.Btn_Import_XRAY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Import_XRAY.ForeColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(110, Byte), Integer))
        Me.Btn_Import_XRAY.Location = New System.Drawing.Point(9, 266)
        Me.Btn_Import_XRAY.Name = "Btn_Import_XRAY"
        Me.Btn_Import_XRAY.Size = New System.Drawing.Size(222, 26)
        Me.Btn_Import_XRAY.TabIndex = 358
        Me.Btn_Import_XRAY.Text = "Import"
        Me.Btn_Import_XRAY.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Location = New System.Drawing.Point(245, 24)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(610, 327)
        Me.TabControl1.TabIndex = 357
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.TextBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(602, 301)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "File #1"
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.White
        Me.TextBox1.Location = New System.Drawing.Point(23, 6)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox1.Size = New System.Drawing.Size(197, 370)
        Me.TextBox1.TabIndex = 333
        Me.TextBox1.Visible = False
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TabPage2.Controls.Add(Me.TextBox2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(602, 301)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "File #2"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.White
        Me.TextBox2.Location = New System.Drawing.Point(11, 11)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox2.Size = New System.Drawing.Size(202, 371)
        Me.TextBox2.TabIndex = 332
        Me.TextBox2.Visible = False
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(602, 301)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "File #3"
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(602, 301)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "File #4"
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(602, 301)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "File #5"
        '
        'Panel_xray_loaded
        '
        Me.Panel_xray_loaded.Controls.Add(Me.Panel6)
        Me.Panel_xray_loaded.Location = New System.Drawing.Point(8, 405)
        Me.Panel_xray_loaded.Name = "Panel_xray_loaded"
        Me.Panel_xray_loaded.Size = New System.Drawing.Size(931, 142)
        Me.Panel_xray_loaded.TabIndex = 405
        Me.Panel_xray_loaded.Visible = False
        '
        'Panel6
        '
        Me.Panel6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel6.Controls.Add(Me.LinkLabel1)
        Me.Panel6.Controls.Add(Me.lbl_defuckloaded)
        Me.Panel6.Controls.Add(Me.lbl_corrloaded)
        Me.Panel6.Controls.Add(Me.Label19)
        Me.Panel6.Controls.Add(Me.lbl_pfloaded)
        Me.Panel6.Controls.Add(Me.Label20)
        Me.Panel6.Controls.Add(Me.Label116)
        Me.Panel6.Controls.Add(Me.TB_outfilename)
        Me.Panel6.Controls.Add(Me.TB_JTEX_Notes)
        Me.Panel6.Controls.Add(Me.btn_RAZ)
        Me.Panel6.Controls.Add(Me.Btn_importxray)
        Me.Panel6.Location = New System.Drawing.Point(10, 16)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(914, 116)
        Me.Panel6.TabIndex = 371
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.LinkColor = System.Drawing.Color.GhostWhite
        Me.LinkLabel1.Location = New System.Drawing.Point(380, 44)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(129, 15)
        Me.LinkLabel1.TabIndex = 368
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Open Memento X-Ray"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkLabel1.VisitedLinkColor = System.Drawing.Color.GhostWhite
        '
        'lbl_defuckloaded
        '
        Me.lbl_defuckloaded.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_defuckloaded.AutoSize = True
        Me.lbl_defuckloaded.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_defuckloaded.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_defuckloaded.Location = New System.Drawing.Point(365, nbe_fig_max)
        Me.lbl_defuckloaded.Name = "lbl_defuckloaded"
        Me.lbl_defuckloaded.Size = New System.Drawing.Size(195, 15)
        Me.lbl_defuckloaded.TabIndex = 333
        Me.lbl_defuckloaded.Text = "3 Defocussing File(s) Loaded"
        Me.lbl_defuckloaded.Visible = False
        '
        'lbl_corrloaded
        '
        Me.lbl_corrloaded.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_corrloaded.AutoSize = True
        Me.lbl_corrloaded.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_corrloaded.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_corrloaded.Location = New System.Drawing.Point(178, nbe_fig_max)
        Me.lbl_corrloaded.Name = "lbl_corrloaded"
        Me.lbl_corrloaded.Size = New System.Drawing.Size(178, 15)
        Me.lbl_corrloaded.TabIndex = 333
        Me.lbl_corrloaded.Text = "3 Correction File(s) loaded"
        Me.lbl_corrloaded.Visible = False
        '
        'Label19
        '
        Me.Label19.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label19.Location = New System.Drawing.Point(882, 38)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(33, 15)
        Me.Label19.TabIndex = 339
        Me.Label19.Text = ".torvatro"
        '
        'lbl_pfloaded
        '
        Me.lbl_pfloaded.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_pfloaded.AutoSize = True
        Me.lbl_pfloaded.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_pfloaded.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_pfloaded.Location = New System.Drawing.Point(11, nbe_fig_max)
        Me.lbl_pfloaded.Name = "lbl_pfloaded"
        Me.lbl_pfloaded.Size = New System.Drawing.Size(158, 15)
        Me.lbl_pfloaded.TabIndex = 333
        Me.lbl_pfloaded.Text = "3 Pole Figure(s) loaded"
        Me.lbl_pfloaded.Visible = False
        '
        'Label20
        '
        Me.Label20.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label20.Location = New System.Drawing.Point(565, 37)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(133, 15)
        Me.Label20.TabIndex = 337
        Me.Label20.Text = "Output TORVATRO file name:"
        '
        'Label116
        '
        Me.Label116.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label116.AutoSize = True
        Me.Label116.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label116.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label116.Location = New System.Drawing.Point(10, 46)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(169, 15)
        Me.Label116.TabIndex = 337
        Me.Label116.Text = "Write here notes on your data:"
        '
        'TB_outfilename
        '
        Me.TB_outfilename.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TB_outfilename.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_outfilename.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_outfilename.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_outfilename.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_outfilename.Location = New System.Drawing.Point(697, 35)
        Me.TB_outfilename.MaxLength = 140
        Me.TB_outfilename.Name = "TB_outfilename"
        Me.TB_outfilename.Size = New System.Drawing.Size(181, 20)
        Me.TB_outfilename.TabIndex = 336
        Me.TB_outfilename.Text = "My_XRAY_data"
        '
        'TB_JTEX_Notes
        '
        Me.TB_JTEX_Notes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TB_JTEX_Notes.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_JTEX_Notes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_JTEX_Notes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_JTEX_Notes.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_JTEX_Notes.Location = New System.Drawing.Point(9, 65)
        Me.TB_JTEX_Notes.MaxLength = 140
        Me.TB_JTEX_Notes.Multiline = True
        Me.TB_JTEX_Notes.Name = "TB_JTEX_Notes"
        Me.TB_JTEX_Notes.Size = New System.Drawing.Size(500, 42)
        Me.TB_JTEX_Notes.TabIndex = 336
        '
        'btn_RAZ
        '
        Me.btn_RAZ.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_RAZ.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_RAZ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_RAZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_RAZ.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_RAZ.Location = New System.Drawing.Point(535, 65)
        Me.btn_RAZ.Name = "btn_RAZ"
        Me.btn_RAZ.Size = New System.Drawing.Size(87, 42)
        Me.btn_RAZ.TabIndex = 332
        Me.btn_RAZ.Text = "Initialize"
        Me.btn_RAZ.UseVisualStyleBackColor = False
        '
        'Btn_importxray
        '
        Me.Btn_importxray.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Btn_importxray.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_importxray.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_importxray.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_importxray.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_importxray.Location = New System.Drawing.Point(632, 65)
        Me.Btn_importxray.Name = "Btn_importxray"
        Me.Btn_importxray.Size = New System.Drawing.Size(274, 42)
        Me.Btn_importxray.TabIndex = 332
        Me.Btn_importxray.Text = "Create TORVATRO file and see the data"
        Me.Btn_importxray.UseVisualStyleBackColor = False
        '
        'Panel_xrayPF
        '
        Me.Panel_xrayPF.Controls.Add(Me.btn_profiles)
        Me.Panel_xrayPF.Controls.Add(Me.btn_phikhi)
        Me.Panel_xrayPF.Controls.Add(Me.btn_KU_Velvitec)
        Me.Panel_xrayPF.Controls.Add(Me.btn_LABOTEX)
        Me.Panel_xrayPF.Location = New System.Drawing.Point(915, 9)
        Me.Panel_xrayPF.Name = "Panel_xrayPF"
        Me.Panel_xrayPF.Size = New System.Drawing.Size(369, 45)
        Me.Panel_xrayPF.TabIndex = 403
        Me.Panel_xrayPF.Visible = False
        '
        'btn_profiles
        '
        Me.btn_profiles.BackColor = System.Drawing.Color.WhiteSmoke
        Me.btn_profiles.BackgroundImage = My.Resources.Resources.XRAY_PROFIL
        Me.btn_profiles.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_profiles.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_profiles.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_profiles.Location = New System.Drawing.Point(634, 7)
        Me.btn_profiles.Name = "btn_profiles"
        Me.btn_profiles.Size = New System.Drawing.Size(80, 30)
        Me.btn_profiles.TabIndex = 397
        Me.btn_profiles.UseVisualStyleBackColor = False
        '
        'btn_phikhi
        '
        Me.btn_phikhi.BackColor = System.Drawing.Color.GhostWhite
        Me.btn_phikhi.BackgroundImage = My.Resources.Resources.XRAY_PHIKHI2
        Me.btn_phikhi.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_phikhi.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_phikhi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_phikhi.Location = New System.Drawing.Point(380, 7)
        Me.btn_phikhi.Name = "btn_phikhi"
        Me.btn_phikhi.Size = New System.Drawing.Size(80, 30)
        Me.btn_phikhi.TabIndex = 357
        Me.btn_phikhi.UseVisualStyleBackColor = False
        '
        'btn_KU_Velvitec
        '
        Me.btn_KU_Velvitec.BackColor = System.Drawing.Color.GhostWhite
        Me.btn_KU_Velvitec.BackgroundImage = My.Resources.Resources.XRAY_kuleuven1
        Me.btn_KU_Velvitec.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_KU_Velvitec.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_KU_Velvitec.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_KU_Velvitec.Location = New System.Drawing.Point(288, 3)
        Me.btn_KU_Velvitec.Name = "btn_KU_Velvitec"
        Me.btn_KU_Velvitec.Size = New System.Drawing.Size(80, 30)
        Me.btn_KU_Velvitec.TabIndex = nbe_case_max
        Me.btn_KU_Velvitec.UseVisualStyleBackColor = False
        '
        'btn_LABOTEX
        '
        Me.btn_LABOTEX.BackColor = System.Drawing.Color.GhostWhite
        Me.btn_LABOTEX.BackgroundImage = My.Resources.Resources.XRAY_Labotex
        Me.btn_LABOTEX.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_LABOTEX.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_LABOTEX.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_LABOTEX.Location = New System.Drawing.Point(202, 3)
        Me.btn_LABOTEX.Name = "btn_LABOTEX"
        Me.btn_LABOTEX.Size = New System.Drawing.Size(80, 30)
        Me.btn_LABOTEX.TabIndex = 356
        Me.btn_LABOTEX.UseVisualStyleBackColor = False
        '
        'Panel_load_file_xray
        '
        Me.Panel_load_file_xray.Controls.Add(Me.CB_filetypePF)
        Me.Panel_load_file_xray.Controls.Add(Me.lbl_PF)
        Me.Panel_load_file_xray.Controls.Add(Me.btn_load_data_file)
        Me.Panel_load_file_xray.Location = New System.Drawing.Point(6, 61)
        Me.Panel_load_file_xray.Name = "Panel_load_file_xray"
        Me.Panel_load_file_xray.Size = New System.Drawing.Size(227, 60)
        Me.Panel_load_file_xray.TabIndex = 404
        Me.Panel_load_file_xray.Visible = False
        '
        'CB_filetypePF
        '
        Me.CB_filetypePF.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_filetypePF.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CB_filetypePF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_filetypePF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_filetypePF.FormattingEnabled = True
        Me.CB_filetypePF.Items.AddRange(New Object() {"FP2", "FAS"})
        Me.CB_filetypePF.Location = New System.Drawing.Point(8, 27)
        Me.CB_filetypePF.Name = "CB_filetypePF"
        Me.CB_filetypePF.Size = New System.Drawing.Size(76, 21)
        Me.CB_filetypePF.TabIndex = 365
        '
        'lbl_PF
        '
        Me.lbl_PF.AutoSize = True
        Me.lbl_PF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PF.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_PF.Location = New System.Drawing.Point(5, 9)
        Me.lbl_PF.Name = "lbl_PF"
        Me.lbl_PF.Size = New System.Drawing.Size(72, 15)
        Me.lbl_PF.TabIndex = 362
        Me.lbl_PF.Text = "File Format:"
        '
        'btn_load_data_file
        '
        Me.btn_load_data_file.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_load_data_file.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_load_data_file.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_load_data_file.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_load_data_file.Location = New System.Drawing.Point(nbe_cour_max, 8)
        Me.btn_load_data_file.Name = "btn_load_data_file"
        Me.btn_load_data_file.Size = New System.Drawing.Size(125, 42)
        Me.btn_load_data_file.TabIndex = 367
        Me.btn_load_data_file.Text = "Load Data"
        Me.btn_load_data_file.UseVisualStyleBackColor = False
        '
        'Panel_xray_2D
        '
        Me.Panel_xray_2D.Controls.Add(Me.btn_2D)
        Me.Panel_xray_2D.Location = New System.Drawing.Point(881, 65)
        Me.Panel_xray_2D.Name = "Panel_xray_2D"
        Me.Panel_xray_2D.Size = New System.Drawing.Size(360, 44)
        Me.Panel_xray_2D.TabIndex = 406
        Me.Panel_xray_2D.Visible = False
        '
        'btn_2D
        '
        Me.btn_2D.BackColor = System.Drawing.Color.GhostWhite
        Me.btn_2D.BackgroundImage = My.Resources.Resources.XRAY_2D
        Me.btn_2D.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_2D.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_2D.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_2D.Location = New System.Drawing.Point(9, 8)
        Me.btn_2D.Name = "btn_2D"
        Me.btn_2D.Size = New System.Drawing.Size(80, 30)
        Me.btn_2D.TabIndex = 359
        Me.btn_2D.UseVisualStyleBackColor = False
        '
        'Panel_structure
        '
        Me.Panel_structure.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_structure.Controls.Add(Me.NUD_nbphase_prof)
        Me.Panel_structure.Controls.Add(Me.Flow_prof_phase_4)
        Me.Panel_structure.Controls.Add(Me.Label10)
        Me.Panel_structure.Controls.Add(Me.Label7)
        Me.Panel_structure.Controls.Add(Me.Flow_prof_phase_3)
        Me.Panel_structure.Controls.Add(Me.Flow_prof_phase_2)
        Me.Panel_structure.Controls.Add(Me.Label6)
        Me.Panel_structure.Controls.Add(Me.Flow_prof_phase_1)
        Me.Panel_structure.Controls.Add(Me.Label295)
        Me.Panel_structure.Controls.Add(Me.Label5)
        Me.Panel_structure.Controls.Add(Me.Label294)
        Me.Panel_structure.Controls.Add(Me.Label2)
        Me.Panel_structure.Controls.Add(Me.Label4)
        Me.Panel_structure.Controls.Add(Me.Label1)
        Me.Panel_structure.Location = New System.Drawing.Point(4, 131)
        Me.Panel_structure.Name = "Panel_structure"
        Me.Panel_structure.Size = New System.Drawing.Size(604, 248)
        Me.Panel_structure.TabIndex = 410
        Me.Panel_structure.Visible = False
        '
        'NUD_nbphase_prof
        '
        Me.NUD_nbphase_prof.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_nbphase_prof.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_nbphase_prof.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_nbphase_prof.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_nbphase_prof.Location = New System.Drawing.Point(83, 28)
        Me.NUD_nbphase_prof.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NUD_nbphase_prof.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_nbphase_prof.Name = "NUD_nbphase_prof"
        Me.NUD_nbphase_prof.Size = New System.Drawing.Size(71, 20)
        Me.NUD_nbphase_prof.TabIndex = 479
        Me.NUD_nbphase_prof.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_nbphase_prof.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Flow_prof_phase_4
        '
        Me.Flow_prof_phase_4.Controls.Add(Me.Btn_Edit_Phase_4)
        Me.Flow_prof_phase_4.Controls.Add(Me.Lbl_Phase_4)
        Me.Flow_prof_phase_4.Controls.Add(Me.Lbl_a_4)
        Me.Flow_prof_phase_4.Controls.Add(Me.Lbl_b_4)
        Me.Flow_prof_phase_4.Controls.Add(Me.Lbl_c_4)
        Me.Flow_prof_phase_4.Controls.Add(Me.Lbl_al_4)
        Me.Flow_prof_phase_4.Controls.Add(Me.Lbl_be_4)
        Me.Flow_prof_phase_4.Controls.Add(Me.Lbl_ga_4)
        Me.Flow_prof_phase_4.Location = New System.Drawing.Point(0, 203)
        Me.Flow_prof_phase_4.Name = "Flow_prof_phase_4"
        Me.Flow_prof_phase_4.Size = New System.Drawing.Size(593, 35)
        Me.Flow_prof_phase_4.TabIndex = 478
        Me.Flow_prof_phase_4.Visible = False
        '
        'Btn_Edit_Phase_4
        '
        Me.Btn_Edit_Phase_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Edit_Phase_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Edit_Phase_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Edit_Phase_4.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Edit_Phase_4.Location = New System.Drawing.Point(3, 3)
        Me.Btn_Edit_Phase_4.Name = "Btn_Edit_Phase_4"
        Me.Btn_Edit_Phase_4.Size = New System.Drawing.Size(86, 21)
        Me.Btn_Edit_Phase_4.TabIndex = 433
        Me.Btn_Edit_Phase_4.Text = "Edit Phase"
        Me.Btn_Edit_Phase_4.UseVisualStyleBackColor = False
        '
        'Lbl_Phase_4
        '
        Me.Lbl_Phase_4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_Phase_4.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Phase_4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Phase_4.Location = New System.Drawing.Point(95, 6)
        Me.Lbl_Phase_4.Name = "Lbl_Phase_4"
        Me.Lbl_Phase_4.Size = New System.Drawing.Size(80, 15)
        Me.Lbl_Phase_4.TabIndex = 419
        Me.Lbl_Phase_4.Text = "4:"
        '
        'Lbl_a_4
        '
        Me.Lbl_a_4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_a_4.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_a_4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_a_4.Location = New System.Drawing.Point(181, 6)
        Me.Lbl_a_4.Name = "Lbl_a_4"
        Me.Lbl_a_4.Size = New System.Drawing.Size(60, 15)
        Me.Lbl_a_4.TabIndex = 434
        Me.Lbl_a_4.Text = "1:"
        '
        'Lbl_b_4
        '
        Me.Lbl_b_4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_b_4.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_b_4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_b_4.Location = New System.Drawing.Point(247, 6)
        Me.Lbl_b_4.Name = "Lbl_b_4"
        Me.Lbl_b_4.Size = New System.Drawing.Size(60, 15)
        Me.Lbl_b_4.TabIndex = 435
        Me.Lbl_b_4.Text = "1:"
        '
        'Lbl_c_4
        '
        Me.Lbl_c_4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_c_4.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_c_4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_c_4.Location = New System.Drawing.Point(313, 6)
        Me.Lbl_c_4.Name = "Lbl_c_4"
        Me.Lbl_c_4.Size = New System.Drawing.Size(60, 15)
        Me.Lbl_c_4.TabIndex = 436
        Me.Lbl_c_4.Text = "1:"
        '
        'Lbl_al_4
        '
        Me.Lbl_al_4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_al_4.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_al_4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_al_4.Location = New System.Drawing.Point(379, 6)
        Me.Lbl_al_4.Name = "Lbl_al_4"
        Me.Lbl_al_4.Size = New System.Drawing.Size(60, 15)
        Me.Lbl_al_4.TabIndex = 437
        Me.Lbl_al_4.Text = "1:"
        '
        'Lbl_be_4
        '
        Me.Lbl_be_4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_be_4.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_be_4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_be_4.Location = New System.Drawing.Point(445, 6)
        Me.Lbl_be_4.Name = "Lbl_be_4"
        Me.Lbl_be_4.Size = New System.Drawing.Size(60, 15)
        Me.Lbl_be_4.TabIndex = 438
        Me.Lbl_be_4.Text = "1:"
        '
        'Lbl_ga_4
        '
        Me.Lbl_ga_4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_ga_4.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_ga_4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_ga_4.Location = New System.Drawing.Point(511, 6)
        Me.Lbl_ga_4.Name = "Lbl_ga_4"
        Me.Lbl_ga_4.Size = New System.Drawing.Size(60, 15)
        Me.Lbl_ga_4.TabIndex = 439
        Me.Lbl_ga_4.Text = "1:"
        '
        'Flow_prof_phase_3
        '
        Me.Flow_prof_phase_3.Controls.Add(Me.Btn_Edit_Phase_3)
        Me.Flow_prof_phase_3.Controls.Add(Me.Lbl_Phase_3)
        Me.Flow_prof_phase_3.Controls.Add(Me.Lbl_a_3)
        Me.Flow_prof_phase_3.Controls.Add(Me.Lbl_b_3)
        Me.Flow_prof_phase_3.Controls.Add(Me.Lbl_c_3)
        Me.Flow_prof_phase_3.Controls.Add(Me.Lbl_al_3)
        Me.Flow_prof_phase_3.Controls.Add(Me.Lbl_be_3)
        Me.Flow_prof_phase_3.Controls.Add(Me.Lbl_ga_3)
        Me.Flow_prof_phase_3.Location = New System.Drawing.Point(0, 162)
        Me.Flow_prof_phase_3.Name = "Flow_prof_phase_3"
        Me.Flow_prof_phase_3.Size = New System.Drawing.Size(593, 35)
        Me.Flow_prof_phase_3.TabIndex = 477
        Me.Flow_prof_phase_3.Visible = False
        '
        'Btn_Edit_Phase_3
        '
        Me.Btn_Edit_Phase_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Edit_Phase_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Edit_Phase_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Edit_Phase_3.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Edit_Phase_3.Location = New System.Drawing.Point(3, 3)
        Me.Btn_Edit_Phase_3.Name = "Btn_Edit_Phase_3"
        Me.Btn_Edit_Phase_3.Size = New System.Drawing.Size(86, 21)
        Me.Btn_Edit_Phase_3.TabIndex = 432
        Me.Btn_Edit_Phase_3.Text = "Edit Phase"
        Me.Btn_Edit_Phase_3.UseVisualStyleBackColor = False
        '
        'Lbl_Phase_3
        '
        Me.Lbl_Phase_3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_Phase_3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Phase_3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Phase_3.Location = New System.Drawing.Point(95, 6)
        Me.Lbl_Phase_3.Name = "Lbl_Phase_3"
        Me.Lbl_Phase_3.Size = New System.Drawing.Size(80, 15)
        Me.Lbl_Phase_3.TabIndex = 419
        Me.Lbl_Phase_3.Text = "3:"
        '
        'Lbl_a_3
        '
        Me.Lbl_a_3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_a_3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_a_3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_a_3.Location = New System.Drawing.Point(181, 6)
        Me.Lbl_a_3.Name = "Lbl_a_3"
        Me.Lbl_a_3.Size = New System.Drawing.Size(60, 15)
        Me.Lbl_a_3.TabIndex = 433
        Me.Lbl_a_3.Text = "1:"
        '
        'Lbl_b_3
        '
        Me.Lbl_b_3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_b_3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_b_3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_b_3.Location = New System.Drawing.Point(247, 6)
        Me.Lbl_b_3.Name = "Lbl_b_3"
        Me.Lbl_b_3.Size = New System.Drawing.Size(60, 15)
        Me.Lbl_b_3.TabIndex = 434
        Me.Lbl_b_3.Text = "1:"
        '
        'Lbl_c_3
        '
        Me.Lbl_c_3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_c_3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_c_3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_c_3.Location = New System.Drawing.Point(313, 6)
        Me.Lbl_c_3.Name = "Lbl_c_3"
        Me.Lbl_c_3.Size = New System.Drawing.Size(60, 15)
        Me.Lbl_c_3.TabIndex = 435
        Me.Lbl_c_3.Text = "1:"
        '
        'Lbl_al_3
        '
        Me.Lbl_al_3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_al_3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_al_3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_al_3.Location = New System.Drawing.Point(379, 6)
        Me.Lbl_al_3.Name = "Lbl_al_3"
        Me.Lbl_al_3.Size = New System.Drawing.Size(60, 15)
        Me.Lbl_al_3.TabIndex = 436
        Me.Lbl_al_3.Text = "1:"
        '
        'Lbl_be_3
        '
        Me.Lbl_be_3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_be_3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_be_3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_be_3.Location = New System.Drawing.Point(445, 6)
        Me.Lbl_be_3.Name = "Lbl_be_3"
        Me.Lbl_be_3.Size = New System.Drawing.Size(60, 15)
        Me.Lbl_be_3.TabIndex = 437
        Me.Lbl_be_3.Text = "1:"
        '
        'Lbl_ga_3
        '
        Me.Lbl_ga_3.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_ga_3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_ga_3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_ga_3.Location = New System.Drawing.Point(511, 6)
        Me.Lbl_ga_3.Name = "Lbl_ga_3"
        Me.Lbl_ga_3.Size = New System.Drawing.Size(60, 15)
        Me.Lbl_ga_3.TabIndex = 438
        Me.Lbl_ga_3.Text = "1:"
        '
        'Flow_prof_phase_2
        '
        Me.Flow_prof_phase_2.Controls.Add(Me.Btn_Edit_Phase_2)
        Me.Flow_prof_phase_2.Controls.Add(Me.Lbl_Phase_2)
        Me.Flow_prof_phase_2.Controls.Add(Me.Lbl_a_2)
        Me.Flow_prof_phase_2.Controls.Add(Me.Lbl_b_2)
        Me.Flow_prof_phase_2.Controls.Add(Me.Lbl_c_2)
        Me.Flow_prof_phase_2.Controls.Add(Me.Lbl_al_2)
        Me.Flow_prof_phase_2.Controls.Add(Me.Lbl_be_2)
        Me.Flow_prof_phase_2.Controls.Add(Me.Lbl_ga_2)
        Me.Flow_prof_phase_2.Location = New System.Drawing.Point(0, 121)
        Me.Flow_prof_phase_2.Name = "Flow_prof_phase_2"
        Me.Flow_prof_phase_2.Size = New System.Drawing.Size(593, 35)
        Me.Flow_prof_phase_2.TabIndex = 476
        Me.Flow_prof_phase_2.Visible = False
        '
        'Btn_Edit_Phase_2
        '
        Me.Btn_Edit_Phase_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Edit_Phase_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Edit_Phase_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Edit_Phase_2.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Edit_Phase_2.Location = New System.Drawing.Point(3, 3)
        Me.Btn_Edit_Phase_2.Name = "Btn_Edit_Phase_2"
        Me.Btn_Edit_Phase_2.Size = New System.Drawing.Size(86, 21)
        Me.Btn_Edit_Phase_2.TabIndex = 431
        Me.Btn_Edit_Phase_2.Text = "Edit Phase"
        Me.Btn_Edit_Phase_2.UseVisualStyleBackColor = False
        '
        'Lbl_Phase_2
        '
        Me.Lbl_Phase_2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_Phase_2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Phase_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Phase_2.Location = New System.Drawing.Point(95, 6)
        Me.Lbl_Phase_2.Name = "Lbl_Phase_2"
        Me.Lbl_Phase_2.Size = New System.Drawing.Size(80, 15)
        Me.Lbl_Phase_2.TabIndex = 419
        Me.Lbl_Phase_2.Text = "2:"
        '
        'Lbl_a_2
        '
        Me.Lbl_a_2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_a_2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_a_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_a_2.Location = New System.Drawing.Point(181, 6)
        Me.Lbl_a_2.Name = "Lbl_a_2"
        Me.Lbl_a_2.Size = New System.Drawing.Size(60, 15)
        Me.Lbl_a_2.TabIndex = 432
        Me.Lbl_a_2.Text = "1:"
        '
        'Lbl_b_2
        '
        Me.Lbl_b_2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_b_2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_b_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_b_2.Location = New System.Drawing.Point(247, 6)
        Me.Lbl_b_2.Name = "Lbl_b_2"
        Me.Lbl_b_2.Size = New System.Drawing.Size(60, 15)
        Me.Lbl_b_2.TabIndex = 433
        Me.Lbl_b_2.Text = "1:"
        '
        'Lbl_c_2
        '
        Me.Lbl_c_2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_c_2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_c_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_c_2.Location = New System.Drawing.Point(313, 6)
        Me.Lbl_c_2.Name = "Lbl_c_2"
        Me.Lbl_c_2.Size = New System.Drawing.Size(60, 15)
        Me.Lbl_c_2.TabIndex = 434
        Me.Lbl_c_2.Text = "1:"
        '
        'Lbl_al_2
        '
        Me.Lbl_al_2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_al_2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_al_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_al_2.Location = New System.Drawing.Point(379, 6)
        Me.Lbl_al_2.Name = "Lbl_al_2"
        Me.Lbl_al_2.Size = New System.Drawing.Size(60, 15)
        Me.Lbl_al_2.TabIndex = 435
        Me.Lbl_al_2.Text = "1:"
        '
        'Lbl_be_2
        '
        Me.Lbl_be_2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_be_2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_be_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_be_2.Location = New System.Drawing.Point(445, 6)
        Me.Lbl_be_2.Name = "Lbl_be_2"
        Me.Lbl_be_2.Size = New System.Drawing.Size(60, 15)
        Me.Lbl_be_2.TabIndex = 436
        Me.Lbl_be_2.Text = "1:"
        '
        'Lbl_ga_2
        '
        Me.Lbl_ga_2.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_ga_2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_ga_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_ga_2.Location = New System.Drawing.Point(511, 6)
        Me.Lbl_ga_2.Name = "Lbl_ga_2"
        Me.Lbl_ga_2.Size = New System.Drawing.Size(60, 15)
        Me.Lbl_ga_2.TabIndex = 437
        Me.Lbl_ga_2.Text = "1:"
        '
        'Flow_prof_phase_1
        '
        Me.Flow_prof_phase_1.Controls.Add(Me.Btn_Edit_Phase_1)
        Me.Flow_prof_phase_1.Controls.Add(Me.Lbl_Phase_1)
        Me.Flow_prof_phase_1.Controls.Add(Me.Lbl_a_1)
        Me.Flow_prof_phase_1.Controls.Add(Me.Lbl_b_1)
        Me.Flow_prof_phase_1.Controls.Add(Me.Lbl_c_1)
        Me.Flow_prof_phase_1.Controls.Add(Me.Lbl_al_1)
        Me.Flow_prof_phase_1.Controls.Add(Me.Lbl_be_1)
        Me.Flow_prof_phase_1.Controls.Add(Me.Lbl_ga_1)
        Me.Flow_prof_phase_1.Location = New System.Drawing.Point(0, 80)
        Me.Flow_prof_phase_1.Name = "Flow_prof_phase_1"
        Me.Flow_prof_phase_1.Size = New System.Drawing.Size(593, 35)
        Me.Flow_prof_phase_1.TabIndex = 475
        '
        'Btn_Edit_Phase_1
        '
        Me.Btn_Edit_Phase_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Edit_Phase_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Edit_Phase_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Edit_Phase_1.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Edit_Phase_1.Location = New System.Drawing.Point(3, 3)
        Me.Btn_Edit_Phase_1.Name = "Btn_Edit_Phase_1"
        Me.Btn_Edit_Phase_1.Size = New System.Drawing.Size(86, 21)
        Me.Btn_Edit_Phase_1.TabIndex = 368
        Me.Btn_Edit_Phase_1.Text = "Edit Phase"
        Me.Btn_Edit_Phase_1.UseVisualStyleBackColor = False
        '
        'Lbl_Phase_1
        '
        Me.Lbl_Phase_1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_Phase_1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Phase_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Phase_1.Location = New System.Drawing.Point(95, 6)
        Me.Lbl_Phase_1.Name = "Lbl_Phase_1"
        Me.Lbl_Phase_1.Size = New System.Drawing.Size(80, 15)
        Me.Lbl_Phase_1.TabIndex = 419
        Me.Lbl_Phase_1.Text = "1:"
        '
        'Lbl_a_1
        '
        Me.Lbl_a_1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_a_1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_a_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_a_1.Location = New System.Drawing.Point(181, 6)
        Me.Lbl_a_1.Name = "Lbl_a_1"
        Me.Lbl_a_1.Size = New System.Drawing.Size(60, 15)
        Me.Lbl_a_1.TabIndex = 420
        Me.Lbl_a_1.Text = "1:"
        '
        'Lbl_b_1
        '
        Me.Lbl_b_1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_b_1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_b_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_b_1.Location = New System.Drawing.Point(247, 6)
        Me.Lbl_b_1.Name = "Lbl_b_1"
        Me.Lbl_b_1.Size = New System.Drawing.Size(60, 15)
        Me.Lbl_b_1.TabIndex = 421
        Me.Lbl_b_1.Text = "1:"
        '
        'Lbl_c_1
        '
        Me.Lbl_c_1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_c_1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_c_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_c_1.Location = New System.Drawing.Point(313, 6)
        Me.Lbl_c_1.Name = "Lbl_c_1"
        Me.Lbl_c_1.Size = New System.Drawing.Size(60, 15)
        Me.Lbl_c_1.TabIndex = 422
        Me.Lbl_c_1.Text = "1:"
        '
        'Lbl_al_1
        '
        Me.Lbl_al_1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_al_1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_al_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_al_1.Location = New System.Drawing.Point(379, 6)
        Me.Lbl_al_1.Name = "Lbl_al_1"
        Me.Lbl_al_1.Size = New System.Drawing.Size(60, 15)
        Me.Lbl_al_1.TabIndex = 423
        Me.Lbl_al_1.Text = "1:"
        '
        'Lbl_be_1
        '
        Me.Lbl_be_1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_be_1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_be_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_be_1.Location = New System.Drawing.Point(445, 6)
        Me.Lbl_be_1.Name = "Lbl_be_1"
        Me.Lbl_be_1.Size = New System.Drawing.Size(60, 15)
        Me.Lbl_be_1.TabIndex = 424
        Me.Lbl_be_1.Text = "1:"
        '
        'Lbl_ga_1
        '
        Me.Lbl_ga_1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Lbl_ga_1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_ga_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_ga_1.Location = New System.Drawing.Point(511, 6)
        Me.Lbl_ga_1.Name = "Lbl_ga_1"
        Me.Lbl_ga_1.Size = New System.Drawing.Size(60, 15)
        Me.Lbl_ga_1.TabIndex = 425
        Me.Lbl_ga_1.Text = "1:"
        '
        'Label295
        '
        Me.Label295.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label295.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label295.Location = New System.Drawing.Point(nbe_fig_max, 29)
        Me.Label295.Name = "Label295"
        Me.Label295.Size = New System.Drawing.Size(72, 21)
        Me.Label295.TabIndex = 374
        Me.Label295.Text = "Nb. Phases:"
        '
        'Label294
        '
        Me.Label294.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label294.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label294.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label294.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label294.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label294.Location = New System.Drawing.Point(0, 0)
        Me.Label294.Name = "Label294"
        Me.Label294.Size = New System.Drawing.Size(604, 19)
        Me.Label294.TabIndex = 42
        Me.Label294.Text = "Phases Information"
        Me.Label294.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CB_Export_Detector_TIFF
        '
        Me.CB_Export_Detector_TIFF.AutoSize = True
        Me.CB_Export_Detector_TIFF.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Export_Detector_TIFF.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Export_Detector_TIFF.Location = New System.Drawing.Point(138, 5)
        Me.CB_Export_Detector_TIFF.Name = "CB_Export_Detector_TIFF"
        Me.CB_Export_Detector_TIFF.Size = New System.Drawing.Size(nbe_cour_max, 19)
        Me.CB_Export_Detector_TIFF.TabIndex = 310
        Me.CB_Export_Detector_TIFF.Text = "Export TIFF"
        Me.ToolTip1.SetToolTip(Me.CB_Export_Detector_TIFF, "Rebuild the Pulstec detector based on the profiles and sev it to a TIFF file.")
        Me.CB_Export_Detector_TIFF.UseVisualStyleBackColor = True
        Me.CB_Export_Detector_TIFF.Visible = False
        '
        'btn_help_youtube2
        '
        Me.btn_help_youtube2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_help_youtube2.BackColor = System.Drawing.Color.Transparent
        Me.btn_help_youtube2.BackgroundImage = My.Resources.Resources.bouton_youtube
        Me.btn_help_youtube2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_help_youtube2.FlatAppearance.BorderSize = 0
        Me.btn_help_youtube2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_help_youtube2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_help_youtube2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_help_youtube2.Location = New System.Drawing.Point(1446, 11)
        Me.btn_help_youtube2.Name = "btn_help_youtube2"
        Me.btn_help_youtube2.Size = New System.Drawing.Size(20, 20)
        Me.btn_help_youtube2.TabIndex = 429
        Me.ToolTip1.SetToolTip(Me.btn_help_youtube2, "XRD to CRM")
        Me.btn_help_youtube2.UseVisualStyleBackColor = False
        '
        'btn_help_youtube
        '
        Me.btn_help_youtube.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_help_youtube.BackColor = System.Drawing.Color.Transparent
        Me.btn_help_youtube.BackgroundImage = My.Resources.Resources.bouton_youtube
        Me.btn_help_youtube.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_help_youtube.FlatAppearance.BorderSize = 0
        Me.btn_help_youtube.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_help_youtube.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_help_youtube.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_help_youtube.Location = New System.Drawing.Point(1446, 32)
        Me.btn_help_youtube.Name = "btn_help_youtube"
        Me.btn_help_youtube.Size = New System.Drawing.Size(20, 20)
        Me.btn_help_youtube.TabIndex = 428
        Me.ToolTip1.SetToolTip(Me.btn_help_youtube, "Profile Area Integration")
        Me.btn_help_youtube.UseVisualStyleBackColor = False
        '
        'Panel_Option_Pulstec
        '
        Me.Panel_Option_Pulstec.Controls.Add(Me.CB_Export_Detector_TIFF)
        Me.Panel_Option_Pulstec.Controls.Add(Me.Label11)
        Me.Panel_Option_Pulstec.Controls.Add(Me.RdB_Pulstec_First_set)
        Me.Panel_Option_Pulstec.Controls.Add(Me.RdB_Pulstec_Second_set)
        Me.Panel_Option_Pulstec.Location = New System.Drawing.Point(255, 65)
        Me.Panel_Option_Pulstec.Name = "Panel_Option_Pulstec"
        Me.Panel_Option_Pulstec.Size = New System.Drawing.Size(188, 53)
        Me.Panel_Option_Pulstec.TabIndex = 411
        Me.Panel_Option_Pulstec.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(nbe_fig_max, 3)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(110, 15)
        Me.Label11.TabIndex = 44
        Me.Label11.Text = "Select the data set:"
        '
        'RdB_Pulstec_First_set
        '
        Me.RdB_Pulstec_First_set.AutoSize = True
        Me.RdB_Pulstec_First_set.Checked = True
        Me.RdB_Pulstec_First_set.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Pulstec_First_set.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RdB_Pulstec_First_set.Location = New System.Drawing.Point(14, 28)
        Me.RdB_Pulstec_First_set.Name = "RdB_Pulstec_First_set"
        Me.RdB_Pulstec_First_set.Size = New System.Drawing.Size(71, 17)
        Me.RdB_Pulstec_First_set.TabIndex = 42
        Me.RdB_Pulstec_First_set.TabStop = True
        Me.RdB_Pulstec_First_set.Text = "Raw data"
        Me.RdB_Pulstec_First_set.UseVisualStyleBackColor = True
        '
        'RdB_Pulstec_Second_set
        '
        Me.RdB_Pulstec_Second_set.AutoSize = True
        Me.RdB_Pulstec_Second_set.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RdB_Pulstec_Second_set.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.RdB_Pulstec_Second_set.Location = New System.Drawing.Point(97, 28)
        Me.RdB_Pulstec_Second_set.Name = "RdB_Pulstec_Second_set"
        Me.RdB_Pulstec_Second_set.Size = New System.Drawing.Size(85, 17)
        Me.RdB_Pulstec_Second_set.TabIndex = 43
        Me.RdB_Pulstec_Second_set.Text = "Smooth data"
        Me.RdB_Pulstec_Second_set.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label3.Location = New System.Drawing.Point(535, 14)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(205, 95)
        Me.Label3.TabIndex = 431
        Me.Label3.Text = "TORVATRO profile module is made to generate pole figures out of multiple XRD profiles" &
    "." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "If you want to analyze a single profil, it exists dedicated free software: M" &
    "AUD for instance." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Label3.Visible = False
        '
        'PROF_Imports
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1478, 557)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btn_help_youtube2)
        Me.Controls.Add(Me.btn_help_youtube)
        Me.Controls.Add(Me.Panel_Option_Pulstec)
        Me.Controls.Add(Me.Panel_structure)
        Me.Controls.Add(Me.Panel_profile_import)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel_xray_loaded)
        Me.Controls.Add(Me.Panel_xrayPF)
        Me.Controls.Add(Me.Panel_load_file_xray)
        Me.Controls.Add(Me.Panel_xray_2D)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "PROF_Imports"
        Me.Text = "- XRAY Profiles Imports"
        Me.Panel_profile_import.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.NUD_Intens, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Khi, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_data_help.ResumeLayout(False)
        Me.Panel_data_help.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.Panel_xray_loaded.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.Panel_xrayPF.ResumeLayout(False)
        Me.Panel_load_file_xray.ResumeLayout(False)
        Me.Panel_load_file_xray.PerformLayout()
        Me.Panel_xray_2D.ResumeLayout(False)
        Me.Panel_structure.ResumeLayout(False)
        Me.Panel_structure.PerformLayout()
        CType(Me.NUD_nbphase_prof, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Flow_prof_phase_4.ResumeLayout(False)
        Me.Flow_prof_phase_3.ResumeLayout(False)
        Me.Flow_prof_phase_2.ResumeLayout(False)
        Me.Flow_prof_phase_1.ResumeLayout(False)
        Me.Panel_Option_Pulstec.ResumeLayout(False)
        Me.Panel_Option_Pulstec.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
