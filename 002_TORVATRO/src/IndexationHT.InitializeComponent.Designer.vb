Partial Class IndexationHT
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(IndexationHT))
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel_progressbar = New System.Windows.Forms.Panel()
        Me.lbl_info = New System.Windows.Forms.Label()
        Me.lbl_pgbar = New System.Windows.Forms.Label()
        Me.PanBgPGB = New System.Windows.Forms.Panel()
        Me.PanFgPGB = New System.Windows.Forms.Panel()
        Me.PnPG2 = New System.Windows.Forms.Panel()
        Me.OpenFileDialog_DIC = New System.Windows.Forms.OpenFileDialog()
        Me.btn_resize = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PictureBox14 = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Btn_Small_maxi = New System.Windows.Forms.Button()
        Me.Btn_Small_Exit = New System.Windows.Forms.Button()
        Me.Btn_Small_mini = New System.Windows.Forms.Button()
        Me.BraveVo_Indexation = New TORVATRO.BraveVo()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.PB_FSD = New System.Windows.Forms.PictureBox()
        Me.Panel_bkg = New System.Windows.Forms.Panel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.PB_BdF = New System.Windows.Forms.PictureBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lbl_data1 = New System.Windows.Forms.Label()
        Me.TV_data = New System.Windows.Forms.TreeView()
        Me.Btn_FSD = New System.Windows.Forms.Button()
        Me.Btn_Open = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.NUD_seuil_fact_struct = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.NUD_D_hkl_limit = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.CmB_Phases_lues = New System.Windows.Forms.ComboBox()
        Me.TV_phases = New System.Windows.Forms.TreeView()
        Me.btn_Add = New System.Windows.Forms.Button()
        Me.btn_remove = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.btn_calibration_on_map = New System.Windows.Forms.Button()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.NUD_Ymap_min = New System.Windows.Forms.NumericUpDown()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.NUD_Xmap_min = New System.Windows.Forms.NumericUpDown()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.NUD_Xmap_max = New System.Windows.Forms.NumericUpDown()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.NUD_Xmap_stp = New System.Windows.Forms.NumericUpDown()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.NUD_Ymap_stp = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Ymap_max = New System.Windows.Forms.NumericUpDown()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.btn_abort2 = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Panel_res_calib = New System.Windows.Forms.Panel()
        Me.lbl_totalprog = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.lbl_dd_sol = New System.Windows.Forms.Label()
        Me.lbl_pcy_sol = New System.Windows.Forms.Label()
        Me.lbl_pcx_sol = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.lbl_solution_calib = New System.Windows.Forms.Label()
        Me.Label_DD = New System.Windows.Forms.Label()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Label_pcY = New System.Windows.Forms.Label()
        Me.Label_pcX = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.NUD_PCY_Min = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NUD_PCX_Min = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NUD_DD_Step = New System.Windows.Forms.NumericUpDown()
        Me.NUD_PCX_Max = New System.Windows.Forms.NumericUpDown()
        Me.NUD_DD_Max = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.NUD_DD_Min = New System.Windows.Forms.NumericUpDown()
        Me.NUD_PCX_step = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.NUD_PCY_step = New System.Windows.Forms.NumericUpDown()
        Me.NUD_PCY_Max = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Btn_Load_Pattern_Calib = New System.Windows.Forms.Button()
        Me.Nud_Num_Pattern_Calib = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.PB_calibration_map = New System.Windows.Forms.PictureBox()
        Me.PB_Pattern_Calib = New System.Windows.Forms.PictureBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.PB_Carto = New System.Windows.Forms.PictureBox()
        Me.CB_torvatro_kiku_file = New System.Windows.Forms.CheckBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RB_IPF_Z = New System.Windows.Forms.RadioButton()
        Me.RB_IPF_Y = New System.Windows.Forms.RadioButton()
        Me.RB_IPF_X = New System.Windows.Forms.RadioButton()
        Me.lbl_mapsize = New System.Windows.Forms.Label()
        Me.lbl_indexation_rate = New System.Windows.Forms.Label()
        Me.NUD_DD = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.NUD_PC_Y = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.NUD_PC_X = New System.Windows.Forms.NumericUpDown()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.btn_advanced = New System.Windows.Forms.Button()
        Me.btn_abort = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.NUD_Nb_bande = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.PB_MAD = New System.Windows.Forms.PictureBox()
        Me.PB_BC = New System.Windows.Forms.PictureBox()
        Me.PB_phase_map = New System.Windows.Forms.PictureBox()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Nud_Numero_Kiku = New System.Windows.Forms.NumericUpDown()
        Me.test_indextation = New System.Windows.Forms.Button()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.NUD_Y_max = New System.Windows.Forms.NumericUpDown()
        Me.NUD_X_min = New System.Windows.Forms.NumericUpDown()
        Me.NUD_X_max = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Y_min = New System.Windows.Forms.NumericUpDown()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.NUD_Nb_Bande_Lim = New System.Windows.Forms.NumericUpDown()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.NUD_Seuil_Rho = New System.Windows.Forms.NumericUpDown()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.NUD_Ang_Seuil = New System.Windows.Forms.NumericUpDown()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.NUD_Seuil_Theta = New System.Windows.Forms.NumericUpDown()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.nud_step_rho = New System.Windows.Forms.NumericUpDown()
        Me.nud_step_theta = New System.Windows.Forms.NumericUpDown()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Btn_Run = New System.Windows.Forms.Button()
        Me.Btn_Test_DLL = New System.Windows.Forms.Button()
        Me.Btn_Radon_Inv = New System.Windows.Forms.Button()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.PB_kiku_corr = New System.Windows.Forms.PictureBox()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.PB_Hough_Filtre = New System.Windows.Forms.PictureBox()
        Me.PB_Hough = New System.Windows.Forms.PictureBox()
        Me.PB_Hough_Remove = New System.Windows.Forms.PictureBox()
        Me.Label_temps = New System.Windows.Forms.Label()
        Me.cb_show_all_results = New System.Windows.Forms.CheckBox()
        Me.Panel_progressbar.SuspendLayout()
        Me.PanBgPGB.SuspendLayout()
        CType(Me.btn_resize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BraveVo_Indexation.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.PB_FSD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_bkg.SuspendLayout()
        CType(Me.PB_BdF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.NUD_seuil_fact_struct, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_D_hkl_limit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel9.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.Panel20.SuspendLayout()
        CType(Me.NUD_Ymap_min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Xmap_min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Xmap_max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Xmap_stp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Ymap_stp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Ymap_max, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_res_calib.SuspendLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel11.SuspendLayout()
        CType(Me.NUD_PCY_Min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_PCX_Min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_DD_Step, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_PCX_Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_DD_Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_DD_Min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_PCX_step, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_PCY_step, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_PCY_Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nud_Num_Pattern_Calib, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel10.SuspendLayout()
        CType(Me.PB_calibration_map, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Pattern_Calib, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.PB_Carto, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel12.SuspendLayout()
        CType(Me.NUD_DD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_PC_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_PC_X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Nb_bande, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_MAD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_BC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_phase_map, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.Panel13.SuspendLayout()
        CType(Me.Nud_Numero_Kiku, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel14.SuspendLayout()
        CType(Me.NUD_Y_max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_X_min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_X_max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Y_min, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel15.SuspendLayout()
        CType(Me.NUD_Nb_Bande_Lim, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Seuil_Rho, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Ang_Seuil, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Seuil_Theta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel16.SuspendLayout()
        CType(Me.nud_step_rho, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_step_theta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel17.SuspendLayout()
        Me.Panel18.SuspendLayout()
        CType(Me.PB_kiku_corr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel19.SuspendLayout()
        CType(Me.PB_Hough_Filtre, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Hough, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Hough_Remove, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel7.Location = New System.Drawing.Point(1189, 30)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1, 671)
        Me.Panel7.TabIndex = 399
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 30)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 671)
        Me.Panel5.TabIndex = 400
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(1, 699)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1188, 1)
        Me.Panel6.TabIndex = 402
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(1, 700)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1188, 1)
        Me.Panel4.TabIndex = 401
        '
        'Panel_progressbar
        '
        Me.Panel_progressbar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel_progressbar.Controls.Add(Me.lbl_info)
        Me.Panel_progressbar.Controls.Add(Me.lbl_pgbar)
        Me.Panel_progressbar.Controls.Add(Me.PanBgPGB)
        Me.Panel_progressbar.Location = New System.Drawing.Point(4, 655)
        Me.Panel_progressbar.Name = "Panel_progressbar"
        Me.Panel_progressbar.Size = New System.Drawing.Size(1158, 42)
        Me.Panel_progressbar.TabIndex = 419
        Me.Panel_progressbar.Visible = False
        '
        'lbl_info
        '
        Me.lbl_info.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_info.AutoSize = True
        Me.lbl_info.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_info.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_info.Location = New System.Drawing.Point(5, 7)
        Me.lbl_info.Name = "lbl_info"
        Me.lbl_info.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_info.Size = New System.Drawing.Size(192, 19)
        Me.lbl_info.TabIndex = 5
        Me.lbl_info.Text = "Loading Files, please wait..."
        Me.lbl_info.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_pgbar
        '
        Me.lbl_pgbar.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_pgbar.AutoSize = True
        Me.lbl_pgbar.BackColor = System.Drawing.Color.Transparent
        Me.lbl_pgbar.Font = New System.Drawing.Font("Candara", 12.0!)
        Me.lbl_pgbar.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_pgbar.Location = New System.Drawing.Point(1103, 3)
        Me.lbl_pgbar.Name = "lbl_pgbar"
        Me.lbl_pgbar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_pgbar.Size = New System.Drawing.Size(41, 19)
        Me.lbl_pgbar.TabIndex = 5
        Me.lbl_pgbar.Text = "100%"
        Me.lbl_pgbar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanBgPGB
        '
        Me.PanBgPGB.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PanBgPGB.Controls.Add(Me.PanFgPGB)
        Me.PanBgPGB.Controls.Add(Me.PnPG2)
        Me.PanBgPGB.Location = New System.Drawing.Point(9, 24)
        Me.PanBgPGB.Name = "PanBgPGB"
        Me.PanBgPGB.Size = New System.Drawing.Size(1138, 10)
        Me.PanBgPGB.TabIndex = 4
        '
        'PanFgPGB
        '
        Me.PanFgPGB.BackColor = System.Drawing.Color.DodgerBlue
        Me.PanFgPGB.Location = New System.Drawing.Point(0, 2)
        Me.PanFgPGB.Name = "PanFgPGB"
        Me.PanFgPGB.Size = New System.Drawing.Size(245, 4)
        Me.PanFgPGB.TabIndex = 5
        '
        'PnPG2
        '
        Me.PnPG2.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.PnPG2.Location = New System.Drawing.Point(171, 0)
        Me.PnPG2.Name = "PnPG2"
        Me.PnPG2.Size = New System.Drawing.Size(245, 8)
        Me.PnPG2.TabIndex = 6
        Me.PnPG2.Visible = False
        '
        'OpenFileDialog_DIC
        '
        Me.OpenFileDialog_DIC.FileName = "OpenFileDialog1"
        '
        'btn_resize
        '
        Me.btn_resize.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_resize.BackgroundImage = CType(resources.GetObject("btn_resize.BackgroundImage"), System.Drawing.Image)
        Me.btn_resize.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_resize.Location = New System.Drawing.Point(1173, 683)
        Me.btn_resize.Name = "btn_resize"
        Me.btn_resize.Size = New System.Drawing.Size(15, 15)
        Me.btn_resize.TabIndex = 403
        Me.btn_resize.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.Btn_Small_maxi)
        Me.Panel1.Controls.Add(Me.Btn_Small_Exit)
        Me.Panel1.Controls.Add(Me.Btn_Small_mini)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1190, 30)
        Me.Panel1.TabIndex = 391
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.PictureBox14)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Location = New System.Drawing.Point(1, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(951, 30)
        Me.Panel2.TabIndex = 381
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
        Me.Label4.Location = New System.Drawing.Point(59, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(133, 18)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "- Indexation Module"
        '
        'Btn_Small_maxi
        '
        Me.Btn_Small_maxi.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Small_maxi.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Small_maxi.BackgroundImage = My.Resources.Resources.circle_up_bleu
        Me.Btn_Small_maxi.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Small_maxi.FlatAppearance.BorderSize = 0
        Me.Btn_Small_maxi.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Small_maxi.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Small_maxi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Small_maxi.Location = New System.Drawing.Point(1137, 5)
        Me.Btn_Small_maxi.Name = "Btn_Small_maxi"
        Me.Btn_Small_maxi.Size = New System.Drawing.Size(17, 17)
        Me.Btn_Small_maxi.TabIndex = 380
        Me.Btn_Small_maxi.UseVisualStyleBackColor = False
        '
        'Btn_Small_Exit
        '
        Me.Btn_Small_Exit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Small_Exit.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Small_Exit.BackgroundImage = CType(resources.GetObject("Btn_Small_Exit.BackgroundImage"), System.Drawing.Image)
        Me.Btn_Small_Exit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Small_Exit.FlatAppearance.BorderSize = 0
        Me.Btn_Small_Exit.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Small_Exit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Small_Exit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Small_Exit.Location = New System.Drawing.Point(1162, 5)
        Me.Btn_Small_Exit.Name = "Btn_Small_Exit"
        Me.Btn_Small_Exit.Size = New System.Drawing.Size(17, 17)
        Me.Btn_Small_Exit.TabIndex = 109
        Me.Btn_Small_Exit.UseVisualStyleBackColor = False
        '
        'Btn_Small_mini
        '
        Me.Btn_Small_mini.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Small_mini.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Small_mini.BackgroundImage = CType(resources.GetObject("Btn_Small_mini.BackgroundImage"), System.Drawing.Image)
        Me.Btn_Small_mini.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Small_mini.FlatAppearance.BorderSize = 0
        Me.Btn_Small_mini.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Small_mini.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Small_mini.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Small_mini.Location = New System.Drawing.Point(1112, 5)
        Me.Btn_Small_mini.Name = "Btn_Small_mini"
        Me.Btn_Small_mini.Size = New System.Drawing.Size(17, 17)
        Me.Btn_Small_mini.TabIndex = 110
        Me.Btn_Small_mini.UseVisualStyleBackColor = False
        '
        'BraveVo_Indexation
        '
        Me.BraveVo_Indexation.Alignment = System.Windows.Forms.TabAlignment.Left
        Me.BraveVo_Indexation.Controls.Add(Me.TabPage1)
        Me.BraveVo_Indexation.Controls.Add(Me.TabPage2)
        Me.BraveVo_Indexation.Controls.Add(Me.TabPage3)
        Me.BraveVo_Indexation.Controls.Add(Me.TabPage4)
        Me.BraveVo_Indexation.Controls.Add(Me.TabPage5)
        Me.BraveVo_Indexation.ItemSize = New System.Drawing.Size(15, 136)
        Me.BraveVo_Indexation.Location = New System.Drawing.Point(4, 37)
        Me.BraveVo_Indexation.Multiline = True
        Me.BraveVo_Indexation.Name = "BraveVo_Indexation"
        Me.BraveVo_Indexation.SelectedIndex = 0
        Me.BraveVo_Indexation.Size = New System.Drawing.Size(1184, 612)
        Me.BraveVo_Indexation.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.BraveVo_Indexation.TabIndex = 420
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.PB_FSD)
        Me.TabPage1.Controls.Add(Me.Panel_bkg)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.lbl_data1)
        Me.TabPage1.Controls.Add(Me.TV_data)
        Me.TabPage1.Controls.Add(Me.Btn_FSD)
        Me.TabPage1.Controls.Add(Me.Btn_Open)
        Me.TabPage1.Location = New System.Drawing.Point(140, 4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1040, 604)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "1 - Data"
        '
        'PB_FSD
        '
        Me.PB_FSD.BackColor = System.Drawing.Color.Transparent
        Me.PB_FSD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PB_FSD.Location = New System.Drawing.Point(793, 6)
        Me.PB_FSD.Name = "PB_FSD"
        Me.PB_FSD.Size = New System.Drawing.Size(121, 18)
        Me.PB_FSD.TabIndex = 514
        Me.PB_FSD.TabStop = False
        Me.PB_FSD.Visible = False
        '
        'Panel_bkg
        '
        Me.Panel_bkg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_bkg.Controls.Add(Me.Label18)
        Me.Panel_bkg.Controls.Add(Me.PB_BdF)
        Me.Panel_bkg.Location = New System.Drawing.Point(531, 49)
        Me.Panel_bkg.Name = "Panel_bkg"
        Me.Panel_bkg.Size = New System.Drawing.Size(502, 549)
        Me.Panel_bkg.TabIndex = 513
        Me.Panel_bkg.Visible = False
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label18.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label18.Location = New System.Drawing.Point(0, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(500, 19)
        Me.Label18.TabIndex = 42
        Me.Label18.Text = "Calculated Background"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PB_BdF
        '
        Me.PB_BdF.BackColor = System.Drawing.Color.Transparent
        Me.PB_BdF.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PB_BdF.Location = New System.Drawing.Point(3, 23)
        Me.PB_BdF.Name = "PB_BdF"
        Me.PB_BdF.Size = New System.Drawing.Size(494, 521)
        Me.PB_BdF.TabIndex = 328
        Me.PB_BdF.TabStop = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label20.Location = New System.Drawing.Point(126, 26)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(12, 18)
        Me.Label20.TabIndex = 511
        Me.Label20.Text = "-"
        '
        'lbl_data1
        '
        Me.lbl_data1.AutoSize = True
        Me.lbl_data1.BackColor = System.Drawing.Color.Transparent
        Me.lbl_data1.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_data1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_data1.Location = New System.Drawing.Point(126, 6)
        Me.lbl_data1.Name = "lbl_data1"
        Me.lbl_data1.Size = New System.Drawing.Size(593, 18)
        Me.lbl_data1.TabIndex = 512
        Me.lbl_data1.Text = "This Module works only for data from Norwegian University of Science and Technolo" &
    "gy (NTNU)"
        '
        'TV_data
        '
        Me.TV_data.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TV_data.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TV_data.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TV_data.ForeColor = System.Drawing.Color.DodgerBlue
        Me.TV_data.Location = New System.Drawing.Point(4, 49)
        Me.TV_data.Name = "TV_data"
        Me.TV_data.Size = New System.Drawing.Size(521, 549)
        Me.TV_data.TabIndex = 510
        Me.TV_data.Visible = False
        '
        'Btn_FSD
        '
        Me.Btn_FSD.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_FSD.FlatAppearance.BorderSize = 0
        Me.Btn_FSD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_FSD.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_FSD.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_FSD.Location = New System.Drawing.Point(919, 3)
        Me.Btn_FSD.Name = "Btn_FSD"
        Me.Btn_FSD.Size = New System.Drawing.Size(114, 35)
        Me.Btn_FSD.TabIndex = 508
        Me.Btn_FSD.Text = "fsd"
        Me.Btn_FSD.UseVisualStyleBackColor = False
        Me.Btn_FSD.Visible = False
        '
        'Btn_Open
        '
        Me.Btn_Open.BackColor = System.Drawing.Color.GreenYellow
        Me.Btn_Open.FlatAppearance.BorderSize = 0
        Me.Btn_Open.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Open.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Open.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_Open.Location = New System.Drawing.Point(6, 6)
        Me.Btn_Open.Name = "Btn_Open"
        Me.Btn_Open.Size = New System.Drawing.Size(114, 35)
        Me.Btn_Open.TabIndex = 509
        Me.Btn_Open.Text = "1 - Open Data"
        Me.Btn_Open.UseVisualStyleBackColor = False
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.Panel3)
        Me.TabPage2.Controls.Add(Me.Panel8)
        Me.TabPage2.Controls.Add(Me.Panel9)
        Me.TabPage2.Controls.Add(Me.btn_Add)
        Me.TabPage2.Controls.Add(Me.btn_remove)
        Me.TabPage2.Location = New System.Drawing.Point(140, 4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1040, 604)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "2 - Materials"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label23.Location = New System.Drawing.Point(339, 143)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(12, 18)
        Me.Label23.TabIndex = 516
        Me.Label23.Text = "-"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Label19)
        Me.Panel3.Controls.Add(Me.ListView1)
        Me.Panel3.Location = New System.Drawing.Point(712, 7)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(324, 551)
        Me.Panel3.TabIndex = 515
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label19.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label19.Location = New System.Drawing.Point(0, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(322, 19)
        Me.Label19.TabIndex = 42
        Me.Label19.Text = "Selected phases"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ListView1
        '
        Me.ListView1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListView1.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.ListView1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(4, 24)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(314, 522)
        Me.ListView1.TabIndex = 332
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.List
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.Label17)
        Me.Panel8.Controls.Add(Me.NUD_seuil_fact_struct)
        Me.Panel8.Controls.Add(Me.Label14)
        Me.Panel8.Controls.Add(Me.NUD_D_hkl_limit)
        Me.Panel8.Controls.Add(Me.Label13)
        Me.Panel8.Location = New System.Drawing.Point(5, 464)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(323, 87)
        Me.Panel8.TabIndex = 514
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label17.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label17.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label17.Location = New System.Drawing.Point(0, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(321, 19)
        Me.Label17.TabIndex = 42
        Me.Label17.Text = "Select Parameters"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_seuil_fact_struct
        '
        Me.NUD_seuil_fact_struct.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_seuil_fact_struct.DecimalPlaces = 2
        Me.NUD_seuil_fact_struct.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_seuil_fact_struct.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_seuil_fact_struct.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_seuil_fact_struct.Location = New System.Drawing.Point(146, 52)
        Me.NUD_seuil_fact_struct.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_seuil_fact_struct.Name = "NUD_seuil_fact_struct"
        Me.NUD_seuil_fact_struct.Size = New System.Drawing.Size(73, 20)
        Me.NUD_seuil_fact_struct.TabIndex = 450
        Me.NUD_seuil_fact_struct.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_seuil_fact_struct.Value = New Decimal(New Integer() {5, 0, 0, 131072})
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label14.Location = New System.Drawing.Point(37, 54)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(99, 15)
        Me.Label14.TabIndex = 451
        Me.Label14.Text = "Fact Struct Limit"
        '
        'NUD_D_hkl_limit
        '
        Me.NUD_D_hkl_limit.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_D_hkl_limit.DecimalPlaces = 2
        Me.NUD_D_hkl_limit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_D_hkl_limit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_D_hkl_limit.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_D_hkl_limit.Location = New System.Drawing.Point(146, 26)
        Me.NUD_D_hkl_limit.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_D_hkl_limit.Name = "NUD_D_hkl_limit"
        Me.NUD_D_hkl_limit.Size = New System.Drawing.Size(73, 20)
        Me.NUD_D_hkl_limit.TabIndex = 450
        Me.NUD_D_hkl_limit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_D_hkl_limit.Value = New Decimal(New Integer() {95, 0, 0, 131072})
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label13.Location = New System.Drawing.Point(67, 28)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(69, 15)
        Me.Label13.TabIndex = 451
        Me.Label13.Text = "D(hkl) limit"
        '
        'Panel9
        '
        Me.Panel9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel9.Controls.Add(Me.Label16)
        Me.Panel9.Controls.Add(Me.CmB_Phases_lues)
        Me.Panel9.Controls.Add(Me.TV_phases)
        Me.Panel9.Location = New System.Drawing.Point(6, 6)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(323, 452)
        Me.Panel9.TabIndex = 513
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label16.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label16.Location = New System.Drawing.Point(0, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(321, 19)
        Me.Label16.TabIndex = 42
        Me.Label16.Text = "Select a phase to add it in the list"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CmB_Phases_lues
        '
        Me.CmB_Phases_lues.BackColor = System.Drawing.Color.DodgerBlue
        Me.CmB_Phases_lues.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmB_Phases_lues.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CmB_Phases_lues.FormattingEnabled = True
        Me.CmB_Phases_lues.Location = New System.Drawing.Point(6, 27)
        Me.CmB_Phases_lues.Name = "CmB_Phases_lues"
        Me.CmB_Phases_lues.Size = New System.Drawing.Size(312, 21)
        Me.CmB_Phases_lues.TabIndex = 327
        '
        'TV_phases
        '
        Me.TV_phases.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TV_phases.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TV_phases.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.TV_phases.ForeColor = System.Drawing.Color.DodgerBlue
        Me.TV_phases.Location = New System.Drawing.Point(6, 54)
        Me.TV_phases.Name = "TV_phases"
        Me.TV_phases.Size = New System.Drawing.Size(312, 393)
        Me.TV_phases.TabIndex = 333
        '
        'btn_Add
        '
        Me.btn_Add.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_Add.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_Add.FlatAppearance.BorderSize = 0
        Me.btn_Add.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Add.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Add.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_Add.Location = New System.Drawing.Point(337, 6)
        Me.btn_Add.Name = "btn_Add"
        Me.btn_Add.Size = New System.Drawing.Size(369, 60)
        Me.btn_Add.TabIndex = 512
        Me.btn_Add.Text = "2 -ADD ->>"
        Me.btn_Add.UseVisualStyleBackColor = False
        '
        'btn_remove
        '
        Me.btn_remove.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_remove.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_remove.FlatAppearance.BorderSize = 0
        Me.btn_remove.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_remove.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btn_remove.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_remove.Location = New System.Drawing.Point(337, 73)
        Me.btn_remove.Name = "btn_remove"
        Me.btn_remove.Size = New System.Drawing.Size(369, 60)
        Me.btn_remove.TabIndex = 511
        Me.btn_remove.Text = "<<- REMOVE"
        Me.btn_remove.UseVisualStyleBackColor = False
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TabPage3.Controls.Add(Me.Panel20)
        Me.TabPage3.Controls.Add(Me.btn_abort2)
        Me.TabPage3.Controls.Add(Me.Label24)
        Me.TabPage3.Controls.Add(Me.Panel_res_calib)
        Me.TabPage3.Controls.Add(Me.Panel11)
        Me.TabPage3.Controls.Add(Me.Btn_Load_Pattern_Calib)
        Me.TabPage3.Controls.Add(Me.Nud_Num_Pattern_Calib)
        Me.TabPage3.Controls.Add(Me.Label3)
        Me.TabPage3.Controls.Add(Me.Panel10)
        Me.TabPage3.Controls.Add(Me.PB_Pattern_Calib)
        Me.TabPage3.Location = New System.Drawing.Point(140, 4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1040, 604)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "3 - Calibration"
        '
        'Panel20
        '
        Me.Panel20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel20.Controls.Add(Me.btn_calibration_on_map)
        Me.Panel20.Controls.Add(Me.Label50)
        Me.Panel20.Controls.Add(Me.NUD_Ymap_min)
        Me.Panel20.Controls.Add(Me.Label51)
        Me.Panel20.Controls.Add(Me.NUD_Xmap_min)
        Me.Panel20.Controls.Add(Me.Label52)
        Me.Panel20.Controls.Add(Me.NUD_Xmap_max)
        Me.Panel20.Controls.Add(Me.Label53)
        Me.Panel20.Controls.Add(Me.NUD_Xmap_stp)
        Me.Panel20.Controls.Add(Me.Label54)
        Me.Panel20.Controls.Add(Me.NUD_Ymap_stp)
        Me.Panel20.Controls.Add(Me.NUD_Ymap_max)
        Me.Panel20.Controls.Add(Me.Label56)
        Me.Panel20.Location = New System.Drawing.Point(751, 4)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(284, 166)
        Me.Panel20.TabIndex = 520
        '
        'btn_calibration_on_map
        '
        Me.btn_calibration_on_map.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_calibration_on_map.FlatAppearance.BorderSize = 0
        Me.btn_calibration_on_map.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_calibration_on_map.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_calibration_on_map.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_calibration_on_map.Location = New System.Drawing.Point(20, 108)
        Me.btn_calibration_on_map.Name = "btn_calibration_on_map"
        Me.btn_calibration_on_map.Size = New System.Drawing.Size(240, 35)
        Me.btn_calibration_on_map.TabIndex = 516
        Me.btn_calibration_on_map.Text = "Calibration full map"
        Me.btn_calibration_on_map.UseVisualStyleBackColor = False
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label50.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label50.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label50.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label50.Location = New System.Drawing.Point(0, 0)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(282, 19)
        Me.Label50.TabIndex = 42
        Me.Label50.Text = "Calibration Ranges"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_Ymap_min
        '
        Me.NUD_Ymap_min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Ymap_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Ymap_min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Ymap_min.Location = New System.Drawing.Point(63, 72)
        Me.NUD_Ymap_min.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_Ymap_min.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NUD_Ymap_min.Name = "NUD_Ymap_min"
        Me.NUD_Ymap_min.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Ymap_min.TabIndex = 442
        Me.NUD_Ymap_min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label51.Location = New System.Drawing.Point(17, 48)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(41, 15)
        Me.Label51.TabIndex = 437
        Me.Label51.Text = "X map"
        '
        'NUD_Xmap_min
        '
        Me.NUD_Xmap_min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Xmap_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Xmap_min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Xmap_min.Location = New System.Drawing.Point(63, 46)
        Me.NUD_Xmap_min.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_Xmap_min.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NUD_Xmap_min.Name = "NUD_Xmap_min"
        Me.NUD_Xmap_min.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Xmap_min.TabIndex = 438
        Me.NUD_Xmap_min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label52.Location = New System.Drawing.Point(17, 73)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(41, 15)
        Me.Label52.TabIndex = 439
        Me.Label52.Text = "Y map"
        '
        'NUD_Xmap_max
        '
        Me.NUD_Xmap_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Xmap_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Xmap_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Xmap_max.Location = New System.Drawing.Point(129, 46)
        Me.NUD_Xmap_max.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_Xmap_max.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NUD_Xmap_max.Name = "NUD_Xmap_max"
        Me.NUD_Xmap_max.Size = New System.Drawing.Size(61, 20)
        Me.NUD_Xmap_max.TabIndex = 440
        Me.NUD_Xmap_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Xmap_max.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label53.Location = New System.Drawing.Point(77, 28)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(28, 15)
        Me.Label53.TabIndex = 441
        Me.Label53.Text = "Min"
        '
        'NUD_Xmap_stp
        '
        Me.NUD_Xmap_stp.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Xmap_stp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Xmap_stp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Xmap_stp.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_Xmap_stp.Location = New System.Drawing.Point(199, 46)
        Me.NUD_Xmap_stp.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_Xmap_stp.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NUD_Xmap_stp.Name = "NUD_Xmap_stp"
        Me.NUD_Xmap_stp.Size = New System.Drawing.Size(61, 20)
        Me.NUD_Xmap_stp.TabIndex = 440
        Me.NUD_Xmap_stp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Xmap_stp.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label54.Location = New System.Drawing.Point(207, 28)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(38, 15)
        Me.Label54.TabIndex = 445
        Me.Label54.Text = "Steps"
        '
        'NUD_Ymap_stp
        '
        Me.NUD_Ymap_stp.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Ymap_stp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Ymap_stp.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Ymap_stp.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_Ymap_stp.Location = New System.Drawing.Point(199, 72)
        Me.NUD_Ymap_stp.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_Ymap_stp.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NUD_Ymap_stp.Name = "NUD_Ymap_stp"
        Me.NUD_Ymap_stp.Size = New System.Drawing.Size(61, 20)
        Me.NUD_Ymap_stp.TabIndex = 444
        Me.NUD_Ymap_stp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Ymap_stp.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_Ymap_max
        '
        Me.NUD_Ymap_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Ymap_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Ymap_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Ymap_max.Location = New System.Drawing.Point(129, 72)
        Me.NUD_Ymap_max.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_Ymap_max.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NUD_Ymap_max.Name = "NUD_Ymap_max"
        Me.NUD_Ymap_max.Size = New System.Drawing.Size(61, 20)
        Me.NUD_Ymap_max.TabIndex = 444
        Me.NUD_Ymap_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Ymap_max.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label56.Location = New System.Drawing.Point(139, 28)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(31, 15)
        Me.Label56.TabIndex = 445
        Me.Label56.Text = "Max"
        '
        'btn_abort2
        '
        Me.btn_abort2.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_abort2.FlatAppearance.BorderSize = 0
        Me.btn_abort2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_abort2.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_abort2.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_abort2.Location = New System.Drawing.Point(670, 135)
        Me.btn_abort2.Name = "btn_abort2"
        Me.btn_abort2.Size = New System.Drawing.Size(76, 35)
        Me.btn_abort2.TabIndex = 518
        Me.btn_abort2.Text = "Abort"
        Me.btn_abort2.UseVisualStyleBackColor = False
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label24.Location = New System.Drawing.Point(364, 565)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(664, 26)
        Me.Label24.TabIndex = 519
        Me.Label24.Text = "-"
        '
        'Panel_res_calib
        '
        Me.Panel_res_calib.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_res_calib.Controls.Add(Me.lbl_totalprog)
        Me.Panel_res_calib.Controls.Add(Me.Label49)
        Me.Panel_res_calib.Controls.Add(Me.lbl_dd_sol)
        Me.Panel_res_calib.Controls.Add(Me.lbl_pcy_sol)
        Me.Panel_res_calib.Controls.Add(Me.lbl_pcx_sol)
        Me.Panel_res_calib.Controls.Add(Me.Label29)
        Me.Panel_res_calib.Controls.Add(Me.lbl_solution_calib)
        Me.Panel_res_calib.Controls.Add(Me.Label_DD)
        Me.Panel_res_calib.Controls.Add(Me.Chart1)
        Me.Panel_res_calib.Controls.Add(Me.Label_pcY)
        Me.Panel_res_calib.Controls.Add(Me.Label_pcX)
        Me.Panel_res_calib.Location = New System.Drawing.Point(752, 176)
        Me.Panel_res_calib.Name = "Panel_res_calib"
        Me.Panel_res_calib.Size = New System.Drawing.Size(284, 386)
        Me.Panel_res_calib.TabIndex = 517
        Me.Panel_res_calib.Visible = False
        '
        'lbl_totalprog
        '
        Me.lbl_totalprog.AutoSize = True
        Me.lbl_totalprog.BackColor = System.Drawing.Color.Transparent
        Me.lbl_totalprog.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_totalprog.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_totalprog.Location = New System.Drawing.Point(84, 357)
        Me.lbl_totalprog.Name = "lbl_totalprog"
        Me.lbl_totalprog.Size = New System.Drawing.Size(59, 18)
        Me.lbl_totalprog.TabIndex = 450
        Me.lbl_totalprog.Text = "Solution"
        Me.lbl_totalprog.Visible = False
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label49.Location = New System.Drawing.Point(48, 230)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(55, 18)
        Me.Label49.TabIndex = 454
        Me.Label49.Text = "Current"
        '
        'lbl_dd_sol
        '
        Me.lbl_dd_sol.AutoSize = True
        Me.lbl_dd_sol.BackColor = System.Drawing.Color.Transparent
        Me.lbl_dd_sol.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_dd_sol.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_dd_sol.Location = New System.Drawing.Point(167, 318)
        Me.lbl_dd_sol.Name = "lbl_dd_sol"
        Me.lbl_dd_sol.Size = New System.Drawing.Size(42, 18)
        Me.lbl_dd_sol.TabIndex = 451
        Me.lbl_dd_sol.Text = "DD  ="
        '
        'lbl_pcy_sol
        '
        Me.lbl_pcy_sol.AutoSize = True
        Me.lbl_pcy_sol.BackColor = System.Drawing.Color.Transparent
        Me.lbl_pcy_sol.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_pcy_sol.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_pcy_sol.Location = New System.Drawing.Point(159, 291)
        Me.lbl_pcy_sol.Name = "lbl_pcy_sol"
        Me.lbl_pcy_sol.Size = New System.Drawing.Size(50, 18)
        Me.lbl_pcy_sol.TabIndex = 452
        Me.lbl_pcy_sol.Text = "PC. Y ="
        '
        'lbl_pcx_sol
        '
        Me.lbl_pcx_sol.AutoSize = True
        Me.lbl_pcx_sol.BackColor = System.Drawing.Color.Transparent
        Me.lbl_pcx_sol.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_pcx_sol.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_pcx_sol.Location = New System.Drawing.Point(159, 265)
        Me.lbl_pcx_sol.Name = "lbl_pcx_sol"
        Me.lbl_pcx_sol.Size = New System.Drawing.Size(53, 18)
        Me.lbl_pcx_sol.TabIndex = 453
        Me.lbl_pcx_sol.Text = "PC. X = "
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label29.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label29.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label29.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label29.Location = New System.Drawing.Point(0, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(282, 19)
        Me.Label29.TabIndex = 42
        Me.Label29.Text = "Results"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_solution_calib
        '
        Me.lbl_solution_calib.AutoSize = True
        Me.lbl_solution_calib.BackColor = System.Drawing.Color.Transparent
        Me.lbl_solution_calib.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_solution_calib.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_solution_calib.Location = New System.Drawing.Point(182, 230)
        Me.lbl_solution_calib.Name = "lbl_solution_calib"
        Me.lbl_solution_calib.Size = New System.Drawing.Size(59, 18)
        Me.lbl_solution_calib.TabIndex = 449
        Me.lbl_solution_calib.Text = "Solution"
        '
        'Label_DD
        '
        Me.Label_DD.AutoSize = True
        Me.Label_DD.BackColor = System.Drawing.Color.Transparent
        Me.Label_DD.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_DD.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label_DD.Location = New System.Drawing.Point(41, 318)
        Me.Label_DD.Name = "Label_DD"
        Me.Label_DD.Size = New System.Drawing.Size(42, 18)
        Me.Label_DD.TabIndex = 449
        Me.Label_DD.Text = "DD  ="
        '
        'Chart1
        '
        Me.Chart1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        ChartArea1.AxisX.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartArea1.AxisX.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.MajorGrid.Enabled = False
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea1.AxisX.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartArea1.AxisY.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.MajorGrid.Enabled = False
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.MajorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.MinorGrid.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.MinorTickMark.LineColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.LabelStyle.ForeColor = System.Drawing.Color.DodgerBlue
        ChartArea1.AxisY2.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea1.AxisY2.MajorGrid.Enabled = False
        ChartArea1.AxisY2.MajorGrid.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea1.AxisY2.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea1.AxisY2.MajorTickMark.LineColor = System.Drawing.Color.DodgerBlue
        ChartArea1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        ChartArea1.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Legend1.Enabled = False
        Legend1.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend1)
        Me.Chart1.Location = New System.Drawing.Point(4, 26)
        Me.Chart1.Name = "Chart1"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Size = New System.Drawing.Size(271, 196)
        Me.Chart1.TabIndex = 450
        Me.Chart1.Text = "Chart1"
        '
        'Label_pcY
        '
        Me.Label_pcY.AutoSize = True
        Me.Label_pcY.BackColor = System.Drawing.Color.Transparent
        Me.Label_pcY.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_pcY.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label_pcY.Location = New System.Drawing.Point(33, 291)
        Me.Label_pcY.Name = "Label_pcY"
        Me.Label_pcY.Size = New System.Drawing.Size(50, 18)
        Me.Label_pcY.TabIndex = 449
        Me.Label_pcY.Text = "PC. Y ="
        '
        'Label_pcX
        '
        Me.Label_pcX.AutoSize = True
        Me.Label_pcX.BackColor = System.Drawing.Color.Transparent
        Me.Label_pcX.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_pcX.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label_pcX.Location = New System.Drawing.Point(33, 265)
        Me.Label_pcX.Name = "Label_pcX"
        Me.Label_pcX.Size = New System.Drawing.Size(53, 18)
        Me.Label_pcX.TabIndex = 449
        Me.Label_pcX.Text = "PC. X = "
        '
        'Panel11
        '
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.Label22)
        Me.Panel11.Controls.Add(Me.NUD_PCY_Min)
        Me.Panel11.Controls.Add(Me.Label5)
        Me.Panel11.Controls.Add(Me.NUD_PCX_Min)
        Me.Panel11.Controls.Add(Me.Label1)
        Me.Panel11.Controls.Add(Me.NUD_DD_Step)
        Me.Panel11.Controls.Add(Me.NUD_PCX_Max)
        Me.Panel11.Controls.Add(Me.NUD_DD_Max)
        Me.Panel11.Controls.Add(Me.Label8)
        Me.Panel11.Controls.Add(Me.NUD_DD_Min)
        Me.Panel11.Controls.Add(Me.NUD_PCX_step)
        Me.Panel11.Controls.Add(Me.Label9)
        Me.Panel11.Controls.Add(Me.Label7)
        Me.Panel11.Controls.Add(Me.NUD_PCY_step)
        Me.Panel11.Controls.Add(Me.NUD_PCY_Max)
        Me.Panel11.Controls.Add(Me.Label12)
        Me.Panel11.Location = New System.Drawing.Point(364, 4)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(382, 128)
        Me.Panel11.TabIndex = 516
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label22.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label22.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label22.Location = New System.Drawing.Point(0, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(380, 19)
        Me.Label22.TabIndex = 42
        Me.Label22.Text = "Calibration Ranges"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_PCY_Min
        '
        Me.NUD_PCY_Min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_PCY_Min.DecimalPlaces = 2
        Me.NUD_PCY_Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_PCY_Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_PCY_Min.Location = New System.Drawing.Point(99, 68)
        Me.NUD_PCY_Min.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_PCY_Min.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NUD_PCY_Min.Name = "NUD_PCY_Min"
        Me.NUD_PCY_Min.Size = New System.Drawing.Size(60, 20)
        Me.NUD_PCY_Min.TabIndex = 442
        Me.NUD_PCY_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(57, 44)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(34, 15)
        Me.Label5.TabIndex = 437
        Me.Label5.Text = "PC. X"
        '
        'NUD_PCX_Min
        '
        Me.NUD_PCX_Min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_PCX_Min.DecimalPlaces = 2
        Me.NUD_PCX_Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_PCX_Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_PCX_Min.Location = New System.Drawing.Point(99, 42)
        Me.NUD_PCX_Min.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_PCX_Min.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NUD_PCX_Min.Name = "NUD_PCX_Min"
        Me.NUD_PCX_Min.Size = New System.Drawing.Size(60, 20)
        Me.NUD_PCX_Min.TabIndex = 438
        Me.NUD_PCX_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(57, 69)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(34, 15)
        Me.Label1.TabIndex = 439
        Me.Label1.Text = "PC. Y"
        '
        'NUD_DD_Step
        '
        Me.NUD_DD_Step.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_DD_Step.DecimalPlaces = 2
        Me.NUD_DD_Step.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_DD_Step.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_DD_Step.Increment = New Decimal(New Integer() {25, 0, 0, 131072})
        Me.NUD_DD_Step.Location = New System.Drawing.Point(235, 94)
        Me.NUD_DD_Step.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_DD_Step.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NUD_DD_Step.Name = "NUD_DD_Step"
        Me.NUD_DD_Step.Size = New System.Drawing.Size(61, 20)
        Me.NUD_DD_Step.TabIndex = 448
        Me.NUD_DD_Step.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_DD_Step.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'NUD_PCX_Max
        '
        Me.NUD_PCX_Max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_PCX_Max.DecimalPlaces = 2
        Me.NUD_PCX_Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_PCX_Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_PCX_Max.Location = New System.Drawing.Point(165, 42)
        Me.NUD_PCX_Max.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_PCX_Max.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NUD_PCX_Max.Name = "NUD_PCX_Max"
        Me.NUD_PCX_Max.Size = New System.Drawing.Size(61, 20)
        Me.NUD_PCX_Max.TabIndex = 440
        Me.NUD_PCX_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_PCX_Max.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'NUD_DD_Max
        '
        Me.NUD_DD_Max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_DD_Max.DecimalPlaces = 2
        Me.NUD_DD_Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_DD_Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_DD_Max.Location = New System.Drawing.Point(165, 94)
        Me.NUD_DD_Max.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_DD_Max.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NUD_DD_Max.Name = "NUD_DD_Max"
        Me.NUD_DD_Max.Size = New System.Drawing.Size(61, 20)
        Me.NUD_DD_Max.TabIndex = 448
        Me.NUD_DD_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_DD_Max.Value = New Decimal(New Integer() {14, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Location = New System.Drawing.Point(113, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(28, 15)
        Me.Label8.TabIndex = 441
        Me.Label8.Text = "Min"
        '
        'NUD_DD_Min
        '
        Me.NUD_DD_Min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_DD_Min.DecimalPlaces = 2
        Me.NUD_DD_Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_DD_Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_DD_Min.Location = New System.Drawing.Point(99, 94)
        Me.NUD_DD_Min.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_DD_Min.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NUD_DD_Min.Name = "NUD_DD_Min"
        Me.NUD_DD_Min.Size = New System.Drawing.Size(60, 20)
        Me.NUD_DD_Min.TabIndex = 446
        Me.NUD_DD_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_DD_Min.Value = New Decimal(New Integer() {11, 0, 0, 0})
        '
        'NUD_PCX_step
        '
        Me.NUD_PCX_step.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_PCX_step.DecimalPlaces = 2
        Me.NUD_PCX_step.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_PCX_step.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_PCX_step.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_PCX_step.Location = New System.Drawing.Point(235, 42)
        Me.NUD_PCX_step.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_PCX_step.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NUD_PCX_step.Name = "NUD_PCX_step"
        Me.NUD_PCX_step.Size = New System.Drawing.Size(61, 20)
        Me.NUD_PCX_step.TabIndex = 440
        Me.NUD_PCX_step.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_PCX_step.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label9.Location = New System.Drawing.Point(243, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(38, 15)
        Me.Label9.TabIndex = 445
        Me.Label9.Text = "Steps"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Location = New System.Drawing.Point(66, 94)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(23, 15)
        Me.Label7.TabIndex = 443
        Me.Label7.Text = "DD"
        '
        'NUD_PCY_step
        '
        Me.NUD_PCY_step.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_PCY_step.DecimalPlaces = 2
        Me.NUD_PCY_step.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_PCY_step.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_PCY_step.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_PCY_step.Location = New System.Drawing.Point(235, 68)
        Me.NUD_PCY_step.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_PCY_step.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NUD_PCY_step.Name = "NUD_PCY_step"
        Me.NUD_PCY_step.Size = New System.Drawing.Size(61, 20)
        Me.NUD_PCY_step.TabIndex = 444
        Me.NUD_PCY_step.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_PCY_step.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_PCY_Max
        '
        Me.NUD_PCY_Max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_PCY_Max.DecimalPlaces = 2
        Me.NUD_PCY_Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_PCY_Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_PCY_Max.Location = New System.Drawing.Point(165, 68)
        Me.NUD_PCY_Max.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_PCY_Max.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NUD_PCY_Max.Name = "NUD_PCY_Max"
        Me.NUD_PCY_Max.Size = New System.Drawing.Size(61, 20)
        Me.NUD_PCY_Max.TabIndex = 444
        Me.NUD_PCY_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_PCY_Max.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.Location = New System.Drawing.Point(175, 24)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(31, 15)
        Me.Label12.TabIndex = 445
        Me.Label12.Text = "Max"
        '
        'Btn_Load_Pattern_Calib
        '
        Me.Btn_Load_Pattern_Calib.BackColor = System.Drawing.Color.GreenYellow
        Me.Btn_Load_Pattern_Calib.FlatAppearance.BorderSize = 0
        Me.Btn_Load_Pattern_Calib.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Load_Pattern_Calib.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Load_Pattern_Calib.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_Load_Pattern_Calib.Location = New System.Drawing.Point(533, 135)
        Me.Btn_Load_Pattern_Calib.Name = "Btn_Load_Pattern_Calib"
        Me.Btn_Load_Pattern_Calib.Size = New System.Drawing.Size(131, 35)
        Me.Btn_Load_Pattern_Calib.TabIndex = 515
        Me.Btn_Load_Pattern_Calib.Text = "3 - Calibration"
        Me.Btn_Load_Pattern_Calib.UseVisualStyleBackColor = False
        '
        'Nud_Num_Pattern_Calib
        '
        Me.Nud_Num_Pattern_Calib.BackColor = System.Drawing.Color.DodgerBlue
        Me.Nud_Num_Pattern_Calib.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Nud_Num_Pattern_Calib.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Nud_Num_Pattern_Calib.Location = New System.Drawing.Point(481, 144)
        Me.Nud_Num_Pattern_Calib.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.Nud_Num_Pattern_Calib.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Nud_Num_Pattern_Calib.Name = "Nud_Num_Pattern_Calib"
        Me.Nud_Num_Pattern_Calib.Size = New System.Drawing.Size(47, 20)
        Me.Nud_Num_Pattern_Calib.TabIndex = 514
        Me.Nud_Num_Pattern_Calib.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Nud_Num_Pattern_Calib.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label3.Location = New System.Drawing.Point(361, 146)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(117, 15)
        Me.Label3.TabIndex = 513
        Me.Label3.Text = "Calibration pattern :"
        '
        'Panel10
        '
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.Label21)
        Me.Panel10.Controls.Add(Me.PB_calibration_map)
        Me.Panel10.Location = New System.Drawing.Point(3, 3)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(355, 588)
        Me.Panel10.TabIndex = 453
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label21.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label21.Location = New System.Drawing.Point(0, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(353, 19)
        Me.Label21.TabIndex = 42
        Me.Label21.Text = "Acquisition Area"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PB_calibration_map
        '
        Me.PB_calibration_map.BackColor = System.Drawing.Color.Transparent
        Me.PB_calibration_map.Location = New System.Drawing.Point(3, 22)
        Me.PB_calibration_map.Name = "PB_calibration_map"
        Me.PB_calibration_map.Size = New System.Drawing.Size(347, 561)
        Me.PB_calibration_map.TabIndex = 330
        Me.PB_calibration_map.TabStop = False
        '
        'PB_Pattern_Calib
        '
        Me.PB_Pattern_Calib.BackColor = System.Drawing.Color.Transparent
        Me.PB_Pattern_Calib.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PB_Pattern_Calib.Location = New System.Drawing.Point(360, 176)
        Me.PB_Pattern_Calib.Name = "PB_Pattern_Calib"
        Me.PB_Pattern_Calib.Size = New System.Drawing.Size(386, 386)
        Me.PB_Pattern_Calib.TabIndex = 512
        Me.PB_Pattern_Calib.TabStop = False
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TabPage4.Controls.Add(Me.PB_Carto)
        Me.TabPage4.Controls.Add(Me.CB_torvatro_kiku_file)
        Me.TabPage4.Controls.Add(Me.Label27)
        Me.TabPage4.Controls.Add(Me.Panel12)
        Me.TabPage4.Controls.Add(Me.lbl_mapsize)
        Me.TabPage4.Controls.Add(Me.lbl_indexation_rate)
        Me.TabPage4.Controls.Add(Me.NUD_DD)
        Me.TabPage4.Controls.Add(Me.Label10)
        Me.TabPage4.Controls.Add(Me.Label6)
        Me.TabPage4.Controls.Add(Me.NUD_PC_Y)
        Me.TabPage4.Controls.Add(Me.Label11)
        Me.TabPage4.Controls.Add(Me.Label25)
        Me.TabPage4.Controls.Add(Me.NUD_PC_X)
        Me.TabPage4.Controls.Add(Me.Label26)
        Me.TabPage4.Controls.Add(Me.btn_advanced)
        Me.TabPage4.Controls.Add(Me.btn_abort)
        Me.TabPage4.Controls.Add(Me.Button1)
        Me.TabPage4.Controls.Add(Me.NUD_Nb_bande)
        Me.TabPage4.Controls.Add(Me.Label15)
        Me.TabPage4.Controls.Add(Me.PB_MAD)
        Me.TabPage4.Controls.Add(Me.PB_BC)
        Me.TabPage4.Controls.Add(Me.PB_phase_map)
        Me.TabPage4.Location = New System.Drawing.Point(140, 4)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(1040, 604)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "4 - Indexation"
        '
        'PB_Carto
        '
        Me.PB_Carto.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.PB_Carto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PB_Carto.Location = New System.Drawing.Point(7, 45)
        Me.PB_Carto.Margin = New System.Windows.Forms.Padding(0)
        Me.PB_Carto.Name = "PB_Carto"
        Me.PB_Carto.Size = New System.Drawing.Size(642, 526)
        Me.PB_Carto.TabIndex = 494
        Me.PB_Carto.TabStop = False
        '
        'CB_torvatro_kiku_file
        '
        Me.CB_torvatro_kiku_file.AutoSize = True
        Me.CB_torvatro_kiku_file.Checked = True
        Me.CB_torvatro_kiku_file.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_torvatro_kiku_file.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_torvatro_kiku_file.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_torvatro_kiku_file.Location = New System.Drawing.Point(663, 45)
        Me.CB_torvatro_kiku_file.Name = "CB_torvatro_kiku_file"
        Me.CB_torvatro_kiku_file.Size = New System.Drawing.Size(182, 20)
        Me.CB_torvatro_kiku_file.TabIndex = 493
        Me.CB_torvatro_kiku_file.Text = "Include pattern in result file"
        Me.CB_torvatro_kiku_file.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label27.Location = New System.Drawing.Point(362, 18)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(168, 15)
        Me.Label27.TabIndex = 467
        Me.Label27.Text = "Sample to Detector distance:"
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.Label2)
        Me.Panel12.Controls.Add(Me.RB_IPF_Z)
        Me.Panel12.Controls.Add(Me.RB_IPF_Y)
        Me.Panel12.Controls.Add(Me.RB_IPF_X)
        Me.Panel12.Location = New System.Drawing.Point(7, 575)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(173, 24)
        Me.Panel12.TabIndex = 482
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(7, 3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 18)
        Me.Label2.TabIndex = 458
        Me.Label2.Text = "I.P.F."
        '
        'RB_IPF_Z
        '
        Me.RB_IPF_Z.AutoSize = True
        Me.RB_IPF_Z.Checked = True
        Me.RB_IPF_Z.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_IPF_Z.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_IPF_Z.Location = New System.Drawing.Point(129, 3)
        Me.RB_IPF_Z.Name = "RB_IPF_Z"
        Me.RB_IPF_Z.Size = New System.Drawing.Size(32, 19)
        Me.RB_IPF_Z.TabIndex = 457
        Me.RB_IPF_Z.TabStop = True
        Me.RB_IPF_Z.Text = "Z"
        Me.RB_IPF_Z.UseVisualStyleBackColor = True
        '
        'RB_IPF_Y
        '
        Me.RB_IPF_Y.AutoSize = True
        Me.RB_IPF_Y.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_IPF_Y.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_IPF_Y.Location = New System.Drawing.Point(91, 3)
        Me.RB_IPF_Y.Name = "RB_IPF_Y"
        Me.RB_IPF_Y.Size = New System.Drawing.Size(32, 19)
        Me.RB_IPF_Y.TabIndex = 457
        Me.RB_IPF_Y.Text = "Y"
        Me.RB_IPF_Y.UseVisualStyleBackColor = True
        '
        'RB_IPF_X
        '
        Me.RB_IPF_X.AutoSize = True
        Me.RB_IPF_X.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_IPF_X.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_IPF_X.Location = New System.Drawing.Point(52, 3)
        Me.RB_IPF_X.Name = "RB_IPF_X"
        Me.RB_IPF_X.Size = New System.Drawing.Size(33, 19)
        Me.RB_IPF_X.TabIndex = 457
        Me.RB_IPF_X.Text = "X"
        Me.RB_IPF_X.UseVisualStyleBackColor = True
        '
        'lbl_mapsize
        '
        Me.lbl_mapsize.BackColor = System.Drawing.Color.Transparent
        Me.lbl_mapsize.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_mapsize.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_mapsize.Location = New System.Drawing.Point(186, 578)
        Me.lbl_mapsize.Name = "lbl_mapsize"
        Me.lbl_mapsize.Size = New System.Drawing.Size(420, 19)
        Me.lbl_mapsize.TabIndex = 481
        Me.lbl_mapsize.Text = "Map Size : 500 x 500 px | 500 x 500 µm"
        '
        'lbl_indexation_rate
        '
        Me.lbl_indexation_rate.BackColor = System.Drawing.Color.Transparent
        Me.lbl_indexation_rate.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_indexation_rate.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_indexation_rate.Location = New System.Drawing.Point(659, 576)
        Me.lbl_indexation_rate.Name = "lbl_indexation_rate"
        Me.lbl_indexation_rate.Size = New System.Drawing.Size(375, 19)
        Me.lbl_indexation_rate.TabIndex = 480
        Me.lbl_indexation_rate.Text = "Indexation Rate :"
        Me.lbl_indexation_rate.Visible = False
        '
        'NUD_DD
        '
        Me.NUD_DD.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_DD.DecimalPlaces = 2
        Me.NUD_DD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_DD.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_DD.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_DD.Location = New System.Drawing.Point(533, 16)
        Me.NUD_DD.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_DD.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_DD.Name = "NUD_DD"
        Me.NUD_DD.Size = New System.Drawing.Size(73, 20)
        Me.NUD_DD.TabIndex = 466
        Me.NUD_DD.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_DD.Value = New Decimal(New Integer() {165, 0, 0, 65536})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(663, 408)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(69, 15)
        Me.Label10.TabIndex = 479
        Me.Label10.Text = "Band Slope"
        Me.Label10.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(663, 243)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(85, 15)
        Me.Label6.TabIndex = 478
        Me.Label6.Text = "Band Contrast"
        Me.Label6.Visible = False
        '
        'NUD_PC_Y
        '
        Me.NUD_PC_Y.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_PC_Y.DecimalPlaces = 2
        Me.NUD_PC_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_PC_Y.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_PC_Y.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_PC_Y.Location = New System.Drawing.Point(287, 16)
        Me.NUD_PC_Y.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_PC_Y.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_PC_Y.Name = "NUD_PC_Y"
        Me.NUD_PC_Y.Size = New System.Drawing.Size(61, 20)
        Me.NUD_PC_Y.TabIndex = 465
        Me.NUD_PC_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_PC_Y.Value = New Decimal(New Integer() {42, 0, 0, 0})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label11.Location = New System.Drawing.Point(663, 76)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(44, 15)
        Me.Label11.TabIndex = 477
        Me.Label11.Text = "Phases"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label25.Location = New System.Drawing.Point(249, 18)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(37, 15)
        Me.Label25.TabIndex = 464
        Me.Label25.Text = "PC. Y:"
        '
        'NUD_PC_X
        '
        Me.NUD_PC_X.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_PC_X.DecimalPlaces = 2
        Me.NUD_PC_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_PC_X.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_PC_X.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_PC_X.Location = New System.Drawing.Point(181, 16)
        Me.NUD_PC_X.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_PC_X.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_PC_X.Name = "NUD_PC_X"
        Me.NUD_PC_X.Size = New System.Drawing.Size(60, 20)
        Me.NUD_PC_X.TabIndex = 463
        Me.NUD_PC_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_PC_X.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label26.Location = New System.Drawing.Point(141, 18)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(37, 15)
        Me.Label26.TabIndex = 462
        Me.Label26.Text = "PC. X:"
        '
        'btn_advanced
        '
        Me.btn_advanced.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_advanced.FlatAppearance.BorderSize = 0
        Me.btn_advanced.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_advanced.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold)
        Me.btn_advanced.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_advanced.Location = New System.Drawing.Point(902, 47)
        Me.btn_advanced.Name = "btn_advanced"
        Me.btn_advanced.Size = New System.Drawing.Size(132, 32)
        Me.btn_advanced.TabIndex = 474
        Me.btn_advanced.Text = "Advanced Options"
        Me.btn_advanced.UseVisualStyleBackColor = False
        Me.btn_advanced.Visible = False
        '
        'btn_abort
        '
        Me.btn_abort.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_abort.FlatAppearance.BorderSize = 0
        Me.btn_abort.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_abort.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_abort.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_abort.Location = New System.Drawing.Point(958, 7)
        Me.btn_abort.Name = "btn_abort"
        Me.btn_abort.Size = New System.Drawing.Size(76, 35)
        Me.btn_abort.TabIndex = 475
        Me.btn_abort.Text = "Abort"
        Me.btn_abort.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.GreenYellow
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Button1.Location = New System.Drawing.Point(663, 7)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(289, 35)
        Me.Button1.TabIndex = 476
        Me.Button1.Text = "4 - Index Map"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'NUD_Nb_bande
        '
        Me.NUD_Nb_bande.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Nb_bande.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Nb_bande.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Nb_bande.Location = New System.Drawing.Point(81, 16)
        Me.NUD_Nb_bande.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NUD_Nb_bande.Name = "NUD_Nb_bande"
        Me.NUD_Nb_bande.Size = New System.Drawing.Size(47, 20)
        Me.NUD_Nb_bande.TabIndex = 469
        Me.NUD_Nb_bande.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Nb_bande.Value = New Decimal(New Integer() {9, 0, 0, 0})
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label15.Location = New System.Drawing.Point(25, 18)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(53, 15)
        Me.Label15.TabIndex = 468
        Me.Label15.Text = "# Bands:"
        '
        'PB_MAD
        '
        Me.PB_MAD.BackColor = System.Drawing.Color.Transparent
        Me.PB_MAD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PB_MAD.Location = New System.Drawing.Point(663, 426)
        Me.PB_MAD.Name = "PB_MAD"
        Me.PB_MAD.Size = New System.Drawing.Size(371, 145)
        Me.PB_MAD.TabIndex = 473
        Me.PB_MAD.TabStop = False
        '
        'PB_BC
        '
        Me.PB_BC.BackColor = System.Drawing.Color.Transparent
        Me.PB_BC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PB_BC.Location = New System.Drawing.Point(663, 260)
        Me.PB_BC.Name = "PB_BC"
        Me.PB_BC.Size = New System.Drawing.Size(371, 145)
        Me.PB_BC.TabIndex = 472
        Me.PB_BC.TabStop = False
        '
        'PB_phase_map
        '
        Me.PB_phase_map.BackColor = System.Drawing.Color.Transparent
        Me.PB_phase_map.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PB_phase_map.Location = New System.Drawing.Point(663, 94)
        Me.PB_phase_map.Name = "PB_phase_map"
        Me.PB_phase_map.Size = New System.Drawing.Size(371, 145)
        Me.PB_phase_map.TabIndex = 471
        Me.PB_phase_map.TabStop = False
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TabPage5.Controls.Add(Me.Panel13)
        Me.TabPage5.Controls.Add(Me.Panel14)
        Me.TabPage5.Controls.Add(Me.Panel15)
        Me.TabPage5.Controls.Add(Me.Panel16)
        Me.TabPage5.Controls.Add(Me.Panel17)
        Me.TabPage5.Controls.Add(Me.Panel18)
        Me.TabPage5.Controls.Add(Me.Panel19)
        Me.TabPage5.Controls.Add(Me.Label_temps)
        Me.TabPage5.Controls.Add(Me.cb_show_all_results)
        Me.TabPage5.Location = New System.Drawing.Point(140, 4)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(1040, 604)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Advanced"
        '
        'Panel13
        '
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Controls.Add(Me.Label28)
        Me.Panel13.Controls.Add(Me.Label30)
        Me.Panel13.Controls.Add(Me.Nud_Numero_Kiku)
        Me.Panel13.Controls.Add(Me.test_indextation)
        Me.Panel13.Location = New System.Drawing.Point(318, 69)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(308, 77)
        Me.Panel13.TabIndex = 500
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label28.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label28.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label28.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label28.Location = New System.Drawing.Point(0, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(306, 19)
        Me.Label28.TabIndex = 42
        Me.Label28.Text = "Indexation Test"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label30.Location = New System.Drawing.Point(16, 37)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(62, 15)
        Me.Label30.TabIndex = 482
        Me.Label30.Text = "Kiku num."
        '
        'Nud_Numero_Kiku
        '
        Me.Nud_Numero_Kiku.BackColor = System.Drawing.Color.DodgerBlue
        Me.Nud_Numero_Kiku.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Nud_Numero_Kiku.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Nud_Numero_Kiku.Location = New System.Drawing.Point(84, 36)
        Me.Nud_Numero_Kiku.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.Nud_Numero_Kiku.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Nud_Numero_Kiku.Name = "Nud_Numero_Kiku"
        Me.Nud_Numero_Kiku.Size = New System.Drawing.Size(60, 20)
        Me.Nud_Numero_Kiku.TabIndex = 483
        Me.Nud_Numero_Kiku.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Nud_Numero_Kiku.Value = New Decimal(New Integer() {1182, 0, 0, 0})
        '
        'test_indextation
        '
        Me.test_indextation.BackColor = System.Drawing.Color.DodgerBlue
        Me.test_indextation.FlatAppearance.BorderSize = 0
        Me.test_indextation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.test_indextation.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold)
        Me.test_indextation.ForeColor = System.Drawing.Color.GhostWhite
        Me.test_indextation.Location = New System.Drawing.Point(166, 30)
        Me.test_indextation.Name = "test_indextation"
        Me.test_indextation.Size = New System.Drawing.Size(116, 35)
        Me.test_indextation.TabIndex = 481
        Me.test_indextation.Text = "test indextation"
        Me.test_indextation.UseVisualStyleBackColor = False
        '
        'Panel14
        '
        Me.Panel14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel14.Controls.Add(Me.Label31)
        Me.Panel14.Controls.Add(Me.Label32)
        Me.Panel14.Controls.Add(Me.Label33)
        Me.Panel14.Controls.Add(Me.Label34)
        Me.Panel14.Controls.Add(Me.Label35)
        Me.Panel14.Controls.Add(Me.NUD_Y_max)
        Me.Panel14.Controls.Add(Me.NUD_X_min)
        Me.Panel14.Controls.Add(Me.NUD_X_max)
        Me.Panel14.Controls.Add(Me.NUD_Y_min)
        Me.Panel14.Location = New System.Drawing.Point(631, 3)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(308, 87)
        Me.Panel14.TabIndex = 499
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label31.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label31.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label31.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label31.Location = New System.Drawing.Point(0, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(306, 19)
        Me.Label31.TabIndex = 42
        Me.Label31.Text = "Map Parameters"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label32.Location = New System.Drawing.Point(164, 54)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(41, 15)
        Me.Label32.TabIndex = 482
        Me.Label32.Text = "Y max"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label33.Location = New System.Drawing.Point(164, 33)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(41, 15)
        Me.Label33.TabIndex = 482
        Me.Label33.Text = "X max"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label34.Location = New System.Drawing.Point(32, 54)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(38, 15)
        Me.Label34.TabIndex = 482
        Me.Label34.Text = "Y min"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label35.Location = New System.Drawing.Point(28, 33)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(38, 15)
        Me.Label35.TabIndex = 482
        Me.Label35.Text = "X min"
        '
        'NUD_Y_max
        '
        Me.NUD_Y_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Y_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Y_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Y_max.Location = New System.Drawing.Point(212, 54)
        Me.NUD_Y_max.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Y_max.Name = "NUD_Y_max"
        Me.NUD_Y_max.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Y_max.TabIndex = 465
        Me.NUD_Y_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Y_max.Value = New Decimal(New Integer() {128, 0, 0, 0})
        '
        'NUD_X_min
        '
        Me.NUD_X_min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_X_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_X_min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_X_min.Location = New System.Drawing.Point(75, 32)
        Me.NUD_X_min.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_X_min.Name = "NUD_X_min"
        Me.NUD_X_min.Size = New System.Drawing.Size(60, 20)
        Me.NUD_X_min.TabIndex = 462
        Me.NUD_X_min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_X_min.Value = New Decimal(New Integer() {128, 0, 0, 0})
        '
        'NUD_X_max
        '
        Me.NUD_X_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_X_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_X_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_X_max.Location = New System.Drawing.Point(212, 32)
        Me.NUD_X_max.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_X_max.Name = "NUD_X_max"
        Me.NUD_X_max.Size = New System.Drawing.Size(60, 20)
        Me.NUD_X_max.TabIndex = 463
        Me.NUD_X_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_X_max.Value = New Decimal(New Integer() {128, 0, 0, 0})
        '
        'NUD_Y_min
        '
        Me.NUD_Y_min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Y_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Y_min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Y_min.Location = New System.Drawing.Point(75, 55)
        Me.NUD_Y_min.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Y_min.Name = "NUD_Y_min"
        Me.NUD_Y_min.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Y_min.TabIndex = 464
        Me.NUD_Y_min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Y_min.Value = New Decimal(New Integer() {128, 0, 0, 0})
        '
        'Panel15
        '
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Controls.Add(Me.Label36)
        Me.Panel15.Controls.Add(Me.NUD_Nb_Bande_Lim)
        Me.Panel15.Controls.Add(Me.Label37)
        Me.Panel15.Controls.Add(Me.NUD_Seuil_Rho)
        Me.Panel15.Controls.Add(Me.Label38)
        Me.Panel15.Controls.Add(Me.NUD_Ang_Seuil)
        Me.Panel15.Controls.Add(Me.Label39)
        Me.Panel15.Controls.Add(Me.Label40)
        Me.Panel15.Controls.Add(Me.NUD_Seuil_Theta)
        Me.Panel15.Location = New System.Drawing.Point(6, 2)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(308, 144)
        Me.Panel15.TabIndex = 498
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label36.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label36.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label36.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label36.Location = New System.Drawing.Point(0, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(306, 19)
        Me.Label36.TabIndex = 42
        Me.Label36.Text = "Indexation Parameters"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_Nb_Bande_Lim
        '
        Me.NUD_Nb_Bande_Lim.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Nb_Bande_Lim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Nb_Bande_Lim.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Nb_Bande_Lim.Location = New System.Drawing.Point(215, 30)
        Me.NUD_Nb_Bande_Lim.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NUD_Nb_Bande_Lim.Name = "NUD_Nb_Bande_Lim"
        Me.NUD_Nb_Bande_Lim.Size = New System.Drawing.Size(76, 20)
        Me.NUD_Nb_Bande_Lim.TabIndex = 472
        Me.NUD_Nb_Bande_Lim.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Nb_Bande_Lim.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label37.Location = New System.Drawing.Point(63, 32)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(141, 15)
        Me.Label37.TabIndex = 466
        Me.Label37.Text = "Nb of Band min to index"
        '
        'NUD_Seuil_Rho
        '
        Me.NUD_Seuil_Rho.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Seuil_Rho.DecimalPlaces = 3
        Me.NUD_Seuil_Rho.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Seuil_Rho.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Seuil_Rho.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_Seuil_Rho.Location = New System.Drawing.Point(215, 84)
        Me.NUD_Seuil_Rho.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NUD_Seuil_Rho.Minimum = New Decimal(New Integer() {255, 0, 0, -2147483648})
        Me.NUD_Seuil_Rho.Name = "NUD_Seuil_Rho"
        Me.NUD_Seuil_Rho.Size = New System.Drawing.Size(76, 20)
        Me.NUD_Seuil_Rho.TabIndex = 471
        Me.NUD_Seuil_Rho.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Seuil_Rho.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label38.Location = New System.Drawing.Point(4, 59)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(200, 15)
        Me.Label38.TabIndex = 466
        Me.Label38.Text = "Threshold Angle (°) for band triplet"
        '
        'NUD_Ang_Seuil
        '
        Me.NUD_Ang_Seuil.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Ang_Seuil.DecimalPlaces = 3
        Me.NUD_Ang_Seuil.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Ang_Seuil.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Ang_Seuil.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_Ang_Seuil.Location = New System.Drawing.Point(215, 57)
        Me.NUD_Ang_Seuil.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NUD_Ang_Seuil.Minimum = New Decimal(New Integer() {255, 0, 0, -2147483648})
        Me.NUD_Ang_Seuil.Name = "NUD_Ang_Seuil"
        Me.NUD_Ang_Seuil.Size = New System.Drawing.Size(76, 20)
        Me.NUD_Ang_Seuil.TabIndex = 467
        Me.NUD_Ang_Seuil.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Ang_Seuil.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label39.Location = New System.Drawing.Point(73, 86)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(131, 15)
        Me.Label39.TabIndex = 468
        Me.Label39.Text = "Threshold on Rho (px)"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label40.Location = New System.Drawing.Point(74, 113)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(130, 15)
        Me.Label40.TabIndex = 469
        Me.Label40.Text = "Threshold on Theta (°)"
        '
        'NUD_Seuil_Theta
        '
        Me.NUD_Seuil_Theta.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Seuil_Theta.DecimalPlaces = 3
        Me.NUD_Seuil_Theta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Seuil_Theta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Seuil_Theta.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_Seuil_Theta.Location = New System.Drawing.Point(215, 111)
        Me.NUD_Seuil_Theta.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NUD_Seuil_Theta.Minimum = New Decimal(New Integer() {255, 0, 0, -2147483648})
        Me.NUD_Seuil_Theta.Name = "NUD_Seuil_Theta"
        Me.NUD_Seuil_Theta.Size = New System.Drawing.Size(76, 20)
        Me.NUD_Seuil_Theta.TabIndex = 470
        Me.NUD_Seuil_Theta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Seuil_Theta.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Panel16
        '
        Me.Panel16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel16.Controls.Add(Me.Label41)
        Me.Panel16.Controls.Add(Me.Label42)
        Me.Panel16.Controls.Add(Me.Label43)
        Me.Panel16.Controls.Add(Me.nud_step_rho)
        Me.Panel16.Controls.Add(Me.nud_step_theta)
        Me.Panel16.Location = New System.Drawing.Point(318, 2)
        Me.Panel16.Name = "Panel16"
        Me.Panel16.Size = New System.Drawing.Size(308, 61)
        Me.Panel16.TabIndex = 497
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label41.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label41.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label41.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label41.Location = New System.Drawing.Point(0, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(306, 19)
        Me.Label41.TabIndex = 42
        Me.Label41.Text = "Radon Parameters"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label42.Location = New System.Drawing.Point(20, 31)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(64, 15)
        Me.Label42.TabIndex = 459
        Me.Label42.Text = "step theta"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label43.Location = New System.Drawing.Point(163, 32)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(53, 15)
        Me.Label43.TabIndex = 457
        Me.Label43.Text = "step rho"
        '
        'nud_step_rho
        '
        Me.nud_step_rho.BackColor = System.Drawing.Color.DodgerBlue
        Me.nud_step_rho.DecimalPlaces = 1
        Me.nud_step_rho.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.nud_step_rho.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.nud_step_rho.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_step_rho.Location = New System.Drawing.Point(220, 31)
        Me.nud_step_rho.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nud_step_rho.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.nud_step_rho.Name = "nud_step_rho"
        Me.nud_step_rho.Size = New System.Drawing.Size(60, 20)
        Me.nud_step_rho.TabIndex = 458
        Me.nud_step_rho.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nud_step_rho.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nud_step_theta
        '
        Me.nud_step_theta.BackColor = System.Drawing.Color.DodgerBlue
        Me.nud_step_theta.DecimalPlaces = 1
        Me.nud_step_theta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.nud_step_theta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.nud_step_theta.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_step_theta.Location = New System.Drawing.Point(90, 30)
        Me.nud_step_theta.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nud_step_theta.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.nud_step_theta.Name = "nud_step_theta"
        Me.nud_step_theta.Size = New System.Drawing.Size(60, 20)
        Me.nud_step_theta.TabIndex = 460
        Me.nud_step_theta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nud_step_theta.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Panel17
        '
        Me.Panel17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel17.Controls.Add(Me.Label44)
        Me.Panel17.Controls.Add(Me.Btn_Run)
        Me.Panel17.Controls.Add(Me.Btn_Test_DLL)
        Me.Panel17.Controls.Add(Me.Btn_Radon_Inv)
        Me.Panel17.Controls.Add(Me.Label45)
        Me.Panel17.Controls.Add(Me.Label46)
        Me.Panel17.Location = New System.Drawing.Point(684, 496)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(255, 95)
        Me.Panel17.TabIndex = 496
        Me.Panel17.Visible = False
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label44.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label44.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label44.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label44.Location = New System.Drawing.Point(0, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(253, 19)
        Me.Label44.TabIndex = 42
        Me.Label44.Text = "Patterns"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Btn_Run
        '
        Me.Btn_Run.Location = New System.Drawing.Point(4, 28)
        Me.Btn_Run.Name = "Btn_Run"
        Me.Btn_Run.Size = New System.Drawing.Size(96, 35)
        Me.Btn_Run.TabIndex = 456
        Me.Btn_Run.Text = "Run R"
        Me.Btn_Run.UseVisualStyleBackColor = True
        '
        'Btn_Test_DLL
        '
        Me.Btn_Test_DLL.Location = New System.Drawing.Point(106, 28)
        Me.Btn_Test_DLL.Name = "Btn_Test_DLL"
        Me.Btn_Test_DLL.Size = New System.Drawing.Size(96, 35)
        Me.Btn_Test_DLL.TabIndex = 473
        Me.Btn_Test_DLL.Text = "Test DLL"
        Me.Btn_Test_DLL.UseVisualStyleBackColor = True
        '
        'Btn_Radon_Inv
        '
        Me.Btn_Radon_Inv.Location = New System.Drawing.Point(43, 69)
        Me.Btn_Radon_Inv.Name = "Btn_Radon_Inv"
        Me.Btn_Radon_Inv.Size = New System.Drawing.Size(96, 35)
        Me.Btn_Radon_Inv.TabIndex = 474
        Me.Btn_Radon_Inv.Text = "Radon_Inv"
        Me.Btn_Radon_Inv.UseVisualStyleBackColor = True
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label45.Location = New System.Drawing.Point(218, 57)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(44, 19)
        Me.Label45.TabIndex = 476
        Me.Label45.Text = "PC_X"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label46.Location = New System.Drawing.Point(218, 86)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(44, 19)
        Me.Label46.TabIndex = 477
        Me.Label46.Text = "PC_X"
        '
        'Panel18
        '
        Me.Panel18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel18.Controls.Add(Me.Label47)
        Me.Panel18.Controls.Add(Me.PB_kiku_corr)
        Me.Panel18.Location = New System.Drawing.Point(6, 152)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(425, 446)
        Me.Panel18.TabIndex = 495
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label47.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label47.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label47.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label47.Location = New System.Drawing.Point(0, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(423, 19)
        Me.Label47.TabIndex = 42
        Me.Label47.Text = "Patterns"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PB_kiku_corr
        '
        Me.PB_kiku_corr.BackColor = System.Drawing.Color.Transparent
        Me.PB_kiku_corr.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PB_kiku_corr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_kiku_corr.Location = New System.Drawing.Point(3, 23)
        Me.PB_kiku_corr.Name = "PB_kiku_corr"
        Me.PB_kiku_corr.Size = New System.Drawing.Size(415, 415)
        Me.PB_kiku_corr.TabIndex = 484
        Me.PB_kiku_corr.TabStop = False
        '
        'Panel19
        '
        Me.Panel19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel19.Controls.Add(Me.Label48)
        Me.Panel19.Controls.Add(Me.PB_Hough_Filtre)
        Me.Panel19.Controls.Add(Me.PB_Hough)
        Me.Panel19.Controls.Add(Me.PB_Hough_Remove)
        Me.Panel19.Location = New System.Drawing.Point(437, 152)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(597, 348)
        Me.Panel19.TabIndex = 494
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label48.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label48.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label48.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label48.Location = New System.Drawing.Point(0, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(595, 19)
        Me.Label48.TabIndex = 42
        Me.Label48.Text = "Radon Transform"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PB_Hough_Filtre
        '
        Me.PB_Hough_Filtre.BackColor = System.Drawing.Color.Transparent
        Me.PB_Hough_Filtre.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PB_Hough_Filtre.Location = New System.Drawing.Point(4, 22)
        Me.PB_Hough_Filtre.Name = "PB_Hough_Filtre"
        Me.PB_Hough_Filtre.Size = New System.Drawing.Size(588, 148)
        Me.PB_Hough_Filtre.TabIndex = 478
        Me.PB_Hough_Filtre.TabStop = False
        '
        'PB_Hough
        '
        Me.PB_Hough.BackColor = System.Drawing.Color.Transparent
        Me.PB_Hough.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PB_Hough.Location = New System.Drawing.Point(4, 176)
        Me.PB_Hough.Name = "PB_Hough"
        Me.PB_Hough.Size = New System.Drawing.Size(588, 161)
        Me.PB_Hough.TabIndex = 479
        Me.PB_Hough.TabStop = False
        '
        'PB_Hough_Remove
        '
        Me.PB_Hough_Remove.BackColor = System.Drawing.Color.Transparent
        Me.PB_Hough_Remove.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PB_Hough_Remove.Location = New System.Drawing.Point(4, 343)
        Me.PB_Hough_Remove.Name = "PB_Hough_Remove"
        Me.PB_Hough_Remove.Size = New System.Drawing.Size(101, 33)
        Me.PB_Hough_Remove.TabIndex = 480
        Me.PB_Hough_Remove.TabStop = False
        '
        'Label_temps
        '
        Me.Label_temps.AutoSize = True
        Me.Label_temps.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_temps.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label_temps.Location = New System.Drawing.Point(639, 97)
        Me.Label_temps.Name = "Label_temps"
        Me.Label_temps.Size = New System.Drawing.Size(51, 19)
        Me.Label_temps.TabIndex = 493
        Me.Label_temps.Text = "Time : "
        '
        'cb_show_all_results
        '
        Me.cb_show_all_results.AutoSize = True
        Me.cb_show_all_results.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_show_all_results.ForeColor = System.Drawing.Color.DodgerBlue
        Me.cb_show_all_results.Location = New System.Drawing.Point(640, 119)
        Me.cb_show_all_results.Name = "cb_show_all_results"
        Me.cb_show_all_results.Size = New System.Drawing.Size(338, 22)
        Me.cb_show_all_results.TabIndex = 492
        Me.cb_show_all_results.Text = "Show Results (will slow down the computation)"
        Me.cb_show_all_results.UseVisualStyleBackColor = True
        '
        'IndexationHT
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1190, 701)
        Me.Controls.Add(Me.BraveVo_Indexation)
        Me.Controls.Add(Me.Panel_progressbar)
        Me.Controls.Add(Me.btn_resize)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1190, 701)
        Me.Name = "IndexationHT"
        Me.Text = "TORVATRO - Indexation"
        Me.Panel_progressbar.ResumeLayout(False)
        Me.Panel_progressbar.PerformLayout()
        Me.PanBgPGB.ResumeLayout(False)
        CType(Me.btn_resize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BraveVo_Indexation.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.PB_FSD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_bkg.ResumeLayout(False)
        CType(Me.PB_BdF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.NUD_seuil_fact_struct, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_D_hkl_limit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel9.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.Panel20.ResumeLayout(False)
        Me.Panel20.PerformLayout()
        CType(Me.NUD_Ymap_min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Xmap_min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Xmap_max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Xmap_stp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Ymap_stp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Ymap_max, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_res_calib.ResumeLayout(False)
        Me.Panel_res_calib.PerformLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        CType(Me.NUD_PCY_Min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_PCX_Min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_DD_Step, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_PCX_Max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_DD_Max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_DD_Min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_PCX_step, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_PCY_step, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_PCY_Max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nud_Num_Pattern_Calib, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel10.ResumeLayout(False)
        CType(Me.PB_calibration_map, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Pattern_Calib, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.PB_Carto, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        CType(Me.NUD_DD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_PC_Y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_PC_X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Nb_bande, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_MAD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_BC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_phase_map, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        CType(Me.Nud_Numero_Kiku, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        CType(Me.NUD_Y_max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_X_min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_X_max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Y_min, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        CType(Me.NUD_Nb_Bande_Lim, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Seuil_Rho, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Ang_Seuil, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Seuil_Theta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel16.ResumeLayout(False)
        Me.Panel16.PerformLayout()
        CType(Me.nud_step_rho, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_step_theta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        Me.Panel18.ResumeLayout(False)
        CType(Me.PB_kiku_corr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel19.ResumeLayout(False)
        CType(Me.PB_Hough_Filtre, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Hough, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Hough_Remove, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
