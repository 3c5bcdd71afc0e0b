Partial Class Creator
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Tab_Control_MICGEN = New System.Windows.Forms.TabControl()
        Me.TP_microstructure = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.btn_menu_mic = New System.Windows.Forms.Button()
        Me.btn_menu_lam = New System.Windows.Forms.Button()
        Me.btn_menu_bic = New System.Windows.Forms.Button()
        Me.btn_menu_inc = New System.Windows.Forms.Button()
        Me.PB_map = New System.Windows.Forms.PictureBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.CB_prof_crys = New System.Windows.Forms.ComboBox()
        Me.Label285 = New System.Windows.Forms.Label()
        Me.DataGridView_prof = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label74 = New System.Windows.Forms.Label()
        Me.nud_nbphase_tricrystal = New System.Windows.Forms.NumericUpDown()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Tab_Control_MICGEN_KIND = New System.Windows.Forms.TabControl()
        Me.Tab_mic = New System.Windows.Forms.TabPage()
        Me.CB_add_inclusion_mic = New System.Windows.Forms.CheckBox()
        Me.Panel_micro_ph3 = New System.Windows.Forms.Panel()
        Me.CB_Ran_Tex_ph3 = New System.Windows.Forms.CheckBox()
        Me.btn_tex_ph3 = New System.Windows.Forms.Button()
        Me.PB_shap_ph3 = New System.Windows.Forms.PictureBox()
        Me.NUD_Incl_ph3 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_phase_mic3 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Size_ph3 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Shea_ph3 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_nbgr_ph3 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_roll_ph3 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Aspe_ph3 = New System.Windows.Forms.NumericUpDown()
        Me.Panel_micro_ph2 = New System.Windows.Forms.Panel()
        Me.CB_Ran_Tex_ph2 = New System.Windows.Forms.CheckBox()
        Me.PB_shap_ph2 = New System.Windows.Forms.PictureBox()
        Me.btn_tex_ph2 = New System.Windows.Forms.Button()
        Me.NUD_Incl_ph2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_phase_mic2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Shea_ph2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_roll_ph2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Aspe_ph2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_nbgr_ph2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Size_ph2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Aspe_ph1 = New System.Windows.Forms.NumericUpDown()
        Me.CB_Periodic = New System.Windows.Forms.CheckBox()
        Me.btn_run_micro_gen = New System.Windows.Forms.Button()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.cb_mic_ph3 = New System.Windows.Forms.CheckBox()
        Me.cb_mic_ph2 = New System.Windows.Forms.CheckBox()
        Me.CB_Ran_Tex_ph1 = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.PB_shap_ph1 = New System.Windows.Forms.PictureBox()
        Me.btn_tex_ph1 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.NUD_phase_mic1 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Shea_ph1 = New System.Windows.Forms.NumericUpDown()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.Label293 = New System.Windows.Forms.Label()
        Me.NUD_Incl_ph1 = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.NUD_Size_ph1 = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NUD_nbgr_ph1 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_roll_ph1 = New System.Windows.Forms.NumericUpDown()
        Me.Tab_lam = New System.Windows.Forms.TabPage()
        Me.CB_add_inclusion_lam = New System.Windows.Forms.CheckBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.NUD_lam_phi2_lay1 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_lam_phi0_lay1 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_lam_phi1_lay1 = New System.Windows.Forms.NumericUpDown()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.btn_tex_lay1 = New System.Windows.Forms.Button()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.CB_ran_lay1 = New System.Windows.Forms.CheckBox()
        Me.Panel_lam_ph3 = New System.Windows.Forms.Panel()
        Me.NUD_lam_phi0_lay3 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_lam_th3 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_lam_phi2_lay3 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_lam_phi1_lay3 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_lam_lay3 = New System.Windows.Forms.NumericUpDown()
        Me.btn_tex_lay3 = New System.Windows.Forms.Button()
        Me.CB_ran_lay3 = New System.Windows.Forms.CheckBox()
        Me.Panel_lam_ph2 = New System.Windows.Forms.Panel()
        Me.NUD_lam_phi0_lay2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_lam_phi2_lay2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_lam_phi1_lay2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_lam_th2 = New System.Windows.Forms.NumericUpDown()
        Me.btn_tex_lay2 = New System.Windows.Forms.Button()
        Me.CB_ran_lay2 = New System.Windows.Forms.CheckBox()
        Me.NUD_lam_lay2 = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.NUD_lam_th1 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_lam_lay1 = New System.Windows.Forms.NumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.cb_lam_ph3 = New System.Windows.Forms.CheckBox()
        Me.cb_lam_ph2 = New System.Windows.Forms.CheckBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.NUD_lam_inc = New System.Windows.Forms.NumericUpDown()
        Me.btn_laminates = New System.Windows.Forms.Button()
        Me.Tab_bic = New System.Windows.Forms.TabPage()
        Me.CB_add_inclusion_tri = New System.Windows.Forms.CheckBox()
        Me.Panel_gr3 = New System.Windows.Forms.Panel()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.NUD_Tricrystal_phi0_Gr3 = New System.Windows.Forms.NumericUpDown()
        Me.nud_phase_gr3 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Tricrystal_phi2_Gr3 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Tricrystal_phi1_Gr3 = New System.Windows.Forms.NumericUpDown()
        Me.Panel_gr2 = New System.Windows.Forms.Panel()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.NUD_Tricrystal_phi0_Gr2 = New System.Windows.Forms.NumericUpDown()
        Me.nud_phase_gr2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Tricrystal_phi2_Gr2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Tricrystal_phi1_Gr2 = New System.Windows.Forms.NumericUpDown()
        Me.btn_tricrystal = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.NUD_Inclination = New System.Windows.Forms.NumericUpDown()
        Me.nud_phase_gr1 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Tricrystal_phi2_Gr1 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Tricrystal_phi0_Gr1 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Tricrystal_phi1_Gr1 = New System.Windows.Forms.NumericUpDown()
        Me.RB_tricristal = New System.Windows.Forms.RadioButton()
        Me.RB_Monocrystal = New System.Windows.Forms.RadioButton()
        Me.RB_bicristal = New System.Windows.Forms.RadioButton()
        Me.Tab_inc = New System.Windows.Forms.TabPage()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.NUD_Inc_SF = New System.Windows.Forms.NumericUpDown()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.NUD_Incl_aspect = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Incl_inclination = New System.Windows.Forms.NumericUpDown()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.NUD_mat_phi0 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_mat_phase = New System.Windows.Forms.NumericUpDown()
        Me.NUD_mat_phi2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_mat_phi1 = New System.Windows.Forms.NumericUpDown()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.NUD_Incl_phase = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Incl_phi2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Incl_phi0 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Incl_phi1 = New System.Windows.Forms.NumericUpDown()
        Me.btn_inclusion = New System.Windows.Forms.Button()
        Me.Btn_Save_micgen = New System.Windows.Forms.Button()
        Me.Panel_stats = New System.Windows.Forms.Panel()
        Me.NUD_Min = New System.Windows.Forms.NumericUpDown()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.RB_volfrac = New System.Windows.Forms.RadioButton()
        Me.RB_NBfrac = New System.Windows.Forms.RadioButton()
        Me.NUD_classes = New System.Windows.Forms.NumericUpDown()
        Me.CB_minmax = New System.Windows.Forms.CheckBox()
        Me.NUD_Max = New System.Windows.Forms.NumericUpDown()
        Me.CB_line = New System.Windows.Forms.CheckBox()
        Me.CB_Classes = New System.Windows.Forms.CheckBox()
        Me.lbl_moy_abs = New System.Windows.Forms.Label()
        Me.lbl_moy = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lbl_Ngrains = New System.Windows.Forms.Label()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.lbl_AvGrSize = New System.Windows.Forms.Label()
        Me.btn_selectnodes = New System.Windows.Forms.Button()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.NUD_NbpixY = New System.Windows.Forms.NumericUpDown()
        Me.NUD_stepsize = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NUD_NbpixX = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btn_RAZ = New System.Windows.Forms.Button()
        Me.NUD_increment = New System.Windows.Forms.NumericUpDown()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TP_texture = New System.Windows.Forms.TabPage()
        Me.Panel68 = New System.Windows.Forms.Panel()
        Me.TB_phase_name = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TB_SG = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.btn_choose_phase = New System.Windows.Forms.Button()
        Me.Label306 = New System.Windows.Forms.Label()
        Me.TB_be = New System.Windows.Forms.TextBox()
        Me.TB_ga = New System.Windows.Forms.TextBox()
        Me.Label324 = New System.Windows.Forms.Label()
        Me.Label307 = New System.Windows.Forms.Label()
        Me.TB_a = New System.Windows.Forms.TextBox()
        Me.Label308 = New System.Windows.Forms.Label()
        Me.TB_b = New System.Windows.Forms.TextBox()
        Me.TB_al = New System.Windows.Forms.TextBox()
        Me.TB_c = New System.Windows.Forms.TextBox()
        Me.Label309 = New System.Windows.Forms.Label()
        Me.Label311 = New System.Windows.Forms.Label()
        Me.Label310 = New System.Windows.Forms.Label()
        Me.GB_Random = New System.Windows.Forms.Panel()
        Me.NuD_generate_Random = New System.Windows.Forms.NumericUpDown()
        Me.Label318 = New System.Windows.Forms.Label()
        Me.Label323 = New System.Windows.Forms.Label()
        Me.GB_Fibres = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.NuD_Generate_Fibre = New System.Windows.Forms.NumericUpDown()
        Me.Label322 = New System.Windows.Forms.Label()
        Me.Label319 = New System.Windows.Forms.Label()
        Me.DGV_Generate_Fibre = New System.Windows.Forms.DataGridView()
        Me.CB_Fibres = New System.Windows.Forms.CheckBox()
        Me.CB_Structure_Generate = New System.Windows.Forms.ComboBox()
        Me.rb_xa_texgen = New System.Windows.Forms.RadioButton()
        Me.btn_xa_texgen = New System.Windows.Forms.Button()
        Me.btn_ya_texgen = New System.Windows.Forms.Button()
        Me.rb_ya_texgen = New System.Windows.Forms.RadioButton()
        Me.GB_Compo = New System.Windows.Forms.Panel()
        Me.Label312 = New System.Windows.Forms.Label()
        Me.Label321 = New System.Windows.Forms.Label()
        Me.Label313 = New System.Windows.Forms.Label()
        Me.DGV_Generate_Compo = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label314 = New System.Windows.Forms.Label()
        Me.Label317 = New System.Windows.Forms.Label()
        Me.Label315 = New System.Windows.Forms.Label()
        Me.NuD_Generate_Compo = New System.Windows.Forms.NumericUpDown()
        Me.Label316 = New System.Windows.Forms.Label()
        Me.Label305 = New System.Windows.Forms.Label()
        Me.CB_generate_ASCII = New System.Windows.Forms.CheckBox()
        Me.CB_Random = New System.Windows.Forms.CheckBox()
        Me.CB_Generate_Compo = New System.Windows.Forms.CheckBox()
        Me.Bt_Generate = New System.Windows.Forms.Button()
        Me.Panel_progressbar = New System.Windows.Forms.Panel()
        Me.lbl_info = New System.Windows.Forms.Label()
        Me.lbl_pgbar = New System.Windows.Forms.Label()
        Me.PanBgPGB = New System.Windows.Forms.Panel()
        Me.PanFgPGB = New System.Windows.Forms.Panel()
        Me.PnPG2 = New System.Windows.Forms.Panel()
        Me.SaveFileDialog_texgen = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog_creator_texture = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog_micgen = New System.Windows.Forms.SaveFileDialog()
        Me.FlowLayoutPanel10 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Btn_menu_Microstructure = New System.Windows.Forms.Button()
        Me.Btn_menu_Texture = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Tab_Control_MICGEN.SuspendLayout()
        Me.TP_microstructure.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.PB_map, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel10.SuspendLayout()
        CType(Me.DataGridView_prof, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_nbphase_tricrystal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Control_MICGEN_KIND.SuspendLayout()
        Me.Tab_mic.SuspendLayout()
        Me.Panel_micro_ph3.SuspendLayout()
        CType(Me.PB_shap_ph3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Incl_ph3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_phase_mic3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Size_ph3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Shea_ph3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_nbgr_ph3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_roll_ph3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Aspe_ph3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_micro_ph2.SuspendLayout()
        CType(Me.PB_shap_ph2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Incl_ph2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_phase_mic2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Shea_ph2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_roll_ph2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Aspe_ph2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_nbgr_ph2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Size_ph2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Aspe_ph1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_shap_ph1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_phase_mic1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Shea_ph1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Incl_ph1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Size_ph1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_nbgr_ph1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_roll_ph1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_lam.SuspendLayout()
        CType(Me.NUD_lam_phi2_lay1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_lam_phi0_lay1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_lam_phi1_lay1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_lam_ph3.SuspendLayout()
        CType(Me.NUD_lam_phi0_lay3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_lam_th3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_lam_phi2_lay3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_lam_phi1_lay3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_lam_lay3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_lam_ph2.SuspendLayout()
        CType(Me.NUD_lam_phi0_lay2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_lam_phi2_lay2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_lam_phi1_lay2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_lam_th2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_lam_lay2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_lam_th1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_lam_lay1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_lam_inc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_bic.SuspendLayout()
        Me.Panel_gr3.SuspendLayout()
        CType(Me.NUD_Tricrystal_phi0_Gr3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_phase_gr3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Tricrystal_phi2_Gr3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Tricrystal_phi1_Gr3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_gr2.SuspendLayout()
        CType(Me.NUD_Tricrystal_phi0_Gr2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_phase_gr2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Tricrystal_phi2_Gr2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Tricrystal_phi1_Gr2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Inclination, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_phase_gr1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Tricrystal_phi2_Gr1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Tricrystal_phi0_Gr1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Tricrystal_phi1_Gr1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_inc.SuspendLayout()
        CType(Me.NUD_Inc_SF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Incl_aspect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Incl_inclination, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel12.SuspendLayout()
        CType(Me.NUD_mat_phi0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_mat_phase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_mat_phi2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_mat_phi1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Incl_phase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Incl_phi2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Incl_phi0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Incl_phi1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_stats.SuspendLayout()
        CType(Me.NUD_Min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_classes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel11.SuspendLayout()
        CType(Me.NUD_NbpixY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_stepsize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_NbpixX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_increment, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TP_texture.SuspendLayout()
        Me.Panel68.SuspendLayout()
        Me.GB_Random.SuspendLayout()
        CType(Me.NuD_generate_Random, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_Fibres.SuspendLayout()
        CType(Me.NuD_Generate_Fibre, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DGV_Generate_Fibre, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_Compo.SuspendLayout()
        CType(Me.DGV_Generate_Compo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NuD_Generate_Compo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_progressbar.SuspendLayout()
        Me.PanBgPGB.SuspendLayout()
        Me.FlowLayoutPanel10.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(1272, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 777)
        Me.Panel4.TabIndex = 461
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 777)
        Me.Panel5.TabIndex = 462
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(1, 776)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1271, 1)
        Me.Panel3.TabIndex = 463
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel6.Location = New System.Drawing.Point(1271, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1, 776)
        Me.Panel6.TabIndex = 470
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel7.Location = New System.Drawing.Point(1, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1, 776)
        Me.Panel7.TabIndex = 471
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel8.Location = New System.Drawing.Point(2, 775)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(1269, 1)
        Me.Panel8.TabIndex = 472
        '
        'Tab_Control_MICGEN
        '
        Me.Tab_Control_MICGEN.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tab_Control_MICGEN.Controls.Add(Me.TP_microstructure)
        Me.Tab_Control_MICGEN.Controls.Add(Me.TP_texture)
        Me.Tab_Control_MICGEN.ItemSize = New System.Drawing.Size(72, 21)
        Me.Tab_Control_MICGEN.Location = New System.Drawing.Point(-4, 38)
        Me.Tab_Control_MICGEN.Name = "Tab_Control_MICGEN"
        Me.Tab_Control_MICGEN.Padding = New System.Drawing.Point(0, 0)
        Me.Tab_Control_MICGEN.SelectedIndex = 0
        Me.Tab_Control_MICGEN.Size = New System.Drawing.Size(1282, 698)
        Me.Tab_Control_MICGEN.TabIndex = 473
        '
        'TP_microstructure
        '
        Me.TP_microstructure.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TP_microstructure.Controls.Add(Me.FlowLayoutPanel1)
        Me.TP_microstructure.Controls.Add(Me.PB_map)
        Me.TP_microstructure.Controls.Add(Me.Panel9)
        Me.TP_microstructure.Controls.Add(Me.Panel1)
        Me.TP_microstructure.Controls.Add(Me.Panel10)
        Me.TP_microstructure.Controls.Add(Me.Tab_Control_MICGEN_KIND)
        Me.TP_microstructure.Controls.Add(Me.Btn_Save_micgen)
        Me.TP_microstructure.Controls.Add(Me.Panel_stats)
        Me.TP_microstructure.Controls.Add(Me.btn_selectnodes)
        Me.TP_microstructure.Controls.Add(Me.Panel11)
        Me.TP_microstructure.Controls.Add(Me.btn_RAZ)
        Me.TP_microstructure.Controls.Add(Me.NUD_increment)
        Me.TP_microstructure.Controls.Add(Me.Label24)
        Me.TP_microstructure.Location = New System.Drawing.Point(4, 25)
        Me.TP_microstructure.Name = "TP_microstructure"
        Me.TP_microstructure.Padding = New System.Windows.Forms.Padding(3)
        Me.TP_microstructure.Size = New System.Drawing.Size(1274, 669)
        Me.TP_microstructure.TabIndex = 0
        Me.TP_microstructure.Text = "Microstructures"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.FlowLayoutPanel1.Controls.Add(Me.btn_menu_mic)
        Me.FlowLayoutPanel1.Controls.Add(Me.btn_menu_lam)
        Me.FlowLayoutPanel1.Controls.Add(Me.btn_menu_bic)
        Me.FlowLayoutPanel1.Controls.Add(Me.btn_menu_inc)
        Me.FlowLayoutPanel1.ForeColor = System.Drawing.Color.DimGray
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 67)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(411, 38)
        Me.FlowLayoutPanel1.TabIndex = 603
        '
        'btn_menu_mic
        '
        Me.btn_menu_mic.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_menu_mic.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_menu_mic.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_menu_mic.ForeColor = System.Drawing.Color.GreenYellow
        Me.btn_menu_mic.Location = New System.Drawing.Point(3, 3)
        Me.btn_menu_mic.Name = "btn_menu_mic"
        Me.btn_menu_mic.Size = New System.Drawing.Size(95, 27)
        Me.btn_menu_mic.TabIndex = 0
        Me.btn_menu_mic.Text = "Microstructures"
        Me.btn_menu_mic.UseVisualStyleBackColor = True
        '
        'btn_menu_lam
        '
        Me.btn_menu_lam.FlatAppearance.BorderSize = 0
        Me.btn_menu_lam.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_menu_lam.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_menu_lam.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btn_menu_lam.ForeColor = System.Drawing.Color.DimGray
        Me.btn_menu_lam.Location = New System.Drawing.Point(104, 3)
        Me.btn_menu_lam.Name = "btn_menu_lam"
        Me.btn_menu_lam.Size = New System.Drawing.Size(75, 27)
        Me.btn_menu_lam.TabIndex = 4
        Me.btn_menu_lam.Text = "Lamellar"
        Me.btn_menu_lam.UseVisualStyleBackColor = True
        '
        'btn_menu_bic
        '
        Me.btn_menu_bic.FlatAppearance.BorderSize = 0
        Me.btn_menu_bic.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_menu_bic.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_menu_bic.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btn_menu_bic.ForeColor = System.Drawing.Color.DimGray
        Me.btn_menu_bic.Location = New System.Drawing.Point(185, 3)
        Me.btn_menu_bic.Name = "btn_menu_bic"
        Me.btn_menu_bic.Size = New System.Drawing.Size(78, 27)
        Me.btn_menu_bic.TabIndex = 5
        Me.btn_menu_bic.Text = "Bi/Tricrystal"
        Me.btn_menu_bic.UseVisualStyleBackColor = True
        '
        'btn_menu_inc
        '
        Me.btn_menu_inc.FlatAppearance.BorderSize = 0
        Me.btn_menu_inc.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.btn_menu_inc.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_menu_inc.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btn_menu_inc.ForeColor = System.Drawing.Color.DimGray
        Me.btn_menu_inc.Location = New System.Drawing.Point(269, 3)
        Me.btn_menu_inc.Name = "btn_menu_inc"
        Me.btn_menu_inc.Size = New System.Drawing.Size(64, 27)
        Me.btn_menu_inc.TabIndex = 6
        Me.btn_menu_inc.Text = "Inclusion"
        Me.btn_menu_inc.UseVisualStyleBackColor = True
        '
        'PB_map
        '
        Me.PB_map.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_map.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.PB_map.Location = New System.Drawing.Point(418, 7)
        Me.PB_map.Margin = New System.Windows.Forms.Padding(0)
        Me.PB_map.Name = "PB_map"
        Me.PB_map.Size = New System.Drawing.Size(498, 657)
        Me.PB_map.TabIndex = 4
        Me.PB_map.TabStop = False
        '
        'Panel9
        '
        Me.Panel9.Location = New System.Drawing.Point(409, 80)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(10, 404)
        Me.Panel9.TabIndex = 604
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(0, 479)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(439, 8)
        Me.Panel1.TabIndex = 538
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel10.Controls.Add(Me.CB_prof_crys)
        Me.Panel10.Controls.Add(Me.Label285)
        Me.Panel10.Controls.Add(Me.DataGridView_prof)
        Me.Panel10.Controls.Add(Me.Label74)
        Me.Panel10.Controls.Add(Me.nud_nbphase_tricrystal)
        Me.Panel10.Controls.Add(Me.Label41)
        Me.Panel10.Location = New System.Drawing.Point(4, 487)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(404, 176)
        Me.Panel10.TabIndex = 602
        '
        'CB_prof_crys
        '
        Me.CB_prof_crys.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_prof_crys.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_prof_crys.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_prof_crys.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_prof_crys.FormattingEnabled = True
        Me.CB_prof_crys.Items.AddRange(New Object() {"Cubic", "Hexagonal", "Tetragonal", "Orthorhombic", "Monoclinic", "Triclinic"})
        Me.CB_prof_crys.Location = New System.Drawing.Point(218, 27)
        Me.CB_prof_crys.Name = "CB_prof_crys"
        Me.CB_prof_crys.Size = New System.Drawing.Size(118, 21)
        Me.CB_prof_crys.TabIndex = 576
        Me.CB_prof_crys.Visible = False
        '
        'Label285
        '
        Me.Label285.AutoSize = True
        Me.Label285.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label285.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label285.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label285.Location = New System.Drawing.Point(152, 30)
        Me.Label285.Name = "Label285"
        Me.Label285.Size = New System.Drawing.Size(64, 15)
        Me.Label285.TabIndex = 575
        Me.Label285.Text = "Structure:"
        Me.Label285.Visible = False
        '
        'DataGridView_prof
        '
        Me.DataGridView_prof.AllowUserToAddRows = False
        Me.DataGridView_prof.AllowUserToDeleteRows = False
        Me.DataGridView_prof.AllowUserToResizeColumns = False
        Me.DataGridView_prof.AllowUserToResizeRows = False
        Me.DataGridView_prof.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.DataGridView_prof.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView_prof.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView_prof.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Candara", 8.25!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_prof.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView_prof.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_prof.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column9, Me.Column6, Me.Column7, Me.Column8})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView_prof.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView_prof.EnableHeadersVisualStyles = False
        Me.DataGridView_prof.GridColor = System.Drawing.SystemColors.ControlText
        Me.DataGridView_prof.Location = New System.Drawing.Point(5, 57)
        Me.DataGridView_prof.MultiSelect = False
        Me.DataGridView_prof.Name = "DataGridView_prof"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Candara", 8.25!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_prof.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView_prof.RowHeadersWidth = 50
        Me.DataGridView_prof.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView_prof.Size = New System.Drawing.Size(394, 119)
        Me.DataGridView_prof.TabIndex = 140
        Me.DataGridView_prof.Visible = False
        '
        'Column1
        '
        Me.Column1.HeaderText = "a"
        Me.Column1.Name = "Column1"
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column1.ToolTipText = "Cell parameter a"
        Me.Column1.Width = 40
        '
        'Column2
        '
        Me.Column2.HeaderText = "b"
        Me.Column2.Name = "Column2"
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.ToolTipText = "Cell parameter b"
        Me.Column2.Width = 40
        '
        'Column3
        '
        Me.Column3.HeaderText = "c"
        Me.Column3.Name = "Column3"
        Me.Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column3.ToolTipText = "Cell parameter c"
        Me.Column3.Width = 40
        '
        'Column4
        '
        Me.Column4.HeaderText = "alpha"
        Me.Column4.Name = "Column4"
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column4.ToolTipText = "Cell parameter alpha"
        Me.Column4.Width = 40
        '
        'Column5
        '
        Me.Column5.HeaderText = "beta"
        Me.Column5.Name = "Column5"
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column5.ToolTipText = "Cell parameter beta"
        Me.Column5.Width = 40
        '
        'Column9
        '
        Me.Column9.HeaderText = "gam."
        Me.Column9.Name = "Column9"
        Me.Column9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column9.ToolTipText = "Cell parameter gamma"
        Me.Column9.Width = 40
        '
        'Column6
        '
        Me.Column6.HeaderText = "Sp. Gr."
        Me.Column6.Name = "Column6"
        '
        'Column7
        '
        Me.Column7.HeaderText = "Name"
        Me.Column7.Name = "Column7"
        '
        'Column8
        '
        Me.Column8.HeaderText = "Custom"
        Me.Column8.Name = "Column8"
        '
        'Label74
        '
        Me.Label74.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label74.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label74.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label74.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label74.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label74.Location = New System.Drawing.Point(0, 0)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(404, 19)
        Me.Label74.TabIndex = 42
        Me.Label74.Text = "Phases"
        Me.Label74.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nud_nbphase_tricrystal
        '
        Me.nud_nbphase_tricrystal.BackColor = System.Drawing.Color.DodgerBlue
        Me.nud_nbphase_tricrystal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nud_nbphase_tricrystal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nud_nbphase_tricrystal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.nud_nbphase_tricrystal.Location = New System.Drawing.Point(76, 28)
        Me.nud_nbphase_tricrystal.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nud_nbphase_tricrystal.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_nbphase_tricrystal.Name = "nud_nbphase_tricrystal"
        Me.nud_nbphase_tricrystal.Size = New System.Drawing.Size(63, 20)
        Me.nud_nbphase_tricrystal.TabIndex = 573
        Me.nud_nbphase_tricrystal.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nud_nbphase_tricrystal.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label41.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label41.Location = New System.Drawing.Point(7, 30)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(66, 15)
        Me.Label41.TabIndex = 574
        Me.Label41.Text = "Nb Phases:"
        '
        'Tab_Control_MICGEN_KIND
        '
        Me.Tab_Control_MICGEN_KIND.Controls.Add(Me.Tab_mic)
        Me.Tab_Control_MICGEN_KIND.Controls.Add(Me.Tab_lam)
        Me.Tab_Control_MICGEN_KIND.Controls.Add(Me.Tab_bic)
        Me.Tab_Control_MICGEN_KIND.Controls.Add(Me.Tab_inc)
        Me.Tab_Control_MICGEN_KIND.Location = New System.Drawing.Point(-7, 97)
        Me.Tab_Control_MICGEN_KIND.Name = "Tab_Control_MICGEN_KIND"
        Me.Tab_Control_MICGEN_KIND.SelectedIndex = 0
        Me.Tab_Control_MICGEN_KIND.Size = New System.Drawing.Size(422, 388)
        Me.Tab_Control_MICGEN_KIND.TabIndex = 528
        '
        'Tab_mic
        '
        Me.Tab_mic.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Tab_mic.Controls.Add(Me.CB_add_inclusion_mic)
        Me.Tab_mic.Controls.Add(Me.Panel_micro_ph3)
        Me.Tab_mic.Controls.Add(Me.Panel_micro_ph2)
        Me.Tab_mic.Controls.Add(Me.NUD_Aspe_ph1)
        Me.Tab_mic.Controls.Add(Me.CB_Periodic)
        Me.Tab_mic.Controls.Add(Me.btn_run_micro_gen)
        Me.Tab_mic.Controls.Add(Me.Label22)
        Me.Tab_mic.Controls.Add(Me.cb_mic_ph3)
        Me.Tab_mic.Controls.Add(Me.cb_mic_ph2)
        Me.Tab_mic.Controls.Add(Me.CB_Ran_Tex_ph1)
        Me.Tab_mic.Controls.Add(Me.Label8)
        Me.Tab_mic.Controls.Add(Me.Label23)
        Me.Tab_mic.Controls.Add(Me.Label10)
        Me.Tab_mic.Controls.Add(Me.Label19)
        Me.Tab_mic.Controls.Add(Me.PB_shap_ph1)
        Me.Tab_mic.Controls.Add(Me.btn_tex_ph1)
        Me.Tab_mic.Controls.Add(Me.Label11)
        Me.Tab_mic.Controls.Add(Me.NUD_phase_mic1)
        Me.Tab_mic.Controls.Add(Me.NUD_Shea_ph1)
        Me.Tab_mic.Controls.Add(Me.Label70)
        Me.Tab_mic.Controls.Add(Me.Label293)
        Me.Tab_mic.Controls.Add(Me.NUD_Incl_ph1)
        Me.Tab_mic.Controls.Add(Me.Label12)
        Me.Tab_mic.Controls.Add(Me.Label13)
        Me.Tab_mic.Controls.Add(Me.NUD_Size_ph1)
        Me.Tab_mic.Controls.Add(Me.Label4)
        Me.Tab_mic.Controls.Add(Me.NUD_nbgr_ph1)
        Me.Tab_mic.Controls.Add(Me.NUD_roll_ph1)
        Me.Tab_mic.Location = New System.Drawing.Point(4, 22)
        Me.Tab_mic.Name = "Tab_mic"
        Me.Tab_mic.Size = New System.Drawing.Size(414, 362)
        Me.Tab_mic.TabIndex = 0
        Me.Tab_mic.Text = "Microstructure"
        '
        'CB_add_inclusion_mic
        '
        Me.CB_add_inclusion_mic.AutoSize = True
        Me.CB_add_inclusion_mic.BackColor = System.Drawing.Color.Transparent
        Me.CB_add_inclusion_mic.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_add_inclusion_mic.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_add_inclusion_mic.Location = New System.Drawing.Point(107, 337)
        Me.CB_add_inclusion_mic.Name = "CB_add_inclusion_mic"
        Me.CB_add_inclusion_mic.Size = New System.Drawing.Size(99, 19)
        Me.CB_add_inclusion_mic.TabIndex = 537
        Me.CB_add_inclusion_mic.Text = "Add inclusion"
        Me.CB_add_inclusion_mic.UseVisualStyleBackColor = False
        '
        'Panel_micro_ph3
        '
        Me.Panel_micro_ph3.Controls.Add(Me.CB_Ran_Tex_ph3)
        Me.Panel_micro_ph3.Controls.Add(Me.btn_tex_ph3)
        Me.Panel_micro_ph3.Controls.Add(Me.PB_shap_ph3)
        Me.Panel_micro_ph3.Controls.Add(Me.NUD_Incl_ph3)
        Me.Panel_micro_ph3.Controls.Add(Me.NUD_phase_mic3)
        Me.Panel_micro_ph3.Controls.Add(Me.NUD_Size_ph3)
        Me.Panel_micro_ph3.Controls.Add(Me.NUD_Shea_ph3)
        Me.Panel_micro_ph3.Controls.Add(Me.NUD_nbgr_ph3)
        Me.Panel_micro_ph3.Controls.Add(Me.NUD_roll_ph3)
        Me.Panel_micro_ph3.Controls.Add(Me.NUD_Aspe_ph3)
        Me.Panel_micro_ph3.Location = New System.Drawing.Point(269, 21)
        Me.Panel_micro_ph3.Name = "Panel_micro_ph3"
        Me.Panel_micro_ph3.Size = New System.Drawing.Size(71, 313)
        Me.Panel_micro_ph3.TabIndex = 528
        '
        'CB_Ran_Tex_ph3
        '
        Me.CB_Ran_Tex_ph3.AutoSize = True
        Me.CB_Ran_Tex_ph3.Checked = True
        Me.CB_Ran_Tex_ph3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Ran_Tex_ph3.Location = New System.Drawing.Point(25, 259)
        Me.CB_Ran_Tex_ph3.Name = "CB_Ran_Tex_ph3"
        Me.CB_Ran_Tex_ph3.Size = New System.Drawing.Size(15, 14)
        Me.CB_Ran_Tex_ph3.TabIndex = 523
        Me.CB_Ran_Tex_ph3.UseVisualStyleBackColor = True
        '
        'btn_tex_ph3
        '
        Me.btn_tex_ph3.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_tex_ph3.BackgroundImage = My.Resources.Resources.folder_open_bleu
        Me.btn_tex_ph3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_tex_ph3.FlatAppearance.BorderSize = 0
        Me.btn_tex_ph3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_tex_ph3.ForeColor = System.Drawing.Color.White
        Me.btn_tex_ph3.Location = New System.Drawing.Point(4, 280)
        Me.btn_tex_ph3.Name = "btn_tex_ph3"
        Me.btn_tex_ph3.Size = New System.Drawing.Size(60, 25)
        Me.btn_tex_ph3.TabIndex = 521
        Me.btn_tex_ph3.UseVisualStyleBackColor = False
        '
        'PB_shap_ph3
        '
        Me.PB_shap_ph3.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.PB_shap_ph3.Location = New System.Drawing.Point(4, 189)
        Me.PB_shap_ph3.Name = "PB_shap_ph3"
        Me.PB_shap_ph3.Size = New System.Drawing.Size(63, 61)
        Me.PB_shap_ph3.TabIndex = 43
        Me.PB_shap_ph3.TabStop = False
        '
        'NUD_Incl_ph3
        '
        Me.NUD_Incl_ph3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Incl_ph3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Incl_ph3.DecimalPlaces = 1
        Me.NUD_Incl_ph3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Incl_ph3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Incl_ph3.Location = New System.Drawing.Point(4, 108)
        Me.NUD_Incl_ph3.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_Incl_ph3.Name = "NUD_Incl_ph3"
        Me.NUD_Incl_ph3.Size = New System.Drawing.Size(63, 20)
        Me.NUD_Incl_ph3.TabIndex = 518
        Me.NUD_Incl_ph3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_phase_mic3
        '
        Me.NUD_phase_mic3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_phase_mic3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_phase_mic3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_phase_mic3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_phase_mic3.Location = New System.Drawing.Point(4, 4)
        Me.NUD_phase_mic3.Maximum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NUD_phase_mic3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_phase_mic3.Name = "NUD_phase_mic3"
        Me.NUD_phase_mic3.Size = New System.Drawing.Size(63, 20)
        Me.NUD_phase_mic3.TabIndex = 518
        Me.NUD_phase_mic3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_phase_mic3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_Size_ph3
        '
        Me.NUD_Size_ph3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Size_ph3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Size_ph3.DecimalPlaces = 2
        Me.NUD_Size_ph3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Size_ph3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Size_ph3.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_Size_ph3.Location = New System.Drawing.Point(4, 56)
        Me.NUD_Size_ph3.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Size_ph3.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_Size_ph3.Name = "NUD_Size_ph3"
        Me.NUD_Size_ph3.Size = New System.Drawing.Size(63, 20)
        Me.NUD_Size_ph3.TabIndex = 518
        Me.NUD_Size_ph3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Size_ph3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_Shea_ph3
        '
        Me.NUD_Shea_ph3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Shea_ph3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Shea_ph3.DecimalPlaces = 1
        Me.NUD_Shea_ph3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Shea_ph3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Shea_ph3.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Shea_ph3.Location = New System.Drawing.Point(4, 135)
        Me.NUD_Shea_ph3.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_Shea_ph3.Name = "NUD_Shea_ph3"
        Me.NUD_Shea_ph3.Size = New System.Drawing.Size(63, 20)
        Me.NUD_Shea_ph3.TabIndex = 518
        Me.NUD_Shea_ph3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_nbgr_ph3
        '
        Me.NUD_nbgr_ph3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_nbgr_ph3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_nbgr_ph3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_nbgr_ph3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_nbgr_ph3.Location = New System.Drawing.Point(4, 30)
        Me.NUD_nbgr_ph3.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_nbgr_ph3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_nbgr_ph3.Name = "NUD_nbgr_ph3"
        Me.NUD_nbgr_ph3.Size = New System.Drawing.Size(63, 20)
        Me.NUD_nbgr_ph3.TabIndex = 518
        Me.NUD_nbgr_ph3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_nbgr_ph3.Value = New Decimal(New Integer() {150, 0, 0, 0})
        '
        'NUD_roll_ph3
        '
        Me.NUD_roll_ph3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_roll_ph3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_roll_ph3.DecimalPlaces = 1
        Me.NUD_roll_ph3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_roll_ph3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_roll_ph3.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_roll_ph3.Location = New System.Drawing.Point(4, 162)
        Me.NUD_roll_ph3.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_roll_ph3.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_roll_ph3.Name = "NUD_roll_ph3"
        Me.NUD_roll_ph3.Size = New System.Drawing.Size(63, 20)
        Me.NUD_roll_ph3.TabIndex = 518
        Me.NUD_roll_ph3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_roll_ph3.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'NUD_Aspe_ph3
        '
        Me.NUD_Aspe_ph3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Aspe_ph3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Aspe_ph3.DecimalPlaces = 1
        Me.NUD_Aspe_ph3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Aspe_ph3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Aspe_ph3.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Aspe_ph3.Location = New System.Drawing.Point(4, 81)
        Me.NUD_Aspe_ph3.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Aspe_ph3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Aspe_ph3.Name = "NUD_Aspe_ph3"
        Me.NUD_Aspe_ph3.Size = New System.Drawing.Size(63, 20)
        Me.NUD_Aspe_ph3.TabIndex = 518
        Me.NUD_Aspe_ph3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Aspe_ph3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Panel_micro_ph2
        '
        Me.Panel_micro_ph2.Controls.Add(Me.CB_Ran_Tex_ph2)
        Me.Panel_micro_ph2.Controls.Add(Me.PB_shap_ph2)
        Me.Panel_micro_ph2.Controls.Add(Me.btn_tex_ph2)
        Me.Panel_micro_ph2.Controls.Add(Me.NUD_Incl_ph2)
        Me.Panel_micro_ph2.Controls.Add(Me.NUD_phase_mic2)
        Me.Panel_micro_ph2.Controls.Add(Me.NUD_Shea_ph2)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub
End Class
