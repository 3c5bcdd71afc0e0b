Partial Class VPSC_Interface
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.outputtextbox = New System.Windows.Forms.TextBox()
        Me.inputtextbox = New System.Windows.Forms.TextBox()
        Me.executebutton = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TB_vel11 = New System.Windows.Forms.TextBox()
        Me.TB_vel00 = New System.Windows.Forms.TextBox()
        Me.TB_vel10 = New System.Windows.Forms.TextBox()
        Me.TB_vel22 = New System.Windows.Forms.TextBox()
        Me.TB_vel12 = New System.Windows.Forms.TextBox()
        Me.TB_vel20 = New System.Windows.Forms.TextBox()
        Me.TB_vel02 = New System.Windows.Forms.TextBox()
        Me.TB_vel21 = New System.Windows.Forms.TextBox()
        Me.TB_vel01 = New System.Windows.Forms.TextBox()
        Me.TB_SRS = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TB_EqvM = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NUD_nbincrem = New System.Windows.Forms.NumericUpDown()
        Me.lbl_nbinc = New System.Windows.Forms.Label()
        Me.RB_Taylor = New System.Windows.Forms.RadioButton()
        Me.RB_VPSC = New System.Windows.Forms.RadioButton()
        Me.RB_Shape_Spher = New System.Windows.Forms.RadioButton()
        Me.RB_Shape_Ellip = New System.Windows.Forms.RadioButton()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.CB_cluster = New System.Windows.Forms.CheckBox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel_vel_grad_constant = New System.Windows.Forms.Panel()
        Me.Panel_vel_grad_tensor = New System.Windows.Forms.Panel()
        Me.Panel_vel_grad_file = New System.Windows.Forms.Panel()
        Me.lbl_velgrad_file = New System.Windows.Forms.Label()
        Me.btn_velgrad = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Panel_VPSC = New System.Windows.Forms.Panel()
        Me.NUD_mu = New System.Windows.Forms.NumericUpDown()
        Me.NUD_alfa = New System.Windows.Forms.NumericUpDown()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TB_sh01 = New System.Windows.Forms.TextBox()
        Me.TB_sh21 = New System.Windows.Forms.TextBox()
        Me.TB_sh11 = New System.Windows.Forms.TextBox()
        Me.TB_sh02 = New System.Windows.Forms.TextBox()
        Me.TB_sh00 = New System.Windows.Forms.TextBox()
        Me.TB_sh20 = New System.Windows.Forms.TextBox()
        Me.TB_sh10 = New System.Windows.Forms.TextBox()
        Me.TB_sh12 = New System.Windows.Forms.TextBox()
        Me.TB_sh22 = New System.Windows.Forms.TextBox()
        Me.Panel_hardenning = New System.Windows.Forms.Panel()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.CB_HardeningTypes = New System.Windows.Forms.ComboBox()
        Me.NUD_Bronk_Tausat = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Bronk_h0 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Bronk_ap = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.CB_hardening = New System.Windows.Forms.CheckBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.RB_UseVelGrad = New System.Windows.Forms.RadioButton()
        Me.RB_constantSP = New System.Windows.Forms.RadioButton()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.lbl_systcrist = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.TB_Mw = New System.Windows.Forms.NumericUpDown()
        Me.TB_Ml = New System.Windows.Forms.NumericUpDown()
        Me.TB_Mh = New System.Windows.Forms.NumericUpDown()
        Me.TB_Mu = New System.Windows.Forms.NumericUpDown()
        Me.TB_Mv = New System.Windows.Forms.NumericUpDown()
        Me.TB_Mk = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lbl_phasename = New System.Windows.Forms.Label()
        Me.CB_Families = New System.Windows.Forms.ComboBox()
        Me.Label306 = New System.Windows.Forms.Label()
        Me.btn_choose_phase = New System.Windows.Forms.Button()
        Me.TB_be = New System.Windows.Forms.TextBox()
        Me.btn_Add = New System.Windows.Forms.Button()
        Me.TB_ga = New System.Windows.Forms.TextBox()
        Me.btn_remove = New System.Windows.Forms.Button()
        Me.CB_twinning = New System.Windows.Forms.CheckBox()
        Me.Label307 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TB_a = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label308 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TB_b = New System.Windows.Forms.TextBox()
        Me.nud_q4 = New System.Windows.Forms.NumericUpDown()
        Me.TB_al = New System.Windows.Forms.TextBox()
        Me.nud_q3 = New System.Windows.Forms.NumericUpDown()
        Me.TB_c = New System.Windows.Forms.TextBox()
        Me.Label309 = New System.Windows.Forms.Label()
        Me.nud_q2 = New System.Windows.Forms.NumericUpDown()
        Me.Label311 = New System.Windows.Forms.Label()
        Me.nud_q1 = New System.Windows.Forms.NumericUpDown()
        Me.Label310 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.NUD_amountshear = New System.Windows.Forms.NumericUpDown()
        Me.NUD_strength = New System.Windows.Forms.NumericUpDown()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.OpenFileDialog_velgrad = New System.Windows.Forms.OpenFileDialog()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label_file_input = New System.Windows.Forms.Label()
        Me.OpenFileDialog_texinput = New System.Windows.Forms.OpenFileDialog()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.btn_default = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Label_lasym = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.RB_lankford = New System.Windows.Forms.RadioButton()
        Me.RB_yield_surface = New System.Windows.Forms.RadioButton()
        Me.RB_texture_simulation = New System.Windows.Forms.RadioButton()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Chart_Lankford = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Panel_simu_evol = New System.Windows.Forms.Panel()
        Me.DataGridView_strain_stress = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel_Lankford_results = New System.Windows.Forms.Panel()
        Me.PB_lankford_eprouvette = New System.Windows.Forms.PictureBox()
        Me.DataGridView_Lankford = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbl_Planar_R_value = New System.Windows.Forms.Label()
        Me.lbl_Normal_R_value = New System.Windows.Forms.Label()
        Me.lbl_Normal_R = New System.Windows.Forms.Label()
        Me.lbl_Planar_R = New System.Windows.Forms.Label()
        Me.Panel_texture_evol = New System.Windows.Forms.Panel()
        Me.Panel3D = New System.Windows.Forms.Panel()
        Me.TrB_Zoom = New System.Windows.Forms.TrackBar()
        Me.TrB_Alpha = New System.Windows.Forms.TrackBar()
        Me.ElementHost1 = New System.Windows.Forms.Integration.ElementHost()
        Me.UserControl11 = New WpfControlLibrary3D.HostingWpfUserControlInWf.UserControl1()
        Me.lbl_HROT = New System.Windows.Forms.Label()
        Me.lbl_ZOOM = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TrB_Theta = New System.Windows.Forms.TrackBar()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.lbl_VROT = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.NUD_oneover = New System.Windows.Forms.NumericUpDown()
        Me.NUD_sim1_L = New System.Windows.Forms.NumericUpDown()
        Me.NUD_sim1_H = New System.Windows.Forms.NumericUpDown()
        Me.NUD_sim1_K = New System.Windows.Forms.NumericUpDown()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.label_progress = New System.Windows.Forms.Label()
        Me.Chart_activite = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart_Taylor_PlasPower = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart_strain_stress = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart_Velocity_Gradient = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.PB_FDP1 = New System.Windows.Forms.PictureBox()
        Me.NUD_sim2_L = New System.Windows.Forms.NumericUpDown()
        Me.NUD_sim2_H = New System.Windows.Forms.NumericUpDown()
        Me.NUD_sim2_K = New System.Windows.Forms.NumericUpDown()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.PB_FDP2 = New System.Windows.Forms.PictureBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel10 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Btn_menu_PARAMETRES = New System.Windows.Forms.Button()
        Me.Btn_menu_RESULTS = New System.Windows.Forms.Button()
        Me.Tab_Control_VPSC = New System.Windows.Forms.TabControl()
        Me.TP_PARAMETRES = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lbl_2_1 = New System.Windows.Forms.Label()
        Me.lbl_2_2 = New System.Windows.Forms.Label()
        Me.lbl_1_1 = New System.Windows.Forms.Label()
        Me.lbl_3_2 = New System.Windows.Forms.Label()
        Me.lbl_4_2 = New System.Windows.Forms.Label()
        Me.lbl_4_1 = New System.Windows.Forms.Label()
        Me.lbl_3_1 = New System.Windows.Forms.Label()
        Me.lbl_1_2 = New System.Windows.Forms.Label()
        Me.btn_REP_4 = New System.Windows.Forms.Button()
        Me.btn_REP_3 = New System.Windows.Forms.Button()
        Me.btn_REP_1 = New System.Windows.Forms.Button()
        Me.btn_REP_2 = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TB_sim_name = New System.Windows.Forms.TextBox()
        Me.Label366 = New System.Windows.Forms.Label()
        Me.btn_loadh5 = New System.Windows.Forms.Button()
        Me.lbl_outputdir = New System.Windows.Forms.Label()
        Me.btn_folder_output = New System.Windows.Forms.Button()
        Me.RB_Init_Texture_singleOR = New System.Windows.Forms.RadioButton()
        Me.Panel_single_orientation_texture = New System.Windows.Forms.Panel()
        Me.lbl_from_euler = New System.Windows.Forms.Label()
        Me.NUD_phi2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_phi0 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_phi1 = New System.Windows.Forms.NumericUpDown()
        Me.Panel_random_texture = New System.Windows.Forms.Panel()
        Me.Label318 = New System.Windows.Forms.Label()
        Me.NuD_generate_Random = New System.Windows.Forms.NumericUpDown()
        Me.btn_genare_random = New System.Windows.Forms.Button()
        Me.Panel_load_texture = New System.Windows.Forms.Panel()
        Me.Btn_Open_import = New System.Windows.Forms.Button()
        Me.RB_Init_Texture_Laod = New System.Windows.Forms.RadioButton()
        Me.Panel_texture_ini = New System.Windows.Forms.Panel()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.lbl_nbgrain = New System.Windows.Forms.Label()
        Me.PB_exp2 = New System.Windows.Forms.PictureBox()
        Me.NUD_exp2_l = New System.Windows.Forms.NumericUpDown()
        Me.NUD_exp2_h = New System.Windows.Forms.NumericUpDown()
        Me.NUD_exp2_k = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.NUD_oneover_exp = New System.Windows.Forms.NumericUpDown()
        Me.PB_exp1 = New System.Windows.Forms.PictureBox()
        Me.NUD_exp1_l = New System.Windows.Forms.NumericUpDown()
        Me.NUD_exp1_h = New System.Windows.Forms.NumericUpDown()
        Me.NUD_exp1_k = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.RB_Init_Texture_random = New System.Windows.Forms.RadioButton()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Btn_Run_Simu = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TP_RESULTS = New System.Windows.Forms.TabPage()
        Me.Panel_Yieldstress_results = New System.Windows.Forms.Panel()
        Me.DataGridView_Yieldstress = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Chart_Yieldstress = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TP_Autre_bouton = New System.Windows.Forms.TabPage()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Panel_from_disor = New System.Windows.Forms.Panel()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.CB_equivalent = New System.Windows.Forms.CheckBox()
        Me.NUD_rot_w = New System.Windows.Forms.NumericUpDown()
        Me.NUD_rot_v = New System.Windows.Forms.NumericUpDown()
        Me.NUD_rot_u = New System.Windows.Forms.NumericUpDown()
        Me.NUD_rot_om = New System.Windows.Forms.NumericUpDown()
        Me.CB_from_disor = New System.Windows.Forms.CheckBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.CB_add_second_orientation = New System.Windows.Forms.CheckBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.btn_color_face_or2 = New System.Windows.Forms.Button()
        Me.btn_color_face_or1 = New System.Windows.Forms.Button()
        Me.CB_show_sample = New System.Windows.Forms.CheckBox()
        Me.CB_show_axes = New System.Windows.Forms.CheckBox()
        Me.NUD_faces_transparency = New System.Windows.Forms.NumericUpDown()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.NUD_Atom_Transparency = New System.Windows.Forms.NumericUpDown()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.CB_showarrete = New System.Windows.Forms.CheckBox()
        Me.CB_showface = New System.Windows.Forms.CheckBox()
        Me.CB_ShowAtoms = New System.Windows.Forms.CheckBox()
        Me.NUD_Taille_Atome = New System.Windows.Forms.NumericUpDown()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.CmB_Draw_Quality = New System.Windows.Forms.ComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.NUD_Edges_Size = New System.Windows.Forms.NumericUpDown()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Btn_SaveImage = New System.Windows.Forms.Button()
        Me.CB_Maille_Multiple = New System.Windows.Forms.CheckBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.CB_movie = New System.Windows.Forms.CheckBox()
        Me.PB_ini1 = New System.Windows.Forms.PictureBox()
        Me.PB_ini2 = New System.Windows.Forms.PictureBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.PictureBox_torvatro = New System.Windows.Forms.PictureBox()
        Me.OpenFileDialog_h5 = New System.Windows.Forms.OpenFileDialog()
        Me.CB_stability = New System.Windows.Forms.CheckBox()
        Me.NUD_Stab_phi1_min = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Stab_phi0_min = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Stab_phi2_min = New System.Windows.Forms.NumericUpDown()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.NUD_Stab_phi1_max = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Stab_phi0_max = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Stab_phi2_max = New System.Windows.Forms.NumericUpDown()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.NUD_Stab_Step = New System.Windows.Forms.NumericUpDown()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Panel_vpsc_stability = New System.Windows.Forms.Panel()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.btn_draw_stability = New System.Windows.Forms.Button()
        Me.RB_stab_rate_of_change = New System.Windows.Forms.RadioButton()
        Me.RB_stab_stability_param = New System.Windows.Forms.RadioButton()
        CType(Me.NUD_nbincrem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel7.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.Panel_vel_grad_constant.SuspendLayout()
        Me.Panel_vel_grad_tensor.SuspendLayout()
        Me.Panel_vel_grad_file.SuspendLayout()
        Me.Panel_VPSC.SuspendLayout()
        CType(Me.NUD_mu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_alfa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        Me.Panel_hardenning.SuspendLayout()
        CType(Me.NUD_Bronk_Tausat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Bronk_h0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Bronk_ap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel11.SuspendLayout()
        CType(Me.TB_Mw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TB_Ml, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TB_Mh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TB_Mu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TB_Mv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TB_Mk, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_q4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_q3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_q2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_q1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_amountshear, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_strength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel12.SuspendLayout()
        CType(Me.Chart_Lankford, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_simu_evol.SuspendLayout()
        CType(Me.DataGridView_strain_stress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Lankford_results.SuspendLayout()
        CType(Me.PB_lankford_eprouvette, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView_Lankford, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_texture_evol.SuspendLayout()
        Me.Panel3D.SuspendLayout()
        CType(Me.TrB_Zoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrB_Alpha, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrB_Theta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_oneover, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_sim1_L, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_sim1_H, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_sim1_K, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart_activite, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart_Taylor_PlasPower, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart_strain_stress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart_Velocity_Gradient, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_FDP1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_sim2_L, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_sim2_H, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_sim2_K, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_FDP2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel10.SuspendLayout()
        Me.Tab_Control_VPSC.SuspendLayout()
        Me.TP_PARAMETRES.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel_single_orientation_texture.SuspendLayout()
        CType(Me.NUD_phi2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_phi0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_phi1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_random_texture.SuspendLayout()
        CType(Me.NuD_generate_Random, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_load_texture.SuspendLayout()
        Me.Panel_texture_ini.SuspendLayout()
        CType(Me.PB_exp2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_exp2_l, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_exp2_h, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_exp2_k, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_oneover_exp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_exp1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_exp1_l, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_exp1_h, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_exp1_k, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TP_RESULTS.SuspendLayout()
        Me.Panel_Yieldstress_results.SuspendLayout()
        CType(Me.DataGridView_Yieldstress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart_Yieldstress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TP_Autre_bouton.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Panel_from_disor.SuspendLayout()
        CType(Me.NUD_rot_w, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_rot_v, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_rot_u, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_rot_om, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_faces_transparency, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Atom_Transparency, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Taille_Atome, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Edges_Size, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_ini1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_ini2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_torvatro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Stab_phi1_min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Stab_phi0_min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Stab_phi2_min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Stab_phi1_max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Stab_phi0_max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Stab_phi2_max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Stab_Step, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_vpsc_stability.SuspendLayout()
        Me.SuspendLayout()
        '
        'outputtextbox
        '
        Me.outputtextbox.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.outputtextbox.ForeColor = System.Drawing.Color.DodgerBlue
        Me.outputtextbox.Location = New System.Drawing.Point(4, 6)
        Me.outputtextbox.Multiline = True
        Me.outputtextbox.Name = "outputtextbox"
        Me.outputtextbox.ReadOnly = True
        Me.outputtextbox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.outputtextbox.Size = New System.Drawing.Size(413, 327)
        Me.outputtextbox.TabIndex = 0
        '
        'inputtextbox
        '
        Me.inputtextbox.BackColor = System.Drawing.Color.DodgerBlue
        Me.inputtextbox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.inputtextbox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inputtextbox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.inputtextbox.Location = New System.Drawing.Point(71, 543)
        Me.inputtextbox.Name = "inputtextbox"
        Me.inputtextbox.Size = New System.Drawing.Size(213, 17)
        Me.inputtextbox.TabIndex = 1
        Me.inputtextbox.Visible = False
        '
        'executebutton
        '
        Me.executebutton.BackColor = System.Drawing.Color.DodgerBlue
        Me.executebutton.FlatAppearance.BorderSize = 0
        Me.executebutton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.executebutton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.executebutton.ForeColor = System.Drawing.Color.GhostWhite
        Me.executebutton.Location = New System.Drawing.Point(290, 541)
        Me.executebutton.Name = "executebutton"
        Me.executebutton.Size = New System.Drawing.Size(127, 21)
        Me.executebutton.TabIndex = 2
        Me.executebutton.Text = "execute command"
        Me.executebutton.UseVisualStyleBackColor = False
        Me.executebutton.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label3.Location = New System.Drawing.Point(10, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(139, 15)
        Me.Label3.TabIndex = 269
        Me.Label3.Text = "Velocity gradient shape:"
        '
        'TB_vel11
        '
        Me.TB_vel11.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel11.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_vel11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel11.Location = New System.Drawing.Point(198, 24)
        Me.TB_vel11.Name = "TB_vel11"
        Me.TB_vel11.Size = New System.Drawing.Size(35, 13)
        Me.TB_vel11.TabIndex = 268
        Me.TB_vel11.Text = "0"
        Me.TB_vel11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel00
        '
        Me.TB_vel00.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel00.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_vel00.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel00.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel00.Location = New System.Drawing.Point(157, 4)
        Me.TB_vel00.Name = "TB_vel00"
        Me.TB_vel00.Size = New System.Drawing.Size(35, 13)
        Me.TB_vel00.TabIndex = 260
        Me.TB_vel00.Text = "0"
        Me.TB_vel00.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel10
        '
        Me.TB_vel10.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_vel10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel10.Location = New System.Drawing.Point(157, 24)
        Me.TB_vel10.Name = "TB_vel10"
        Me.TB_vel10.Size = New System.Drawing.Size(35, 13)
        Me.TB_vel10.TabIndex = 261
        Me.TB_vel10.Text = "0"
        Me.TB_vel10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel22
        '
        Me.TB_vel22.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel22.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_vel22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel22.Location = New System.Drawing.Point(239, 43)
        Me.TB_vel22.Name = "TB_vel22"
        Me.TB_vel22.Size = New System.Drawing.Size(35, 13)
        Me.TB_vel22.TabIndex = 263
        Me.TB_vel22.Text = "0"
        Me.TB_vel22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel12
        '
        Me.TB_vel12.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel12.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_vel12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel12.Location = New System.Drawing.Point(239, 24)
        Me.TB_vel12.Name = "TB_vel12"
        Me.TB_vel12.Size = New System.Drawing.Size(35, 13)
        Me.TB_vel12.TabIndex = 266
        Me.TB_vel12.Text = "0"
        Me.TB_vel12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel20
        '
        Me.TB_vel20.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel20.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_vel20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel20.Location = New System.Drawing.Point(157, 43)
        Me.TB_vel20.Name = "TB_vel20"
        Me.TB_vel20.Size = New System.Drawing.Size(35, 13)
        Me.TB_vel20.TabIndex = 262
        Me.TB_vel20.Text = "0"
        Me.TB_vel20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel02
        '
        Me.TB_vel02.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel02.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_vel02.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel02.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel02.Location = New System.Drawing.Point(239, 4)
        Me.TB_vel02.Name = "TB_vel02"
        Me.TB_vel02.Size = New System.Drawing.Size(35, 13)
        Me.TB_vel02.TabIndex = 265
        Me.TB_vel02.Text = "0"
        Me.TB_vel02.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel21
        '
        Me.TB_vel21.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel21.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_vel21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel21.Location = New System.Drawing.Point(198, 43)
        Me.TB_vel21.Name = "TB_vel21"
        Me.TB_vel21.Size = New System.Drawing.Size(35, 13)
        Me.TB_vel21.TabIndex = 264
        Me.TB_vel21.Text = "0"
        Me.TB_vel21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_vel01
        '
        Me.TB_vel01.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_vel01.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_vel01.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_vel01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_vel01.Location = New System.Drawing.Point(198, 4)
        Me.TB_vel01.Name = "TB_vel01"
        Me.TB_vel01.Size = New System.Drawing.Size(35, 13)
        Me.TB_vel01.TabIndex = 267
        Me.TB_vel01.Text = "1"
        Me.TB_vel01.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_SRS
        '
        Me.TB_SRS.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_SRS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_SRS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_SRS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_SRS.Location = New System.Drawing.Point(228, 89)
        Me.TB_SRS.Name = "TB_SRS"
        Me.TB_SRS.Size = New System.Drawing.Size(60, 20)
        Me.TB_SRS.TabIndex = 241
        Me.TB_SRS.Text = "0.05"
        Me.TB_SRS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(9, 90)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(213, 15)
        Me.Label1.TabIndex = 242
        Me.Label1.Text = "Strain rate sensitivity parameter (m):"
        '
        'TB_EqvM
        '
        Me.TB_EqvM.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_EqvM.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_EqvM.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_EqvM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_EqvM.Location = New System.Drawing.Point(225, 30)
        Me.TB_EqvM.Name = "TB_EqvM"
        Me.TB_EqvM.Size = New System.Drawing.Size(60, 20)
        Me.TB_EqvM.TabIndex = 239
        Me.TB_EqvM.Text = "0.001"
        Me.TB_EqvM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(9, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(208, 15)
        Me.Label2.TabIndex = 240
        Me.Label2.Text = "Strain inc. in the max velgrad comp.:"
        '
        'NUD_nbincrem
        '
        Me.NUD_nbincrem.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_nbincrem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_nbincrem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_nbincrem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_nbincrem.Location = New System.Drawing.Point(225, 4)
        Me.NUD_nbincrem.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_nbincrem.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_nbincrem.Name = "NUD_nbincrem"
        Me.NUD_nbincrem.Size = New System.Drawing.Size(60, 20)
        Me.NUD_nbincrem.TabIndex = 238
        Me.NUD_nbincrem.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_nbincrem.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'lbl_nbinc
        '
        Me.lbl_nbinc.AutoSize = True
        Me.lbl_nbinc.BackColor = System.Drawing.Color.Transparent
        Me.lbl_nbinc.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_nbinc.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_nbinc.Location = New System.Drawing.Point(81, 6)
        Me.lbl_nbinc.Name = "lbl_nbinc"
        Me.lbl_nbinc.Size = New System.Drawing.Size(136, 15)
        Me.lbl_nbinc.TabIndex = 237
        Me.lbl_nbinc.Text = "Number of increments:"
        '
        'RB_Taylor
        '
        Me.RB_Taylor.AutoSize = True
        Me.RB_Taylor.BackColor = System.Drawing.Color.Transparent
        Me.RB_Taylor.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Taylor.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Taylor.Location = New System.Drawing.Point(197, 3)
        Me.RB_Taylor.Name = "RB_Taylor"
        Me.RB_Taylor.Size = New System.Drawing.Size(58, 19)
        Me.RB_Taylor.TabIndex = 140
        Me.RB_Taylor.Text = "Taylor"
        Me.RB_Taylor.UseVisualStyleBackColor = False
        '
        'RB_VPSC
        '
        Me.RB_VPSC.AutoSize = True
        Me.RB_VPSC.BackColor = System.Drawing.Color.Transparent
        Me.RB_VPSC.Checked = True
        Me.RB_VPSC.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_VPSC.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_VPSC.Location = New System.Drawing.Point(85, 3)
        Me.RB_VPSC.Name = "RB_VPSC"
        Me.RB_VPSC.Size = New System.Drawing.Size(107, 19)
        Me.RB_VPSC.TabIndex = 139
        Me.RB_VPSC.TabStop = True
        Me.RB_VPSC.Text = "Self-Consistent"
        Me.RB_VPSC.UseVisualStyleBackColor = False
        '
        'RB_Shape_Spher
        '
        Me.RB_Shape_Spher.AutoSize = True
        Me.RB_Shape_Spher.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Shape_Spher.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Shape_Spher.Location = New System.Drawing.Point(139, 3)
        Me.RB_Shape_Spher.Name = "RB_Shape_Spher"
        Me.RB_Shape_Spher.Size = New System.Drawing.Size(97, 19)
        Me.RB_Shape_Spher.TabIndex = 329
        Me.RB_Shape_Spher.Text = "Keep Sphere"
        Me.RB_Shape_Spher.UseVisualStyleBackColor = True
        '
        'RB_Shape_Ellip
        '
        Me.RB_Shape_Ellip.AutoSize = True
        Me.RB_Shape_Ellip.Checked = True
        Me.RB_Shape_Ellip.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Shape_Ellip.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Shape_Ellip.Location = New System.Drawing.Point(13, 3)
        Me.RB_Shape_Ellip.Name = "RB_Shape_Ellip"
        Me.RB_Shape_Ellip.Size = New System.Drawing.Size(118, 19)
        Me.RB_Shape_Ellip.TabIndex = 328
        Me.RB_Shape_Ellip.TabStop = True
        Me.RB_Shape_Ellip.Text = "Sphere to Ellipse"
        Me.RB_Shape_Ellip.UseVisualStyleBackColor = True
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(1283, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 711)
        Me.Panel4.TabIndex = 392
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 711)
        Me.Panel5.TabIndex = 393
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(1, 710)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1282, 1)
        Me.Panel3.TabIndex = 394
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel7.Controls.Add(Me.CB_cluster)
        Me.Panel7.Controls.Add(Me.FlowLayoutPanel1)
        Me.Panel7.Controls.Add(Me.CB_hardening)
        Me.Panel7.Controls.Add(Me.Panel6)
        Me.Panel7.Controls.Add(Me.Panel9)
        Me.Panel7.Controls.Add(Me.Label98)
        Me.Panel7.Controls.Add(Me.Label1)
        Me.Panel7.Controls.Add(Me.TB_SRS)
        Me.Panel7.Location = New System.Drawing.Point(8, 69)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(308, 515)
        Me.Panel7.TabIndex = 460
        '
        'CB_cluster
        '
        Me.CB_cluster.AutoSize = True
        Me.CB_cluster.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_cluster.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_cluster.Location = New System.Drawing.Point(134, 116)
        Me.CB_cluster.Name = "CB_cluster"
        Me.CB_cluster.Size = New System.Drawing.Size(106, 19)
        Me.CB_cluster.TabIndex = 345
        Me.CB_cluster.Text = "Cluster effects"
        Me.CB_cluster.UseVisualStyleBackColor = True
        Me.CB_cluster.Visible = False
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_vel_grad_constant)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_vel_grad_file)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_VPSC)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_hardenning)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 147)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(308, 365)
        Me.FlowLayoutPanel1.TabIndex = 346
        '
        'Panel_vel_grad_constant
        '
        Me.Panel_vel_grad_constant.Controls.Add(Me.Panel_vel_grad_tensor)
        Me.Panel_vel_grad_constant.Controls.Add(Me.NUD_nbincrem)
        Me.Panel_vel_grad_constant.Controls.Add(Me.TB_EqvM)
        Me.Panel_vel_grad_constant.Controls.Add(Me.Label2)
        Me.Panel_vel_grad_constant.Controls.Add(Me.lbl_nbinc)
        Me.Panel_vel_grad_constant.Location = New System.Drawing.Point(3, 3)
        Me.Panel_vel_grad_constant.Name = "Panel_vel_grad_constant"
        Me.Panel_vel_grad_constant.Size = New System.Drawing.Size(300, 121)
        Me.Panel_vel_grad_constant.TabIndex = 565
        '
        'Panel_vel_grad_tensor
        '
        Me.Panel_vel_grad_tensor.Controls.Add(Me.Label3)
        Me.Panel_vel_grad_tensor.Controls.Add(Me.TB_vel01)
        Me.Panel_vel_grad_tensor.Controls.Add(Me.TB_vel21)
        Me.Panel_vel_grad_tensor.Controls.Add(Me.TB_vel02)
        Me.Panel_vel_grad_tensor.Controls.Add(Me.TB_vel20)
        Me.Panel_vel_grad_tensor.Controls.Add(Me.TB_vel12)
        Me.Panel_vel_grad_tensor.Controls.Add(Me.TB_vel22)
        Me.Panel_vel_grad_tensor.Controls.Add(Me.TB_vel10)
        Me.Panel_vel_grad_tensor.Controls.Add(Me.TB_vel00)
        Me.Panel_vel_grad_tensor.Controls.Add(Me.TB_vel11)
        Me.Panel_vel_grad_tensor.Location = New System.Drawing.Point(11, 57)
        Me.Panel_vel_grad_tensor.Name = "Panel_vel_grad_tensor"
        Me.Panel_vel_grad_tensor.Size = New System.Drawing.Size(279, 63)
        Me.Panel_vel_grad_tensor.TabIndex = 270
        '
        'Panel_vel_grad_file
        '
        Me.Panel_vel_grad_file.Controls.Add(Me.lbl_velgrad_file)
        Me.Panel_vel_grad_file.Controls.Add(Me.btn_velgrad)
        Me.Panel_vel_grad_file.Controls.Add(Me.Label19)
        Me.Panel_vel_grad_file.Location = New System.Drawing.Point(3, 130)
        Me.Panel_vel_grad_file.Name = "Panel_vel_grad_file"
        Me.Panel_vel_grad_file.Size = New System.Drawing.Size(300, 51)
        Me.Panel_vel_grad_file.TabIndex = 566
        '
        'lbl_velgrad_file
        '
        Me.lbl_velgrad_file.AutoSize = True
        Me.lbl_velgrad_file.BackColor = System.Drawing.Color.Transparent
        Me.lbl_velgrad_file.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_velgrad_file.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_velgrad_file.Location = New System.Drawing.Point(15, 30)
        Me.lbl_velgrad_file.Name = "lbl_velgrad_file"
        Me.lbl_velgrad_file.Size = New System.Drawing.Size(35, 15)
        Me.lbl_velgrad_file.TabIndex = 464
        Me.lbl_velgrad_file.Text = "File: -"
        '
        'btn_velgrad
        '
        Me.btn_velgrad.BackColor = System.Drawing.Color.Transparent
        Me.btn_velgrad.BackgroundImage = My.Resources.Resources.folder_open_bleu
        Me.btn_velgrad.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_velgrad.FlatAppearance.BorderSize = 0
        Me.btn_velgrad.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_velgrad.ForeColor = System.Drawing.Color.White
        Me.btn_velgrad.Location = New System.Drawing.Point(170, 6)
        Me.btn_velgrad.Name = "btn_velgrad"
        Me.btn_velgrad.Size = New System.Drawing.Size(29, 22)
        Me.btn_velgrad.TabIndex = 463
        Me.btn_velgrad.UseVisualStyleBackColor = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label19.Location = New System.Drawing.Point(14, 10)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(153, 15)
        Me.Label19.TabIndex = 237
        Me.Label19.Text = "Load Velocity Gradient File"
        '
        'Panel_VPSC
        '
        Me.Panel_VPSC.Controls.Add(Me.NUD_mu)
        Me.Panel_VPSC.Controls.Add(Me.NUD_alfa)
        Me.Panel_VPSC.Controls.Add(Me.Panel8)
        Me.Panel_VPSC.Controls.Add(Me.Label5)
        Me.Panel_VPSC.Controls.Add(Me.Label7)
        Me.Panel_VPSC.Controls.Add(Me.Label8)
        Me.Panel_VPSC.Controls.Add(Me.TB_sh01)
        Me.Panel_VPSC.Controls.Add(Me.TB_sh21)
        Me.Panel_VPSC.Controls.Add(Me.TB_sh11)
        Me.Panel_VPSC.Controls.Add(Me.TB_sh02)
        Me.Panel_VPSC.Controls.Add(Me.TB_sh00)
        Me.Panel_VPSC.Controls.Add(Me.TB_sh20)
        Me.Panel_VPSC.Controls.Add(Me.TB_sh10)
        Me.Panel_VPSC.Controls.Add(Me.TB_sh12)
        Me.Panel_VPSC.Controls.Add(Me.TB_sh22)
        Me.Panel_VPSC.Location = New System.Drawing.Point(3, 187)
        Me.Panel_VPSC.Name = "Panel_VPSC"
        Me.Panel_VPSC.Size = New System.Drawing.Size(300, 151)
        Me.Panel_VPSC.TabIndex = 567
        '
        'NUD_mu
        '
        Me.NUD_mu.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_mu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_mu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_mu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_mu.Location = New System.Drawing.Point(225, 32)
        Me.NUD_mu.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_mu.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_mu.Name = "NUD_mu"
        Me.NUD_mu.Size = New System.Drawing.Size(60, 20)
        Me.NUD_mu.TabIndex = 238
        Me.NUD_mu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_mu.Value = New Decimal(New Integer() {300, 0, 0, 0})
        '
        'NUD_alfa
        '
        Me.NUD_alfa.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_alfa.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_alfa.DecimalPlaces = 1
        Me.NUD_alfa.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_alfa.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_alfa.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_alfa.Location = New System.Drawing.Point(225, 6)
        Me.NUD_alfa.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_alfa.Name = "NUD_alfa"
        Me.NUD_alfa.Size = New System.Drawing.Size(60, 20)
        Me.NUD_alfa.TabIndex = 238
        Me.NUD_alfa.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_alfa.Value = New Decimal(New Integer() {7, 0, 0, 65536})
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.RB_Shape_Spher)
        Me.Panel8.Controls.Add(Me.RB_Shape_Ellip)
        Me.Panel8.Location = New System.Drawing.Point(7, 57)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(286, 25)
        Me.Panel8.TabIndex = 343
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(18, 7)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(199, 15)
        Me.Label5.TabIndex = 237
        Me.Label5.Text = "alfa param. in interaction equation:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Location = New System.Drawing.Point(66, 33)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(151, 15)
        Me.Label7.TabIndex = 237
        Me.Label7.Text = "iteration parameter (mu):"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Location = New System.Drawing.Point(20, 89)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(146, 15)
        Me.Label8.TabIndex = 341
        Me.Label8.Text = "Initial grain shape tensor:"
        '
        'TB_sh01
        '
        Me.TB_sh01.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_sh01.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_sh01.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_sh01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_sh01.Location = New System.Drawing.Point(209, 89)
        Me.TB_sh01.Name = "TB_sh01"
        Me.TB_sh01.Size = New System.Drawing.Size(35, 13)
        Me.TB_sh01.TabIndex = 339
        Me.TB_sh01.Text = "0"
        Me.TB_sh01.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_sh21
        '
        Me.TB_sh21.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_sh21.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_sh21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_sh21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_sh21.Location = New System.Drawing.Point(209, 129)
        Me.TB_sh21.Name = "TB_sh21"
        Me.TB_sh21.Size = New System.Drawing.Size(35, 13)
        Me.TB_sh21.TabIndex = 336
        Me.TB_sh21.Text = "0"
        Me.TB_sh21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_sh11
        '
        Me.TB_sh11.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_sh11.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_sh11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_sh11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_sh11.Location = New System.Drawing.Point(209, 109)
        Me.TB_sh11.Name = "TB_sh11"
        Me.TB_sh11.Size = New System.Drawing.Size(35, 13)
        Me.TB_sh11.TabIndex = 340
        Me.TB_sh11.Text = "1"
        Me.TB_sh11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_sh02
        '
        Me.TB_sh02.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_sh02.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_sh02.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_sh02.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_sh02.Location = New System.Drawing.Point(250, 89)
        Me.TB_sh02.Name = "TB_sh02"
        Me.TB_sh02.Size = New System.Drawing.Size(35, 13)
        Me.TB_sh02.TabIndex = 337
        Me.TB_sh02.Text = "0"
        Me.TB_sh02.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_sh00
        '
        Me.TB_sh00.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_sh00.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_sh00.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_sh00.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_sh00.Location = New System.Drawing.Point(168, 89)
        Me.TB_sh00.Name = "TB_sh00"
        Me.TB_sh00.Size = New System.Drawing.Size(35, 13)
        Me.TB_sh00.TabIndex = 332
        Me.TB_sh00.Text = "1"
        Me.TB_sh00.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_sh20
        '
        Me.TB_sh20.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_sh20.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_sh20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_sh20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_sh20.Location = New System.Drawing.Point(168, 129)
        Me.TB_sh20.Name = "TB_sh20"
        Me.TB_sh20.Size = New System.Drawing.Size(35, 13)
        Me.TB_sh20.TabIndex = 334
        Me.TB_sh20.Text = "0"
        Me.TB_sh20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_sh10
        '
        Me.TB_sh10.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_sh10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_sh10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_sh10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_sh10.Location = New System.Drawing.Point(168, 109)
        Me.TB_sh10.Name = "TB_sh10"
        Me.TB_sh10.Size = New System.Drawing.Size(35, 13)
        Me.TB_sh10.TabIndex = 333
        Me.TB_sh10.Text = "0"
        Me.TB_sh10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_sh12
        '
        Me.TB_sh12.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_sh12.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_sh12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_sh12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_sh12.Location = New System.Drawing.Point(250, 109)
        Me.TB_sh12.Name = "TB_sh12"
        Me.TB_sh12.Size = New System.Drawing.Size(35, 13)
        Me.TB_sh12.TabIndex = 338
        Me.TB_sh12.Text = "0"
        Me.TB_sh12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_sh22
        '
        Me.TB_sh22.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_sh22.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_sh22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_sh22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_sh22.Location = New System.Drawing.Point(250, 129)
        Me.TB_sh22.Name = "TB_sh22"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
