Partial Class EVP_FFT
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EVP_FFT))
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ColorDialog_evpfft = New System.Windows.Forms.ColorDialog()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.PictureBox_torvatro = New System.Windows.Forms.PictureBox()
        Me.Panel15 = New System.Windows.Forms.Panel()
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
        Me.Panel23 = New System.Windows.Forms.Panel()
        Me.CB_stress_12 = New System.Windows.Forms.CheckBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.CB_stress_31 = New System.Windows.Forms.CheckBox()
        Me.NUD_stress_32 = New System.Windows.Forms.NumericUpDown()
        Me.CB_stress_32 = New System.Windows.Forms.CheckBox()
        Me.NUD_stress_12 = New System.Windows.Forms.NumericUpDown()
        Me.CB_stress_33 = New System.Windows.Forms.CheckBox()
        Me.NUD_stress_22 = New System.Windows.Forms.NumericUpDown()
        Me.CB_stress_22 = New System.Windows.Forms.CheckBox()
        Me.NUD_stress_11 = New System.Windows.Forms.NumericUpDown()
        Me.CB_stress_11 = New System.Windows.Forms.CheckBox()
        Me.NUD_stress_31 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_stress_33 = New System.Windows.Forms.NumericUpDown()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CB_strain_12 = New System.Windows.Forms.CheckBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.CB_strain_31 = New System.Windows.Forms.CheckBox()
        Me.NUD_strain_32 = New System.Windows.Forms.NumericUpDown()
        Me.CB_strain_32 = New System.Windows.Forms.CheckBox()
        Me.NUD_strain_12 = New System.Windows.Forms.NumericUpDown()
        Me.CB_strain_33 = New System.Windows.Forms.CheckBox()
        Me.NUD_strain_22 = New System.Windows.Forms.NumericUpDown()
        Me.CB_strain_22 = New System.Windows.Forms.CheckBox()
        Me.NUD_strain_11 = New System.Windows.Forms.NumericUpDown()
        Me.CB_strain_11 = New System.Windows.Forms.CheckBox()
        Me.NUD_strain_31 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_strain_33 = New System.Windows.Forms.NumericUpDown()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.CB_imposed_loading = New System.Windows.Forms.CheckBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.CB_FDDM_onoff = New System.Windows.Forms.CheckBox()
        Me.Panel_FDDM = New System.Windows.Forms.Panel()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.CB_deWit = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.CB_TimeStepForce = New System.Windows.Forms.CheckBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.NUD_timestep_max = New System.Windows.Forms.NumericUpDown()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.NUD_number_of_timesteps = New System.Windows.Forms.NumericUpDown()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.NUD_timestep = New System.Windows.Forms.NumericUpDown()
        Me.Panel_FDM = New System.Windows.Forms.Panel()
        Me.NUD_epsMachine = New System.Windows.Forms.NumericUpDown()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.CB_CurlLp = New System.Windows.Forms.CheckBox()
        Me.CB_Transport = New System.Windows.Forms.CheckBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.CB_GND_evpfft = New System.Windows.Forms.CheckBox()
        Me.CB_constitutive_onoff = New System.Windows.Forms.CheckBox()
        Me.CB_FDM_onoff = New System.Windows.Forms.CheckBox()
        Me.Panel10 = New System.Windows.Forms.Panel()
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
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Combo_crystal_structure = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.btn_refresh = New System.Windows.Forms.Button()
        Me.btn_edit = New System.Windows.Forms.Button()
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
        Me.Label52 = New System.Windows.Forms.Label()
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
        Me.Panel54 = New System.Windows.Forms.Panel()
        Me.Label147 = New System.Windows.Forms.Label()
        Me.TAB_Poubelle = New System.Windows.Forms.TabPage()
        Me.Panel78 = New System.Windows.Forms.Panel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.SaveFileDialog_EVPFFT = New System.Windows.Forms.SaveFileDialog()
        CType(Me.PictureBox_torvatro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel15.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.NUD_stress_ini_32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_stress_ini_12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_stress_ini_22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_stress_ini_11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_stress_ini_31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_stress_ini_33, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel23.SuspendLayout()
        CType(Me.NUD_stress_32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_stress_12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_stress_22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_stress_11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_stress_31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_stress_33, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.NUD_strain_32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_strain_12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_strain_22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_strain_11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_strain_31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_strain_33, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.Panel_FDDM.SuspendLayout()
        Me.Panel13.SuspendLayout()
        CType(Me.NUD_timestep_max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_number_of_timesteps, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_timestep, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_FDM.SuspendLayout()
        CType(Me.NUD_epsMachine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel10.SuspendLayout()
        Me.Panel22.SuspendLayout()
        Me.Panel20.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.Panel12.SuspendLayout()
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
        Me.Panel_TabControl_EBSD.SuspendLayout()
        Me.FlowLayoutPanel10.SuspendLayout()
        Me.Tab_Control_FDM_EVPFFT.SuspendLayout()
        Me.TAB_Simulations.SuspendLayout()
        Me.TAB_Materials.SuspendLayout()
        Me.TAB_Result.SuspendLayout()
        Me.TAB_Run.SuspendLayout()
        Me.TAB_Help.SuspendLayout()
        Me.Panel54.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 743)
        Me.Panel5.TabIndex = 397
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(1001, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 743)
        Me.Panel4.TabIndex = 398
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(1, 742)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1000, 1)
        Me.Panel3.TabIndex = 399
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.Gray
        Me.TextBox1.Location = New System.Drawing.Point(20, 66)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(990, 20)
        Me.TextBox1.TabIndex = 540
        Me.TextBox1.Text = "1 - C. Fressengeas, V. Taupin, L. Capolungo, An elasto-plastic theory of dislocat" & _
    "ion and disclination fields, International Journal of Solids and Structures, 48 " & _
    "(2011), 3499-3509"
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label36.Location = New System.Drawing.Point(203, 19)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(293, 25)
        Me.Label36.TabIndex = 551
        Me.Label36.Text = "Module for FDDM EVPFFT Statics"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.Gray
        Me.TextBox2.Location = New System.Drawing.Point(20, 87)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(990, 39)
        Me.TextBox2.TabIndex = 552
        Me.TextBox2.Text = resources.GetString("TextBox2.Text")
        '
        'PictureBox_torvatro
        '
        Me.PictureBox_torvatro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox_torvatro.Image = My.Resources.Resources.TORVATRO_LOGO_1
        Me.PictureBox_torvatro.Location = New System.Drawing.Point(6, 7)
        Me.PictureBox_torvatro.Name = "PictureBox_torvatro"
        Me.PictureBox_torvatro.Size = New System.Drawing.Size(212, 57)
        Me.PictureBox_torvatro.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_torvatro.TabIndex = 550
        Me.PictureBox_torvatro.TabStop = False
        '
        'Panel15
        '
        Me.Panel15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel15.Controls.Add(Me.Panel8)
        Me.Panel15.Controls.Add(Me.Panel23)
        Me.Panel15.Controls.Add(Me.Panel1)
        Me.Panel15.Controls.Add(Me.Label77)
        Me.Panel15.Controls.Add(Me.CB_imposed_loading)
        Me.Panel15.Location = New System.Drawing.Point(362, 3)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(476, 454)
        Me.Panel15.TabIndex = 524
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
        Me.Panel8.Location = New System.Drawing.Point(8, 324)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(458, 116)
        Me.Panel8.TabIndex = 509
        '
        'CheckBox13
        '
        Me.CheckBox13.AutoSize = True
        Me.CheckBox13.Checked = True
        Me.CheckBox13.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CheckBox13.Location = New System.Drawing.Point(156, 33)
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
        Me.CheckBox14.Location = New System.Drawing.Point(303, 33)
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
        Me.NUD_stress_ini_32.Location = New System.Drawing.Point(348, 58)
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
        Me.CheckBox15.Location = New System.Drawing.Point(303, 59)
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
        Me.NUD_stress_ini_12.Location = New System.Drawing.Point(200, 32)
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
        Me.CheckBox16.Location = New System.Drawing.Point(303, 85)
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
        Me.NUD_stress_ini_22.Location = New System.Drawing.Point(200, 58)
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
        Me.CheckBox17.Location = New System.Drawing.Point(156, 59)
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
        Me.NUD_stress_ini_11.Location = New System.Drawing.Point(55, 32)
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
        Me.CheckBox18.Location = New System.Drawing.Point(11, 33)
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
        Me.NUD_stress_ini_31.Location = New System.Drawing.Point(348, 32)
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
        Me.NUD_stress_ini_33.Location = New System.Drawing.Point(348, 84)
        Me.NUD_stress_ini_33.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_stress_ini_33.Minimum = New Decimal(New Integer() {100000, 0, 0, -2147483648})
        Me.NUD_stress_ini_33.Name = "NUD_stress_ini_33"
        Me.NUD_stress_ini_33.Size = New System.Drawing.Size(94, 20)
        Me.NUD_stress_ini_33.TabIndex = 416
        Me.NUD_stress_ini_33.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel23
        '
        Me.Panel23.BackColor = System.Drawing.Color.Transparent
        Me.Panel23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel23.Controls.Add(Me.CB_stress_12)
        Me.Panel23.Controls.Add(Me.Label38)
        Me.Panel23.Controls.Add(Me.CB_stress_31)
        Me.Panel23.Controls.Add(Me.NUD_stress_32)
        Me.Panel23.Controls.Add(Me.CB_stress_32)
        Me.Panel23.Controls.Add(Me.NUD_stress_12)
        Me.Panel23.Controls.Add(Me.CB_stress_33)
        Me.Panel23.Controls.Add(Me.NUD_stress_22)
        Me.Panel23.Controls.Add(Me.CB_stress_22)
        Me.Panel23.Controls.Add(Me.NUD_stress_11)
        Me.Panel23.Controls.Add(Me.CB_stress_11)
        Me.Panel23.Controls.Add(Me.NUD_stress_31)
        Me.Panel23.Controls.Add(Me.NUD_stress_33)
        Me.Panel23.Location = New System.Drawing.Point(8, 199)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(458, 116)
        Me.Panel23.TabIndex = 508
        '
        'CB_stress_12
        '
        Me.CB_stress_12.AutoSize = True
        Me.CB_stress_12.Checked = True
        Me.CB_stress_12.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_stress_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_stress_12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_stress_12.Location = New System.Drawing.Point(157, 33)
        Me.CB_stress_12.Name = "CB_stress_12"
        Me.CB_stress_12.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_stress_12.Size = New System.Drawing.Size(40, 19)
        Me.CB_stress_12.TabIndex = 495
        Me.CB_stress_12.Text = "12"
        Me.CB_stress_12.UseVisualStyleBackColor = True
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label38.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label38.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label38.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label38.Location = New System.Drawing.Point(0, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(456, 19)
        Me.Label38.TabIndex = 42
        Me.Label38.Text = "Values of imposed stress rate (MPa/s) for controlled stress:"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CB_stress_31
        '
        Me.CB_stress_31.AutoSize = True
        Me.CB_stress_31.Checked = True
        Me.CB_stress_31.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_stress_31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_stress_31.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_stress_31.Location = New System.Drawing.Point(304, 33)
        Me.CB_stress_31.Name = "CB_stress_31"
        Me.CB_stress_31.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_stress_31.Size = New System.Drawing.Size(40, 19)
        Me.CB_stress_31.TabIndex = 495
        Me.CB_stress_31.Text = "31"
        Me.CB_stress_31.UseVisualStyleBackColor = True
        '
        'NUD_stress_32
        '
        Me.NUD_stress_32.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_stress_32.DecimalPlaces = 2
        Me.NUD_stress_32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_stress_32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_stress_32.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_stress_32.Location = New System.Drawing.Point(349, 58)
        Me.NUD_stress_32.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_stress_32.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_stress_32.Name = "NUD_stress_32"
        Me.NUD_stress_32.Size = New System.Drawing.Size(94, 20)
        Me.NUD_stress_32.TabIndex = 411
        Me.NUD_stress_32.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CB_stress_32
        '
        Me.CB_stress_32.AutoSize = True
        Me.CB_stress_32.Checked = True
        Me.CB_stress_32.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_stress_32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_stress_32.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_stress_32.Location = New System.Drawing.Point(304, 59)
        Me.CB_stress_32.Name = "CB_stress_32"
        Me.CB_stress_32.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_stress_32.Size = New System.Drawing.Size(40, 19)
        Me.CB_stress_32.TabIndex = 495
        Me.CB_stress_32.Text = "32"
        Me.CB_stress_32.UseVisualStyleBackColor = True
        '
        'NUD_stress_12
        '
        Me.NUD_stress_12.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_stress_12.DecimalPlaces = 2
        Me.NUD_stress_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_stress_12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_stress_12.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_stress_12.Location = New System.Drawing.Point(201, 32)
        Me.NUD_stress_12.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_stress_12.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_stress_12.Name = "NUD_stress_12"
        Me.NUD_stress_12.Size = New System.Drawing.Size(94, 20)
        Me.NUD_stress_12.TabIndex = 413
        Me.NUD_stress_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CB_stress_33
        '
        Me.CB_stress_33.AutoSize = True
        Me.CB_stress_33.Checked = True
        Me.CB_stress_33.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_stress_33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_stress_33.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_stress_33.Location = New System.Drawing.Point(304, 85)
        Me.CB_stress_33.Name = "CB_stress_33"
        Me.CB_stress_33.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_stress_33.Size = New System.Drawing.Size(40, 19)
        Me.CB_stress_33.TabIndex = 495
        Me.CB_stress_33.Text = "33"
        Me.CB_stress_33.UseVisualStyleBackColor = True
        '
        'NUD_stress_22
        '
        Me.NUD_stress_22.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_stress_22.DecimalPlaces = 2
        Me.NUD_stress_22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_stress_22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_stress_22.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_stress_22.Location = New System.Drawing.Point(201, 58)
        Me.NUD_stress_22.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_stress_22.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_stress_22.Name = "NUD_stress_22"
        Me.NUD_stress_22.Size = New System.Drawing.Size(94, 20)
        Me.NUD_stress_22.TabIndex = 412
        Me.NUD_stress_22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CB_stress_22
        '
        Me.CB_stress_22.AutoSize = True
        Me.CB_stress_22.Checked = True
        Me.CB_stress_22.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_stress_22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_stress_22.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_stress_22.Location = New System.Drawing.Point(157, 59)
        Me.CB_stress_22.Name = "CB_stress_22"
        Me.CB_stress_22.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_stress_22.Size = New System.Drawing.Size(40, 19)
        Me.CB_stress_22.TabIndex = 495
        Me.CB_stress_22.Text = "22"
        Me.CB_stress_22.UseVisualStyleBackColor = True
        '
        'NUD_stress_11
        '
        Me.NUD_stress_11.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_stress_11.DecimalPlaces = 2
        Me.NUD_stress_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_stress_11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_stress_11.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_stress_11.Location = New System.Drawing.Point(56, 32)
        Me.NUD_stress_11.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_stress_11.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_stress_11.Name = "NUD_stress_11"
        Me.NUD_stress_11.Size = New System.Drawing.Size(94, 20)
        Me.NUD_stress_11.TabIndex = 415
        Me.NUD_stress_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CB_stress_11
        '
        Me.CB_stress_11.AutoSize = True
        Me.CB_stress_11.Checked = True
        Me.CB_stress_11.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_stress_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_stress_11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_stress_11.Location = New System.Drawing.Point(12, 33)
        Me.CB_stress_11.Name = "CB_stress_11"
        Me.CB_stress_11.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_stress_11.Size = New System.Drawing.Size(40, 19)
        Me.CB_stress_11.TabIndex = 495
        Me.CB_stress_11.Text = "11"
        Me.CB_stress_11.UseVisualStyleBackColor = True
        '
        'NUD_stress_31
        '
        Me.NUD_stress_31.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_stress_31.DecimalPlaces = 2
        Me.NUD_stress_31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_stress_31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_stress_31.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_stress_31.Location = New System.Drawing.Point(349, 32)
        Me.NUD_stress_31.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_stress_31.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_stress_31.Name = "NUD_stress_31"
        Me.NUD_stress_31.Size = New System.Drawing.Size(94, 20)
        Me.NUD_stress_31.TabIndex = 414
        Me.NUD_stress_31.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_stress_33
        '
        Me.NUD_stress_33.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_stress_33.DecimalPlaces = 2
        Me.NUD_stress_33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_stress_33.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_stress_33.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_stress_33.Location = New System.Drawing.Point(349, 84)
        Me.NUD_stress_33.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_stress_33.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_stress_33.Name = "NUD_stress_33"
        Me.NUD_stress_33.Size = New System.Drawing.Size(94, 20)
        Me.NUD_stress_33.TabIndex = 416
        Me.NUD_stress_33.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.CB_strain_12)
        Me.Panel1.Controls.Add(Me.Label37)
        Me.Panel1.Controls.Add(Me.CB_strain_31)
        Me.Panel1.Controls.Add(Me.NUD_strain_32)
        Me.Panel1.Controls.Add(Me.CB_strain_32)
        Me.Panel1.Controls.Add(Me.NUD_strain_12)
        Me.Panel1.Controls.Add(Me.CB_strain_33)
        Me.Panel1.Controls.Add(Me.NUD_strain_22)
        Me.Panel1.Controls.Add(Me.CB_strain_22)
        Me.Panel1.Controls.Add(Me.NUD_strain_11)
        Me.Panel1.Controls.Add(Me.CB_strain_11)
        Me.Panel1.Controls.Add(Me.NUD_strain_31)
        Me.Panel1.Controls.Add(Me.NUD_strain_33)
        Me.Panel1.Location = New System.Drawing.Point(8, 74)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(458, 116)
        Me.Panel1.TabIndex = 507
        '
        'CB_strain_12
        '
        Me.CB_strain_12.AutoSize = True
        Me.CB_strain_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_strain_12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_strain_12.Location = New System.Drawing.Point(156, 33)
        Me.CB_strain_12.Name = "CB_strain_12"
        Me.CB_strain_12.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_strain_12.Size = New System.Drawing.Size(40, 19)
        Me.CB_strain_12.TabIndex = 495
        Me.CB_strain_12.Text = "12"
        Me.CB_strain_12.UseVisualStyleBackColor = True
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label37.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label37.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label37.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label37.Location = New System.Drawing.Point(0, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(456, 19)
        Me.Label37.TabIndex = 42
        Me.Label37.Text = "Values of imposed strain rate (/s) for controlled strain:"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CB_strain_31
        '
        Me.CB_strain_31.AutoSize = True
        Me.CB_strain_31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_strain_31.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_strain_31.Location = New System.Drawing.Point(303, 33)
        Me.CB_strain_31.Name = "CB_strain_31"
        Me.CB_strain_31.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_strain_31.Size = New System.Drawing.Size(40, 19)
        Me.CB_strain_31.TabIndex = 495
        Me.CB_strain_31.Text = "31"
        Me.CB_strain_31.UseVisualStyleBackColor = True
        '
        'NUD_strain_32
        '
        Me.NUD_strain_32.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_strain_32.DecimalPlaces = 5
        Me.NUD_strain_32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_strain_32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_strain_32.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_strain_32.Location = New System.Drawing.Point(348, 58)
        Me.NUD_strain_32.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_strain_32.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_strain_32.Name = "NUD_strain_32"
        Me.NUD_strain_32.Size = New System.Drawing.Size(94, 20)
        Me.NUD_strain_32.TabIndex = 411
        Me.NUD_strain_32.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CB_strain_32
        '
        Me.CB_strain_32.AutoSize = True
        Me.CB_strain_32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_strain_32.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_strain_32.Location = New System.Drawing.Point(303, 59)
        Me.CB_strain_32.Name = "CB_strain_32"
        Me.CB_strain_32.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_strain_32.Size = New System.Drawing.Size(40, 19)
        Me.CB_strain_32.TabIndex = 495
        Me.CB_strain_32.Text = "32"
        Me.CB_strain_32.UseVisualStyleBackColor = True
        '
        'NUD_strain_12
        '
        Me.NUD_strain_12.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_strain_12.DecimalPlaces = 5
        Me.NUD_strain_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_strain_12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_strain_12.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_strain_12.Location = New System.Drawing.Point(200, 32)
        Me.NUD_strain_12.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_strain_12.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_strain_12.Name = "NUD_strain_12"
        Me.NUD_strain_12.Size = New System.Drawing.Size(94, 20)
        Me.NUD_strain_12.TabIndex = 413
        Me.NUD_strain_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CB_strain_33
        '
        Me.CB_strain_33.AutoSize = True
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
