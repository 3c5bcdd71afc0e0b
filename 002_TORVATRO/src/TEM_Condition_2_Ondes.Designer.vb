Partial Class TEM_Condition_2_Ondes
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel48 = New System.Windows.Forms.Panel()
        Me.cb_local_show_traces = New System.Windows.Forms.CheckBox()
        Me.CB_IPF_color_local_info = New System.Windows.Forms.CheckBox()
        Me.CB_draw_faces_local_info = New System.Windows.Forms.CheckBox()
        Me.CB_local_info_show_lattice = New System.Windows.Forms.CheckBox()
        Me.CB_show_ROT_symetrie = New System.Windows.Forms.CheckBox()
        Me.CB_equivalent = New System.Windows.Forms.CheckBox()
        Me.NUD_rot_w = New System.Windows.Forms.NumericUpDown()
        Me.NUD_rot_v = New System.Windows.Forms.NumericUpDown()
        Me.NUD_rot_u = New System.Windows.Forms.NumericUpDown()
        Me.NUD_rot_om = New System.Windows.Forms.NumericUpDown()
        Me.cb_disor_axes = New System.Windows.Forms.CheckBox()
        Me.NUD_local_IPF_Z = New System.Windows.Forms.NumericUpDown()
        Me.NUD_local_IPF_X = New System.Windows.Forms.NumericUpDown()
        Me.NUD_local_IPF_Y = New System.Windows.Forms.NumericUpDown()
        Me.RB_local_IPF_Z = New System.Windows.Forms.RadioButton()
        Me.RB_local_IPF_Y = New System.Windows.Forms.RadioButton()
        Me.RB_local_IPF_X = New System.Windows.Forms.RadioButton()
        Me.Label224 = New System.Windows.Forms.Label()
        Me.Panel_local_info_IPF = New System.Windows.Forms.Panel()
        Me.lbl_local_ipf_miller_axis_B = New System.Windows.Forms.Label()
        Me.lbl_local_ipf_miller_axis_G = New System.Windows.Forms.Label()
        Me.lbl_local_ipf_miller = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown3 = New System.Windows.Forms.NumericUpDown()
        Me.CB_Show_AllP = New System.Windows.Forms.CheckBox()
        Me.CB_Show_Aver = New System.Windows.Forms.CheckBox()
        Me.CB_Show_Grav = New System.Windows.Forms.CheckBox()
        Me.NUD_oneover = New System.Windows.Forms.NumericUpDown()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.RBtn_Stereo = New System.Windows.Forms.RadioButton()
        Me.RBtn_Equal_Area = New System.Windows.Forms.RadioButton()
        Me.Panel_Options_Reflectors = New System.Windows.Forms.Panel()
        Me.btn_unselect_all_plan = New System.Windows.Forms.Button()
        Me.ListView_reflectors = New System.Windows.Forms.ListView()
        Me.Label_Options_Reflectors = New System.Windows.Forms.Label()
        Me.NUD_max_indices = New System.Windows.Forms.NumericUpDown()
        Me.NUD_plan_intensity = New System.Windows.Forms.NumericUpDown()
        Me.NUD_dhkl_limit = New System.Windows.Forms.NumericUpDown()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.btn_add_to_list = New System.Windows.Forms.Button()
        Me.NUD_H = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.NUD_K = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lbl_4ind = New System.Windows.Forms.Label()
        Me.NUD_L = New System.Windows.Forms.NumericUpDown()
        Me.lbl_hkil = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.NUD_fact_struct_limit = New System.Windows.Forms.NumericUpDown()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.TreeView_affichage = New System.Windows.Forms.TreeView()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label_ONLY_BETA = New System.Windows.Forms.Label()
        Me.Label_ONLY_ALPHA = New System.Windows.Forms.Label()
        Me.lbl_BETA_ONLY = New System.Windows.Forms.Label()
        Me.lbl_ALPHA_ONLY = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.btn_reset_tilts = New System.Windows.Forms.Button()
        Me.lbl_plans = New System.Windows.Forms.Label()
        Me.lbl_tout_les_2_ondes = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbl_max_beta_ini = New System.Windows.Forms.Label()
        Me.NUD_rot_ini = New System.Windows.Forms.NumericUpDown()
        Me.NUD_tilt_ini = New System.Windows.Forms.NumericUpDown()
        Me.lbl_conditions = New System.Windows.Forms.Label()
        Me.Label_ROT = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.lbl_braggg = New System.Windows.Forms.Label()
        Me.Label_TILT = New System.Windows.Forms.Label()
        Me.lbl_TILT = New System.Windows.Forms.Label()
        Me.lbl_ROT = New System.Windows.Forms.Label()
        Me.lbl_g = New System.Windows.Forms.Label()
        Me.PB_schema = New System.Windows.Forms.PictureBox()
        Me.lbl_dir_plan = New System.Windows.Forms.Label()
        Me.NUD_phi2 = New System.Windows.Forms.NumericUpDown()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.NUD_phi1 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_phi0 = New System.Windows.Forms.NumericUpDown()
        Me.Panel_Options_Microscope = New System.Windows.Forms.Panel()
        Me.Combo_camera_length = New System.Windows.Forms.ComboBox()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.NUD_Detecteur_Height_Resolution_pixels = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Detector_Height_mm = New System.Windows.Forms.NumericUpDown()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.NUD_Beam_Rotation = New System.Windows.Forms.NumericUpDown()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.NUD_Detector_Tilt = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Detecteur_Width_Resolution_pixels = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Detector_Width_mm = New System.Windows.Forms.NumericUpDown()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.NUD_Sample_Detector_mm = New System.Windows.Forms.NumericUpDown()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.CB_Cam_Above = New System.Windows.Forms.CheckBox()
        Me.NUD_PCY = New System.Windows.Forms.NumericUpDown()
        Me.NUD_PCX = New System.Windows.Forms.NumericUpDown()
        Me.NUD_dd = New System.Windows.Forms.NumericUpDown()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label_Options_Microscope = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Combo_magnification = New System.Windows.Forms.ComboBox()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.NUD_Exposure_Time = New System.Windows.Forms.NumericUpDown()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.NUD_Beam_Magnification = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Camera_Lens_mm = New System.Windows.Forms.NumericUpDown()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.NUD_Beam_Lens_Excitation_A = New System.Windows.Forms.NumericUpDown()
        Me.NUD_tension_V = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.lbl_max_beta_ini_ini = New System.Windows.Forms.Label()
        Me.NUD_rot_ini_ini = New System.Windows.Forms.NumericUpDown()
        Me.NUD_tilt_ini_ini = New System.Windows.Forms.NumericUpDown()
        Me.RB_Condition_ROTATION_TILT = New System.Windows.Forms.RadioButton()
        Me.RB_Condition_Double_TILT = New System.Windows.Forms.RadioButton()
        Me.lbl_max_beta_tilt = New System.Windows.Forms.Label()
        Me.lbl_max_alpha_tilt = New System.Windows.Forms.Label()
        Me.NUD_max_beta_tilt = New System.Windows.Forms.NumericUpDown()
        Me.NUD_max_alpha_tilt = New System.Windows.Forms.NumericUpDown()
        Me.Panel_Options_Phases = New System.Windows.Forms.Panel()
        Me.Label311 = New System.Windows.Forms.Label()
        Me.lbl_phase_formula = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lbl_phase_ga = New System.Windows.Forms.Label()
        Me.lbl_phase_be = New System.Windows.Forms.Label()
        Me.lbl_phase_al = New System.Windows.Forms.Label()
        Me.lbl_phase_a = New System.Windows.Forms.Label()
        Me.lbl_phase_b = New System.Windows.Forms.Label()
        Me.lbl_phase_c = New System.Windows.Forms.Label()
        Me.lbl_phase_name = New System.Windows.Forms.Label()
        Me.lbl_GR_ponc2 = New System.Windows.Forms.Label()
        Me.lbl_GR_ponc1 = New System.Windows.Forms.Label()
        Me.lbl_motif = New System.Windows.Forms.Label()
        Me.lbl_system = New System.Windows.Forms.Label()
        Me.lbl_phase_spg = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label306 = New System.Windows.Forms.Label()
        Me.Label307 = New System.Windows.Forms.Label()
        Me.Label308 = New System.Windows.Forms.Label()
        Me.Label309 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label310 = New System.Windows.Forms.Label()
        Me.btn_load_phase = New System.Windows.Forms.Button()
        Me.Lbl_Options_Phases = New System.Windows.Forms.Label()
        Me.RB_Y_in_a = New System.Windows.Forms.RadioButton()
        Me.RB_X_in_a = New System.Windows.Forms.RadioButton()
        Me.NUD_al = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NUD_aa = New System.Windows.Forms.NumericUpDown()
        Me.NUD_bb = New System.Windows.Forms.NumericUpDown()
        Me.NUD_cc = New System.Windows.Forms.NumericUpDown()
        Me.NUD_be = New System.Windows.Forms.NumericUpDown()
        Me.NUD_ga = New System.Windows.Forms.NumericUpDown()
        Me.lbl_sym = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.NUD_step_Angle = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Calculer = New System.Windows.Forms.Button()
        Me.Panel_PF = New System.Windows.Forms.Panel()
        Me.Panel_2zones = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.btn_export_image = New System.Windows.Forms.Button()
        Me.lbl_legend = New System.Windows.Forms.Label()
        Me.lbl_instructions = New System.Windows.Forms.Label()
        Me.btn_ref_PF = New System.Windows.Forms.Button()
        Me.PB_FDP = New System.Windows.Forms.PictureBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.NUD_U = New System.Windows.Forms.NumericUpDown()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.NUD_V = New System.Windows.Forms.NumericUpDown()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lbl_T = New System.Windows.Forms.Label()
        Me.NUD_W = New System.Windows.Forms.NumericUpDown()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.Panel_Options_Pole_Figure = New System.Windows.Forms.Panel()
        Me.CB_Show_Wulf = New System.Windows.Forms.CheckBox()
        Me.NUD_Text_size = New System.Windows.Forms.NumericUpDown()
        Me.NUD_zone_trans = New System.Windows.Forms.NumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label_Options_Pole_Figure = New System.Windows.Forms.Label()
        Me.NUD_zone_line_thick = New System.Windows.Forms.NumericUpDown()
        Me.NUD_taille_wulf = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.TB_Wulfax1 = New System.Windows.Forms.TextBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.TB_Wulfax2 = New System.Windows.Forms.TextBox()
        Me.TB_Wulfrot = New System.Windows.Forms.TextBox()
        Me.TB_Wulfax3 = New System.Windows.Forms.TextBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.lbl_TILT_REEL = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.NUD_seuil_2_ondes = New System.Windows.Forms.NumericUpDown()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.CB_Band = New System.Windows.Forms.CheckBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.CB_band_width = New System.Windows.Forms.CheckBox()
        Me.NUD_band_transparency = New System.Windows.Forms.NumericUpDown()
        Me.Panel_kikuchi = New System.Windows.Forms.Panel()
        Me.lbl_instructions_kiku = New System.Windows.Forms.Label()
        Me.PB_KIKU = New System.Windows.Forms.PictureBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.RB_Stereo = New System.Windows.Forms.RadioButton()
        Me.RB_Gnomo = New System.Windows.Forms.RadioButton()
        Me.RB_Hesse = New System.Windows.Forms.RadioButton()
        Me.CB_polycrystal = New System.Windows.Forms.CheckBox()
        Me.RB_TWO_BEAMS = New System.Windows.Forms.RadioButton()
        Me.RB_ZONES_AXIS = New System.Windows.Forms.RadioButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel_Options_Conditions = New System.Windows.Forms.Panel()
        Me.Label_Options_Conditions = New System.Windows.Forms.Label()
        Me.Panel_Options_ZA_DIR = New System.Windows.Forms.Panel()
        Me.Label_Options_ZA_DIR = New System.Windows.Forms.Label()
        Me.Panel_Spots = New System.Windows.Forms.Panel()
        Me.PB_Diff_Diag = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel10 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Btn_menu_Material = New System.Windows.Forms.Button()
        Me.Btn_menu_Microscope = New System.Windows.Forms.Button()
        Me.Btn_menu_Plotting = New System.Windows.Forms.Button()
        Me.Btn_menu_Indexation = New System.Windows.Forms.Button()
        Me.Btn_menu_Spots = New System.Windows.Forms.Button()
        Me.Tab_Control_2ONDDES = New System.Windows.Forms.TabControl()
        Me.Tab_Material = New System.Windows.Forms.TabPage()
        Me.Panel_Sample = New System.Windows.Forms.Panel()
        Me.NUD_Foil_Thickness = New System.Windows.Forms.NumericUpDown()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.Label72 = New System.Windows.Forms.Label()
        Me.Panel_hexaconv = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Tab_Microscope = New System.Windows.Forms.TabPage()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Combo_TEM = New System.Windows.Forms.ComboBox()
        Me.Label76 = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Combo_tension_KV = New System.Windows.Forms.ComboBox()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.NUD_Beam_TiltY_mrad = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Beam_TiltX_mrad = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Beam_Divergence_mrad = New System.Windows.Forms.NumericUpDown()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.NUD_Beam_ShiftY_mrad = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Beam_ShiftX_mrad = New System.Windows.Forms.NumericUpDown()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.NUD_Beam_Convergence_mrad = New System.Windows.Forms.NumericUpDown()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Panel_sample_holder = New System.Windows.Forms.Panel()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.Tab_Plotting_Options = New System.Windows.Forms.TabPage()
        Me.Panel_Options_Kikuchi = New System.Windows.Forms.Panel()
        Me.CB_show_band_indices = New System.Windows.Forms.CheckBox()
        Me.CB_Band_bords = New System.Windows.Forms.CheckBox()
        Me.NUD_size_text_kiku = New System.Windows.Forms.NumericUpDown()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.CB_Spot_on_Kiku = New System.Windows.Forms.CheckBox()
        Me.Label_Options_Kikuchi = New System.Windows.Forms.Label()
        Me.Panel_Options_Others = New System.Windows.Forms.Panel()
        Me.Label_Options_Others = New System.Windows.Forms.Label()
        Me.Panel_Options_Diffraction_Diagramme = New System.Windows.Forms.Panel()
        Me.NUD_boost_hkl = New System.Windows.Forms.NumericUpDown()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.CB_Spot_Same_Colored = New System.Windows.Forms.CheckBox()
        Me.CB_periodicity = New System.Windows.Forms.CheckBox()
        Me.CB_spot_indices = New System.Windows.Forms.CheckBox()
        Me.NUD_Rings_transparency = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label_Options_Diffraction_Diagramme = New System.Windows.Forms.Label()
        Me.Tab_Indexation = New System.Windows.Forms.TabPage()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Panel_sol2 = New System.Windows.Forms.Panel()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.lbl_refinement_solution = New System.Windows.Forms.Label()
        Me.Panel_sol1 = New System.Windows.Forms.Panel()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.lbl_indextion_solution = New System.Windows.Forms.Label()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.btn_indexation = New System.Windows.Forms.Button()
        Me.Panel_progressbar2 = New System.Windows.Forms.Panel()
        Me.lbl_info2 = New System.Windows.Forms.Label()
        Me.lbl_pgbar2 = New System.Windows.Forms.Label()
        Me.PanBgPGB2 = New System.Windows.Forms.Panel()
        Me.PanFgPGB2 = New System.Windows.Forms.Panel()
        Me.PnPG22 = New System.Windows.Forms.Panel()
        Me.Panel_progressbar = New System.Windows.Forms.Panel()
        Me.lbl_info = New System.Windows.Forms.Label()
        Me.lbl_pgbar = New System.Windows.Forms.Label()
        Me.PanBgPGB = New System.Windows.Forms.Panel()
        Me.PanFgPGB = New System.Windows.Forms.Panel()
        Me.PnPG2 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label86 = New System.Windows.Forms.Label()
        Me.btn_clear_all_band = New System.Windows.Forms.Button()
        Me.Label85 = New System.Windows.Forms.Label()
        Me.lbl_bands_drawn = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label90 = New System.Windows.Forms.Label()
        Me.btn_load_kikuchi = New System.Windows.Forms.Button()
        Me.CB_show_kikuchi_image = New System.Windows.Forms.CheckBox()
        Me.Tab_Spots = New System.Windows.Forms.TabPage()
        Me.Panel24 = New System.Windows.Forms.Panel()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.btn_findspots = New System.Windows.Forms.Button()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Panel_sol2_spot = New System.Windows.Forms.Panel()
        Me.Label92 = New System.Windows.Forms.Label()
        Me.lbl_refinement_solution_spot = New System.Windows.Forms.Label()
        Me.Panel_sol1_spot = New System.Windows.Forms.Panel()
        Me.Label94 = New System.Windows.Forms.Label()
        Me.lbl_indextion_solution_spot = New System.Windows.Forms.Label()
        Me.Label96 = New System.Windows.Forms.Label()
        Me.btn_indexation_spots = New System.Windows.Forms.Button()
        Me.Panel_progressbar_spotR = New System.Windows.Forms.Panel()
        Me.lbl_info_spotR = New System.Windows.Forms.Label()
        Me.lbl_pgbar_spotR = New System.Windows.Forms.Label()
        Me.PanBgPGB_spotR = New System.Windows.Forms.Panel()
        Me.PanFgPGB_spotR = New System.Windows.Forms.Panel()
        Me.PnPG2_spotR = New System.Windows.Forms.Panel()
        Me.Panel_progressbar_spot = New System.Windows.Forms.Panel()
        Me.lbl_info_spot = New System.Windows.Forms.Label()
        Me.lbl_pgbar_spot = New System.Windows.Forms.Label()
        Me.PanBgPGB_spot = New System.Windows.Forms.Panel()
        Me.PanFgPGB_spot = New System.Windows.Forms.Panel()
        Me.PnPG2_spot = New System.Windows.Forms.Panel()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label91 = New System.Windows.Forms.Label()
        Me.btn_load_spots = New System.Windows.Forms.Button()
        Me.CB_show_spots_image = New System.Windows.Forms.CheckBox()
        Me.Panel_entete = New System.Windows.Forms.Panel()
        Me.RB_SPOTS = New System.Windows.Forms.RadioButton()
        Me.RB_Indexation = New System.Windows.Forms.RadioButton()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.PictureBox_torvatro = New System.Windows.Forms.PictureBox()
        Me.PB_Doi_Rolling = New System.Windows.Forms.PictureBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel48.SuspendLayout()
        CType(Me.NUD_rot_w, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_rot_v, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_rot_u, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_rot_om, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_local_IPF_Z, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_local_IPF_X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_local_IPF_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_local_info_IPF.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_oneover, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Options_Reflectors.SuspendLayout()
        CType(Me.NUD_max_indices, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_plan_intensity, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_dhkl_limit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_H, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_K, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_L, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_fact_struct_limit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        Me.Panel8.SuspendLayout()
        CType(Me.NUD_rot_ini, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_tilt_ini, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_schema, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_phi2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_phi1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_phi0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Options_Microscope.SuspendLayout()
        CType(Me.NUD_Detecteur_Height_Resolution_pixels, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Detector_Height_mm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Beam_Rotation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Detector_Tilt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Detecteur_Width_Resolution_pixels, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Detector_Width_mm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Sample_Detector_mm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_PCY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_PCX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_dd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Exposure_Time, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Beam_Magnification, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Camera_Lens_mm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Beam_Lens_Excitation_A, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_tension_V, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_rot_ini_ini, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_tilt_ini_ini, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_max_beta_tilt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_max_alpha_tilt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Options_Phases.SuspendLayout()
        CType(Me.NUD_al, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_aa, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_bb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_cc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_be, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_ga, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_step_Angle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_PF.SuspendLayout()
        Me.Panel_2zones.SuspendLayout()
        CType(Me.PB_FDP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_U, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_V, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_W, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Options_Pole_Figure.SuspendLayout()
        CType(Me.NUD_Text_size, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_zone_trans, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_zone_line_thick, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_taille_wulf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_seuil_2_ondes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_band_transparency, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_kikuchi.SuspendLayout()
        CType(Me.PB_KIKU, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Panel_Options_Conditions.SuspendLayout()
        Me.Panel_Options_ZA_DIR.SuspendLayout()
        Me.Panel_Spots.SuspendLayout()
        CType(Me.PB_Diff_Diag, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel10.SuspendLayout()
        Me.Tab_Control_2ONDDES.SuspendLayout()
        Me.Tab_Material.SuspendLayout()
        Me.Panel_Sample.SuspendLayout()
        CType(Me.NUD_Foil_Thickness, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_hexaconv.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Tab_Microscope.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.NUD_Beam_TiltY_mrad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Beam_TiltX_mrad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Beam_Divergence_mrad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Beam_ShiftY_mrad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Beam_ShiftX_mrad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Beam_Convergence_mrad, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_sample_holder.SuspendLayout()
        Me.Tab_Plotting_Options.SuspendLayout()
        Me.Panel_Options_Kikuchi.SuspendLayout()
        CType(Me.NUD_size_text_kiku, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Options_Others.SuspendLayout()
        Me.Panel_Options_Diffraction_Diagramme.SuspendLayout()
        CType(Me.NUD_boost_hkl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Rings_transparency, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Indexation.SuspendLayout()
        Me.Panel11.SuspendLayout()
        Me.Panel_sol2.SuspendLayout()
        Me.Panel_sol1.SuspendLayout()
        Me.Panel_progressbar2.SuspendLayout()
        Me.PanBgPGB2.SuspendLayout()
        Me.Panel_progressbar.SuspendLayout()
        Me.PanBgPGB.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Tab_Spots.SuspendLayout()
        Me.Panel24.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.Panel_sol2_spot.SuspendLayout()
        Me.Panel_sol1_spot.SuspendLayout()
        Me.Panel_progressbar_spotR.SuspendLayout()
        Me.PanBgPGB_spotR.SuspendLayout()
        Me.Panel_progressbar_spot.SuspendLayout()
        Me.PanBgPGB_spot.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel_entete.SuspendLayout()
        CType(Me.PictureBox_torvatro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Doi_Rolling, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel48
        '
        Me.Panel48.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel48.Controls.Add(Me.cb_local_show_traces)
        Me.Panel48.Controls.Add(Me.CB_IPF_color_local_info)
        Me.Panel48.Controls.Add(Me.CB_draw_faces_local_info)
        Me.Panel48.Controls.Add(Me.CB_local_info_show_lattice)
        Me.Panel48.Controls.Add(Me.CB_show_ROT_symetrie)
        Me.Panel48.Controls.Add(Me.CB_equivalent)
        Me.Panel48.Controls.Add(Me.NUD_rot_w)
        Me.Panel48.Controls.Add(Me.NUD_rot_v)
        Me.Panel48.Controls.Add(Me.NUD_rot_u)
        Me.Panel48.Controls.Add(Me.NUD_rot_om)
        Me.Panel48.Controls.Add(Me.cb_disor_axes)
        Me.Panel48.Controls.Add(Me.NUD_local_IPF_Z)
        Me.Panel48.Controls.Add(Me.NUD_local_IPF_X)
        Me.Panel48.Controls.Add(Me.NUD_local_IPF_Y)
        Me.Panel48.Controls.Add(Me.RB_local_IPF_Z)
        Me.Panel48.Controls.Add(Me.RB_local_IPF_Y)
        Me.Panel48.Controls.Add(Me.RB_local_IPF_X)
        Me.Panel48.Controls.Add(Me.Label224)
        Me.Panel48.Controls.Add(Me.Panel_local_info_IPF)
        Me.Panel48.Controls.Add(Me.NumericUpDown1)
        Me.Panel48.Controls.Add(Me.NumericUpDown2)
        Me.Panel48.Controls.Add(Me.NumericUpDown3)
        Me.Panel48.Controls.Add(Me.CB_Show_AllP)
        Me.Panel48.Controls.Add(Me.CB_Show_Aver)
        Me.Panel48.Controls.Add(Me.CB_Show_Grav)
        Me.Panel48.Controls.Add(Me.NUD_oneover)
        Me.Panel48.Controls.Add(Me.Label46)
        Me.Panel48.Controls.Add(Me.Label47)
        Me.Panel48.Controls.Add(Me.RBtn_Stereo)
        Me.Panel48.Controls.Add(Me.RBtn_Equal_Area)
        Me.Panel48.Location = New System.Drawing.Point(39, 170)
        Me.Panel48.Name = "Panel48"
        Me.Panel48.Size = New System.Drawing.Size(279, 87)
        Me.Panel48.TabIndex = 606
        '
        'cb_local_show_traces
        '
        Me.cb_local_show_traces.AutoSize = True
        Me.cb_local_show_traces.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_local_show_traces.ForeColor = System.Drawing.Color.DodgerBlue
        Me.cb_local_show_traces.Location = New System.Drawing.Point(206, 56)
        Me.cb_local_show_traces.Name = "cb_local_show_traces"
        Me.cb_local_show_traces.Size = New System.Drawing.Size(61, 19)
        Me.cb_local_show_traces.TabIndex = 521
        Me.cb_local_show_traces.Text = "Traces"
        Me.cb_local_show_traces.UseVisualStyleBackColor = True
        '
        'CB_IPF_color_local_info
        '
        Me.CB_IPF_color_local_info.AutoSize = True
        Me.CB_IPF_color_local_info.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_IPF_color_local_info.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_IPF_color_local_info.Location = New System.Drawing.Point(131, 56)
        Me.CB_IPF_color_local_info.Name = "CB_IPF_color_local_info"
        Me.CB_IPF_color_local_info.Size = New System.Drawing.Size(74, 19)
        Me.CB_IPF_color_local_info.TabIndex = 508
        Me.CB_IPF_color_local_info.Text = "IPF color"
        Me.CB_IPF_color_local_info.UseVisualStyleBackColor = True
        '
        'CB_draw_faces_local_info
        '
        Me.CB_draw_faces_local_info.AutoSize = True
        Me.CB_draw_faces_local_info.Checked = True
        Me.CB_draw_faces_local_info.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_draw_faces_local_info.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_draw_faces_local_info.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_draw_faces_local_info.Location = New System.Drawing.Point(74, 56)
        Me.CB_draw_faces_local_info.Name = "CB_draw_faces_local_info"
        Me.CB_draw_faces_local_info.Size = New System.Drawing.Size(56, 19)
        Me.CB_draw_faces_local_info.TabIndex = 507
        Me.CB_draw_faces_local_info.Text = "Faces"
        Me.CB_draw_faces_local_info.UseVisualStyleBackColor = True
        '
        'CB_local_info_show_lattice
        '
        Me.CB_local_info_show_lattice.AutoSize = True
        Me.CB_local_info_show_lattice.BackColor = System.Drawing.Color.Transparent
        Me.CB_local_info_show_lattice.Checked = True
        Me.CB_local_info_show_lattice.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_local_info_show_lattice.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_local_info_show_lattice.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_local_info_show_lattice.Location = New System.Drawing.Point(10, 56)
        Me.CB_local_info_show_lattice.Name = "CB_local_info_show_lattice"
        Me.CB_local_info_show_lattice.Size = New System.Drawing.Size(64, 19)
        Me.CB_local_info_show_lattice.TabIndex = 150
        Me.CB_local_info_show_lattice.Text = "Lattice"
        Me.CB_local_info_show_lattice.UseVisualStyleBackColor = False
        '
        'CB_show_ROT_symetrie
        '
        Me.CB_show_ROT_symetrie.AutoSize = True
        Me.CB_show_ROT_symetrie.BackColor = System.Drawing.Color.Transparent
        Me.CB_show_ROT_symetrie.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_show_ROT_symetrie.ForeColor = System.Drawing.Color.GhostWhite
        Me.CB_show_ROT_symetrie.Location = New System.Drawing.Point(9, 599)
        Me.CB_show_ROT_symetrie.Name = "CB_show_ROT_symetrie"
        Me.CB_show_ROT_symetrie.Size = New System.Drawing.Size(196, 19)
        Me.CB_show_ROT_symetrie.TabIndex = 519
        Me.CB_show_ROT_symetrie.Text = "Show Variants <uvw>, angle (°)"
        Me.CB_show_ROT_symetrie.UseVisualStyleBackColor = False
        '
        'CB_equivalent
        '
        Me.CB_equivalent.AutoSize = True
        Me.CB_equivalent.BackColor = System.Drawing.Color.Transparent
        Me.CB_equivalent.Checked = True
        Me.CB_equivalent.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_equivalent.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_equivalent.ForeColor = System.Drawing.Color.GhostWhite
        Me.CB_equivalent.Location = New System.Drawing.Point(23, 645)
        Me.CB_equivalent.Name = "CB_equivalent"
        Me.CB_equivalent.Size = New System.Drawing.Size(119, 19)
        Me.CB_equivalent.TabIndex = 518
        Me.CB_equivalent.Text = "With equivalents"
        Me.CB_equivalent.UseVisualStyleBackColor = False
        '
        'NUD_rot_w
        '
        Me.NUD_rot_w.BackColor = System.Drawing.Color.GhostWhite
        Me.NUD_rot_w.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_rot_w.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_rot_w.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_rot_w.Location = New System.Drawing.Point(126, 619)
        Me.NUD_rot_w.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_rot_w.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_rot_w.Name = "NUD_rot_w"
        Me.NUD_rot_w.Size = New System.Drawing.Size(45, 20)
        Me.NUD_rot_w.TabIndex = 515
        Me.NUD_rot_w.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_rot_w.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_rot_v
        '
        Me.NUD_rot_v.BackColor = System.Drawing.Color.GhostWhite
        Me.NUD_rot_v.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_rot_v.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_rot_v.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_rot_v.Location = New System.Drawing.Point(75, 619)
        Me.NUD_rot_v.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_rot_v.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_rot_v.Name = "NUD_rot_v"
        Me.NUD_rot_v.Size = New System.Drawing.Size(45, 20)
        Me.NUD_rot_v.TabIndex = 514
        Me.NUD_rot_v.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_rot_v.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_rot_u
        '
        Me.NUD_rot_u.BackColor = System.Drawing.Color.GhostWhite
        Me.NUD_rot_u.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_rot_u.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_rot_u.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_rot_u.Location = New System.Drawing.Point(23, 619)
        Me.NUD_rot_u.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_rot_u.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_rot_u.Name = "NUD_rot_u"
        Me.NUD_rot_u.Size = New System.Drawing.Size(45, 20)
        Me.NUD_rot_u.TabIndex = 513
        Me.NUD_rot_u.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_rot_u.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_rot_om
        '
        Me.NUD_rot_om.BackColor = System.Drawing.Color.GhostWhite
        Me.NUD_rot_om.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_rot_om.DecimalPlaces = 1
        Me.NUD_rot_om.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_rot_om.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_rot_om.Location = New System.Drawing.Point(177, 619)
        Me.NUD_rot_om.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        Me.NUD_rot_om.Minimum = New Decimal(New Integer() {3600, 0, 0, -2147483648})
        Me.NUD_rot_om.Name = "NUD_rot_om"
        Me.NUD_rot_om.Size = New System.Drawing.Size(71, 20)
        Me.NUD_rot_om.TabIndex = 512
        Me.NUD_rot_om.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_rot_om.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'cb_disor_axes
        '
        Me.cb_disor_axes.AutoSize = True
        Me.cb_disor_axes.BackColor = System.Drawing.Color.Transparent
        Me.cb_disor_axes.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_disor_axes.ForeColor = System.Drawing.Color.DodgerBlue
        Me.cb_disor_axes.Location = New System.Drawing.Point(183, 553)
        Me.cb_disor_axes.Name = "cb_disor_axes"
        Me.cb_disor_axes.Size = New System.Drawing.Size(87, 19)
        Me.cb_disor_axes.TabIndex = 509
        Me.cb_disor_axes.Text = "Disor. Axes"
        Me.cb_disor_axes.UseVisualStyleBackColor = False
        '
        'NUD_local_IPF_Z
        '
        Me.NUD_local_IPF_Z.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_local_IPF_Z.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_local_IPF_Z.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_local_IPF_Z.Location = New System.Drawing.Point(157, 355)
        Me.NUD_local_IPF_Z.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_local_IPF_Z.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_local_IPF_Z.Name = "NUD_local_IPF_Z"
        Me.NUD_local_IPF_Z.Size = New System.Drawing.Size(47, 20)
        Me.NUD_local_IPF_Z.TabIndex = 410
        Me.NUD_local_IPF_Z.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_local_IPF_Z.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_local_IPF_X
        '
        Me.NUD_local_IPF_X.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_local_IPF_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_local_IPF_X.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_local_IPF_X.Location = New System.Drawing.Point(43, 355)
        Me.NUD_local_IPF_X.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_local_IPF_X.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_local_IPF_X.Name = "NUD_local_IPF_X"
        Me.NUD_local_IPF_X.Size = New System.Drawing.Size(47, 20)
        Me.NUD_local_IPF_X.TabIndex = 409
        Me.NUD_local_IPF_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_local_IPF_Y
        '
        Me.NUD_local_IPF_Y.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_local_IPF_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_local_IPF_Y.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_local_IPF_Y.Location = New System.Drawing.Point(100, 355)
        Me.NUD_local_IPF_Y.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_local_IPF_Y.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_local_IPF_Y.Name = "NUD_local_IPF_Y"
        Me.NUD_local_IPF_Y.Size = New System.Drawing.Size(47, 20)
        Me.NUD_local_IPF_Y.TabIndex = 408
        Me.NUD_local_IPF_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RB_local_IPF_Z
        '
        Me.RB_local_IPF_Z.AutoSize = True
        Me.RB_local_IPF_Z.Checked = True
        Me.RB_local_IPF_Z.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_local_IPF_Z.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_local_IPF_Z.Location = New System.Drawing.Point(176, 331)
        Me.RB_local_IPF_Z.Name = "RB_local_IPF_Z"
        Me.RB_local_IPF_Z.Size = New System.Drawing.Size(32, 19)
        Me.RB_local_IPF_Z.TabIndex = 407
        Me.RB_local_IPF_Z.TabStop = True
        Me.RB_local_IPF_Z.Text = "Z"
        Me.RB_local_IPF_Z.UseVisualStyleBackColor = True
        '
        'RB_local_IPF_Y
        '
        Me.RB_local_IPF_Y.AutoSize = True
        Me.RB_local_IPF_Y.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_local_IPF_Y.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_local_IPF_Y.Location = New System.Drawing.Point(142, 331)
        Me.RB_local_IPF_Y.Name = "RB_local_IPF_Y"
        Me.RB_local_IPF_Y.Size = New System.Drawing.Size(32, 19)
        Me.RB_local_IPF_Y.TabIndex = 406
        Me.RB_local_IPF_Y.Text = "Y"
        Me.RB_local_IPF_Y.UseVisualStyleBackColor = True
        '
        'RB_local_IPF_X
        '
        Me.RB_local_IPF_X.AutoSize = True
        Me.RB_local_IPF_X.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_local_IPF_X.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_local_IPF_X.Location = New System.Drawing.Point(108, 331)
        Me.RB_local_IPF_X.Name = "RB_local_IPF_X"
        Me.RB_local_IPF_X.Size = New System.Drawing.Size(32, 19)
        Me.RB_local_IPF_X.TabIndex = 405
        Me.RB_local_IPF_X.Text = "X"
        Me.RB_local_IPF_X.UseVisualStyleBackColor = True
        '
        'Label224
        '
        Me.Label224.AutoSize = True
        Me.Label224.BackColor = System.Drawing.Color.Transparent
        Me.Label224.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label224.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label224.Location = New System.Drawing.Point(13, 332)
        Me.Label224.Name = "Label224"
        Me.Label224.Size = New System.Drawing.Size(93, 15)
        Me.Label224.TabIndex = 404
        Me.Label224.Text = "Projection Axis:"
        '
        'Panel_local_info_IPF
        '
        Me.Panel_local_info_IPF.BackColor = System.Drawing.Color.Transparent
        Me.Panel_local_info_IPF.Controls.Add(Me.lbl_local_ipf_miller_axis_B)
        Me.Panel_local_info_IPF.Controls.Add(Me.lbl_local_ipf_miller_axis_G)
        Me.Panel_local_info_IPF.Controls.Add(Me.lbl_local_ipf_miller)
        Me.Panel_local_info_IPF.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Panel_local_info_IPF.Location = New System.Drawing.Point(7, 384)
        Me.Panel_local_info_IPF.Name = "Panel_local_info_IPF"
        Me.Panel_local_info_IPF.Size = New System.Drawing.Size(265, 166)
        Me.Panel_local_info_IPF.TabIndex = 403
        '
        'lbl_local_ipf_miller_axis_B
        '
        Me.lbl_local_ipf_miller_axis_B.AutoSize = True
        Me.lbl_local_ipf_miller_axis_B.BackColor = System.Drawing.Color.Transparent
        Me.lbl_local_ipf_miller_axis_B.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_local_ipf_miller_axis_B.ForeColor = System.Drawing.Color.OrangeRed
        Me.lbl_local_ipf_miller_axis_B.Location = New System.Drawing.Point(3, 41)
        Me.lbl_local_ipf_miller_axis_B.Name = "lbl_local_ipf_miller_axis_B"
        Me.lbl_local_ipf_miller_axis_B.Size = New System.Drawing.Size(95, 15)
        Me.lbl_local_ipf_miller_axis_B.TabIndex = 413
        Me.lbl_local_ipf_miller_axis_B.Text = "( 100 ; 100 ; 100 )"
        Me.lbl_local_ipf_miller_axis_B.Visible = False
        '
        'lbl_local_ipf_miller_axis_G
        '
        Me.lbl_local_ipf_miller_axis_G.AutoSize = True
        Me.lbl_local_ipf_miller_axis_G.BackColor = System.Drawing.Color.Transparent
        Me.lbl_local_ipf_miller_axis_G.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_local_ipf_miller_axis_G.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_local_ipf_miller_axis_G.Location = New System.Drawing.Point(3, 22)
        Me.lbl_local_ipf_miller_axis_G.Name = "lbl_local_ipf_miller_axis_G"
        Me.lbl_local_ipf_miller_axis_G.Size = New System.Drawing.Size(95, 15)
        Me.lbl_local_ipf_miller_axis_G.TabIndex = 412
        Me.lbl_local_ipf_miller_axis_G.Text = "( 100 ; 100 ; 100 )"
        Me.lbl_local_ipf_miller_axis_G.Visible = False
        '
        'lbl_local_ipf_miller
        '
        Me.lbl_local_ipf_miller.AutoSize = True
        Me.lbl_local_ipf_miller.BackColor = System.Drawing.Color.Transparent
        Me.lbl_local_ipf_miller.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_local_ipf_miller.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_local_ipf_miller.Location = New System.Drawing.Point(3, 3)
        Me.lbl_local_ipf_miller.Name = "lbl_local_ipf_miller"
        Me.lbl_local_ipf_miller.Size = New System.Drawing.Size(95, 15)
        Me.lbl_local_ipf_miller.TabIndex = 411
        Me.lbl_local_ipf_miller.Text = "( 100 ; 100 ; 100 )"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NumericUpDown1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown1.Location = New System.Drawing.Point(136, 30)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {500, 0, 0, -2147483648})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(46, 20)
        Me.NumericUpDown1.TabIndex = 146
        Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NumericUpDown2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown2.Location = New System.Drawing.Point(36, 30)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown2.Minimum = New Decimal(New Integer() {500, 0, 0, -2147483648})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(46, 20)
        Me.NumericUpDown2.TabIndex = 144
        Me.NumericUpDown2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NumericUpDown3
        '
        Me.NumericUpDown3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NumericUpDown3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown3.Location = New System.Drawing.Point(86, 30)
        Me.NumericUpDown3.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NumericUpDown3.Minimum = New Decimal(New Integer() {500, 0, 0, -2147483648})
        Me.NumericUpDown3.Name = "NumericUpDown3"
        Me.NumericUpDown3.Size = New System.Drawing.Size(46, 20)
        Me.NumericUpDown3.TabIndex = 145
        Me.NumericUpDown3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CB_Show_AllP
        '
        Me.CB_Show_AllP.AutoSize = True
        Me.CB_Show_AllP.BackColor = System.Drawing.Color.Transparent
        Me.CB_Show_AllP.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Show_AllP.ForeColor = System.Drawing.Color.Gray
        Me.CB_Show_AllP.Location = New System.Drawing.Point(9, 575)
        Me.CB_Show_AllP.Name = "CB_Show_AllP"
        Me.CB_Show_AllP.Size = New System.Drawing.Size(176, 19)
        Me.CB_Show_AllP.TabIndex = 152
        Me.CB_Show_AllP.Text = "Show All Pixels in the Grain"
        Me.CB_Show_AllP.UseVisualStyleBackColor = False
        '
        'CB_Show_Aver
        '
        Me.CB_Show_Aver.AutoSize = True
        Me.CB_Show_Aver.BackColor = System.Drawing.Color.Transparent
        Me.CB_Show_Aver.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Show_Aver.ForeColor = System.Drawing.Color.OrangeRed
        Me.CB_Show_Aver.Location = New System.Drawing.Point(9, 553)
        Me.CB_Show_Aver.Name = "CB_Show_Aver"
        Me.CB_Show_Aver.Size = New System.Drawing.Size(104, 19)
        Me.CB_Show_Aver.TabIndex = 151
        Me.CB_Show_Aver.Text = "Grain Average"
        Me.CB_Show_Aver.UseVisualStyleBackColor = False
        '
        'CB_Show_Grav
        '
        Me.CB_Show_Grav.AutoSize = True
        Me.CB_Show_Grav.BackColor = System.Drawing.Color.Transparent
        Me.CB_Show_Grav.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Show_Grav.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Show_Grav.Location = New System.Drawing.Point(114, 553)
        Me.CB_Show_Grav.Name = "CB_Show_Grav"
        Me.CB_Show_Grav.Size = New System.Drawing.Size(68, 19)
        Me.CB_Show_Grav.TabIndex = 150
        Me.CB_Show_Grav.Text = "Ref. Or."
        Me.CB_Show_Grav.UseVisualStyleBackColor = False
        '
        'NUD_oneover
        '
        Me.NUD_oneover.BackColor = System.Drawing.Color.Gray
        Me.NUD_oneover.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_oneover.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_oneover.Location = New System.Drawing.Point(193, 574)
        Me.NUD_oneover.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NUD_oneover.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_oneover.Name = "NUD_oneover"
        Me.NUD_oneover.Size = New System.Drawing.Size(55, 20)
        Me.NUD_oneover.TabIndex = 147
        Me.NUD_oneover.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_oneover.Value = New Decimal(New Integer() {9, 0, 0, 0})
        Me.NUD_oneover.Visible = False
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label46.Location = New System.Drawing.Point(9, 33)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(23, 15)
        Me.Label46.TabIndex = 136
        Me.Label46.Text = "hkl"
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label47.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label47.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label47.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label47.Location = New System.Drawing.Point(0, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(279, 19)
        Me.Label47.TabIndex = 8
        Me.Label47.Text = "Pole Figure"
        '
        'RBtn_Stereo
        '
        Me.RBtn_Stereo.AutoSize = True
        Me.RBtn_Stereo.Checked = True
        Me.RBtn_Stereo.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBtn_Stereo.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RBtn_Stereo.Location = New System.Drawing.Point(17, 582)
        Me.RBtn_Stereo.Name = "RBtn_Stereo"
        Me.RBtn_Stereo.Size = New System.Drawing.Size(104, 19)
        Me.RBtn_Stereo.TabIndex = 148
        Me.RBtn_Stereo.TabStop = True
        Me.RBtn_Stereo.Text = "Stereographic"
        Me.RBtn_Stereo.UseVisualStyleBackColor = True
        Me.RBtn_Stereo.Visible = False
        '
        'RBtn_Equal_Area
        '
        Me.RBtn_Equal_Area.AutoSize = True
        Me.RBtn_Equal_Area.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBtn_Equal_Area.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RBtn_Equal_Area.Location = New System.Drawing.Point(122, 583)
        Me.RBtn_Equal_Area.Name = "RBtn_Equal_Area"
        Me.RBtn_Equal_Area.Size = New System.Drawing.Size(84, 19)
        Me.RBtn_Equal_Area.TabIndex = 149
        Me.RBtn_Equal_Area.Text = "Equal Area"
        Me.RBtn_Equal_Area.UseVisualStyleBackColor = True
        Me.RBtn_Equal_Area.Visible = False
        '
        'Panel_Options_Reflectors
        '
        Me.Panel_Options_Reflectors.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Options_Reflectors.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Options_Reflectors.Controls.Add(Me.btn_unselect_all_plan)
        Me.Panel_Options_Reflectors.Controls.Add(Me.ListView_reflectors)
        Me.Panel_Options_Reflectors.Controls.Add(Me.Label_Options_Reflectors)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
    End Sub

End Class
