Partial Class Properties_textures
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btn_refresh = New System.Windows.Forms.Button()
        Me.Tab_Control_PROP_SIM = New System.Windows.Forms.TabControl()
        Me.TP_Elastic = New System.Windows.Forms.TabPage()
        Me.CB_SSSS = New System.Windows.Forms.CheckBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.DirMag = New System.Windows.Forms.Button()
        Me.NUD_Y = New System.Windows.Forms.NumericUpDown()
        Me.CB_Every_Dir = New System.Windows.Forms.CheckBox()
        Me.NUD_X = New System.Windows.Forms.NumericUpDown()
        Me.lbl_dirmag_ES = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.RB_Hill = New System.Windows.Forms.RadioButton()
        Me.RB_Reuss = New System.Windows.Forms.RadioButton()
        Me.RB_Voigt = New System.Windows.Forms.RadioButton()
        Me.GroupBoxVoigt = New System.Windows.Forms.GroupBox()
        Me.lbl_ResV_01 = New System.Windows.Forms.Label()
        Me.lbl_ResV_55 = New System.Windows.Forms.Label()
        Me.lbl_ResV_00 = New System.Windows.Forms.Label()
        Me.lbl_ResV_54 = New System.Windows.Forms.Label()
        Me.lbl_ResV_02 = New System.Windows.Forms.Label()
        Me.lbl_ResV_53 = New System.Windows.Forms.Label()
        Me.lbl_ResV_10 = New System.Windows.Forms.Label()
        Me.lbl_ResV_45 = New System.Windows.Forms.Label()
        Me.lbl_ResV_11 = New System.Windows.Forms.Label()
        Me.lbl_ResV_44 = New System.Windows.Forms.Label()
        Me.lbl_ResV_12 = New System.Windows.Forms.Label()
        Me.lbl_ResV_43 = New System.Windows.Forms.Label()
        Me.lbl_ResV_20 = New System.Windows.Forms.Label()
        Me.lbl_ResV_35 = New System.Windows.Forms.Label()
        Me.lbl_ResV_21 = New System.Windows.Forms.Label()
        Me.lbl_ResV_34 = New System.Windows.Forms.Label()
        Me.lbl_ResV_22 = New System.Windows.Forms.Label()
        Me.lbl_ResV_33 = New System.Windows.Forms.Label()
        Me.lbl_ResV_30 = New System.Windows.Forms.Label()
        Me.lbl_ResV_25 = New System.Windows.Forms.Label()
        Me.lbl_ResV_31 = New System.Windows.Forms.Label()
        Me.lbl_ResV_24 = New System.Windows.Forms.Label()
        Me.lbl_ResV_32 = New System.Windows.Forms.Label()
        Me.lbl_ResV_23 = New System.Windows.Forms.Label()
        Me.lbl_ResV_40 = New System.Windows.Forms.Label()
        Me.lbl_ResV_15 = New System.Windows.Forms.Label()
        Me.lbl_ResV_41 = New System.Windows.Forms.Label()
        Me.lbl_ResV_14 = New System.Windows.Forms.Label()
        Me.lbl_ResV_42 = New System.Windows.Forms.Label()
        Me.lbl_ResV_13 = New System.Windows.Forms.Label()
        Me.lbl_ResV_50 = New System.Windows.Forms.Label()
        Me.lbl_ResV_05 = New System.Windows.Forms.Label()
        Me.lbl_ResV_51 = New System.Windows.Forms.Label()
        Me.lbl_ResV_04 = New System.Windows.Forms.Label()
        Me.lbl_ResV_52 = New System.Windows.Forms.Label()
        Me.lbl_ResV_03 = New System.Windows.Forms.Label()
        Me.GroupBoxHill = New System.Windows.Forms.GroupBox()
        Me.lbl_ResH_55 = New System.Windows.Forms.Label()
        Me.lbl_ResH_45 = New System.Windows.Forms.Label()
        Me.lbl_ResH_54 = New System.Windows.Forms.Label()
        Me.lbl_ResH_35 = New System.Windows.Forms.Label()
        Me.lbl_ResH_53 = New System.Windows.Forms.Label()
        Me.lbl_ResH_25 = New System.Windows.Forms.Label()
        Me.lbl_ResH_44 = New System.Windows.Forms.Label()
        Me.lbl_ResH_15 = New System.Windows.Forms.Label()
        Me.lbl_ResH_43 = New System.Windows.Forms.Label()
        Me.lbl_ResH_05 = New System.Windows.Forms.Label()
        Me.lbl_ResH_34 = New System.Windows.Forms.Label()
        Me.lbl_ResH_33 = New System.Windows.Forms.Label()
        Me.lbl_ResH_24 = New System.Windows.Forms.Label()
        Me.lbl_ResH_23 = New System.Windows.Forms.Label()
        Me.lbl_ResH_14 = New System.Windows.Forms.Label()
        Me.lbl_ResH_13 = New System.Windows.Forms.Label()
        Me.lbl_ResH_04 = New System.Windows.Forms.Label()
        Me.lbl_ResH_03 = New System.Windows.Forms.Label()
        Me.lbl_ResH_52 = New System.Windows.Forms.Label()
        Me.lbl_ResH_51 = New System.Windows.Forms.Label()
        Me.lbl_ResH_50 = New System.Windows.Forms.Label()
        Me.lbl_ResH_42 = New System.Windows.Forms.Label()
        Me.lbl_ResH_41 = New System.Windows.Forms.Label()
        Me.lbl_ResH_40 = New System.Windows.Forms.Label()
        Me.lbl_ResH_32 = New System.Windows.Forms.Label()
        Me.lbl_ResH_31 = New System.Windows.Forms.Label()
        Me.lbl_ResH_30 = New System.Windows.Forms.Label()
        Me.lbl_ResH_22 = New System.Windows.Forms.Label()
        Me.lbl_ResH_21 = New System.Windows.Forms.Label()
        Me.lbl_ResH_20 = New System.Windows.Forms.Label()
        Me.lbl_ResH_12 = New System.Windows.Forms.Label()
        Me.lbl_ResH_11 = New System.Windows.Forms.Label()
        Me.lbl_ResH_10 = New System.Windows.Forms.Label()
        Me.lbl_ResH_02 = New System.Windows.Forms.Label()
        Me.lbl_ResH_01 = New System.Windows.Forms.Label()
        Me.lbl_ResH_00 = New System.Windows.Forms.Label()
        Me.GroupBoxReuss = New System.Windows.Forms.GroupBox()
        Me.lbl_ResR_55 = New System.Windows.Forms.Label()
        Me.lbl_ResR_45 = New System.Windows.Forms.Label()
        Me.lbl_ResR_54 = New System.Windows.Forms.Label()
        Me.lbl_ResR_35 = New System.Windows.Forms.Label()
        Me.lbl_ResR_53 = New System.Windows.Forms.Label()
        Me.lbl_ResR_25 = New System.Windows.Forms.Label()
        Me.lbl_ResR_44 = New System.Windows.Forms.Label()
        Me.lbl_ResR_15 = New System.Windows.Forms.Label()
        Me.lbl_ResR_43 = New System.Windows.Forms.Label()
        Me.lbl_ResR_05 = New System.Windows.Forms.Label()
        Me.lbl_ResR_34 = New System.Windows.Forms.Label()
        Me.lbl_ResR_33 = New System.Windows.Forms.Label()
        Me.lbl_ResR_24 = New System.Windows.Forms.Label()
        Me.lbl_ResR_23 = New System.Windows.Forms.Label()
        Me.lbl_ResR_14 = New System.Windows.Forms.Label()
        Me.lbl_ResR_13 = New System.Windows.Forms.Label()
        Me.lbl_ResR_04 = New System.Windows.Forms.Label()
        Me.lbl_ResR_03 = New System.Windows.Forms.Label()
        Me.lbl_ResR_52 = New System.Windows.Forms.Label()
        Me.lbl_ResR_51 = New System.Windows.Forms.Label()
        Me.lbl_ResR_50 = New System.Windows.Forms.Label()
        Me.lbl_ResR_42 = New System.Windows.Forms.Label()
        Me.lbl_ResR_41 = New System.Windows.Forms.Label()
        Me.lbl_ResR_40 = New System.Windows.Forms.Label()
        Me.lbl_ResR_32 = New System.Windows.Forms.Label()
        Me.lbl_ResR_31 = New System.Windows.Forms.Label()
        Me.lbl_ResR_30 = New System.Windows.Forms.Label()
        Me.lbl_ResR_22 = New System.Windows.Forms.Label()
        Me.lbl_ResR_21 = New System.Windows.Forms.Label()
        Me.lbl_ResR_20 = New System.Windows.Forms.Label()
        Me.lbl_ResR_12 = New System.Windows.Forms.Label()
        Me.lbl_ResR_11 = New System.Windows.Forms.Label()
        Me.lbl_ResR_10 = New System.Windows.Forms.Label()
        Me.lbl_ResR_02 = New System.Windows.Forms.Label()
        Me.lbl_ResR_01 = New System.Windows.Forms.Label()
        Me.lbl_ResR_00 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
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
        Me.TP_Thermal = New System.Windows.Forms.TabPage()
        Me.NUD_Y_TC = New System.Windows.Forms.NumericUpDown()
        Me.NUD_X_TC = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.DirMag_TC = New System.Windows.Forms.Button()
        Me.CB_Every_Dir_TC = New System.Windows.Forms.CheckBox()
        Me.lbl_dirmag_TC = New System.Windows.Forms.Label()
        Me.NUD_Y_TE = New System.Windows.Forms.NumericUpDown()
        Me.NUD_X_TE = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.DirMag_TE = New System.Windows.Forms.Button()
        Me.CB_Every_Dir_TE = New System.Windows.Forms.CheckBox()
        Me.lbl_dirmag_TE = New System.Windows.Forms.Label()
        Me.GroupBoxTC = New System.Windows.Forms.GroupBox()
        Me.lbl_TC_01 = New System.Windows.Forms.Label()
        Me.lbl_TC_00 = New System.Windows.Forms.Label()
        Me.lbl_TC_02 = New System.Windows.Forms.Label()
        Me.lbl_TC_10 = New System.Windows.Forms.Label()
        Me.lbl_TC_11 = New System.Windows.Forms.Label()
        Me.lbl_TC_12 = New System.Windows.Forms.Label()
        Me.lbl_TC_20 = New System.Windows.Forms.Label()
        Me.lbl_TC_21 = New System.Windows.Forms.Label()
        Me.lbl_TC_22 = New System.Windows.Forms.Label()
        Me.GroupBoxAlpha = New System.Windows.Forms.GroupBox()
        Me.lbl_Alpha_01 = New System.Windows.Forms.Label()
        Me.lbl_Alpha_00 = New System.Windows.Forms.Label()
        Me.lbl_Alpha_02 = New System.Windows.Forms.Label()
        Me.lbl_Alpha_10 = New System.Windows.Forms.Label()
        Me.lbl_Alpha_11 = New System.Windows.Forms.Label()
        Me.lbl_Alpha_12 = New System.Windows.Forms.Label()
        Me.lbl_Alpha_20 = New System.Windows.Forms.Label()
        Me.lbl_Alpha_21 = New System.Windows.Forms.Label()
        Me.lbl_Alpha_22 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TB_TC01 = New System.Windows.Forms.TextBox()
        Me.TB_TC21 = New System.Windows.Forms.TextBox()
        Me.TB_TC02 = New System.Windows.Forms.TextBox()
        Me.TB_TC20 = New System.Windows.Forms.TextBox()
        Me.TB_TC12 = New System.Windows.Forms.TextBox()
        Me.TB_TC22 = New System.Windows.Forms.TextBox()
        Me.TB_TC10 = New System.Windows.Forms.TextBox()
        Me.TB_TC00 = New System.Windows.Forms.TextBox()
        Me.TB_TC11 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TB_Alpha01 = New System.Windows.Forms.TextBox()
        Me.TB_Alpha21 = New System.Windows.Forms.TextBox()
        Me.TB_Alpha02 = New System.Windows.Forms.TextBox()
        Me.TB_Alpha20 = New System.Windows.Forms.TextBox()
        Me.TB_Alpha12 = New System.Windows.Forms.TextBox()
        Me.TB_Alpha22 = New System.Windows.Forms.TextBox()
        Me.TB_Alpha10 = New System.Windows.Forms.TextBox()
        Me.TB_Alpha00 = New System.Windows.Forms.TextBox()
        Me.TB_Alpha11 = New System.Windows.Forms.TextBox()
        Me.TP_Electrical = New System.Windows.Forms.TabPage()
        Me.NUD_Y_PE = New System.Windows.Forms.NumericUpDown()
        Me.NUD_X_PE = New System.Windows.Forms.NumericUpDown()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.DirMag_PE = New System.Windows.Forms.Button()
        Me.CB_Every_Dir_PE = New System.Windows.Forms.CheckBox()
        Me.lbl_dirmag_PE = New System.Windows.Forms.Label()
        Me.NUD_Y_ER = New System.Windows.Forms.NumericUpDown()
        Me.NUD_X_ER = New System.Windows.Forms.NumericUpDown()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.DirMag_ER = New System.Windows.Forms.Button()
        Me.CB_Every_Dir_ER = New System.Windows.Forms.CheckBox()
        Me.lbl_dirmag_ER = New System.Windows.Forms.Label()
        Me.GroupBoxPE = New System.Windows.Forms.GroupBox()
        Me.lbl_PE_04 = New System.Windows.Forms.Label()
        Me.lbl_PE_01 = New System.Windows.Forms.Label()
        Me.lbl_PE_03 = New System.Windows.Forms.Label()
        Me.lbl_PE_00 = New System.Windows.Forms.Label()
        Me.lbl_PE_05 = New System.Windows.Forms.Label()
        Me.lbl_PE_02 = New System.Windows.Forms.Label()
        Me.lbl_PE_13 = New System.Windows.Forms.Label()
        Me.lbl_PE_10 = New System.Windows.Forms.Label()
        Me.lbl_PE_14 = New System.Windows.Forms.Label()
        Me.lbl_PE_11 = New System.Windows.Forms.Label()
        Me.lbl_PE_15 = New System.Windows.Forms.Label()
        Me.lbl_PE_23 = New System.Windows.Forms.Label()
        Me.lbl_PE_12 = New System.Windows.Forms.Label()
        Me.lbl_PE_24 = New System.Windows.Forms.Label()
        Me.lbl_PE_20 = New System.Windows.Forms.Label()
        Me.lbl_PE_25 = New System.Windows.Forms.Label()
        Me.lbl_PE_21 = New System.Windows.Forms.Label()
        Me.lbl_PE_22 = New System.Windows.Forms.Label()
        Me.GroupBoxER = New System.Windows.Forms.GroupBox()
        Me.lbl_ER_01 = New System.Windows.Forms.Label()
        Me.lbl_ER_00 = New System.Windows.Forms.Label()
        Me.lbl_ER_02 = New System.Windows.Forms.Label()
        Me.lbl_ER_10 = New System.Windows.Forms.Label()
        Me.lbl_ER_11 = New System.Windows.Forms.Label()
        Me.lbl_ER_12 = New System.Windows.Forms.Label()
        Me.lbl_ER_20 = New System.Windows.Forms.Label()
        Me.lbl_ER_21 = New System.Windows.Forms.Label()
        Me.lbl_ER_22 = New System.Windows.Forms.Label()
        Me.TB_PE04 = New System.Windows.Forms.TextBox()
        Me.TB_PE24 = New System.Windows.Forms.TextBox()
        Me.TB_PE05 = New System.Windows.Forms.TextBox()
        Me.TB_PE23 = New System.Windows.Forms.TextBox()
        Me.TB_PE15 = New System.Windows.Forms.TextBox()
        Me.TB_PE25 = New System.Windows.Forms.TextBox()
        Me.TB_PE13 = New System.Windows.Forms.TextBox()
        Me.TB_PE03 = New System.Windows.Forms.TextBox()
        Me.TB_PE14 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TB_PE01 = New System.Windows.Forms.TextBox()
        Me.TB_PE21 = New System.Windows.Forms.TextBox()
        Me.TB_PE02 = New System.Windows.Forms.TextBox()
        Me.TB_PE20 = New System.Windows.Forms.TextBox()
        Me.TB_PE12 = New System.Windows.Forms.TextBox()
        Me.TB_PE22 = New System.Windows.Forms.TextBox()
        Me.TB_PE10 = New System.Windows.Forms.TextBox()
        Me.TB_PE00 = New System.Windows.Forms.TextBox()
        Me.TB_PE11 = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TB_ER01 = New System.Windows.Forms.TextBox()
        Me.TB_ER21 = New System.Windows.Forms.TextBox()
        Me.TB_ER02 = New System.Windows.Forms.TextBox()
        Me.TB_ER20 = New System.Windows.Forms.TextBox()
        Me.TB_ER12 = New System.Windows.Forms.TextBox()
        Me.TB_ER22 = New System.Windows.Forms.TextBox()
        Me.TB_ER10 = New System.Windows.Forms.TextBox()
        Me.TB_ER00 = New System.Windows.Forms.TextBox()
        Me.TB_ER11 = New System.Windows.Forms.TextBox()
        Me.TP_Mechanical = New System.Windows.Forms.TabPage()
        Me.NUD_Y_ML = New System.Windows.Forms.NumericUpDown()
        Me.NUD_X_ML = New System.Windows.Forms.NumericUpDown()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.DirMag_ML = New System.Windows.Forms.Button()
        Me.CB_Every_Dir_ML = New System.Windows.Forms.CheckBox()
        Me.lbl_dirmag_ML = New System.Windows.Forms.Label()
        Me.GroupBoxML = New System.Windows.Forms.GroupBox()
        Me.lbl_ML_01 = New System.Windows.Forms.Label()
        Me.lbl_ML_00 = New System.Windows.Forms.Label()
        Me.lbl_ML_02 = New System.Windows.Forms.Label()
        Me.lbl_ML_10 = New System.Windows.Forms.Label()
        Me.lbl_ML_11 = New System.Windows.Forms.Label()
        Me.lbl_ML_12 = New System.Windows.Forms.Label()
        Me.lbl_ML_20 = New System.Windows.Forms.Label()
        Me.lbl_ML_21 = New System.Windows.Forms.Label()
        Me.lbl_ML_22 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.TB_ML01 = New System.Windows.Forms.TextBox()
        Me.TB_ML21 = New System.Windows.Forms.TextBox()
        Me.TB_ML02 = New System.Windows.Forms.TextBox()
        Me.TB_ML20 = New System.Windows.Forms.TextBox()
        Me.TB_ML12 = New System.Windows.Forms.TextBox()
        Me.TB_ML22 = New System.Windows.Forms.TextBox()
        Me.TB_ML10 = New System.Windows.Forms.TextBox()
        Me.TB_ML00 = New System.Windows.Forms.TextBox()
        Me.TB_ML11 = New System.Windows.Forms.TextBox()
        Me.Btn_prop = New System.Windows.Forms.Button()
        Me.btn_edit = New System.Windows.Forms.Button()
        Me.CB_Material = New System.Windows.Forms.ComboBox()
        Me.lbl_data1 = New System.Windows.Forms.Label()
        Me.btn_data_prop = New System.Windows.Forms.Button()
        Me.Panel88 = New System.Windows.Forms.Panel()
        Me.NUD_Isotropic_Part_properties = New System.Windows.Forms.NumericUpDown()
        Me.CB_Sample_Sym_properties = New System.Windows.Forms.ComboBox()
        Me.Label382 = New System.Windows.Forms.Label()
        Me.NUD_Gauss_properties = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Box_properties = New System.Windows.Forms.NumericUpDown()
        Me.NUD_rang_pair_properties = New System.Windows.Forms.NumericUpDown()
        Me.Label384 = New System.Windows.Forms.Label()
        Me.Label385 = New System.Windows.Forms.Label()
        Me.CB_method_properties = New System.Windows.Forms.ComboBox()
        Me.Label386 = New System.Windows.Forms.Label()
        Me.Label387 = New System.Windows.Forms.Label()
        Me.Label388 = New System.Windows.Forms.Label()
        Me.Label389 = New System.Windows.Forms.Label()
        Me.NUD_rang_impair_properties = New System.Windows.Forms.NumericUpDown()
        Me.Label390 = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.NUD_phase_properties = New System.Windows.Forms.NumericUpDown()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.OpenFileDialog_properties = New System.Windows.Forms.OpenFileDialog()
        Me.CB_Mprop = New System.Windows.Forms.CheckBox()
        Me.CB_Tprop = New System.Windows.Forms.CheckBox()
        Me.CB_Eprop = New System.Windows.Forms.CheckBox()
        Me.CB_E = New System.Windows.Forms.CheckBox()
        Me.FlowLayoutPanel10 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Btn_menu_Elastic = New System.Windows.Forms.Button()
        Me.Btn_menu_Thermal = New System.Windows.Forms.Button()
        Me.Btn_menu_Electrical = New System.Windows.Forms.Button()
        Me.Btn_menu_Mechanical = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel83 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Combo_dataset_type = New System.Windows.Forms.ComboBox()
        Me.Tab_Control_PROP_SIM.SuspendLayout()
        Me.TP_Elastic.SuspendLayout()
        CType(Me.NUD_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_X, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxVoigt.SuspendLayout()
        Me.GroupBoxHill.SuspendLayout()
        Me.GroupBoxReuss.SuspendLayout()
        Me.TP_Thermal.SuspendLayout()
        CType(Me.NUD_Y_TC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_X_TC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Y_TE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_X_TE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxTC.SuspendLayout()
        Me.GroupBoxAlpha.SuspendLayout()
        Me.TP_Electrical.SuspendLayout()
        CType(Me.NUD_Y_PE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_X_PE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Y_ER, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_X_ER, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxPE.SuspendLayout()
        Me.GroupBoxER.SuspendLayout()
        Me.TP_Mechanical.SuspendLayout()
        CType(Me.NUD_Y_ML, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_X_ML, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxML.SuspendLayout()
        Me.Panel88.SuspendLayout()
        CType(Me.NUD_Isotropic_Part_properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Gauss_properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Box_properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_rang_pair_properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_rang_impair_properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        CType(Me.NUD_phase_properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel10.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(1094, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 595)
        Me.Panel4.TabIndex = 393
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 595)
        Me.Panel5.TabIndex = 394
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(1, 594)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1093, 1)
        Me.Panel3.TabIndex = 395
        '
        'btn_refresh
        '
        Me.btn_refresh.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_refresh.FlatAppearance.BorderSize = 0
        Me.btn_refresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_refresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_refresh.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_refresh.Location = New System.Drawing.Point(13, 65)
        Me.btn_refresh.Name = "btn_refresh"
        Me.btn_refresh.Size = New System.Drawing.Size(88, 22)
        Me.btn_refresh.TabIndex = 469
        Me.btn_refresh.Text = "Refresh List"
        Me.btn_refresh.UseVisualStyleBackColor = False
        '
        'Tab_Control_PROP_SIM
        '
        Me.Tab_Control_PROP_SIM.Controls.Add(Me.TP_Elastic)
        Me.Tab_Control_PROP_SIM.Controls.Add(Me.TP_Thermal)
        Me.Tab_Control_PROP_SIM.Controls.Add(Me.TP_Electrical)
        Me.Tab_Control_PROP_SIM.Controls.Add(Me.TP_Mechanical)
        Me.Tab_Control_PROP_SIM.ItemSize = New System.Drawing.Size(72, 21)
        Me.Tab_Control_PROP_SIM.Location = New System.Drawing.Point(286, 105)
        Me.Tab_Control_PROP_SIM.Name = "Tab_Control_PROP_SIM"
        Me.Tab_Control_PROP_SIM.Padding = New System.Drawing.Point(0, 0)
        Me.Tab_Control_PROP_SIM.SelectedIndex = 0
        Me.Tab_Control_PROP_SIM.Size = New System.Drawing.Size(765, 485)
        Me.Tab_Control_PROP_SIM.TabIndex = 464
        '
        'TP_Elastic
        '
        Me.TP_Elastic.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TP_Elastic.Controls.Add(Me.CB_SSSS)
        Me.TP_Elastic.Controls.Add(Me.Label27)
        Me.TP_Elastic.Controls.Add(Me.DirMag)
        Me.TP_Elastic.Controls.Add(Me.NUD_Y)
        Me.TP_Elastic.Controls.Add(Me.CB_Every_Dir)
        Me.TP_Elastic.Controls.Add(Me.NUD_X)
        Me.TP_Elastic.Controls.Add(Me.lbl_dirmag_ES)
        Me.TP_Elastic.Controls.Add(Me.Label28)
        Me.TP_Elastic.Controls.Add(Me.RB_Hill)
        Me.TP_Elastic.Controls.Add(Me.RB_Reuss)
        Me.TP_Elastic.Controls.Add(Me.RB_Voigt)
        Me.TP_Elastic.Controls.Add(Me.GroupBoxVoigt)
        Me.TP_Elastic.Controls.Add(Me.GroupBoxHill)
        Me.TP_Elastic.Controls.Add(Me.GroupBoxReuss)
        Me.TP_Elastic.Controls.Add(Me.Label7)
        Me.TP_Elastic.Controls.Add(Me.Label8)
        Me.TP_Elastic.Controls.Add(Me.Label9)
        Me.TP_Elastic.Controls.Add(Me.Label10)
        Me.TP_Elastic.Controls.Add(Me.Label11)
        Me.TP_Elastic.Controls.Add(Me.Label12)
        Me.TP_Elastic.Controls.Add(Me.Label6)
        Me.TP_Elastic.Controls.Add(Me.Label5)
        Me.TP_Elastic.Controls.Add(Me.Label4)
        Me.TP_Elastic.Controls.Add(Me.Label1)
        Me.TP_Elastic.Controls.Add(Me.Label2)
        Me.TP_Elastic.Controls.Add(Me.Label13)
        Me.TP_Elastic.Controls.Add(Me.Label14)
        Me.TP_Elastic.Controls.Add(Me.TB_vel13)
        Me.TP_Elastic.Controls.Add(Me.TB_vel01)
        Me.TP_Elastic.Controls.Add(Me.TB_vel21)
        Me.TP_Elastic.Controls.Add(Me.TB_vel02)
        Me.TP_Elastic.Controls.Add(Me.TB_vel20)
        Me.TP_Elastic.Controls.Add(Me.TB_vel12)
        Me.TP_Elastic.Controls.Add(Me.TB_vel22)
        Me.TP_Elastic.Controls.Add(Me.TB_vel10)
        Me.TP_Elastic.Controls.Add(Me.TB_vel00)
        Me.TP_Elastic.Controls.Add(Me.TB_vel11)
        Me.TP_Elastic.Controls.Add(Me.TB_vel03)
        Me.TP_Elastic.Controls.Add(Me.TB_vel23)
        Me.TP_Elastic.Controls.Add(Me.TB_vel31)
        Me.TP_Elastic.Controls.Add(Me.TB_vel30)
        Me.TP_Elastic.Controls.Add(Me.TB_vel32)
        Me.TP_Elastic.Controls.Add(Me.TB_vel33)
        Me.TP_Elastic.Controls.Add(Me.TB_vel04)
        Me.TP_Elastic.Controls.Add(Me.TB_vel14)
        Me.TP_Elastic.Controls.Add(Me.TB_vel24)
        Me.TP_Elastic.Controls.Add(Me.TB_vel34)
        Me.TP_Elastic.Controls.Add(Me.TB_vel05)
        Me.TP_Elastic.Controls.Add(Me.TB_vel15)
        Me.TP_Elastic.Controls.Add(Me.TB_vel25)
        Me.TP_Elastic.Controls.Add(Me.TB_vel35)
        Me.TP_Elastic.Controls.Add(Me.TB_vel41)
        Me.TP_Elastic.Controls.Add(Me.TB_vel40)
        Me.TP_Elastic.Controls.Add(Me.TB_vel42)
        Me.TP_Elastic.Controls.Add(Me.TB_vel43)
        Me.TP_Elastic.Controls.Add(Me.TB_vel44)
        Me.TP_Elastic.Controls.Add(Me.TB_vel45)
        Me.TP_Elastic.Controls.Add(Me.TB_vel51)
        Me.TP_Elastic.Controls.Add(Me.TB_vel50)
        Me.TP_Elastic.Controls.Add(Me.TB_vel52)
        Me.TP_Elastic.Controls.Add(Me.TB_vel53)
        Me.TP_Elastic.Controls.Add(Me.TB_vel54)
        Me.TP_Elastic.Controls.Add(Me.TB_vel55)
        Me.TP_Elastic.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TP_Elastic.Location = New System.Drawing.Point(4, 25)
        Me.TP_Elastic.Name = "TP_Elastic"
        Me.TP_Elastic.Padding = New System.Windows.Forms.Padding(3)
        Me.TP_Elastic.Size = New System.Drawing.Size(757, 456)
        Me.TP_Elastic.TabIndex = 0
        Me.TP_Elastic.Text = "Elastic Stiffness"
        '
        'CB_SSSS
        '
        Me.CB_SSSS.AutoSize = True
        Me.CB_SSSS.BackColor = System.Drawing.Color.Transparent
        Me.CB_SSSS.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_SSSS.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_SSSS.Location = New System.Drawing.Point(400, 12)
        Me.CB_SSSS.Name = "CB_SSSS"
        Me.CB_SSSS.Size = New System.Drawing.Size(181, 19)
        Me.CB_SSSS.TabIndex = 503
        Me.CB_SSSS.Text = "Show Compliance Constants"
        Me.CB_SSSS.UseVisualStyleBackColor = False
        Me.CB_SSSS.Visible = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label27.Location = New System.Drawing.Point(12, 416)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(101, 15)
        Me.Label27.TabIndex = 469
        Me.Label27.Text = "Elevation (0-90°):"
        '
        'DirMag
        '
        Me.DirMag.BackColor = System.Drawing.Color.DodgerBlue
        Me.DirMag.FlatAppearance.BorderSize = 0
        Me.DirMag.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DirMag.ForeColor = System.Drawing.Color.GhostWhite
        Me.DirMag.Location = New System.Drawing.Point(186, 390)
        Me.DirMag.Name = "DirMag"
        Me.DirMag.Size = New System.Drawing.Size(135, 48)
        Me.DirMag.TabIndex = 475
        Me.DirMag.Text = "Eval Magnitude (V/R/H)"
        Me.DirMag.UseVisualStyleBackColor = False
        '
        'NUD_Y
        '
        Me.NUD_Y.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Y.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Y.DecimalPlaces = 1
        Me.NUD_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Y.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Y.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Y.Location = New System.Drawing.Point(118, 417)
        Me.NUD_Y.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.NUD_Y.Name = "NUD_Y"
        Me.NUD_Y.Size = New System.Drawing.Size(59, 20)
        Me.NUD_Y.TabIndex = 473
        Me.NUD_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CB_Every_Dir
        '
        Me.CB_Every_Dir.AutoSize = True
        Me.CB_Every_Dir.BackColor = System.Drawing.Color.Transparent
        Me.CB_Every_Dir.Checked = True
        Me.CB_Every_Dir.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Every_Dir.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Every_Dir.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Every_Dir.Location = New System.Drawing.Point(558, 392)
        Me.CB_Every_Dir.Name = "CB_Every_Dir"
        Me.CB_Every_Dir.Size = New System.Drawing.Size(193, 19)
        Me.CB_Every_Dir.TabIndex = 470
        Me.CB_Every_Dir.Text = "Plot as generalized pole figure"
        Me.CB_Every_Dir.UseVisualStyleBackColor = False
        '
        'NUD_X
        '
        Me.NUD_X.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_X.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_X.DecimalPlaces = 1
        Me.NUD_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_X.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_X.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_X.Location = New System.Drawing.Point(118, 390)
        Me.NUD_X.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_X.Name = "NUD_X"
        Me.NUD_X.Size = New System.Drawing.Size(59, 20)
        Me.NUD_X.TabIndex = 474
        Me.NUD_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_dirmag_ES
        '
        Me.lbl_dirmag_ES.AutoSize = True
        Me.lbl_dirmag_ES.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_dirmag_ES.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_dirmag_ES.Location = New System.Drawing.Point(330, 406)
        Me.lbl_dirmag_ES.Name = "lbl_dirmag_ES"
        Me.lbl_dirmag_ES.Size = New System.Drawing.Size(12, 15)
        Me.lbl_dirmag_ES.TabIndex = 471
        Me.lbl_dirmag_ES.Text = "-"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label28.Location = New System.Drawing.Point(12, 392)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(103, 15)
        Me.Label28.TabIndex = 472
        Me.Label28.Text = "Azimuth (0-360°):"
        '
        'RB_Hill
        '
        Me.RB_Hill.AutoSize = True
        Me.RB_Hill.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Hill.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Hill.Location = New System.Drawing.Point(674, 417)
        Me.RB_Hill.Name = "RB_Hill"
        Me.RB_Hill.Size = New System.Drawing.Size(42, 19)
        Me.RB_Hill.TabIndex = 468
        Me.RB_Hill.Text = "Hill"
        Me.RB_Hill.UseVisualStyleBackColor = True
        '
        'RB_Reuss
        '
        Me.RB_Reuss.AutoSize = True
        Me.RB_Reuss.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Reuss.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Reuss.Location = New System.Drawing.Point(614, 417)
        Me.RB_Reuss.Name = "RB_Reuss"
        Me.RB_Reuss.Size = New System.Drawing.Size(57, 19)
        Me.RB_Reuss.TabIndex = 467
        Me.RB_Reuss.Text = "Reuss"
        Me.RB_Reuss.UseVisualStyleBackColor = True
        '
        'RB_Voigt
        '
        Me.RB_Voigt.AutoSize = True
        Me.RB_Voigt.Checked = True
        Me.RB_Voigt.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Voigt.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Voigt.Location = New System.Drawing.Point(558, 417)
        Me.RB_Voigt.Name = "RB_Voigt"
        Me.RB_Voigt.Size = New System.Drawing.Size(54, 19)
        Me.RB_Voigt.TabIndex = 466
        Me.RB_Voigt.TabStop = True
        Me.RB_Voigt.Text = "Voigt"
        Me.RB_Voigt.UseVisualStyleBackColor = True
        '
        'GroupBoxVoigt
        '
        Me.GroupBoxVoigt.Controls.Add(Me.lbl_ResV_01)
        Me.GroupBoxVoigt.Controls.Add(Me.lbl_ResV_55)
        Me.GroupBoxVoigt.Controls.Add(Me.lbl_ResV_00)
        Me.GroupBoxVoigt.Controls.Add(Me.lbl_ResV_54)
        Me.GroupBoxVoigt.Controls.Add(Me.lbl_ResV_02)
        Me.GroupBoxVoigt.Controls.Add(Me.lbl_ResV_53)
        Me.GroupBoxVoigt.Controls.Add(Me.lbl_ResV_10)
        Me.GroupBoxVoigt.Controls.Add(Me.lbl_ResV_45)
        Me.GroupBoxVoigt.Controls.Add(Me.lbl_ResV_11)
        Me.GroupBoxVoigt.Controls.Add(Me.lbl_ResV_44)
        Me.GroupBoxVoigt.Controls.Add(Me.lbl_ResV_12)
        Me.GroupBoxVoigt.Controls.Add(Me.lbl_ResV_43)
        Me.GroupBoxVoigt.Controls.Add(Me.lbl_ResV_20)
        Me.GroupBoxVoigt.Controls.Add(Me.lbl_ResV_35)
        Me.GroupBoxVoigt.Controls.Add(Me.lbl_ResV_21)
        Me.GroupBoxVoigt.Controls.Add(Me.lbl_ResV_34)
        Me.GroupBoxVoigt.Controls.Add(Me.lbl_ResV_22)
        Me.GroupBoxVoigt.Controls.Add(Me.lbl_ResV_33)
        Me.GroupBoxVoigt.Controls.Add(Me.lbl_ResV_30)
        Me.GroupBoxVoigt.Controls.Add(Me.lbl_ResV_25)
        Me.GroupBoxVoigt.Controls.Add(Me.lbl_ResV_31)
        Me.GroupBoxVoigt.Controls.Add(Me.lbl_ResV_24)
        Me.GroupBoxVoigt.Controls.Add(Me.lbl_ResV_32)
        Me.GroupBoxVoigt.Controls.Add(Me.lbl_ResV_23)
        Me.GroupBoxVoigt.Controls.Add(Me.lbl_ResV_40)
        Me.GroupBoxVoigt.Controls.Add(Me.lbl_ResV_15)
        Me.GroupBoxVoigt.Controls.Add(Me.lbl_ResV_41)
        Me.GroupBoxVoigt.Controls.Add(Me.lbl_ResV_14)
        Me.GroupBoxVoigt.Controls.Add(Me.lbl_ResV_42)
        Me.GroupBoxVoigt.Controls.Add(Me.lbl_ResV_13)
        Me.GroupBoxVoigt.Controls.Add(Me.lbl_ResV_50)
        Me.GroupBoxVoigt.Controls.Add(Me.lbl_ResV_05)
        Me.GroupBoxVoigt.Controls.Add(Me.lbl_ResV_51)
        Me.GroupBoxVoigt.Controls.Add(Me.lbl_ResV_04)
        Me.GroupBoxVoigt.Controls.Add(Me.lbl_ResV_52)
        Me.GroupBoxVoigt.Controls.Add(Me.lbl_ResV_03)
        Me.GroupBoxVoigt.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBoxVoigt.ForeColor = System.Drawing.Color.DodgerBlue
        Me.GroupBoxVoigt.Location = New System.Drawing.Point(400, 35)
        Me.GroupBoxVoigt.Name = "GroupBoxVoigt"
        Me.GroupBoxVoigt.Size = New System.Drawing.Size(320, 157)
        Me.GroupBoxVoigt.TabIndex = 452
        Me.GroupBoxVoigt.TabStop = False
        Me.GroupBoxVoigt.Text = " Voigt "
        Me.GroupBoxVoigt.Visible = False
        '
        'lbl_ResV_01
        '
        Me.lbl_ResV_01.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ResV_01.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ResV_01.Location = New System.Drawing.Point(60, 20)
        Me.lbl_ResV_01.Name = "lbl_ResV_01"
        Me.lbl_ResV_01.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ResV_01.TabIndex = 334
        Me.lbl_ResV_01.Text = "150.12345678"
        Me.lbl_ResV_01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ResV_55
        '
        Me.lbl_ResV_55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ResV_55.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ResV_55.Location = New System.Drawing.Point(260, 125)
        Me.lbl_ResV_55.Name = "lbl_ResV_55"
        Me.lbl_ResV_55.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ResV_55.TabIndex = 409
        Me.lbl_ResV_55.Text = "150.12345678"
        Me.lbl_ResV_55.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ResV_00
        '
        Me.lbl_ResV_00.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ResV_00.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ResV_00.Location = New System.Drawing.Point(10, 20)
        Me.lbl_ResV_00.Name = "lbl_ResV_00"
        Me.lbl_ResV_00.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ResV_00.TabIndex = 333
        Me.lbl_ResV_00.Text = "150.12345678"
        Me.lbl_ResV_00.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ResV_54
        '
        Me.lbl_ResV_54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ResV_54.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ResV_54.Location = New System.Drawing.Point(210, 125)
        Me.lbl_ResV_54.Name = "lbl_ResV_54"
        Me.lbl_ResV_54.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ResV_54.TabIndex = 408
        Me.lbl_ResV_54.Text = "150.12345678"
        Me.lbl_ResV_54.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ResV_02
        '
        Me.lbl_ResV_02.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ResV_02.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ResV_02.Location = New System.Drawing.Point(110, 20)
        Me.lbl_ResV_02.Name = "lbl_ResV_02"
        Me.lbl_ResV_02.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ResV_02.TabIndex = 335
        Me.lbl_ResV_02.Text = "150.12345678"
        Me.lbl_ResV_02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ResV_53
        '
        Me.lbl_ResV_53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ResV_53.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ResV_53.Location = New System.Drawing.Point(160, 125)
        Me.lbl_ResV_53.Name = "lbl_ResV_53"
        Me.lbl_ResV_53.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ResV_53.TabIndex = 407
        Me.lbl_ResV_53.Text = "150.12345678"
        Me.lbl_ResV_53.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ResV_10
        '
        Me.lbl_ResV_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ResV_10.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ResV_10.Location = New System.Drawing.Point(10, 41)
        Me.lbl_ResV_10.Name = "lbl_ResV_10"
        Me.lbl_ResV_10.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ResV_10.TabIndex = 336
        Me.lbl_ResV_10.Text = "150.12345678"
        Me.lbl_ResV_10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ResV_45
        '
        Me.lbl_ResV_45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ResV_45.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ResV_45.Location = New System.Drawing.Point(260, 104)
        Me.lbl_ResV_45.Name = "lbl_ResV_45"
        Me.lbl_ResV_45.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ResV_45.TabIndex = 406
        Me.lbl_ResV_45.Text = "150.12345678"
        Me.lbl_ResV_45.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ResV_11
        '
        Me.lbl_ResV_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ResV_11.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ResV_11.Location = New System.Drawing.Point(60, 41)
        Me.lbl_ResV_11.Name = "lbl_ResV_11"
        Me.lbl_ResV_11.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ResV_11.TabIndex = 337
        Me.lbl_ResV_11.Text = "150.12345678"
        Me.lbl_ResV_11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ResV_44
        '
        Me.lbl_ResV_44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ResV_44.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ResV_44.Location = New System.Drawing.Point(210, 104)
        Me.lbl_ResV_44.Name = "lbl_ResV_44"
        Me.lbl_ResV_44.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ResV_44.TabIndex = 405
        Me.lbl_ResV_44.Text = "150.12345678"
        Me.lbl_ResV_44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ResV_12
        '
        Me.lbl_ResV_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ResV_12.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ResV_12.Location = New System.Drawing.Point(110, 41)
        Me.lbl_ResV_12.Name = "lbl_ResV_12"
        Me.lbl_ResV_12.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ResV_12.TabIndex = 338
        Me.lbl_ResV_12.Text = "150.12345678"
        Me.lbl_ResV_12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ResV_43
        '
        Me.lbl_ResV_43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ResV_43.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ResV_43.Location = New System.Drawing.Point(160, 104)
        Me.lbl_ResV_43.Name = "lbl_ResV_43"
        Me.lbl_ResV_43.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ResV_43.TabIndex = 404
        Me.lbl_ResV_43.Text = "150.12345678"
        Me.lbl_ResV_43.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ResV_20
        '
        Me.lbl_ResV_20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ResV_20.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ResV_20.Location = New System.Drawing.Point(10, 62)
        Me.lbl_ResV_20.Name = "lbl_ResV_20"
        Me.lbl_ResV_20.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ResV_20.TabIndex = 339
        Me.lbl_ResV_20.Text = "150.12345678"
        Me.lbl_ResV_20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ResV_35
        '
        Me.lbl_ResV_35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ResV_35.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ResV_35.Location = New System.Drawing.Point(260, 83)
        Me.lbl_ResV_35.Name = "lbl_ResV_35"
        Me.lbl_ResV_35.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ResV_35.TabIndex = 403
        Me.lbl_ResV_35.Text = "150.12345678"
        Me.lbl_ResV_35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ResV_21
        '
        Me.lbl_ResV_21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ResV_21.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ResV_21.Location = New System.Drawing.Point(60, 62)
        Me.lbl_ResV_21.Name = "lbl_ResV_21"
        Me.lbl_ResV_21.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ResV_21.TabIndex = 340
        Me.lbl_ResV_21.Text = "150.12345678"
        Me.lbl_ResV_21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ResV_34
        '
        Me.lbl_ResV_34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ResV_34.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ResV_34.Location = New System.Drawing.Point(210, 83)
        Me.lbl_ResV_34.Name = "lbl_ResV_34"
        Me.lbl_ResV_34.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ResV_34.TabIndex = 402
        Me.lbl_ResV_34.Text = "150.12345678"
        Me.lbl_ResV_34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ResV_22
        '
        Me.lbl_ResV_22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ResV_22.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ResV_22.Location = New System.Drawing.Point(110, 62)
        Me.lbl_ResV_22.Name = "lbl_ResV_22"
        Me.lbl_ResV_22.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ResV_22.TabIndex = 341
        Me.lbl_ResV_22.Text = "150.12345678"
        Me.lbl_ResV_22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ResV_33
        '
        Me.lbl_ResV_33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ResV_33.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ResV_33.Location = New System.Drawing.Point(160, 83)
        Me.lbl_ResV_33.Name = "lbl_ResV_33"
        Me.lbl_ResV_33.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ResV_33.TabIndex = 401
        Me.lbl_ResV_33.Text = "150.12345678"
        Me.lbl_ResV_33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ResV_30
        '
        Me.lbl_ResV_30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ResV_30.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ResV_30.Location = New System.Drawing.Point(10, 83)
        Me.lbl_ResV_30.Name = "lbl_ResV_30"
        Me.lbl_ResV_30.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ResV_30.TabIndex = 383
        Me.lbl_ResV_30.Text = "150.12345678"
        Me.lbl_ResV_30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ResV_25
        '
        Me.lbl_ResV_25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ResV_25.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ResV_25.Location = New System.Drawing.Point(260, 62)
        Me.lbl_ResV_25.Name = "lbl_ResV_25"
        Me.lbl_ResV_25.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ResV_25.TabIndex = 400
        Me.lbl_ResV_25.Text = "150.12345678"
        Me.lbl_ResV_25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ResV_31
        '
        Me.lbl_ResV_31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ResV_31.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ResV_31.Location = New System.Drawing.Point(60, 83)
        Me.lbl_ResV_31.Name = "lbl_ResV_31"
        Me.lbl_ResV_31.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ResV_31.TabIndex = 384
        Me.lbl_ResV_31.Text = "150.12345678"
        Me.lbl_ResV_31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ResV_24
        '
        Me.lbl_ResV_24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ResV_24.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ResV_24.Location = New System.Drawing.Point(210, 62)
        Me.lbl_ResV_24.Name = "lbl_ResV_24"
        Me.lbl_ResV_24.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ResV_24.TabIndex = 399
        Me.lbl_ResV_24.Text = "150.12345678"
        Me.lbl_ResV_24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ResV_32
        '
        Me.lbl_ResV_32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ResV_32.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ResV_32.Location = New System.Drawing.Point(110, 83)
        Me.lbl_ResV_32.Name = "lbl_ResV_32"
        Me.lbl_ResV_32.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ResV_32.TabIndex = 385
        Me.lbl_ResV_32.Text = "150.12345678"
        Me.lbl_ResV_32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ResV_23
        '
        Me.lbl_ResV_23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ResV_23.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ResV_23.Location = New System.Drawing.Point(160, 62)
        Me.lbl_ResV_23.Name = "lbl_ResV_23"
        Me.lbl_ResV_23.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ResV_23.TabIndex = 398
        Me.lbl_ResV_23.Text = "150.12345678"
        Me.lbl_ResV_23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ResV_40
        '
        Me.lbl_ResV_40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ResV_40.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ResV_40.Location = New System.Drawing.Point(10, 104)
        Me.lbl_ResV_40.Name = "lbl_ResV_40"
        Me.lbl_ResV_40.Size = New System.Drawing.Size(50, 15)
        Me.lbl_ResV_40.TabIndex = 386
        Me.lbl_ResV_40.Text = "150.12345678"
        Me.lbl_ResV_40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_ResV_15
        '
        Me.lbl_ResV_15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ResV_15.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_ResV_15.Location = New System.Drawing.Point(260, 41)
        Me.lbl_ResV_15.Name = "lbl_ResV_15"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
End Sub

End Class
