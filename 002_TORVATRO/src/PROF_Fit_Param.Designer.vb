<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class PROF_Fit_Param
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel_Hexa As System.Windows.Forms.Panel
    Friend WithEvents tb_calc_mbw As System.Windows.Forms.TextBox
    Friend WithEvents tb_calc_mbt As System.Windows.Forms.TextBox
    Friend WithEvents tb_calc_mbv As System.Windows.Forms.TextBox
    Friend WithEvents tb_calc_mbl As System.Windows.Forms.TextBox
    Friend WithEvents tb_calc_mbi As System.Windows.Forms.TextBox
    Friend WithEvents tb_calc_mbk As System.Windows.Forms.TextBox
    Friend WithEvents Label375 As System.Windows.Forms.Label
    Friend WithEvents Label376 As System.Windows.Forms.Label
    Friend WithEvents tb_calc_mbu As System.Windows.Forms.TextBox
    Friend WithEvents tb_calc_mbh As System.Windows.Forms.TextBox
    Friend WithEvents tb_calc_MW As System.Windows.Forms.TextBox
    Friend WithEvents tb_calc_MV As System.Windows.Forms.TextBox
    Friend WithEvents tb_calc_ML As System.Windows.Forms.TextBox
    Friend WithEvents tb_calc_MK As System.Windows.Forms.TextBox
    Friend WithEvents Label373 As System.Windows.Forms.Label
    Friend WithEvents Label374 As System.Windows.Forms.Label
    Friend WithEvents tb_calc_MU As System.Windows.Forms.TextBox
    Friend WithEvents tb_calc_MH As System.Windows.Forms.TextBox
    Friend WithEvents tb_calc_ca As System.Windows.Forms.TextBox
    Friend WithEvents btn_calc_ay As System.Windows.Forms.Button
    Friend WithEvents btn_calc_ax As System.Windows.Forms.Button
    Friend WithEvents rb_calc_ay As System.Windows.Forms.RadioButton
    Friend WithEvents rb_calc_ax As System.Windows.Forms.RadioButton
    Friend WithEvents btn_millerbravais_to_cart As System.Windows.Forms.Button
    Friend WithEvents tb_calc_dz As System.Windows.Forms.TextBox
    Friend WithEvents tb_calc_dy As System.Windows.Forms.TextBox
    Friend WithEvents tb_calc_w As System.Windows.Forms.TextBox
    Friend WithEvents tb_calc_pz As System.Windows.Forms.TextBox
    Friend WithEvents tb_calc_t As System.Windows.Forms.TextBox
    Friend WithEvents tb_calc_v As System.Windows.Forms.TextBox
    Friend WithEvents tb_calc_l As System.Windows.Forms.TextBox
    Friend WithEvents tb_calc_i As System.Windows.Forms.TextBox
    Friend WithEvents tb_calc_py As System.Windows.Forms.TextBox
    Friend WithEvents tb_calc_k As System.Windows.Forms.TextBox
    Friend WithEvents Label366 As System.Windows.Forms.Label
    Friend WithEvents Label372 As System.Windows.Forms.Label
    Friend WithEvents Label380 As System.Windows.Forms.Label
    Friend WithEvents Label379 As System.Windows.Forms.Label
    Friend WithEvents Label378 As System.Windows.Forms.Label
    Friend WithEvents Label381 As System.Windows.Forms.Label
    Friend WithEvents Label377 As System.Windows.Forms.Label
    Friend WithEvents Label368 As System.Windows.Forms.Label
    Friend WithEvents Label369 As System.Windows.Forms.Label
    Friend WithEvents Label370 As System.Windows.Forms.Label
    Friend WithEvents tb_calc_dx As System.Windows.Forms.TextBox
    Friend WithEvents tb_calc_px As System.Windows.Forms.TextBox
    Friend WithEvents tb_calc_u As System.Windows.Forms.TextBox
    Friend WithEvents tb_calc_h As System.Windows.Forms.TextBox
    Friend WithEvents Label_Hexa As System.Windows.Forms.Label
    Friend WithEvents Panel_Disor As System.Windows.Forms.Panel
    Friend WithEvents Btn_Disorientation As System.Windows.Forms.Button
    Friend WithEvents CB_Structure_calc As System.Windows.Forms.ComboBox
    Friend WithEvents Label352 As System.Windows.Forms.Label
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Angle_Axis As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Label349 As System.Windows.Forms.Label
    Friend WithEvents Label350 As System.Windows.Forms.Label
    Friend WithEvents Label351 As System.Windows.Forms.Label
    Friend WithEvents TB_P0_B As System.Windows.Forms.TextBox
    Friend WithEvents TB_P1_B As System.Windows.Forms.TextBox
    Friend WithEvents TB_P2_B As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Label345 As System.Windows.Forms.Label
    Friend WithEvents Label347 As System.Windows.Forms.Label
    Friend WithEvents TB_P0_A As System.Windows.Forms.TextBox
    Friend WithEvents Tb_P1_A As System.Windows.Forms.TextBox
    Friend WithEvents TB_P2_A As System.Windows.Forms.TextBox
    Friend WithEvents Label348 As System.Windows.Forms.Label
    Friend WithEvents Label_Disor As System.Windows.Forms.Label
    Friend WithEvents Panel_Axis As System.Windows.Forms.Panel
    Friend WithEvents btn_From_AA As System.Windows.Forms.Button
    Friend WithEvents TB_AA4 As System.Windows.Forms.TextBox
    Friend WithEvents TB_AA3 As System.Windows.Forms.TextBox
    Friend WithEvents TB_AA4_R As System.Windows.Forms.TextBox
    Friend WithEvents TB_AA2 As System.Windows.Forms.TextBox
    Friend WithEvents TB_AA3_R As System.Windows.Forms.TextBox
    Friend WithEvents TB_AA2_R As System.Windows.Forms.TextBox
    Friend WithEvents Label356 As System.Windows.Forms.Label
    Friend WithEvents Label357 As System.Windows.Forms.Label
    Friend WithEvents TB_AA1 As System.Windows.Forms.TextBox
    Friend WithEvents TB_AA1_R As System.Windows.Forms.TextBox
    Friend WithEvents Label_axis As System.Windows.Forms.Label
    Friend WithEvents Panel_Quaternion As System.Windows.Forms.Panel
    Friend WithEvents btn_From_Quat As System.Windows.Forms.Button
    Friend WithEvents TB_q4 As System.Windows.Forms.TextBox
    Friend WithEvents TB_q4_R As System.Windows.Forms.TextBox
    Friend WithEvents TB_q3 As System.Windows.Forms.TextBox
    Friend WithEvents TB_q2 As System.Windows.Forms.TextBox
    Friend WithEvents TB_q3_R As System.Windows.Forms.TextBox
    Friend WithEvents TB_q2_R As System.Windows.Forms.TextBox
    Friend WithEvents Label354 As System.Windows.Forms.Label
    Friend WithEvents Label355 As System.Windows.Forms.Label
    Friend WithEvents TB_q1 As System.Windows.Forms.TextBox
    Friend WithEvents TB_q1_R As System.Windows.Forms.TextBox
    Friend WithEvents Label_Quaternion As System.Windows.Forms.Label
    Friend WithEvents Panel_Euler As System.Windows.Forms.Panel
    Friend WithEvents btn_From_Euler As System.Windows.Forms.Button
    Friend WithEvents TB_P2_R As System.Windows.Forms.TextBox
    Friend WithEvents TB_P0_R As System.Windows.Forms.TextBox
    Friend WithEvents TB_P2 As System.Windows.Forms.TextBox
    Friend WithEvents TB_P0 As System.Windows.Forms.TextBox
    Friend WithEvents Label353 As System.Windows.Forms.Label
    Friend WithEvents lbl_eulmin As System.Windows.Forms.Label
    Friend WithEvents TB_P1_R As System.Windows.Forms.TextBox
    Friend WithEvents TB_P1 As System.Windows.Forms.TextBox
    Friend WithEvents Label_Euler As System.Windows.Forms.Label
    Friend WithEvents Panel_Miller As System.Windows.Forms.Panel
    Friend WithEvents btn_From_Miller As System.Windows.Forms.Button
    Friend WithEvents TB_Mw_R As System.Windows.Forms.TextBox
    Friend WithEvents TB_Mv_R As System.Windows.Forms.TextBox
    Friend WithEvents TB_Mw As System.Windows.Forms.TextBox
    Friend WithEvents TB_Ml_R As System.Windows.Forms.TextBox
    Friend WithEvents TB_Mv As System.Windows.Forms.TextBox
    Friend WithEvents TB_Ml As System.Windows.Forms.TextBox
    Friend WithEvents TB_Mk_R As System.Windows.Forms.TextBox
    Friend WithEvents TB_Mk As System.Windows.Forms.TextBox
    Friend WithEvents Label337 As System.Windows.Forms.Label
    Friend WithEvents Label338 As System.Windows.Forms.Label
    Friend WithEvents Label339 As System.Windows.Forms.Label
    Friend WithEvents Label340 As System.Windows.Forms.Label
    Friend WithEvents TB_Mu_R As System.Windows.Forms.TextBox
    Friend WithEvents TB_Mh_R As System.Windows.Forms.TextBox
    Friend WithEvents TB_Mu As System.Windows.Forms.TextBox
    Friend WithEvents TB_Mh As System.Windows.Forms.TextBox
    Friend WithEvents Label_Miller As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Panel_strain_lattice As System.Windows.Forms.Panel
    Friend WithEvents btn_strain_lattice As System.Windows.Forms.Button
    Friend WithEvents TB_gaa As System.Windows.Forms.TextBox
    Friend WithEvents TB_bee As System.Windows.Forms.TextBox
    Friend WithEvents TB_ga As System.Windows.Forms.TextBox
    Friend WithEvents TB_ccc As System.Windows.Forms.TextBox
    Friend WithEvents TB_be As System.Windows.Forms.TextBox
    Friend WithEvents TB_cc As System.Windows.Forms.TextBox
    Friend WithEvents TB_bbb As System.Windows.Forms.TextBox
    Friend WithEvents TB_bb As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TB_all As System.Windows.Forms.TextBox
    Friend WithEvents TB_aaa As System.Windows.Forms.TextBox
    Friend WithEvents TB_al As System.Windows.Forms.TextBox
    Friend WithEvents TB_aa As System.Windows.Forms.TextBox
    Friend WithEvents Label_strain_lattice As System.Windows.Forms.Label
    Friend WithEvents TB_22 As System.Windows.Forms.TextBox
    Friend WithEvents TB_12 As System.Windows.Forms.TextBox
    Friend WithEvents TB_11 As System.Windows.Forms.TextBox
    Friend WithEvents TB_02 As System.Windows.Forms.TextBox
    Friend WithEvents TB_01 As System.Windows.Forms.TextBox
    Friend WithEvents TB_00 As System.Windows.Forms.TextBox
    Friend WithEvents TB_phi2 As System.Windows.Forms.TextBox
    Friend WithEvents TB_phi0 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TB_phi1 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Panel_Crystal_Param As System.Windows.Forms.Panel
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label_crystal_param As System.Windows.Forms.Label
    Friend WithEvents CB_crystal_param As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents NUD_ga As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_be As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_al As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_cc As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_bb As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_aa As System.Windows.Forms.NumericUpDown
    Friend WithEvents Panel_rot_strain As System.Windows.Forms.Panel
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents RB_Input_DispGrad As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_ROT_R_to_S_3 As System.Windows.Forms.Label
    Friend WithEvents lbl_ROT_R_to_S_1 As System.Windows.Forms.Label
    Friend WithEvents lbl_ROT_R_to_S_2 As System.Windows.Forms.Label
    Friend WithEvents RB_Input_Strain As System.Windows.Forms.RadioButton
    Friend WithEvents TB_21 As System.Windows.Forms.TextBox
    Friend WithEvents TB_20 As System.Windows.Forms.TextBox
    Friend WithEvents TB_10 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel_disor_sample As System.Windows.Forms.Panel
    Friend WithEvents RB_rad As System.Windows.Forms.RadioButton
    Friend WithEvents RB_deg As System.Windows.Forms.RadioButton
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents NUD_rot_Z As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_rot_Y As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_rot_X As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents btn_calculate_disor_sample As System.Windows.Forms.Button
    Friend WithEvents CB_crystalsym As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_disor_sample As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_desomat As System.Windows.Forms.Label
    Friend WithEvents label_desomat As System.Windows.Forms.Label

#Region "Declarations"
    Dim lasym_calc As String
    Dim LesMatSyms_calc As DataTable


    Dim aaa As Single
    Dim bbb As Single
    Dim ccc As Single
    Dim alp As Single
    Dim bet As Single
    Dim gam As Single

    Dim crystalsym As String
    Dim Panel_Hexa_Taille As ModulepublicDeclarations.Taille
    Dim Panel_Miller_Taille As ModulepublicDeclarations.Taille
    Dim Panel_Euler_TAille As ModulepublicDeclarations.Taille
    Dim Panel_Axis_Taille As ModulepublicDeclarations.Taille
    Dim Panel_Disor_Taille As ModulepublicDeclarations.Taille
    Dim Panel_Quaternion_Taille As ModulepublicDeclarations.Taille
    Dim Panel_strain_lattice_Taille As ModulepublicDeclarations.Taille
    Dim Panel_Crystal_Param_Taille As ModulepublicDeclarations.Taille

    Dim Panel_disor_sample_Taille As ModulepublicDeclarations.Taille
    Dim leX As Integer
    Dim leY As Integer
    Dim leW As Integer
    Dim leH As Integer
#End Region

End Class
