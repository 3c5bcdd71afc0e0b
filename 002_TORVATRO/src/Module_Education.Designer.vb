Partial Class Module_Education
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbl_ZOOM = New System.Windows.Forms.Label()
        Me.lbl_HROT = New System.Windows.Forms.Label()
        Me.lbl_VROT = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TrB_Zoom = New System.Windows.Forms.TrackBar()
        Me.TrB_Theta = New System.Windows.Forms.TrackBar()
        Me.TrB_Alpha = New System.Windows.Forms.TrackBar()
        Me.ElementHost1 = New System.Windows.Forms.Integration.ElementHost()
        Me.UserControl11 = New WpfControlLibrary3D.HostingWpfUserControlInWf.UserControl1()
        Me.NUD_PF3_L = New System.Windows.Forms.NumericUpDown()
        Me.NUD_PF3_K = New System.Windows.Forms.NumericUpDown()
        Me.NUD_PF3_H = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.NUD_PF2_L = New System.Windows.Forms.NumericUpDown()
        Me.NUD_PF2_K = New System.Windows.Forms.NumericUpDown()
        Me.NUD_PF2_H = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.NUD_PF1_L = New System.Windows.Forms.NumericUpDown()
        Me.NUD_PF1_K = New System.Windows.Forms.NumericUpDown()
        Me.NUD_PF1_H = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.NUD_wulf_ax3 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_wulf_ax2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_wulf_ax1 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_wulf_rot = New System.Windows.Forms.NumericUpDown()
        Me.NUD_taille_wulf = New System.Windows.Forms.NumericUpDown()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.CB_Wulf = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.RB_Equal_Area = New System.Windows.Forms.RadioButton()
        Me.RB_stereo = New System.Windows.Forms.RadioButton()
        Me.CB_draw_faces = New System.Windows.Forms.CheckBox()
        Me.Panel68 = New System.Windows.Forms.Panel()
        Me.lbl_phase_ga = New System.Windows.Forms.Label()
        Me.lbl_phase_be = New System.Windows.Forms.Label()
        Me.lbl_phase_al = New System.Windows.Forms.Label()
        Me.lbl_phase_a = New System.Windows.Forms.Label()
        Me.lbl_phase_b = New System.Windows.Forms.Label()
        Me.lbl_phase_c = New System.Windows.Forms.Label()
        Me.lbl_phase_name = New System.Windows.Forms.Label()
        Me.lbl_phase_spg = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.btn_choose_phase = New System.Windows.Forms.Button()
        Me.Label306 = New System.Windows.Forms.Label()
        Me.Label324 = New System.Windows.Forms.Label()
        Me.Label307 = New System.Windows.Forms.Label()
        Me.Label308 = New System.Windows.Forms.Label()
        Me.Label309 = New System.Windows.Forms.Label()
        Me.Label311 = New System.Windows.Forms.Label()
        Me.Label310 = New System.Windows.Forms.Label()
        Me.Panel_Texture_Hexa_Conv = New System.Windows.Forms.Panel()
        Me.btn_Y_A = New System.Windows.Forms.Button()
        Me.btn_X_A = New System.Windows.Forms.Button()
        Me.RB_y_in_a = New System.Windows.Forms.RadioButton()
        Me.RB_x_in_a = New System.Windows.Forms.RadioButton()
        Me.Label_Texture_Hexa_Conv = New System.Windows.Forms.Label()
        Me.CB_show_lattice = New System.Windows.Forms.CheckBox()
        Me.NUD_phi2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_phi0 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_phi1 = New System.Windows.Forms.NumericUpDown()
        Me.FP_Figures_de_Poles = New System.Windows.Forms.FlowLayoutPanel()
        Me.PB_FDP_1 = New System.Windows.Forms.PictureBox()
        Me.PB_FDP_2 = New System.Windows.Forms.PictureBox()
        Me.PB_FDP_3 = New System.Windows.Forms.PictureBox()
        Me.FP_Inverse_Figures_de_Poles = New System.Windows.Forms.FlowLayoutPanel()
        Me.PB_IPF_1 = New System.Windows.Forms.PictureBox()
        Me.PB_IPF_2 = New System.Windows.Forms.PictureBox()
        Me.PB_IPF_3 = New System.Windows.Forms.PictureBox()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Pict_ODF_1 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_2 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_3 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_4 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_5 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_6 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_7 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_8 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_9 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_10 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_11 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_12 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_13 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_14 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_15 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_16 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_17 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_18 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_19 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_20 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_21 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_22 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_23 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_24 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_25 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_26 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_27 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_28 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_29 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_30 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_31 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_32 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_33 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_34 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_35 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_36 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_37 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_38 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_39 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_40 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_41 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_42 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_43 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_44 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_45 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_46 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_47 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_48 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_49 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_50 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_51 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_52 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_53 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_54 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_55 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_56 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_57 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_58 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_59 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_60 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_61 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_62 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_63 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_64 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_65 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_66 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_67 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_68 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_69 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_70 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_71 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_72 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_73 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_74 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_75 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_76 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_77 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_78 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_79 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_80 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_81 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_82 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_83 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_84 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_85 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_86 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_87 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_88 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_89 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_90 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_91 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_92 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_93 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_94 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_95 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_96 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_97 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_98 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_99 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_100 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_101 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_102 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_103 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_104 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_105 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_106 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_107 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_108 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_109 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_110 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_111 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_112 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_113 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_114 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_115 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_116 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_117 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_118 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_119 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_120 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_121 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_122 = New System.Windows.Forms.PictureBox()
        Me.Pict_ODF_Ref_Sys = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label256 = New System.Windows.Forms.Label()
        Me.btn_6_XD_YB_ZR = New System.Windows.Forms.Button()
        Me.btn_4_XH_YG_ZS = New System.Windows.Forms.Button()
        Me.btn_8_XG_YH_ZR = New System.Windows.Forms.Button()
        Me.btn_3_XD_YH_ZS = New System.Windows.Forms.Button()
        Me.btn_5_XB_YG_ZR = New System.Windows.Forms.Button()
        Me.btn_1_XG_YB_ZS = New System.Windows.Forms.Button()
        Me.btn_2_XB_YD_ZS = New System.Windows.Forms.Button()
        Me.btn_7_XH_YD_ZR = New System.Windows.Forms.Button()
        Me.Panel3D = New System.Windows.Forms.Panel()
        Me.TabControl_Education = New System.Windows.Forms.TabControl()
        Me.Tab_General = New System.Windows.Forms.TabPage()
        Me.Panel_second_or = New System.Windows.Forms.Panel()
        Me.Panel_from_axisangle_2 = New System.Windows.Forms.Panel()
        Me.lbl_from_axisangle_2 = New System.Windows.Forms.Label()
        Me.NUD_AA1_2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_AA3_2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_AA2_2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_AA4_2 = New System.Windows.Forms.NumericUpDown()
        Me.Panel_From_Quat_2 = New System.Windows.Forms.Panel()
        Me.lbl_from_quat_2 = New System.Windows.Forms.Label()
        Me.NUD_q4_2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_q1_2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_q3_2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_q2_2 = New System.Windows.Forms.NumericUpDown()
        Me.Panel_From_Miller_2 = New System.Windows.Forms.Panel()
        Me.lbl_uvw_2 = New System.Windows.Forms.Label()
        Me.lbl_from_miller_2 = New System.Windows.Forms.Label()
        Me.lbl_hkl_2 = New System.Windows.Forms.Label()
        Me.NUD_Mh_2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Mw_2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Ml_2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Mv_2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Mu_2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Mk_2 = New System.Windows.Forms.NumericUpDown()
        Me.Panel_from_Euler_2 = New System.Windows.Forms.Panel()
        Me.lbl_from_euler_2 = New System.Windows.Forms.Label()
        Me.NUD_phi2_2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_phi0_2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_phi1_2 = New System.Windows.Forms.NumericUpDown()
        Me.Panel_from_disor = New System.Windows.Forms.Panel()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.CB_equivalent = New System.Windows.Forms.CheckBox()
        Me.NUD_rot_w = New System.Windows.Forms.NumericUpDown()
        Me.NUD_rot_v = New System.Windows.Forms.NumericUpDown()
        Me.NUD_rot_u = New System.Windows.Forms.NumericUpDown()
        Me.NUD_rot_om = New System.Windows.Forms.NumericUpDown()
        Me.CB_from_disor = New System.Windows.Forms.CheckBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.CB_add_second_orientation = New System.Windows.Forms.CheckBox()
        Me.Panel_From_Miller = New System.Windows.Forms.Panel()
        Me.lbl_uvw = New System.Windows.Forms.Label()
        Me.lbl_from_miller = New System.Windows.Forms.Label()
        Me.lbl_hkl = New System.Windows.Forms.Label()
        Me.NUD_Mh = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Mw = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Ml = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Mv = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Mu = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Mk = New System.Windows.Forms.NumericUpDown()
        Me.Panel_From_Quat = New System.Windows.Forms.Panel()
        Me.lbl_from_quat = New System.Windows.Forms.Label()
        Me.NUD_q4 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_q1 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_q3 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_q2 = New System.Windows.Forms.NumericUpDown()
        Me.Panel_from_axisangle = New System.Windows.Forms.Panel()
        Me.lbl_from_axisangle = New System.Windows.Forms.Label()
        Me.NUD_AA1 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_AA3 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_AA2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_AA4 = New System.Windows.Forms.NumericUpDown()
        Me.Panel_from_Euler = New System.Windows.Forms.Panel()
        Me.lbl_from_euler = New System.Windows.Forms.Label()
        Me.RB_FROM_AXISANGLE = New System.Windows.Forms.RadioButton()
        Me.RB_FROM_MILLER = New System.Windows.Forms.RadioButton()
        Me.RB_FROM_EULER = New System.Windows.Forms.RadioButton()
        Me.RB_FROM_QUAT = New System.Windows.Forms.RadioButton()
        Me.Tab_Phase = New System.Windows.Forms.TabPage()
        Me.DGW_Atom_Positions = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Tab_FDP = New System.Windows.Forms.TabPage()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Tab_IPF = New System.Windows.Forms.TabPage()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.NUD_IPF_Z_3 = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.NUD_IPF_Y_3 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_IPF_X_2 = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.NUD_IPF_X_3 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_IPF_Y_2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_IPF_X_1 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_IPF_Z_1 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_IPF_Z_2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_IPF_Y_1 = New System.Windows.Forms.NumericUpDown()
        Me.Tab_Euler = New System.Windows.Forms.TabPage()
        Me.Panel_PlotOptions_DirProj = New System.Windows.Forms.Panel()
        Me.CB_ODF_Axes = New System.Windows.Forms.CheckBox()
        Me.NUD_directSize = New System.Windows.Forms.NumericUpDown()
        Me.CB_ODF_grid = New System.Windows.Forms.CheckBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.CB_Top_Bottom = New System.Windows.Forms.CheckBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.CB_Cylindrical_Sections = New System.Windows.Forms.CheckBox()
        Me.CB_Fond_Domain = New System.Windows.Forms.CheckBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.NUD_Font_Size = New System.Windows.Forms.NumericUpDown()
        Me.Panel_Select_ODF_Sections = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.btn_Calculate = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.NUD_ODFangstep = New System.Windows.Forms.NumericUpDown()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.btn_selectall = New System.Windows.Forms.Button()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ComboBoxType_Sections = New System.Windows.Forms.ComboBox()
        Me.NUD_odfmaxphi1 = New System.Windows.Forms.NumericUpDown()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.NUD_odfmaxphi2 = New System.Windows.Forms.NumericUpDown()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.NUD_odfmaxphi0 = New System.Windows.Forms.NumericUpDown()
        Me.ListView_ODF_Sections = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.CB_predefined = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Tab_3Dview = New System.Windows.Forms.TabPage()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btn_color_face_or2 = New System.Windows.Forms.Button()
        Me.btn_color_face_or1 = New System.Windows.Forms.Button()
        Me.CB_show_sample = New System.Windows.Forms.CheckBox()
        Me.CB_show_axes = New System.Windows.Forms.CheckBox()
        Me.NUD_faces_transparency = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.NUD_Atom_Transparency = New System.Windows.Forms.NumericUpDown()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.CB_showarrete = New System.Windows.Forms.CheckBox()
        Me.CB_showface = New System.Windows.Forms.CheckBox()
        Me.CB_ShowAtoms = New System.Windows.Forms.CheckBox()
        Me.NUD_Taille_Atome = New System.Windows.Forms.NumericUpDown()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.CmB_Draw_Quality = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.NUD_Edges_Size = New System.Windows.Forms.NumericUpDown()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Btn_SaveImage = New System.Windows.Forms.Button()
        Me.CB_Maille_Multiple = New System.Windows.Forms.CheckBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.ColorDialog2 = New System.Windows.Forms.ColorDialog()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.SaveFileDialog_Education = New System.Windows.Forms.SaveFileDialog()
        Me.FlowLayoutPanel10 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Btn_menu_Orientations = New System.Windows.Forms.Button()
        Me.Btn_menu_Phases = New System.Windows.Forms.Button()
        Me.Btn_menu_PF = New System.Windows.Forms.Button()
        Me.Btn_menu_IPF = New System.Windows.Forms.Button()
        Me.Btn_menu_Euler = New System.Windows.Forms.Button()
        Me.Btn_menu_3D = New System.Windows.Forms.Button()
        Me.lbl_system = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        CType(Me.TrB_Zoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrB_Theta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrB_Alpha, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_PF3_L, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_PF3_K, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_PF3_H, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_PF2_L, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_PF2_K, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_PF2_H, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_PF1_L, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_PF1_K, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_PF1_H, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel10.SuspendLayout()
        CType(Me.NUD_wulf_ax3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_wulf_ax2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_wulf_ax1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_wulf_rot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_taille_wulf, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel68.SuspendLayout()
        Me.Panel_Texture_Hexa_Conv.SuspendLayout()
        CType(Me.NUD_phi2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_phi0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_phi1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FP_Figures_de_Poles.SuspendLayout()
        CType(Me.PB_FDP_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_FDP_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_FDP_3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FP_Inverse_Figures_de_Poles.SuspendLayout()
        CType(Me.PB_IPF_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_IPF_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_IPF_3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.Pict_ODF_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_26, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_27, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_28, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_29, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_30, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_32, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_33, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_34, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_35, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_36, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_37, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_38, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_39, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_40, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_42, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_43, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_44, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_45, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_46, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_47, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_48, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_49, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_50, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_51, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_52, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_53, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_54, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_55, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_56, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_57, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_58, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_59, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_60, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_61, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_62, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_63, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_64, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_65, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_66, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_67, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_68, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_69, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_70, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_71, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_72, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_73, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_74, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_75, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_76, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_77, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_78, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_79, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_80, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_81, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_82, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_83, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_84, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_85, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_86, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_87, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_88, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_89, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_90, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_91, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_92, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_93, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_94, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_95, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_96, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_97, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_98, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_99, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_100, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_101, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_102, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_103, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_104, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_105, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_106, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_107, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_108, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_109, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_110, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_111, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_112, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_113, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_114, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_115, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_116, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_117, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_118, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_119, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_120, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_121, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_122, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pict_ODF_Ref_Sys, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel3D.SuspendLayout()
        Me.TabControl_Education.SuspendLayout()
        Me.Tab_General.SuspendLayout()
        Me.Panel_second_or.SuspendLayout()
        Me.Panel_from_axisangle_2.SuspendLayout()
        CType(Me.NUD_AA1_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_AA3_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_AA2_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_AA4_2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_From_Quat_2.SuspendLayout()
        CType(Me.NUD_q4_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_q1_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_q3_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_q2_2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_From_Miller_2.SuspendLayout()
        CType(Me.NUD_Mh_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Mw_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Ml_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Mv_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Mu_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Mk_2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_from_Euler_2.SuspendLayout()
        CType(Me.NUD_phi2_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_phi0_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_phi1_2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_from_disor.SuspendLayout()
        CType(Me.NUD_rot_w, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_rot_v, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_rot_u, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_rot_om, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_From_Miller.SuspendLayout()
        CType(Me.NUD_Mh, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Mw, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Ml, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Mv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Mu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Mk, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_From_Quat.SuspendLayout()
        CType(Me.NUD_q4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_q1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_q3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_q2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_from_axisangle.SuspendLayout()
        CType(Me.NUD_AA1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_AA3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_AA2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_AA4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_from_Euler.SuspendLayout()
        Me.Tab_Phase.SuspendLayout()
        CType(Me.DGW_Atom_Positions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_FDP.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Tab_IPF.SuspendLayout()
        Me.Panel9.SuspendLayout()
        CType(Me.NUD_IPF_Z_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_IPF_Y_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_IPF_X_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_IPF_X_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_IPF_Y_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_IPF_X_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_IPF_Z_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_IPF_Z_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_IPF_Y_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Euler.SuspendLayout()
        Me.Panel_PlotOptions_DirProj.SuspendLayout()
        CType(Me.NUD_directSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Font_Size, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Select_ODF_Sections.SuspendLayout()
        CType(Me.NUD_ODFangstep, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_odfmaxphi1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_odfmaxphi2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_odfmaxphi0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_3Dview.SuspendLayout()
        Me.Panel17.SuspendLayout()
        CType(Me.NUD_faces_transparency, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Atom_Transparency, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Taille_Atome, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Edges_Size, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel10.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_ZOOM
        '
        Me.lbl_ZOOM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_ZOOM.AutoSize = True
        Me.lbl_ZOOM.BackColor = System.Drawing.Color.Transparent
        Me.lbl_ZOOM.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ZOOM.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_ZOOM.Location = New System.Drawing.Point(390, 46)
        Me.lbl_ZOOM.Name = "lbl_ZOOM"
        Me.lbl_ZOOM.Size = New System.Drawing.Size(37, 18)
        Me.lbl_ZOOM.TabIndex = 584
        Me.lbl_ZOOM.Text = "100%"
        '
        'lbl_HROT
        '
        Me.lbl_HROT.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_HROT.AutoSize = True
        Me.lbl_HROT.BackColor = System.Drawing.Color.Transparent
        Me.lbl_HROT.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_HROT.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_HROT.Location = New System.Drawing.Point(386, 306)
        Me.lbl_HROT.Name = "lbl_HROT"
        Me.lbl_HROT.Size = New System.Drawing.Size(35, 18)
        Me.lbl_HROT.TabIndex = 585
        Me.lbl_HROT.Text = "360°"
        '
        'lbl_VROT
        '
        Me.lbl_VROT.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_VROT.AutoSize = True
        Me.lbl_VROT.BackColor = System.Drawing.Color.Transparent
        Me.lbl_VROT.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_VROT.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_VROT.Location = New System.Drawing.Point(350, 46)
        Me.lbl_VROT.Name = "lbl_VROT"
        Me.lbl_VROT.Size = New System.Drawing.Size(35, 18)
        Me.lbl_VROT.TabIndex = 583
        Me.lbl_VROT.Text = "360°"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label3.Location = New System.Drawing.Point(375, 6)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(21, 20)
        Me.Label3.TabIndex = 575
        Me.Label3.Text = "Y"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(398, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(20, 20)
        Me.Label2.TabIndex = 577
        Me.Label2.Text = "Z"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Red
        Me.Label1.Location = New System.Drawing.Point(352, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(21, 20)
        Me.Label1.TabIndex = 576
        Me.Label1.Text = "X"
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label7.Location = New System.Drawing.Point(386, 31)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(39, 15)
        Me.Label7.TabIndex = 581
        Me.Label7.Text = "Zoom"
        '
        'TrB_Zoom
        '
        Me.TrB_Zoom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TrB_Zoom.LargeChange = 25
        Me.TrB_Zoom.Location = New System.Drawing.Point(391, 67)
        Me.TrB_Zoom.Maximum = 100
        Me.TrB_Zoom.Name = "TrB_Zoom"
        Me.TrB_Zoom.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TrB_Zoom.Size = New System.Drawing.Size(45, 233)
        Me.TrB_Zoom.SmallChange = 10
        Me.TrB_Zoom.TabIndex = 580
        Me.TrB_Zoom.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrB_Zoom.Value = 75
        '
        'TrB_Theta
        '
        Me.TrB_Theta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TrB_Theta.LargeChange = 10
        Me.TrB_Theta.Location = New System.Drawing.Point(2, 306)
        Me.TrB_Theta.Maximum = 360
        Me.TrB_Theta.Name = "TrB_Theta"
        Me.TrB_Theta.Size = New System.Drawing.Size(378, 45)
        Me.TrB_Theta.SmallChange = 5
        Me.TrB_Theta.TabIndex = 579
        Me.TrB_Theta.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrB_Theta.Value = 45
        '
        'TrB_Alpha
        '
        Me.TrB_Alpha.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TrB_Alpha.LargeChange = 10
        Me.TrB_Alpha.Location = New System.Drawing.Point(352, 67)
        Me.TrB_Alpha.Maximum = 89
        Me.TrB_Alpha.Minimum = -89
        Me.TrB_Alpha.Name = "TrB_Alpha"
        Me.TrB_Alpha.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TrB_Alpha.Size = New System.Drawing.Size(45, 233)
        Me.TrB_Alpha.SmallChange = 5
        Me.TrB_Alpha.TabIndex = 578
        Me.TrB_Alpha.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrB_Alpha.Value = 45
        '
        'ElementHost1
        '
        Me.ElementHost1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ElementHost1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ElementHost1.Location = New System.Drawing.Point(3, 3)
        Me.ElementHost1.Name = "ElementHost1"
        Me.ElementHost1.Size = New System.Drawing.Size(341, 297)
        Me.ElementHost1.TabIndex = 574
        Me.ElementHost1.Text = "ElementHost1"
        Me.ElementHost1.Child = Me.UserControl11
        '
        'NUD_PF3_L
        '
        Me.NUD_PF3_L.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_PF3_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_PF3_L.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_PF3_L.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_PF3_L.Location = New System.Drawing.Point(185, 81)
        Me.NUD_PF3_L.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_PF3_L.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_PF3_L.Name = "NUD_PF3_L"
        Me.NUD_PF3_L.Size = New System.Drawing.Size(48, 20)
        Me.NUD_PF3_L.TabIndex = 528
        Me.NUD_PF3_L.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_PF3_K
        '
        Me.NUD_PF3_K.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_PF3_K.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_PF3_K.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_PF3_K.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_PF3_K.Location = New System.Drawing.Point(131, 81)
        Me.NUD_PF3_K.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_PF3_K.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_PF3_K.Name = "NUD_PF3_K"
        Me.NUD_PF3_K.Size = New System.Drawing.Size(48, 20)
        Me.NUD_PF3_K.TabIndex = 529
        Me.NUD_PF3_K.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_PF3_H
        '
        Me.NUD_PF3_H.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_PF3_H.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_PF3_H.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_PF3_H.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_PF3_H.Location = New System.Drawing.Point(77, 81)
        Me.NUD_PF3_H.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_PF3_H.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_PF3_H.Name = "NUD_PF3_H"
        Me.NUD_PF3_H.Size = New System.Drawing.Size(48, 20)
        Me.NUD_PF3_H.TabIndex = 530
        Me.NUD_PF3_H.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_PF3_H.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Location = New System.Drawing.Point(9, 81)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(62, 15)
        Me.Label8.TabIndex = 527
        Me.Label8.Text = "HKL PF 3:"
        '
        'NUD_PF2_L
        '
        Me.NUD_PF2_L.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_PF2_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_PF2_L.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_PF2_L.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_PF2_L.Location = New System.Drawing.Point(185, 55)
        Me.NUD_PF2_L.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_PF2_L.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_PF2_L.Name = "NUD_PF2_L"
        Me.NUD_PF2_L.Size = New System.Drawing.Size(48, 20)
        Me.NUD_PF2_L.TabIndex = 524
        Me.NUD_PF2_L.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_PF2_K
        '
        Me.NUD_PF2_K.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_PF2_K.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_PF2_K.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_PF2_K.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_PF2_K.Location = New System.Drawing.Point(131, 55)
        Me.NUD_PF2_K.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_PF2_K.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_PF2_K.Name = "NUD_PF2_K"
        Me.NUD_PF2_K.Size = New System.Drawing.Size(48, 20)
        Me.NUD_PF2_K.TabIndex = 525
        Me.NUD_PF2_K.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_PF2_K.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_PF2_H
        '
        Me.NUD_PF2_H.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_PF2_H.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_PF2_H.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_PF2_H.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_PF2_H.Location = New System.Drawing.Point(77, 55)
        Me.NUD_PF2_H.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_PF2_H.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_PF2_H.Name = "NUD_PF2_H"
        Me.NUD_PF2_H.Size = New System.Drawing.Size(48, 20)
        Me.NUD_PF2_H.TabIndex = 526
        Me.NUD_PF2_H.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_PF2_H.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(9, 55)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(62, 15)
        Me.Label6.TabIndex = 523
        Me.Label6.Text = "HKL PF 2:"
        '
        'NUD_PF1_L
        '
        Me.NUD_PF1_L.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_PF1_L.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_PF1_L.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_PF1_L.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_PF1_L.Location = New System.Drawing.Point(185, 29)
        Me.NUD_PF1_L.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_PF1_L.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_PF1_L.Name = "NUD_PF1_L"
        Me.NUD_PF1_L.Size = New System.Drawing.Size(48, 20)
        Me.NUD_PF1_L.TabIndex = 520
        Me.NUD_PF1_L.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_PF1_L.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_PF1_K
        '
        Me.NUD_PF1_K.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_PF1_K.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_PF1_K.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_PF1_K.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_PF1_K.Location = New System.Drawing.Point(131, 29)
        Me.NUD_PF1_K.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_PF1_K.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_PF1_K.Name = "NUD_PF1_K"
        Me.NUD_PF1_K.Size = New System.Drawing.Size(48, 20)
        Me.NUD_PF1_K.TabIndex = 521
        Me.NUD_PF1_K.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_PF1_K.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_PF1_H
        '
        Me.NUD_PF1_H.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_PF1_H.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_PF1_H.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_PF1_H.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_PF1_H.Location = New System.Drawing.Point(77, 29)
        Me.NUD_PF1_H.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_PF1_H.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_PF1_H.Name = "NUD_PF1_H"
        Me.NUD_PF1_H.Size = New System.Drawing.Size(48, 20)
        Me.NUD_PF1_H.TabIndex = 522
        Me.NUD_PF1_H.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
    End Sub

End Class
