Partial Class FDDM_EVPFFT
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.PictureBox_torvatro = New System.Windows.Forms.PictureBox()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.CheckBox13 = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CheckBox14 = New System.Windows.Forms.CheckBox()
        Me.NUD_stress_ini_32 = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox15 = New System.Windows.Forms.CheckBox()
        Me.NUD_stress_ini_12 = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox16 = New System.Windows.Forms.CheckBox()
        Me.NUD_stress_ini_22 = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox17 = New System.Windows.Forms.CheckBox()
        Me.NUD_stress_ini_11 = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox18 = New System.Windows.Forms.CheckBox()
        Me.NUD_stress_ini_31 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_stress_ini_33 = New System.Windows.Forms.NumericUpDown()
        Me.OpenFileDialogPlasticity = New System.Windows.Forms.OpenFileDialog()
        Me.OpenFileDialogElasticity = New System.Windows.Forms.OpenFileDialog()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.lbl_nb_step = New System.Windows.Forms.Label()
        Me.RB_ctrl_33 = New System.Windows.Forms.RadioButton()
        Me.NUD_eqincr = New System.Windows.Forms.NumericUpDown()
        Me.RB_ctrl_11 = New System.Windows.Forms.RadioButton()
        Me.lbl_increment = New System.Windows.Forms.Label()
        Me.RB_ctrl_22 = New System.Windows.Forms.RadioButton()
        Me.NUD_number_of_timesteps = New System.Windows.Forms.NumericUpDown()
        Me.RB_ctrl_32 = New System.Windows.Forms.RadioButton()
        Me.RB_ctrl_VM = New System.Windows.Forms.RadioButton()
        Me.RB_ctrl_12 = New System.Windows.Forms.RadioButton()
        Me.RB_ctrl_31 = New System.Windows.Forms.RadioButton()
        Me.RB_ctrl_td = New System.Windows.Forms.RadioButton()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.CB_stress_23 = New System.Windows.Forms.CheckBox()
        Me.CB_stress_13 = New System.Windows.Forms.CheckBox()
        Me.NUD_stress_23 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_stress_13 = New System.Windows.Forms.NumericUpDown()
        Me.CB_stress_12 = New System.Windows.Forms.CheckBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.NUD_stress_12 = New System.Windows.Forms.NumericUpDown()
        Me.CB_stress_33 = New System.Windows.Forms.CheckBox()
        Me.NUD_stress_22 = New System.Windows.Forms.NumericUpDown()
        Me.CB_stress_22 = New System.Windows.Forms.CheckBox()
        Me.NUD_stress_11 = New System.Windows.Forms.NumericUpDown()
        Me.CB_stress_11 = New System.Windows.Forms.CheckBox()
        Me.NUD_stress_33 = New System.Windows.Forms.NumericUpDown()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CB_strain_21 = New System.Windows.Forms.CheckBox()
        Me.CB_strain_12 = New System.Windows.Forms.CheckBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.CB_strain_31 = New System.Windows.Forms.CheckBox()
        Me.CB_strain_13 = New System.Windows.Forms.CheckBox()
        Me.NUD_strain_23 = New System.Windows.Forms.NumericUpDown()
        Me.CB_strain_23 = New System.Windows.Forms.CheckBox()
        Me.NUD_strain_32 = New System.Windows.Forms.NumericUpDown()
        Me.CB_strain_32 = New System.Windows.Forms.CheckBox()
        Me.NUD_strain_21 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_strain_12 = New System.Windows.Forms.NumericUpDown()
        Me.CB_strain_33 = New System.Windows.Forms.CheckBox()
        Me.NUD_strain_22 = New System.Windows.Forms.NumericUpDown()
        Me.CB_strain_22 = New System.Windows.Forms.CheckBox()
        Me.NUD_strain_11 = New System.Windows.Forms.NumericUpDown()
        Me.CB_strain_11 = New System.Windows.Forms.CheckBox()
        Me.NUD_strain_31 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_strain_13 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_strain_33 = New System.Windows.Forms.NumericUpDown()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.NUD_courant_number = New System.Windows.Forms.NumericUpDown()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.NUD_epsMachine = New System.Windows.Forms.NumericUpDown()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.NUD_nbitermax = New System.Windows.Forms.NumericUpDown()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.NUD_err = New System.Windows.Forms.NumericUpDown()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.CB_Gaz_phase = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lbl_phase_name = New System.Windows.Forms.Label()
        Me.Label_lasym = New System.Windows.Forms.Label()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.NUD_thet1 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_shmod = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Burgers = New System.Windows.Forms.NumericUpDown()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.NUD_eta = New System.Windows.Forms.NumericUpDown()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.NUD_thet0 = New System.Windows.Forms.NumericUpDown()
        Me.Label95 = New System.Windows.Forms.Label()
        Me.Label93 = New System.Windows.Forms.Label()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.NUD_tau1x = New System.Windows.Forms.NumericUpDown()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.NUD_tau0xb = New System.Windows.Forms.NumericUpDown()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.NUD_gamma0 = New System.Windows.Forms.NumericUpDown()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.NUD_strainrate_sens = New System.Windows.Forms.NumericUpDown()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.btn_Add = New System.Windows.Forms.Button()
        Me.btn_load_plasticity = New System.Windows.Forms.Button()
        Me.btn_remove = New System.Windows.Forms.Button()
        Me.CB_isectwx = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.CB_Ideal = New System.Windows.Forms.ComboBox()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.nud_q4 = New System.Windows.Forms.NumericUpDown()
        Me.nud_q3 = New System.Windows.Forms.NumericUpDown()
        Me.nud_q2 = New System.Windows.Forms.NumericUpDown()
        Me.nud_q1 = New System.Windows.Forms.NumericUpDown()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.NUD_strength = New System.Windows.Forms.NumericUpDown()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Panel_mat_isotrope = New System.Windows.Forms.Panel()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.TB_YOUNG = New System.Windows.Forms.TextBox()
        Me.TB_Poisson = New System.Windows.Forms.TextBox()
        Me.btn_load_elasticity = New System.Windows.Forms.Button()
        Me.Panel_mat_anisotrope = New System.Windows.Forms.Panel()
        Me.CB_Material = New System.Windows.Forms.ComboBox()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.TB_vel13 = New System.Windows.Forms.TextBox()
        Me.TB_vel01 = New System.Windows.Forms.TextBox()
        Me.TB_vel21 = New System.Windows.Forms.TextBox()
        Me.TB_vel02 = New System.Windows.Forms.TextBox()
        Me.TB_vel20 = New System.Windows.Forms.TextBox()
        Me.TB_vel12 = New System.Windows.Forms.TextBox()
        Me.TB_vel22 = New System.Windows.Forms.TextBox()
        Me.TB_vel10 = New System.Windows.Forms.TextBox()
        Me.TB_vel00 = New System.Windows.Forms.TextBox()
        Me.TB_vel11 = New System.Windows.Forms.TextBox()
        Me.TB_vel03 = New System.Windows.Forms.TextBox()
        Me.TB_vel23 = New System.Windows.Forms.TextBox()
        Me.TB_vel31 = New System.Windows.Forms.TextBox()
        Me.TB_vel30 = New System.Windows.Forms.TextBox()
        Me.TB_vel32 = New System.Windows.Forms.TextBox()
        Me.TB_vel33 = New System.Windows.Forms.TextBox()
        Me.TB_vel04 = New System.Windows.Forms.TextBox()
        Me.TB_vel14 = New System.Windows.Forms.TextBox()
        Me.TB_vel24 = New System.Windows.Forms.TextBox()
        Me.TB_vel34 = New System.Windows.Forms.TextBox()
        Me.TB_vel05 = New System.Windows.Forms.TextBox()
        Me.TB_vel15 = New System.Windows.Forms.TextBox()
        Me.TB_vel25 = New System.Windows.Forms.TextBox()
        Me.TB_vel35 = New System.Windows.Forms.TextBox()
        Me.TB_vel41 = New System.Windows.Forms.TextBox()
        Me.TB_vel40 = New System.Windows.Forms.TextBox()
        Me.TB_vel42 = New System.Windows.Forms.TextBox()
        Me.TB_vel43 = New System.Windows.Forms.TextBox()
        Me.TB_vel44 = New System.Windows.Forms.TextBox()
        Me.TB_vel45 = New System.Windows.Forms.TextBox()
        Me.TB_vel51 = New System.Windows.Forms.TextBox()
        Me.TB_vel50 = New System.Windows.Forms.TextBox()
        Me.TB_vel52 = New System.Windows.Forms.TextBox()
        Me.TB_vel53 = New System.Windows.Forms.TextBox()
        Me.TB_vel54 = New System.Windows.Forms.TextBox()
        Me.TB_vel55 = New System.Windows.Forms.TextBox()
        Me.RB_mat_el_anisotrope = New System.Windows.Forms.RadioButton()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.RB_mat_el_isotrope = New System.Windows.Forms.RadioButton()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.TreeView_phase_list = New System.Windows.Forms.TreeView()
        Me.btn_apply_phase = New System.Windows.Forms.Button()
        Me.NUD_phase_material = New System.Windows.Forms.NumericUpDown()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.NUD_video_FPS = New System.Windows.Forms.NumericUpDown()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.btn_hollywood = New System.Windows.Forms.Button()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.RB_Video_rhoSDD = New System.Windows.Forms.RadioButton()
        Me.RB_Video_Energy = New System.Windows.Forms.RadioButton()
        Me.NUD_Video_omega_pl_i = New System.Windows.Forms.NumericUpDown()
        Me.RB_Video_Omega_PL = New System.Windows.Forms.RadioButton()
        Me.NUD_Video_omega_el_i = New System.Windows.Forms.NumericUpDown()
        Me.RB_Video_Omega_EL = New System.Windows.Forms.RadioButton()
        Me.NUD_Video_Epsilon_j = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Video_Epsilon_i = New System.Windows.Forms.NumericUpDown()
        Me.RB_Video_Epsilon_ij = New System.Windows.Forms.RadioButton()
        Me.RB_Video_Epsilon_vM = New System.Windows.Forms.RadioButton()
        Me.NUD_Video_Sigma_j = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Video_Sigma_i = New System.Windows.Forms.NumericUpDown()
        Me.RB_Video_Sigma_ij = New System.Windows.Forms.RadioButton()
        Me.RB_Video_Sigma_vM = New System.Windows.Forms.RadioButton()
        Me.NUD_Video_theta_j = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Video_theta_i = New System.Windows.Forms.NumericUpDown()
        Me.RB_Video_Theta_ij = New System.Windows.Forms.RadioButton()
        Me.RB_Video_Theta = New System.Windows.Forms.RadioButton()
        Me.NUD_Video_alpha_j = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Video_alpha_i = New System.Windows.Forms.NumericUpDown()
        Me.RB_Video_Alpha_ij = New System.Windows.Forms.RadioButton()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.RB_Video_Alpha = New System.Windows.Forms.RadioButton()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.btn_redraw_maps = New System.Windows.Forms.Button()
        Me.Panel_scales = New System.Windows.Forms.Panel()
        Me.cb_evpfft_custom_scale_theta_norm = New System.Windows.Forms.CheckBox()
        Me.cb_evpfft_custom_scale_alpha_norm = New System.Windows.Forms.CheckBox()
        Me.Panel26 = New System.Windows.Forms.Panel()
        Me.TB_evpfft_theta_norm_max = New System.Windows.Forms.TextBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.TB_evpfft_theta_norm_min = New System.Windows.Forms.TextBox()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.TB_evpfft_alpha_norm_max = New System.Windows.Forms.TextBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.TB_evpfft_alpha_norm_min = New System.Windows.Forms.TextBox()
        Me.cb_evpfft_custom_scale_theta_ij = New System.Windows.Forms.CheckBox()
        Me.cb_evpfft_custom_scale_rhoSSD = New System.Windows.Forms.CheckBox()
        Me.cb_evpfft_custom_scale_alpha_ij = New System.Windows.Forms.CheckBox()
        Me.Panel25 = New System.Windows.Forms.Panel()
        Me.TB_evpfft_theta_ij_max = New System.Windows.Forms.TextBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.TB_evpfft_theta_ij_min = New System.Windows.Forms.TextBox()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.TB_evpfft_rhoSSD_max = New System.Windows.Forms.TextBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.TB_evpfft_rhoSSD_min = New System.Windows.Forms.TextBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.TB_evpfft_alpha_ij_max = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TB_evpfft_alpha_ij_min = New System.Windows.Forms.TextBox()
        Me.cb_evpfft_custom_scale_Omega_El = New System.Windows.Forms.CheckBox()
        Me.Panel_scales_Omega_El = New System.Windows.Forms.Panel()
        Me.TB_evpfft_Omega_El_min = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TB_evpfft_Omega_El_max = New System.Windows.Forms.TextBox()
        Me.cb_evpfft_custom_scale_Omega_Pl = New System.Windows.Forms.CheckBox()
        Me.Panel_scales_Omega_Pl = New System.Windows.Forms.Panel()
        Me.TB_evpfft_Omega_Pl_max = New System.Windows.Forms.TextBox()
        Me.TB_evpfft_Omega_Pl_min = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.cb_evpfft_custom_scale_Epsilon_vM = New System.Windows.Forms.CheckBox()
        Me.Panel_scales_Epsilon_vM = New System.Windows.Forms.Panel()
        Me.TB_evpfft_Epsilon_vM_min = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TB_evpfft_Epsilon_vM_max = New System.Windows.Forms.TextBox()
        Me.cb_evpfft_custom_scale_Sigma_vM = New System.Windows.Forms.CheckBox()
        Me.Panel_scales_Sigma_vM = New System.Windows.Forms.Panel()
        Me.TB_evpfft_Sigma_vM_max = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TB_evpfft_Sigma_vM_min = New System.Windows.Forms.TextBox()
        Me.cb_evpfft_custom_scale_Energy = New System.Windows.Forms.CheckBox()
        Me.Label288 = New System.Windows.Forms.Label()
        Me.cb_evpfft_custom_scale_Epsilon = New System.Windows.Forms.CheckBox()
        Me.Label287 = New System.Windows.Forms.Label()
        Me.cb_evpfft_custom_scale_Sigma = New System.Windows.Forms.CheckBox()
        Me.Panel_scales_Sigma = New System.Windows.Forms.Panel()
        Me.TB_evpfft_Sigma_max = New System.Windows.Forms.TextBox()
        Me.Label341 = New System.Windows.Forms.Label()
        Me.TB_evpfft_Sigma_min = New System.Windows.Forms.TextBox()
        Me.Panel_scales_Energy = New System.Windows.Forms.Panel()
        Me.TB_evpfft_Energy_max = New System.Windows.Forms.TextBox()
        Me.TB_evpfft_Energy_min = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Panel_scales_Epsilon = New System.Windows.Forms.Panel()
        Me.TB_evpfft_Epsilon_min = New System.Windows.Forms.TextBox()
        Me.lbl_aij = New System.Windows.Forms.Label()
        Me.TB_evpfft_Epsilon_max = New System.Windows.Forms.TextBox()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.NUD_Smooth = New System.Windows.Forms.NumericUpDown()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.btn_colorbar_evpftt_posneg = New System.Windows.Forms.Button()
        Me.btn_colorbar_evpftt_pos = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.CB_VTK_Files = New System.Windows.Forms.CheckBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NUD_write_VTK = New System.Windows.Forms.NumericUpDown()
        Me.Chart_iteration = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart_stress_strain = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.executebutton = New System.Windows.Forms.Button()
        Me.inputtextbox = New System.Windows.Forms.TextBox()
        Me.outputtextbox = New System.Windows.Forms.TextBox()
        Me.btn_run_calculation = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PB_Doi_ecae3 = New System.Windows.Forms.PictureBox()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.PB_Doi_ecae2 = New System.Windows.Forms.PictureBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.PB_Doi_ecae1 = New System.Windows.Forms.PictureBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.PB_Doi_Rolling = New System.Windows.Forms.PictureBox()
        Me.LinkLabel26 = New System.Windows.Forms.LinkLabel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.btn_refresh = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.CB_FDM_onoff = New System.Windows.Forms.CheckBox()
        Me.Panel_FDM = New System.Windows.Forms.Panel()
        Me.CB_CurlLp = New System.Windows.Forms.CheckBox()
        Me.CB_Transport = New System.Windows.Forms.CheckBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.CB_GND_evpfft = New System.Windows.Forms.CheckBox()
        Me.CB_FDDM_onoff = New System.Windows.Forms.CheckBox()
        Me.Panel_FDDM = New System.Windows.Forms.Panel()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.CB_deWit = New System.Windows.Forms.CheckBox()
        Me.CB_constitutive_onoff = New System.Windows.Forms.CheckBox()
        Me.CB_initial_stress = New System.Windows.Forms.CheckBox()
        Me.Combo_crystal_structure = New System.Windows.Forms.ComboBox()
        Me.NUD_timestep = New System.Windows.Forms.NumericUpDown()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.btn_edit = New System.Windows.Forms.Button()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.NUD_amountshear = New System.Windows.Forms.NumericUpDown()
        Me.CB_twinning = New System.Windows.Forms.CheckBox()
        Me.TB_Mw = New System.Windows.Forms.NumericUpDown()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Panel22 = New System.Windows.Forms.Panel()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TB_Kocks_C1 = New System.Windows.Forms.TextBox()
        Me.TB_Kocks_tau0 = New System.Windows.Forms.TextBox()
        Me.TB_Kocks_alpha = New System.Windows.Forms.TextBox()
        Me.TB_Kocks_gammadot = New System.Windows.Forms.TextBox()
        Me.TB_Kocks_C2 = New System.Windows.Forms.TextBox()
        Me.TB_Kocks_rho = New System.Windows.Forms.TextBox()
        Me.TB_Kocks_n = New System.Windows.Forms.TextBox()
        Me.TB_Kocks_b = New System.Windows.Forms.TextBox()
        Me.TB_Kocks_mu = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Combo_Hardenning = New System.Windows.Forms.ComboBox()
        Me.CB_Use_Hardenning = New System.Windows.Forms.CheckBox()
        Me.CB_imposed_loading = New System.Windows.Forms.CheckBox()
        Me.CB_TimeStepForce = New System.Windows.Forms.CheckBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.TB_Ml = New System.Windows.Forms.NumericUpDown()
        Me.TB_Mk = New System.Windows.Forms.NumericUpDown()
        Me.TB_Mv = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TB_Mu = New System.Windows.Forms.NumericUpDown()
        Me.TB_Mh = New System.Windows.Forms.NumericUpDown()
        Me.NUD_timestep_max = New System.Windows.Forms.NumericUpDown()
        Me.Panel_TabControl_EBSD = New System.Windows.Forms.Panel()
        Me.Panel81 = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel10 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Btn_menu_Simulation = New System.Windows.Forms.Button()
        Me.Btn_menu_Materials = New System.Windows.Forms.Button()
        Me.Btn_menu_Results = New System.Windows.Forms.Button()
        Me.Btn_menu_Run = New System.Windows.Forms.Button()
        Me.Btn_menu_help = New System.Windows.Forms.Button()
        Me.Tab_Control_FDM_EVPFFT = New System.Windows.Forms.TabControl()
        Me.TAB_Simulations = New System.Windows.Forms.TabPage()
        Me.TAB_Materials = New System.Windows.Forms.TabPage()
        Me.TAB_Result = New System.Windows.Forms.TabPage()
        Me.TAB_Run = New System.Windows.Forms.TabPage()
        Me.TAB_Help = New System.Windows.Forms.TabPage()
        Me.TAB_Poubelle = New System.Windows.Forms.TabPage()
        Me.Panel78 = New System.Windows.Forms.Panel()
        CType(Me.PictureBox_torvatro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        CType(Me.NUD_stress_ini_32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_stress_ini_12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_stress_ini_22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_stress_ini_11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_stress_ini_31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_stress_ini_33, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel15.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.NUD_eqincr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_number_of_timesteps, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel23.SuspendLayout()
        CType(Me.NUD_stress_23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_stress_13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_stress_12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_stress_22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_stress_11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_stress_33, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.NUD_strain_23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_strain_32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_strain_21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_strain_12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_strain_22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_strain_11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_strain_31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_strain_13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_strain_33, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel17.SuspendLayout()
        CType(Me.NUD_courant_number, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_epsMachine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_nbitermax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_err, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel10.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.NUD_thet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_shmod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Burgers, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_eta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_thet0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_tau1x, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_tau0xb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_gamma0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_strainrate_sens, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_q4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_q3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_q2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_q1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_strength, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel12.SuspendLayout()
        Me.Panel_mat_isotrope.SuspendLayout()
        Me.Panel_mat_anisotrope.SuspendLayout()
        Me.Panel16.SuspendLayout()
        CType(Me.NUD_phase_material, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel14.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.NUD_video_FPS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel11.SuspendLayout()
        CType(Me.NUD_Video_omega_pl_i, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Video_omega_el_i, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Video_Epsilon_j, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Video_Epsilon_i, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Video_Sigma_j, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Video_Sigma_i, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Video_theta_j, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Video_theta_i, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Video_alpha_j, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Video_alpha_i, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.Panel_scales.SuspendLayout()
        Me.Panel26.SuspendLayout()
        Me.Panel24.SuspendLayout()
        Me.Panel25.SuspendLayout()
        Me.Panel18.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel_scales_Omega_El.SuspendLayout()
        Me.Panel_scales_Omega_Pl.SuspendLayout()
        Me.Panel_scales_Epsilon_vM.SuspendLayout()
        Me.Panel_scales_Sigma_vM.SuspendLayout()
        Me.Panel_scales_Sigma.SuspendLayout()
        Me.Panel_scales_Energy.SuspendLayout()
        Me.Panel_scales_Epsilon.SuspendLayout()
        CType(Me.NUD_Smooth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel19.SuspendLayout()
        CType(Me.NUD_write_VTK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart_iteration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart_stress_strain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Doi_ecae3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Doi_ecae2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Doi_ecae1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Doi_Rolling, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.Panel_FDM.SuspendLayout()
        Me.Panel_FDDM.SuspendLayout()
        CType(Me.NUD_timestep, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_amountshear, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TB_Mw, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel22.SuspendLayout()
        Me.Panel20.SuspendLayout()
        CType(Me.TB_Ml, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TB_Mk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TB_Mv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TB_Mu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TB_Mh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_timestep_max, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_TabControl_EBSD.SuspendLayout()
        Me.FlowLayoutPanel10.SuspendLayout()
        Me.Tab_Control_FDM_EVPFFT.SuspendLayout()
        Me.TAB_Simulations.SuspendLayout()
        Me.TAB_Materials.SuspendLayout()
        Me.TAB_Result.SuspendLayout()
        Me.TAB_Run.SuspendLayout()
        Me.TAB_Help.SuspendLayout()
        Me.TAB_Poubelle.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label36.Location = New System.Drawing.Point(208, 16)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(299, 25)
        Me.Label36.TabIndex = 556
        Me.Label36.Text = "Module for FDM EVPFFT Dynamic"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox_torvatro
        '
        Me.PictureBox_torvatro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox_torvatro.Image = My.Resources.Resources.TORVATRO_LOGO_1
        Me.PictureBox_torvatro.Location = New System.Drawing.Point(7, 10)
        Me.PictureBox_torvatro.Name = "PictureBox_torvatro"
        Me.PictureBox_torvatro.Size = New System.Drawing.Size(212, 57)
        Me.PictureBox_torvatro.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_torvatro.TabIndex = 555
        Me.PictureBox_torvatro.TabStop = False
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.BackColor = System.Drawing.Color.Transparent
        Me.Label84.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label84.Location = New System.Drawing.Point(208, 41)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(216, 21)
        Me.Label84.TabIndex = 560
        Me.Label84.Text = "The main code is powered by"
        '
        'LinkLabel3
        '
        Me.LinkLabel3.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel3.Font = New System.Drawing.Font("Segoe UI Semibold", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.LinkLabel3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel3.LinkColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel3.Location = New System.Drawing.Point(420, 41)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(155, 21)
        Me.LinkLabel3.TabIndex = 561
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "Alex Martin"
        Me.LinkLabel3.VisitedLinkColor = System.Drawing.Color.DodgerBlue
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.Transparent
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.CheckBox13)
        Me.Panel8.Controls.Add(Me.Label2)
        Me.Panel8.Controls.Add(Me.CheckBox14)
        Me.Panel8.Controls.Add(Me.NUD_stress_ini_32)
        Me.Panel8.Controls.Add(Me.CheckBox15)
        Me.Panel8.Controls.Add(Me.NUD_stress_ini_12)
        Me.Panel8.Controls.Add(Me.CheckBox16)
        Me.Panel8.Controls.Add(Me.NUD_stress_ini_22)
        Me.Panel8.Controls.Add(Me.CheckBox17)
        Me.Panel8.Controls.Add(Me.NUD_stress_ini_11)
        Me.Panel8.Controls.Add(Me.CheckBox18)
        Me.Panel8.Controls.Add(Me.NUD_stress_ini_31)
        Me.Panel8.Controls.Add(Me.NUD_stress_ini_33)
        Me.Panel8.Location = New System.Drawing.Point(296, 498)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(458, 107)
        Me.Panel8.TabIndex = 509
        Me.Panel8.Visible = False
        '
        'CheckBox13
        '
        Me.CheckBox13.AutoSize = True
        Me.CheckBox13.Checked = True
        Me.CheckBox13.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CheckBox13.Location = New System.Drawing.Point(157, 28)
        Me.CheckBox13.Name = "CheckBox13"
        Me.CheckBox13.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CheckBox13.Size = New System.Drawing.Size(40, 19)
        Me.CheckBox13.TabIndex = 495
        Me.CheckBox13.Text = "12"
        Me.CheckBox13.UseVisualStyleBackColor = True
        Me.CheckBox13.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label2.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(456, 19)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "Values of initial imposed stress (MPa) for controlled stress:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CheckBox14
        '
        Me.CheckBox14.AutoSize = True
        Me.CheckBox14.Checked = True
        Me.CheckBox14.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox14.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CheckBox14.Location = New System.Drawing.Point(304, 28)
        Me.CheckBox14.Name = "CheckBox14"
        Me.CheckBox14.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CheckBox14.Size = New System.Drawing.Size(40, 19)
        Me.CheckBox14.TabIndex = 495
        Me.CheckBox14.Text = "31"
        Me.CheckBox14.UseVisualStyleBackColor = True
        Me.CheckBox14.Visible = False
        '
        'NUD_stress_ini_32
        '
        Me.NUD_stress_ini_32.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_stress_ini_32.DecimalPlaces = 2
        Me.NUD_stress_ini_32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_stress_ini_32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_stress_ini_32.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_stress_ini_32.Location = New System.Drawing.Point(349, 53)
        Me.NUD_stress_ini_32.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_stress_ini_32.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NUD_stress_ini_32.Name = "NUD_stress_ini_32"
        Me.NUD_stress_ini_32.Size = New System.Drawing.Size(94, 20)
        Me.NUD_stress_ini_32.TabIndex = 411
        Me.NUD_stress_ini_32.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CheckBox15
        '
        Me.CheckBox15.AutoSize = True
        Me.CheckBox15.Checked = True
        Me.CheckBox15.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CheckBox15.Location = New System.Drawing.Point(304, 54)
        Me.CheckBox15.Name = "CheckBox15"
        Me.CheckBox15.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CheckBox15.Size = New System.Drawing.Size(40, 19)
        Me.CheckBox15.TabIndex = 495
        Me.CheckBox15.Text = "32"
        Me.CheckBox15.UseVisualStyleBackColor = True
        Me.CheckBox15.Visible = False
        '
        'NUD_stress_ini_12
        '
        Me.NUD_stress_ini_12.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_stress_ini_12.DecimalPlaces = 2
        Me.NUD_stress_ini_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_stress_ini_12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_stress_ini_12.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_stress_ini_12.Location = New System.Drawing.Point(201, 27)
        Me.NUD_stress_ini_12.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_stress_ini_12.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NUD_stress_ini_12.Name = "NUD_stress_ini_12"
        Me.NUD_stress_ini_12.Size = New System.Drawing.Size(94, 20)
        Me.NUD_stress_ini_12.TabIndex = 413
        Me.NUD_stress_ini_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CheckBox16
        '
        Me.CheckBox16.AutoSize = True
        Me.CheckBox16.Checked = True
        Me.CheckBox16.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox16.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CheckBox16.Location = New System.Drawing.Point(304, 80)
        Me.CheckBox16.Name = "CheckBox16"
        Me.CheckBox16.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CheckBox16.Size = New System.Drawing.Size(40, 19)
        Me.CheckBox16.TabIndex = 495
        Me.CheckBox16.Text = "33"
        Me.CheckBox16.UseVisualStyleBackColor = True
        Me.CheckBox16.Visible = False
        '
        'NUD_stress_ini_22
        '
        Me.NUD_stress_ini_22.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_stress_ini_22.DecimalPlaces = 2
        Me.NUD_stress_ini_22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_stress_ini_22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_stress_ini_22.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_stress_ini_22.Location = New System.Drawing.Point(201, 53)
        Me.NUD_stress_ini_22.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_stress_ini_22.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NUD_stress_ini_22.Name = "NUD_stress_ini_22"
        Me.NUD_stress_ini_22.Size = New System.Drawing.Size(94, 20)
        Me.NUD_stress_ini_22.TabIndex = 412
        Me.NUD_stress_ini_22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_stress_ini_22.Value = New Decimal(New Integer() {1, 0, 0, 131072})
        '
        'CheckBox17
        '
        Me.CheckBox17.AutoSize = True
        Me.CheckBox17.Checked = True
        Me.CheckBox17.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox17.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CheckBox17.Location = New System.Drawing.Point(157, 54)
        Me.CheckBox17.Name = "CheckBox17"
        Me.CheckBox17.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CheckBox17.Size = New System.Drawing.Size(40, 19)
        Me.CheckBox17.TabIndex = 495
        Me.CheckBox17.Text = "22"
        Me.CheckBox17.UseVisualStyleBackColor = True
        Me.CheckBox17.Visible = False
        '
        'NUD_stress_ini_11
        '
        Me.NUD_stress_ini_11.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_stress_ini_11.DecimalPlaces = 2
        Me.NUD_stress_ini_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_stress_ini_11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_stress_ini_11.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_stress_ini_11.Location = New System.Drawing.Point(56, 27)
        Me.NUD_stress_ini_11.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_stress_ini_11.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NUD_stress_ini_11.Name = "NUD_stress_ini_11"
        Me.NUD_stress_ini_11.Size = New System.Drawing.Size(94, 20)
        Me.NUD_stress_ini_11.TabIndex = 415
        Me.NUD_stress_ini_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CheckBox18
        '
        Me.CheckBox18.AutoSize = True
        Me.CheckBox18.Checked = True
        Me.CheckBox18.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox18.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CheckBox18.Location = New System.Drawing.Point(12, 28)
        Me.CheckBox18.Name = "CheckBox18"
        Me.CheckBox18.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CheckBox18.Size = New System.Drawing.Size(40, 19)
        Me.CheckBox18.TabIndex = 495
        Me.CheckBox18.Text = "11"
        Me.CheckBox18.UseVisualStyleBackColor = True
        Me.CheckBox18.Visible = False
        '
        'NUD_stress_ini_31
        '
        Me.NUD_stress_ini_31.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_stress_ini_31.DecimalPlaces = 2
        Me.NUD_stress_ini_31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_stress_ini_31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_stress_ini_31.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_stress_ini_31.Location = New System.Drawing.Point(349, 27)
        Me.NUD_stress_ini_31.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_stress_ini_31.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NUD_stress_ini_31.Name = "NUD_stress_ini_31"
        Me.NUD_stress_ini_31.Size = New System.Drawing.Size(94, 20)
        Me.NUD_stress_ini_31.TabIndex = 414
        Me.NUD_stress_ini_31.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_stress_ini_33
        '
        Me.NUD_stress_ini_33.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_stress_ini_33.DecimalPlaces = 2
        Me.NUD_stress_ini_33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_stress_ini_33.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_stress_ini_33.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_stress_ini_33.Location = New System.Drawing.Point(349, 79)
        Me.NUD_stress_ini_33.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_stress_ini_33.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NUD_stress_ini_33.Name = "NUD_stress_ini_33"
        Me.NUD_stress_ini_33.Size = New System.Drawing.Size(94, 20)
        Me.NUD_stress_ini_33.TabIndex = 416
        Me.NUD_stress_ini_33.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'OpenFileDialogPlasticity
        '
        Me.OpenFileDialogPlasticity.FileName = "OpenFileDialogPlasticity"
        '
        'OpenFileDialogElasticity
        '
        Me.OpenFileDialogElasticity.FileName = "OpenFileDialog1"
        '
        'Panel15
        '
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Controls.Add(Me.Panel4)
        Me.Panel15.Controls.Add(Me.Panel23)
        Me.Panel15.Controls.Add(Me.Panel1)
        Me.Panel15.Controls.Add(Me.Label77)
        Me.Panel15.Location = New System.Drawing.Point(3, 3)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(476, 445)
        Me.Panel15.TabIndex = 524
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label76)
        Me.Panel4.Controls.Add(Me.lbl_nb_step)
        Me.Panel4.Controls.Add(Me.RB_ctrl_33)
        Me.Panel4.Controls.Add(Me.NUD_eqincr)
        Me.Panel4.Controls.Add(Me.RB_ctrl_11)
        Me.Panel4.Controls.Add(Me.lbl_increment)
        Me.Panel4.Controls.Add(Me.RB_ctrl_22)
        Me.Panel4.Controls.Add(Me.NUD_number_of_timesteps)
        Me.Panel4.Controls.Add(Me.RB_ctrl_32)
        Me.Panel4.Controls.Add(Me.RB_ctrl_VM)
        Me.Panel4.Controls.Add(Me.RB_ctrl_12)
        Me.Panel4.Controls.Add(Me.RB_ctrl_31)
        Me.Panel4.Controls.Add(Me.RB_ctrl_td)
        Me.Panel4.Controls.Add(Me.Label75)
        Me.Panel4.Location = New System.Drawing.Point(4, 45)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(467, 148)
        Me.Panel4.TabIndex = 510
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.BackColor = System.Drawing.Color.Transparent
        Me.Label76.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label76.Location = New System.Drawing.Point(41, 30)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(86, 15)
        Me.Label76.TabIndex = 497
        Me.Label76.Text = "Control Mode:"
        '
        'lbl_nb_step
        '
        Me.lbl_nb_step.AutoSize = True
        Me.lbl_nb_step.BackColor = System.Drawing.Color.Transparent
        Me.lbl_nb_step.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_nb_step.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_nb_step.Location = New System.Drawing.Point(56, 86)
        Me.lbl_nb_step.Name = "lbl_nb_step"
        Me.lbl_nb_step.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbl_nb_step.Size = New System.Drawing.Size(102, 15)
        Me.lbl_nb_step.TabIndex = 410
        Me.lbl_nb_step.Text = ":Number of steps"
        '
        'RB_ctrl_33
        '
        Me.RB_ctrl_33.AutoSize = True
        Me.RB_ctrl_33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.RB_ctrl_33.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_ctrl_33.Location = New System.Drawing.Point(234, 52)
        Me.RB_ctrl_33.Name = "RB_ctrl_33"
        Me.RB_ctrl_33.Size = New System.Drawing.Size(46, 19)
        Me.RB_ctrl_33.TabIndex = 496
        Me.RB_ctrl_33.Text = "L33"
        Me.RB_ctrl_33.UseVisualStyleBackColor = True
        '
        'NUD_eqincr
        '
        Me.NUD_eqincr.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_eqincr.DecimalPlaces = 5
        Me.NUD_eqincr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_eqincr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_eqincr.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_eqincr.Location = New System.Drawing.Point(162, 112)
        Me.NUD_eqincr.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_eqincr.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_eqincr.Name = "NUD_eqincr"
        Me.NUD_eqincr.Size = New System.Drawing.Size(82, 20)
        Me.NUD_eqincr.TabIndex = 526
        Me.NUD_eqincr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_eqincr.Value = New Decimal(New Integer() {1, 0, 0, 131072})
        '
        'RB_ctrl_11
        '
        Me.RB_ctrl_11.AutoSize = True
        Me.RB_ctrl_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.RB_ctrl_11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_ctrl_11.Location = New System.Drawing.Point(134, 52)
        Me.RB_ctrl_11.Name = "RB_ctrl_11"
        Me.RB_ctrl_11.Size = New System.Drawing.Size(46, 19)
        Me.RB_ctrl_11.TabIndex = 496
        Me.RB_ctrl_11.Text = "L11"
        Me.RB_ctrl_11.UseVisualStyleBackColor = True
        '
        'lbl_increment
        '
        Me.lbl_increment.AutoSize = True
        Me.lbl_increment.BackColor = System.Drawing.Color.Transparent
        Me.lbl_increment.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_increment.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_increment.Location = New System.Drawing.Point(16, 114)
        Me.lbl_increment.Name = "lbl_increment"
        Me.lbl_increment.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.lbl_increment.Size = New System.Drawing.Size(142, 15)
        Me.lbl_increment.TabIndex = 527
        Me.lbl_increment.Text = ":Deformation Increment"
        '
        'RB_ctrl_22
        '
        Me.RB_ctrl_22.AutoSize = True
        Me.RB_ctrl_22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.RB_ctrl_22.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_ctrl_22.Location = New System.Drawing.Point(184, 52)
        Me.RB_ctrl_22.Name = "RB_ctrl_22"
        Me.RB_ctrl_22.Size = New System.Drawing.Size(46, 19)
        Me.RB_ctrl_22.TabIndex = 496
        Me.RB_ctrl_22.Text = "L22"
        Me.RB_ctrl_22.UseVisualStyleBackColor = True
        '
        'NUD_number_of_timesteps
        '
        Me.NUD_number_of_timesteps.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_number_of_timesteps.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_number_of_timesteps.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_number_of_timesteps.Location = New System.Drawing.Point(162, 83)
        Me.NUD_number_of_timesteps.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_number_of_timesteps.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_number_of_timesteps.Name = "NUD_number_of_timesteps"
        Me.NUD_number_of_timesteps.Size = New System.Drawing.Size(82, 20)
        Me.NUD_number_of_timesteps.TabIndex = 242
        Me.NUD_number_of_timesteps.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_number_of_timesteps.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'RB_ctrl_32
        '
        Me.RB_ctrl_32.AutoSize = True
        Me.RB_ctrl_32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.RB_ctrl_32.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_ctrl_32.Location = New System.Drawing.Point(384, 52)
        Me.RB_ctrl_32.Name = "RB_ctrl_32"
        Me.RB_ctrl_32.Size = New System.Drawing.Size(46, 19)
        Me.RB_ctrl_32.TabIndex = 496
        Me.RB_ctrl_32.Text = "L32"
        Me.RB_ctrl_32.UseVisualStyleBackColor = True
        '
        'RB_ctrl_VM
        '
        Me.RB_ctrl_VM.AutoSize = True
        Me.RB_ctrl_VM.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.RB_ctrl_VM.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_ctrl_VM.Location = New System.Drawing.Point(184, 28)
        Me.RB_ctrl_VM.Name = "RB_ctrl_VM"
        Me.RB_ctrl_VM.Size = New System.Drawing.Size(80, 19)
        Me.RB_ctrl_VM.TabIndex = 496
        Me.RB_ctrl_VM.Text = "von Mises"
        Me.RB_ctrl_VM.UseVisualStyleBackColor = True
        '
        'RB_ctrl_12
        '
        Me.RB_ctrl_12.AutoSize = True
        Me.RB_ctrl_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.RB_ctrl_12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_ctrl_12.Location = New System.Drawing.Point(284, 52)
        Me.RB_ctrl_12.Name = "RB_ctrl_12"
        Me.RB_ctrl_12.Size = New System.Drawing.Size(46, 19)
        Me.RB_ctrl_12.TabIndex = 496
        Me.RB_ctrl_12.Text = "L12"
        Me.RB_ctrl_12.UseVisualStyleBackColor = True
        '
        'RB_ctrl_31
        '
        Me.RB_ctrl_31.AutoSize = True
        Me.RB_ctrl_31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.RB_ctrl_31.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_ctrl_31.Location = New System.Drawing.Point(334, 52)
        Me.RB_ctrl_31.Name = "RB_ctrl_31"
        Me.RB_ctrl_31.Size = New System.Drawing.Size(46, 19)
        Me.RB_ctrl_31.TabIndex = 496
        Me.RB_ctrl_31.Text = "L31"
        Me.RB_ctrl_31.UseVisualStyleBackColor = True
        '
        'RB_ctrl_td
        '
        Me.RB_ctrl_td.AutoSize = True
        Me.RB_ctrl_td.Checked = True
        Me.RB_ctrl_td.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.RB_ctrl_td.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_ctrl_td.Location = New System.Drawing.Point(134, 28)
        Me.RB_ctrl_td.Name = "RB_ctrl_td"
        Me.RB_ctrl_td.Size = New System.Drawing.Size(45, 19)
        Me.RB_ctrl_td.TabIndex = 496
        Me.RB_ctrl_td.TabStop = True
        Me.RB_ctrl_td.Text = "tdot"
        Me.RB_ctrl_td.UseVisualStyleBackColor = True
        '
        'Label75
        '
        Me.Label75.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label75.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label75.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label75.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label75.Location = New System.Drawing.Point(0, 0)
        Me.Label75.Name = "Label75"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
    End Sub

End Class
