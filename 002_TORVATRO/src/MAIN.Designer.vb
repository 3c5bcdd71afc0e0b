Partial Class MAIN
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()

        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MAIN))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel_clement = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel_olivier = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel_marc = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel_vincent = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel_stephane = New System.Windows.Forms.LinkLabel()
        Me.lbl_Acti_Mod_EVPFFT = New System.Windows.Forms.Label()
        Me.lbl_Acti_Mod_EDUC = New System.Windows.Forms.Label()
        Me.lbl_Acti_Mod_HREBSD = New System.Windows.Forms.Label()
        Me.lbl_Acti_Mod_DEVICES = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Btn_Small_Exit = New System.Windows.Forms.Button()
        Me.Btn_Small_maxi = New System.Windows.Forms.Button()
        Me.Btn_Small_mini = New System.Windows.Forms.Button()
        Me.PB_selbevel = New System.Windows.Forms.PictureBox()
        Me.Btn_Small_licence = New System.Windows.Forms.Button()
        Me.Btn_Small_update = New System.Windows.Forms.Button()
        Me.Btn_Small_calculator = New System.Windows.Forms.Button()
        Me.Btn_Small_ref = New System.Windows.Forms.Button()
        Me.PB_MELNOVEL = New System.Windows.Forms.PictureBox()
        Me.Btn_Small_help = New System.Windows.Forms.Button()
        Me.Btn_Small_about = New System.Windows.Forms.Button()
        Me.Btn_Small_map = New System.Windows.Forms.Button()
        Me.PB_UL = New System.Windows.Forms.PictureBox()
        Me.btn_copy_licence = New System.Windows.Forms.Button()
        Me.btn_copy_reference = New System.Windows.Forms.Button()
        Me.btn_PUB = New System.Windows.Forms.Button()
        Me.lbl_licence = New System.Windows.Forms.Label()
        Me.btn_apt_get = New System.Windows.Forms.Button()
        Me.Label363 = New System.Windows.Forms.Label()
        Me.Label316 = New System.Windows.Forms.Label()
        Me.Label314 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.lbl_ref = New System.Windows.Forms.Label()
        Me.Label_contact = New System.Windows.Forms.Label()
        Me.LinkLabel_contact = New System.Windows.Forms.LinkLabel()
        Me.lbl_version_licence = New System.Windows.Forms.Label()
        Me.lbl_computer = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.CB_Structure = New System.Windows.Forms.ComboBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SelectLogoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btn_Custom_USER = New System.Windows.Forms.Button()
        Me.Btn_Open_TORVATRO2 = New System.Windows.Forms.Button()
        Me.btn_unfold_h5 = New System.Windows.Forms.Button()
        Me.Panel_Nospatial = New System.Windows.Forms.Panel()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.btn_tensile_test = New System.Windows.Forms.Button()
        Me.PictureBox10 = New System.Windows.Forms.PictureBox()
        Me.PictureBox9 = New System.Windows.Forms.PictureBox()
        Me.PictureBox8 = New System.Windows.Forms.PictureBox()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.PictureBox6 = New System.Windows.Forms.PictureBox()
        Me.PictureBox5 = New System.Windows.Forms.PictureBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.btn_Importdata = New System.Windows.Forms.Button()
        Me.Btn_Open_PATX = New System.Windows.Forms.Button()
        Me.Btn_Open_EB3D = New System.Windows.Forms.Button()
        Me.Btn_Open_PAT_ = New System.Windows.Forms.Button()
        Me.Btn_Open_RAMA = New System.Windows.Forms.Button()
        Me.Btn_Open_PROF = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Btn_Open_X2D_ = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Btn_Open_GRLI = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Btn_Open_EBSD = New System.Windows.Forms.Button()
        Me.Btn_Open_X2DX = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Btn_Open_ORLI = New System.Windows.Forms.Button()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Btn_Open_CLMN = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Btn_Open_XIPF = New System.Windows.Forms.Button()
        Me.Panel_tools = New System.Windows.Forms.Panel()
        Me.PictureBox12 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btn_two_beams = New System.Windows.Forms.Button()
        Me.btn_Movie = New System.Windows.Forms.Button()
        Me.PictureBox21 = New System.Windows.Forms.PictureBox()
        Me.PictureBox22 = New System.Windows.Forms.PictureBox()
        Me.PictureBox23 = New System.Windows.Forms.PictureBox()
        Me.PictureBox24 = New System.Windows.Forms.PictureBox()
        Me.PictureBox25 = New System.Windows.Forms.PictureBox()
        Me.PictureBox16 = New System.Windows.Forms.PictureBox()
        Me.PictureBox17 = New System.Windows.Forms.PictureBox()
        Me.PictureBox18 = New System.Windows.Forms.PictureBox()
        Me.PictureBox19 = New System.Windows.Forms.PictureBox()
        Me.PictureBox20 = New System.Windows.Forms.PictureBox()
        Me.btn_phases = New System.Windows.Forms.Button()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label275 = New System.Windows.Forms.Label()
        Me.btn_Internal_length_FFT = New System.Windows.Forms.Button()
        Me.btn_ECCI = New System.Windows.Forms.Button()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.btn_plotter = New System.Windows.Forms.Button()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.btn_Optical_Image_Analysis = New System.Windows.Forms.Button()
        Me.lbl_mic_optique = New System.Windows.Forms.Label()
        Me.btn_tab_per = New System.Windows.Forms.Button()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.btn_TICTAC = New System.Windows.Forms.Button()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Btn_DIC = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btn_tools_calculator = New System.Windows.Forms.Button()
        Me.Label340 = New System.Windows.Forms.Label()
        Me.btn_tools_merge = New System.Windows.Forms.Button()
        Me.btn_tools_discretize = New System.Windows.Forms.Button()
        Me.Label337 = New System.Windows.Forms.Label()
        Me.Label338 = New System.Windows.Forms.Label()
        Me.Label339 = New System.Windows.Forms.Label()
        Me.btn_tools_compare = New System.Windows.Forms.Button()
        Me.btn_tools = New System.Windows.Forms.Button()
        Me.Panel_Sim = New System.Windows.Forms.Panel()
        Me.PB_diffraction = New System.Windows.Forms.PictureBox()
        Me.btn_diffraction = New System.Windows.Forms.Button()
        Me.PB_flowlines = New System.Windows.Forms.PictureBox()
        Me.PB_prop = New System.Windows.Forms.PictureBox()
        Me.btn_prop = New System.Windows.Forms.Button()
        Me.PB_Generate = New System.Windows.Forms.PictureBox()
        Me.PB_simu = New System.Windows.Forms.PictureBox()
        Me.btn_flowlines = New System.Windows.Forms.Button()
        Me.btn_Generate = New System.Windows.Forms.Button()
        Me.btn_simu = New System.Windows.Forms.Button()
        Me.btn_simulations = New System.Windows.Forms.Button()
        Me.Panel_save_param = New System.Windows.Forms.Panel()
        Me.btn_default_param = New System.Windows.Forms.Button()
        Me.Label329 = New System.Windows.Forms.Label()
        Me.btn_save_project = New System.Windows.Forms.Button()
        Me.Label330 = New System.Windows.Forms.Label()
        Me.Label332 = New System.Windows.Forms.Label()
        Me.btn_save_all_param = New System.Windows.Forms.Button()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.Btn_Save_Param = New System.Windows.Forms.Button()
        Me.Panel_Learning = New System.Windows.Forms.Panel()
        Me.PictureBox26 = New System.Windows.Forms.PictureBox()
        Me.PictureBox27 = New System.Windows.Forms.PictureBox()
        Me.btn_Education_Miller = New System.Windows.Forms.Button()
        Me.btn_education = New System.Windows.Forms.Button()
        Me.btn_Learning = New System.Windows.Forms.Button()
        Me.Panel_help = New System.Windows.Forms.Panel()
        Me.PictureBox28 = New System.Windows.Forms.PictureBox()
        Me.PictureBox29 = New System.Windows.Forms.PictureBox()
        Me.PictureBox30 = New System.Windows.Forms.PictureBox()
        Me.PictureBox31 = New System.Windows.Forms.PictureBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.btn_help_online = New System.Windows.Forms.Button()
        Me.btn_help_reference = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.btn_help_data = New System.Windows.Forms.Button()
        Me.btn_tuto_presentation = New System.Windows.Forms.Button()
        Me.btn_help_video = New System.Windows.Forms.Button()
        Me.btn_help_support = New System.Windows.Forms.Button()
        Me.Panel_control = New System.Windows.Forms.Panel()
        Me.PictureBox36 = New System.Windows.Forms.PictureBox()
        Me.PictureBox37 = New System.Windows.Forms.PictureBox()
        Me.PictureBox38 = New System.Windows.Forms.PictureBox()
        Me.PictureBox39 = New System.Windows.Forms.PictureBox()
        Me.PictureBox32 = New System.Windows.Forms.PictureBox()
        Me.PictureBox33 = New System.Windows.Forms.PictureBox()
        Me.PictureBox34 = New System.Windows.Forms.PictureBox()
        Me.PictureBox35 = New System.Windows.Forms.PictureBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.btn_Optical_Microscopy = New System.Windows.Forms.Button()
        Me.btn_Sheet_ecap = New System.Windows.Forms.Button()
        Me.btn_ECAE = New System.Windows.Forms.Button()
        Me.btn_nonos = New System.Windows.Forms.Button()
        Me.btn_pendule = New System.Windows.Forms.Button()
        Me.btn_laminoir = New System.Windows.Forms.Button()
        Me.btn_orange = New System.Windows.Forms.Button()
        Me.btn_detector_control = New System.Windows.Forms.Button()
        Me.Panel_Divers = New System.Windows.Forms.Panel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Btn_Small_screen = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.PB_logo_entreprise = New System.Windows.Forms.PictureBox()
        Me.lbl_edition = New System.Windows.Forms.Label()
        Me.lbl_Analysis_tools = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lbl_TORVATRO = New System.Windows.Forms.Label()
        Me.Panel_welcome = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel_contributors = New System.Windows.Forms.Panel()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.btn_contributors = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel_Unregistered = New System.Windows.Forms.Panel()
        Me.LBL_Computer_Licence = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LBL_reg_email = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.LBL_reg_place = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.LBL_reg_from = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.panel_activated_module = New System.Windows.Forms.Panel()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.lbl_Acti_Mod_EBSD_ADVANCED = New System.Windows.Forms.Label()
        Me.lbl_Acti_Mod_TENSILE = New System.Windows.Forms.Label()
        Me.lbl_Acti_Mod_XRAY = New System.Windows.Forms.Label()
        Me.Panel_references = New System.Windows.Forms.Panel()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.LBL_reference = New System.Windows.Forms.Label()
        Me.Panel_IDDN = New System.Windows.Forms.Panel()
        Me.LBL_IDDN = New System.Windows.Forms.Label()
        Me.OpenFileDialog_CLMN = New System.Windows.Forms.OpenFileDialog()
        Me.OpenFileDialog_raman = New System.Windows.Forms.OpenFileDialog()
        Me.Panel_DROIT = New System.Windows.Forms.Panel()
        Me.Panel_GAUCHE = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.OpenFileDialog_LOGO = New System.Windows.Forms.OpenFileDialog()
        Me.Panel_HAUT = New System.Windows.Forms.Panel()
        Me.Panel_BAS = New System.Windows.Forms.Panel()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.SaveFileDialog_MAIN = New System.Windows.Forms.SaveFileDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_selbevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_MELNOVEL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_UL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.Panel_Nospatial.SuspendLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_tools.SuspendLayout()
        CType(Me.PictureBox12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox20, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Sim.SuspendLayout()
        CType(Me.PB_diffraction, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_flowlines, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_prop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Generate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_simu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_save_param.SuspendLayout()
        Me.Panel_Learning.SuspendLayout()
        CType(Me.PictureBox26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox27, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_help.SuspendLayout()
        CType(Me.PictureBox28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox31, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_control.SuspendLayout()
        CType(Me.PictureBox36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox35, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Divers.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PB_logo_entreprise, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_welcome.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.Panel_contributors.SuspendLayout()
        Me.Panel_Unregistered.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.panel_activated_module.SuspendLayout()
        Me.Panel_references.SuspendLayout()
        Me.Panel_IDDN.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'LinkLabel4
        '
        Me.LinkLabel4.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel4.LinkColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel4.Location = New System.Drawing.Point(14, 49)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(153, 15)
        Me.LinkLabel4.TabIndex = 404
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "Alex Martin"
        Me.ToolTip1.SetToolTip(Me.LinkLabel4, "Link to personal webpage")
        Me.LinkLabel4.UseMnemonic = False
        Me.LinkLabel4.VisitedLinkColor = System.Drawing.Color.DodgerBlue
        '
        'LinkLabel2
        '
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel2.LinkColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel2.Location = New System.Drawing.Point(194, 49)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(82, 15)
        Me.LinkLabel2.TabIndex = 405
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Sam Durand"
        Me.ToolTip1.SetToolTip(Me.LinkLabel2, "Link to personal webpage")
        Me.LinkLabel2.VisitedLinkColor = System.Drawing.Color.DodgerBlue
        '
        'LinkLabel_clement
        '
        Me.LinkLabel_clement.AutoSize = True
        Me.LinkLabel_clement.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel_clement.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel_clement.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel_clement.LinkColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel_clement.Location = New System.Drawing.Point(19, 70)
        Me.LinkLabel_clement.Name = "LinkLabel_clement"
        Me.LinkLabel_clement.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LinkLabel_clement.Size = New System.Drawing.Size(96, 15)
        Me.LinkLabel_clement.TabIndex = 405
        Me.LinkLabel_clement.TabStop = True
        Me.LinkLabel_clement.Text = "Paul Lefort"
        Me.LinkLabel_clement.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.LinkLabel_clement, "Link to personal webpage")
        Me.LinkLabel_clement.VisitedLinkColor = System.Drawing.Color.DodgerBlue
        '
        'LinkLabel_olivier
        '
        Me.LinkLabel_olivier.AutoSize = True
        Me.LinkLabel_olivier.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel_olivier.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel_olivier.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel_olivier.LinkColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel_olivier.Location = New System.Drawing.Point(29, 112)
        Me.LinkLabel_olivier.Name = "LinkLabel_olivier"
        Me.LinkLabel_olivier.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LinkLabel_olivier.Size = New System.Drawing.Size(86, 15)
        Me.LinkLabel_olivier.TabIndex = 409
        Me.LinkLabel_olivier.TabStop = True
        Me.LinkLabel_olivier.Text = "Hugo Marchal"
        Me.LinkLabel_olivier.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.LinkLabel_olivier, "Link to personal webpage")
        Me.LinkLabel_olivier.VisitedLinkColor = System.Drawing.Color.DodgerBlue
        '
        'LinkLabel_marc
        '
        Me.LinkLabel_marc.AutoSize = True
        Me.LinkLabel_marc.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel_marc.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel_marc.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel_marc.LinkColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel_marc.Location = New System.Drawing.Point(41, 91)
        Me.LinkLabel_marc.Name = "LinkLabel_marc"
        Me.LinkLabel_marc.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LinkLabel_marc.Size = New System.Drawing.Size(74, 15)
        Me.LinkLabel_marc.TabIndex = 411
        Me.LinkLabel_marc.TabStop = True
        Me.LinkLabel_marc.Text = "Luc Garnier"
        Me.LinkLabel_marc.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.LinkLabel_marc, "Link to personal webpage")
        Me.LinkLabel_marc.VisitedLinkColor = System.Drawing.Color.DodgerBlue
        '
        'LinkLabel_vincent
        '
        Me.LinkLabel_vincent.AutoSize = True
        Me.LinkLabel_vincent.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel_vincent.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel_vincent.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel_vincent.LinkColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel_vincent.Location = New System.Drawing.Point(30, 134)
        Me.LinkLabel_vincent.Name = "LinkLabel_vincent"
        Me.LinkLabel_vincent.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LinkLabel_vincent.Size = New System.Drawing.Size(85, 15)
        Me.LinkLabel_vincent.TabIndex = 409
        Me.LinkLabel_vincent.TabStop = True
        Me.LinkLabel_vincent.Text = "Yves Roche"
        Me.LinkLabel_vincent.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.LinkLabel_vincent, "Link to personal webpage")
        Me.LinkLabel_vincent.VisitedLinkColor = System.Drawing.Color.DodgerBlue
        '
        'LinkLabel_stephane
        '
        Me.LinkLabel_stephane.AutoSize = True
        Me.LinkLabel_stephane.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel_stephane.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel_stephane.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel_stephane.LinkColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel_stephane.Location = New System.Drawing.Point(9, 155)
        Me.LinkLabel_stephane.Name = "LinkLabel_stephane"
        Me.LinkLabel_stephane.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LinkLabel_stephane.Size = New System.Drawing.Size(106, 15)
        Me.LinkLabel_stephane.TabIndex = 414
        Me.LinkLabel_stephane.TabStop = True
        Me.LinkLabel_stephane.Text = "Eric Vidal"
        Me.LinkLabel_stephane.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.LinkLabel_stephane, "Link to personal webpage")
        Me.LinkLabel_stephane.VisitedLinkColor = System.Drawing.Color.DodgerBlue
        '
        'lbl_Acti_Mod_EVPFFT
        '
        Me.lbl_Acti_Mod_EVPFFT.AutoSize = True
        Me.lbl_Acti_Mod_EVPFFT.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Acti_Mod_EVPFFT.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.lbl_Acti_Mod_EVPFFT.ForeColor = System.Drawing.Color.DimGray
        Me.lbl_Acti_Mod_EVPFFT.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Acti_Mod_EVPFFT.Location = New System.Drawing.Point(205, 20)
        Me.lbl_Acti_Mod_EVPFFT.Name = "lbl_Acti_Mod_EVPFFT"
        Me.lbl_Acti_Mod_EVPFFT.Size = New System.Drawing.Size(79, 13)
        Me.lbl_Acti_Mod_EVPFFT.TabIndex = 404
        Me.lbl_Acti_Mod_EVPFFT.Text = "FDDM EVPFFT"
        Me.lbl_Acti_Mod_EVPFFT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lbl_Acti_Mod_EVPFFT, "FDDM EVPFFT module is coming soon")
        '
        'lbl_Acti_Mod_EDUC
        '
        Me.lbl_Acti_Mod_EDUC.AutoSize = True
        Me.lbl_Acti_Mod_EDUC.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Acti_Mod_EDUC.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.lbl_Acti_Mod_EDUC.ForeColor = System.Drawing.Color.DimGray
        Me.lbl_Acti_Mod_EDUC.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Acti_Mod_EDUC.Location = New System.Drawing.Point(124, 20)
        Me.lbl_Acti_Mod_EDUC.Name = "lbl_Acti_Mod_EDUC"
        Me.lbl_Acti_Mod_EDUC.Size = New System.Drawing.Size(68, 13)
        Me.lbl_Acti_Mod_EDUC.TabIndex = 405
        Me.lbl_Acti_Mod_EDUC.Text = "Educational"
        Me.lbl_Acti_Mod_EDUC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lbl_Acti_Mod_EDUC, "Educational module is not fully ready")
        '
        'lbl_Acti_Mod_HREBSD
        '
        Me.lbl_Acti_Mod_HREBSD.AutoSize = True
        Me.lbl_Acti_Mod_HREBSD.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Acti_Mod_HREBSD.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.lbl_Acti_Mod_HREBSD.ForeColor = System.Drawing.Color.DimGray
        Me.lbl_Acti_Mod_HREBSD.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Acti_Mod_HREBSD.Location = New System.Drawing.Point(205, 39)
        Me.lbl_Acti_Mod_HREBSD.Name = "lbl_Acti_Mod_HREBSD"
        Me.lbl_Acti_Mod_HREBSD.Size = New System.Drawing.Size(76, 13)
        Me.lbl_Acti_Mod_HREBSD.TabIndex = 403
        Me.lbl_Acti_Mod_HREBSD.Text = "HR-EBSD/TKD"
        Me.lbl_Acti_Mod_HREBSD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lbl_Acti_Mod_HREBSD, "HR-EBSD module is available on request")
        '
        'lbl_Acti_Mod_DEVICES
        '
        Me.lbl_Acti_Mod_DEVICES.AutoSize = True
        Me.lbl_Acti_Mod_DEVICES.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Acti_Mod_DEVICES.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.lbl_Acti_Mod_DEVICES.ForeColor = System.Drawing.Color.DimGray
        Me.lbl_Acti_Mod_DEVICES.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_Acti_Mod_DEVICES.Location = New System.Drawing.Point(26, 39)
        Me.lbl_Acti_Mod_DEVICES.Name = "lbl_Acti_Mod_DEVICES"
        Me.lbl_Acti_Mod_DEVICES.Size = New System.Drawing.Size(87, 13)
        Me.lbl_Acti_Mod_DEVICES.TabIndex = 400
        Me.lbl_Acti_Mod_DEVICES.Text = "Devices Control"
        Me.lbl_Acti_Mod_DEVICES.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.lbl_Acti_Mod_DEVICES, "Devices Control module is only availble for the computers at Example University")
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox2.Image = My.Resources.Resources.TORVATRO_LOGO_1
        Me.PictureBox2.Location = New System.Drawing.Point(-11, -6)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(161, 56)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 392
        Me.PictureBox2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox2, "www.software-site.example")
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.bouton_youtube_bleu
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(211, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(19, 19)
        Me.Button1.TabIndex = 405
        Me.ToolTip1.SetToolTip(Me.Button1, "Overview Video on Youtube")
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Btn_Small_Exit
        '
        Me.Btn_Small_Exit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Small_Exit.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Small_Exit.BackgroundImage = CType(resources.GetObject("Btn_Small_Exit.BackgroundImage"), System.Drawing.Image)
        Me.Btn_Small_Exit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Small_Exit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Small_Exit.FlatAppearance.BorderSize = 0
        Me.Btn_Small_Exit.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Small_Exit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Small_Exit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Small_Exit.Location = New System.Drawing.Point(278, 5)
        Me.Btn_Small_Exit.Name = "Btn_Small_Exit"
        Me.Btn_Small_Exit.Size = New System.Drawing.Size(15, 15)
        Me.Btn_Small_Exit.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.Btn_Small_Exit, "Close Torvatro")
        Me.Btn_Small_Exit.UseVisualStyleBackColor = False
        '
        'Btn_Small_maxi
        '
        Me.Btn_Small_maxi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Small_maxi.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Small_maxi.BackgroundImage = CType(resources.GetObject("Btn_Small_maxi.BackgroundImage"), System.Drawing.Image)
        Me.Btn_Small_maxi.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Small_maxi.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Small_maxi.FlatAppearance.BorderSize = 0
        Me.Btn_Small_maxi.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Small_maxi.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Small_maxi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Small_maxi.Location = New System.Drawing.Point(257, 5)
        Me.Btn_Small_maxi.Name = "Btn_Small_maxi"
        Me.Btn_Small_maxi.Size = New System.Drawing.Size(15, 15)
        Me.Btn_Small_maxi.TabIndex = 404
        Me.ToolTip1.SetToolTip(Me.Btn_Small_maxi, "Level down / Maximize window")
        Me.Btn_Small_maxi.UseVisualStyleBackColor = False
        '
        'Btn_Small_mini
        '
        Me.Btn_Small_mini.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Small_mini.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Small_mini.BackgroundImage = CType(resources.GetObject("Btn_Small_mini.BackgroundImage"), System.Drawing.Image)
        Me.Btn_Small_mini.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Small_mini.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Small_mini.FlatAppearance.BorderSize = 0
        Me.Btn_Small_mini.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Small_mini.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Small_mini.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Small_mini.Location = New System.Drawing.Point(236, 5)
        Me.Btn_Small_mini.Name = "Btn_Small_mini"
        Me.Btn_Small_mini.Size = New System.Drawing.Size(15, 15)
        Me.Btn_Small_mini.TabIndex = 108
        Me.ToolTip1.SetToolTip(Me.Btn_Small_mini, "Minimize window")
        Me.Btn_Small_mini.UseVisualStyleBackColor = False
        '
        'PB_selbevel
        '
        Me.PB_selbevel.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.PB_selbevel.BackgroundImage = CType(resources.GetObject("PB_selbevel.BackgroundImage"), System.Drawing.Image)
        Me.PB_selbevel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PB_selbevel.Location = New System.Drawing.Point(178, 38)
        Me.PB_selbevel.Name = "PB_selbevel"
        Me.PB_selbevel.Size = New System.Drawing.Size(116, 23)
        Me.PB_selbevel.TabIndex = 18
        Me.PB_selbevel.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PB_selbevel, "welcome.university.example")
        '
        'Btn_Small_licence
        '
        Me.Btn_Small_licence.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Small_licence.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Small_licence.BackgroundImage = My.Resources.Resources.hammer2_ghostwhite3
        Me.Btn_Small_licence.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Small_licence.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Small_licence.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Btn_Small_licence.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Small_licence.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Small_licence.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Small_licence.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Small_licence.ForeColor = System.Drawing.Color.Gainsboro
        Me.Btn_Small_licence.Location = New System.Drawing.Point(228, 0)
        Me.Btn_Small_licence.Name = "Btn_Small_licence"
        Me.Btn_Small_licence.Size = New System.Drawing.Size(72, 23)
        Me.Btn_Small_licence.TabIndex = 393
        Me.Btn_Small_licence.Text = "     License"
        Me.ToolTip1.SetToolTip(Me.Btn_Small_licence, "Detect My License")
        Me.Btn_Small_licence.UseVisualStyleBackColor = False
        '
        'Btn_Small_update
        '
        Me.Btn_Small_update.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Small_update.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Small_update.BackgroundImage = My.Resources.Resources.upload2_ghostwhite3
        Me.Btn_Small_update.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Small_update.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Small_update.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Btn_Small_update.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Small_update.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Small_update.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Small_update.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Small_update.ForeColor = System.Drawing.Color.Gainsboro
        Me.Btn_Small_update.Location = New System.Drawing.Point(0, 0)
        Me.Btn_Small_update.Name = "Btn_Small_update"
        Me.Btn_Small_update.Size = New System.Drawing.Size(72, 23)
        Me.Btn_Small_update.TabIndex = 406
        Me.Btn_Small_update.Text = "     Update"
        Me.ToolTip1.SetToolTip(Me.Btn_Small_update, "Updates")
        Me.Btn_Small_update.UseVisualStyleBackColor = False
        '
        'Btn_Small_calculator
        '
        Me.Btn_Small_calculator.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Small_calculator.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Small_calculator.BackgroundImage = CType(resources.GetObject("Btn_Small_calculator.BackgroundImage"), System.Drawing.Image)
        Me.Btn_Small_calculator.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Small_calculator.FlatAppearance.BorderSize = 0
        Me.Btn_Small_calculator.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Small_calculator.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Small_calculator.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Small_calculator.Location = New System.Drawing.Point(44, 44)
        Me.Btn_Small_calculator.Name = "Btn_Small_calculator"
        Me.Btn_Small_calculator.Size = New System.Drawing.Size(17, 17)
        Me.Btn_Small_calculator.TabIndex = 393
        Me.ToolTip1.SetToolTip(Me.Btn_Small_calculator, "Open calculator")
        Me.Btn_Small_calculator.UseVisualStyleBackColor = False
        Me.Btn_Small_calculator.Visible = False
        '
        'Btn_Small_ref
        '
        Me.Btn_Small_ref.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Small_ref.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Small_ref.BackgroundImage = CType(resources.GetObject("Btn_Small_ref.BackgroundImage"), System.Drawing.Image)
        Me.Btn_Small_ref.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Small_ref.FlatAppearance.BorderSize = 0
        Me.Btn_Small_ref.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Small_ref.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Small_ref.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Small_ref.Location = New System.Drawing.Point(11, 49)
        Me.Btn_Small_ref.Name = "Btn_Small_ref"
        Me.Btn_Small_ref.Size = New System.Drawing.Size(17, 17)
        Me.Btn_Small_ref.TabIndex = 378
        Me.ToolTip1.SetToolTip(Me.Btn_Small_ref, "References")
        Me.Btn_Small_ref.UseVisualStyleBackColor = False
        Me.Btn_Small_ref.Visible = False
        '
        'PB_MELNOVEL
        '
        Me.PB_MELNOVEL.BackColor = System.Drawing.Color.Transparent
        Me.PB_MELNOVEL.BackgroundImage = CType(resources.GetObject("PB_MELNOVEL.BackgroundImage"), System.Drawing.Image)
        Me.PB_MELNOVEL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PB_MELNOVEL.Location = New System.Drawing.Point(111, 61)
        Me.PB_MELNOVEL.Name = "PB_MELNOVEL"
        Me.PB_MELNOVEL.Size = New System.Drawing.Size(25, 19)
        Me.PB_MELNOVEL.TabIndex = 19
        Me.PB_MELNOVEL.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PB_MELNOVEL, "www.research-agency.example")
        Me.PB_MELNOVEL.Visible = False
        '
        'Btn_Small_help
        '
        Me.Btn_Small_help.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Small_help.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Small_help.BackgroundImage = CType(resources.GetObject("Btn_Small_help.BackgroundImage"), System.Drawing.Image)
        Me.Btn_Small_help.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Small_help.FlatAppearance.BorderSize = 0
        Me.Btn_Small_help.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Small_help.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Small_help.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Small_help.Location = New System.Drawing.Point(33, 69)
        Me.Btn_Small_help.Name = "Btn_Small_help"
        Me.Btn_Small_help.Size = New System.Drawing.Size(17, 17)
        Me.Btn_Small_help.TabIndex = 379
        Me.ToolTip1.SetToolTip(Me.Btn_Small_help, "Online help")
        Me.Btn_Small_help.UseVisualStyleBackColor = False
        Me.Btn_Small_help.Visible = False
        '
        'Btn_Small_about
        '
        Me.Btn_Small_about.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Small_about.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Small_about.BackgroundImage = My.Resources.Resources.about_ghostwhite3
        Me.Btn_Small_about.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Small_about.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Small_about.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Btn_Small_about.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Small_about.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Small_about.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Small_about.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Small_about.ForeColor = System.Drawing.Color.Gainsboro
        Me.Btn_Small_about.Location = New System.Drawing.Point(76, 0)
        Me.Btn_Small_about.Name = "Btn_Small_about"
        Me.Btn_Small_about.Size = New System.Drawing.Size(72, 23)
        Me.Btn_Small_about.TabIndex = 392
        Me.Btn_Small_about.Text = "      About"
        Me.ToolTip1.SetToolTip(Me.Btn_Small_about, "About")
        Me.Btn_Small_about.UseVisualStyleBackColor = False
        '
        'Btn_Small_map
        '
        Me.Btn_Small_map.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Small_map.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Small_map.BackgroundImage = My.Resources.Resources.earth_ghostwhite3
        Me.Btn_Small_map.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Small_map.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Btn_Small_map.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.Btn_Small_map.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Small_map.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Small_map.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Small_map.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Small_map.ForeColor = System.Drawing.Color.Gainsboro
        Me.Btn_Small_map.Location = New System.Drawing.Point(152, 0)
        Me.Btn_Small_map.Name = "Btn_Small_map"
        Me.Btn_Small_map.Size = New System.Drawing.Size(72, 23)
        Me.Btn_Small_map.TabIndex = 380
        Me.Btn_Small_map.Text = "      Users"
        Me.ToolTip1.SetToolTip(Me.Btn_Small_map, "Users")
        Me.Btn_Small_map.UseVisualStyleBackColor = False
        '
        'PB_UL
        '
        Me.PB_UL.BackColor = System.Drawing.Color.Transparent
        Me.PB_UL.BackgroundImage = CType(resources.GetObject("PB_UL.BackgroundImage"), System.Drawing.Image)
        Me.PB_UL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PB_UL.Location = New System.Drawing.Point(112, 38)
        Me.PB_UL.Name = "PB_UL"
        Me.PB_UL.Size = New System.Drawing.Size(51, 17)
        Me.PB_UL.TabIndex = 20
        Me.PB_UL.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PB_UL, "lab.university.example")
        Me.PB_UL.Visible = False
        '
        'btn_copy_licence
        '
        Me.btn_copy_licence.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_copy_licence.BackColor = System.Drawing.Color.Transparent
        Me.btn_copy_licence.BackgroundImage = My.Resources.Resources.copy_bleu
        Me.btn_copy_licence.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_copy_licence.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_copy_licence.FlatAppearance.BorderSize = 0
        Me.btn_copy_licence.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_copy_licence.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(58, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btn_copy_licence.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_copy_licence.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_copy_licence.ForeColor = System.Drawing.Color.Gainsboro
        Me.btn_copy_licence.Location = New System.Drawing.Point(64, 81)
        Me.btn_copy_licence.Name = "btn_copy_licence"
        Me.btn_copy_licence.Size = New System.Drawing.Size(15, 15)
        Me.btn_copy_licence.TabIndex = 408
        Me.ToolTip1.SetToolTip(Me.btn_copy_licence, "Copy Licence Number")
        Me.btn_copy_licence.UseVisualStyleBackColor = False
        '
        'btn_copy_reference
        '
        Me.btn_copy_reference.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_copy_reference.BackColor = System.Drawing.Color.Transparent
        Me.btn_copy_reference.BackgroundImage = My.Resources.Resources.copy_green
        Me.btn_copy_reference.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_copy_reference.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_copy_reference.FlatAppearance.BorderSize = 0
        Me.btn_copy_reference.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_copy_reference.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(58, Byte), Integer), CType(CType(66, Byte), Integer), CType(CType(74, Byte), Integer))
        Me.btn_copy_reference.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_copy_reference.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_copy_reference.ForeColor = System.Drawing.Color.Gainsboro
        Me.btn_copy_reference.Location = New System.Drawing.Point(45, 72)
        Me.btn_copy_reference.Name = "btn_copy_reference"
        Me.btn_copy_reference.Size = New System.Drawing.Size(15, 15)
        Me.btn_copy_reference.TabIndex = 420
        Me.ToolTip1.SetToolTip(Me.btn_copy_reference, "Copy Reference")
        Me.btn_copy_reference.UseVisualStyleBackColor = False
        '
        'btn_PUB
        '
        Me.btn_PUB.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_PUB.BackgroundImage = My.Resources.Resources.LOGO_ICOTOM_2024
        Me.btn_PUB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_PUB.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btn_PUB.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_PUB.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_PUB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_PUB.Location = New System.Drawing.Point(6, 1081)
        Me.btn_PUB.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.btn_PUB.Name = "btn_PUB"
        Me.btn_PUB.Size = New System.Drawing.Size(300, 61)
        Me.btn_PUB.TabIndex = 416
        Me.ToolTip1.SetToolTip(Me.btn_PUB, "Int. Conf. on Textures of Materials (website coming soon)")
        Me.btn_PUB.UseVisualStyleBackColor = False
        Me.btn_PUB.Visible = False
        '
        'lbl_licence
        '
        Me.lbl_licence.BackColor = System.Drawing.Color.Transparent
        Me.lbl_licence.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_licence.ForeColor = System.Drawing.Color.OrangeRed
        Me.lbl_licence.Location = New System.Drawing.Point(3, 4)
        Me.lbl_licence.Name = "lbl_licence"
        Me.lbl_licence.Size = New System.Drawing.Size(296, 16)
        Me.lbl_licence.TabIndex = 395
        Me.lbl_licence.Text = "Unregistered version"
        '
        'btn_apt_get
        '
        Me.btn_apt_get.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_apt_get.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btn_apt_get.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_apt_get.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_apt_get.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_apt_get.Location = New System.Drawing.Point(6, 1029)
        Me.btn_apt_get.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
        Me.btn_apt_get.Name = "btn_apt_get"
        Me.btn_apt_get.Size = New System.Drawing.Size(300, 46)
        Me.btn_apt_get.TabIndex = 397
        Me.btn_apt_get.Text = "Click here to update"
        Me.btn_apt_get.UseVisualStyleBackColor = False
        '
        'Label363
        '
        Me.Label363.AutoSize = True
        Me.Label363.BackColor = System.Drawing.Color.Transparent
        Me.Label363.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label363.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label363.Location = New System.Drawing.Point(120, 112)
        Me.Label363.Name = "Label363"
        Me.Label363.Size = New System.Drawing.Size(147, 15)
        Me.Label363.TabIndex = 408
        Me.Label363.Text = "XRD tools developpement."
        '
        'Label316
        '
        Me.Label316.BackColor = System.Drawing.Color.Transparent
        Me.Label316.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label316.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label316.Location = New System.Drawing.Point(168, 49)
        Me.Label316.Name = "Label316"
        Me.Label316.Size = New System.Drawing.Size(27, 15)
        Me.Label316.TabIndex = 406
        Me.Label316.Text = "and"
        '
        'Label314
        '
        Me.Label314.AutoSize = True
        Me.Label314.BackColor = System.Drawing.Color.Transparent
        Me.Label314.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label314.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label314.Location = New System.Drawing.Point(120, 70)
        Me.Label314.Name = "Label314"
        Me.Label314.Size = New System.Drawing.Size(166, 15)
        Me.Label314.TabIndex = 402
        Me.Label314.Text = "Module of HR-EBSD / HR-TKD"
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label39.Location = New System.Drawing.Point(11, 32)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(182, 15)
        Me.Label39.TabIndex = 12
        Me.Label39.Text = "A T E X © Software is powered by"
        '
        'lbl_ref
        '
        Me.lbl_ref.BackColor = System.Drawing.Color.Transparent
        Me.lbl_ref.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ref.ForeColor = System.Drawing.Color.Gainsboro
        Me.lbl_ref.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_ref.Location = New System.Drawing.Point(5, 5)
        Me.lbl_ref.Name = "lbl_ref"
        Me.lbl_ref.Size = New System.Drawing.Size(294, 19)
        Me.lbl_ref.TabIndex = 393
        Me.lbl_ref.Text = "Please copy/past this reference in your publications:"
        Me.lbl_ref.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_contact
        '
        Me.Label_contact.AutoSize = True
        Me.Label_contact.BackColor = System.Drawing.Color.Transparent
        Me.Label_contact.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_contact.ForeColor = System.Drawing.Color.Gainsboro
        Me.Label_contact.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_contact.Location = New System.Drawing.Point(16, 92)
        Me.Label_contact.Name = "Label_contact"
        Me.Label_contact.Size = New System.Drawing.Size(50, 13)
        Me.Label_contact.TabIndex = 393
        Me.Label_contact.Text = "Contact:"
        Me.Label_contact.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabel_contact
        '
        Me.LinkLabel_contact.AutoSize = True
        Me.LinkLabel_contact.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel_contact.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel_contact.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel_contact.LinkColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel_contact.Location = New System.Drawing.Point(62, 92)
        Me.LinkLabel_contact.Name = "LinkLabel_contact"
        Me.LinkLabel_contact.Size = New System.Drawing.Size(142, 13)
        Me.LinkLabel_contact.TabIndex = 22
        Me.LinkLabel_contact.TabStop = True
        Me.LinkLabel_contact.Text = "contact@software-site.example"
        '
        'lbl_version_licence
        '
        Me.lbl_version_licence.AutoSize = True
        Me.lbl_version_licence.BackColor = System.Drawing.Color.Transparent
        Me.lbl_version_licence.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_version_licence.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_version_licence.Location = New System.Drawing.Point(139, 9)
        Me.lbl_version_licence.Name = "lbl_version_licence"
        Me.lbl_version_licence.Size = New System.Drawing.Size(68, 13)
        Me.lbl_version_licence.TabIndex = 395
        Me.lbl_version_licence.Text = "Version 5.20"
        '
        'lbl_computer
        '
        Me.lbl_computer.AutoSize = True
        Me.lbl_computer.BackColor = System.Drawing.Color.Transparent
        Me.lbl_computer.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_computer.ForeColor = System.Drawing.Color.Gainsboro
        Me.lbl_computer.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_computer.Location = New System.Drawing.Point(19, 74)
        Me.lbl_computer.Name = "lbl_computer"
        Me.lbl_computer.Size = New System.Drawing.Size(47, 13)
        Me.lbl_computer.TabIndex = 393
        Me.lbl_computer.Text = "Licence:"
        Me.lbl_computer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CB_Structure
        '
        Me.CB_Structure.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_Structure.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_Structure.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Structure.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_Structure.FormattingEnabled = True
        Me.CB_Structure.Items.AddRange(New Object() {"Cubic", "Hexagonal", "Tetragonal", "Orthorhombic", "Monoclinic", "Triclinic"})
        Me.CB_Structure.Location = New System.Drawing.Point(400, 40)
        Me.CB_Structure.Name = "CB_Structure"
        Me.CB_Structure.Size = New System.Drawing.Size(100, 21)
        Me.CB_Structure.TabIndex = 466
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectLogoToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(152, 26)
        '
        'SelectLogoToolStripMenuItem
        '
        Me.SelectLogoToolStripMenuItem.Name = "SelectLogoToolStripMenuItem"
        Me.SelectLogoToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.SelectLogoToolStripMenuItem.Text = "Browse Logo..."
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.FlowLayoutPanel1.Controls.Add(Me.btn_Custom_USER)
        Me.FlowLayoutPanel1.Controls.Add(Me.Btn_Open_TORVATRO2)
        Me.FlowLayoutPanel1.Controls.Add(Me.btn_unfold_h5)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_Nospatial)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_tools)
        Call InitializeComponentPart2() 'call to next part of the designer
        Call InitializeComponentPart3() 'call to next part of the designer
        Call InitializeComponentPart4() 'call to next part of the designer
    End Sub

End Class
