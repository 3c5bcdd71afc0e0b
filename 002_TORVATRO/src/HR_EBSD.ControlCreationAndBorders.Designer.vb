Partial Class HR_EBSD
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HR_EBSD))
        Me.Lbl_TAB_Res_Unit_GND_4 = New System.Windows.Forms.Label()
        Me.NUD_TAB_Res_GNDnorm_Max = New System.Windows.Forms.NumericUpDown()
        Me.NUD_TAB_Res_GNDnorm_Min = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_TAB_Res_Map_a_norm = New System.Windows.Forms.Label()
        Me.Panel32 = New System.Windows.Forms.Panel()
        Me.Panel33 = New System.Windows.Forms.Panel()
        Me.CB_TAB_Res_Plot_ICGN_NbIter = New System.Windows.Forms.CheckBox()
        Me.Label128 = New System.Windows.Forms.Label()
        Me.NUD_TAB_Res_NbIter__Max = New System.Windows.Forms.NumericUpDown()
        Me.NUD_TAB_Res_NbIter__Min = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_TAB_Res_Map_NbIter = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.CB_TAB_Res_Plot_ICGN_RsdIni = New System.Windows.Forms.CheckBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.NUD_TAB_Res_RsdIni__Max = New System.Windows.Forms.NumericUpDown()
        Me.NUD_TAB_Res_RsdIni__Min = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_TAB_Res_Map_RsdIni = New System.Windows.Forms.Label()
        Me.Panel38 = New System.Windows.Forms.Panel()
        Me.CB_TAB_Res_Plot_ICGN_RsdFin = New System.Windows.Forms.CheckBox()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.NUD_TAB_Res_RsdFin__Max = New System.Windows.Forms.NumericUpDown()
        Me.NUD_TAB_Res_RsdFin__Min = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_TAB_Res_Map_RsdFin = New System.Windows.Forms.Label()
        Me.Panel48 = New System.Windows.Forms.Panel()
        Me.Panel49 = New System.Windows.Forms.Panel()
        Me.CB_TAB_Res_Plot_Wij_IND_CS1 = New System.Windows.Forms.CheckBox()
        Me.Lbl_TAB_Res_Unit_Wij_Indexing = New System.Windows.Forms.Label()
        Me.NUD_TAB_Res_Wij_IND_Max = New System.Windows.Forms.NumericUpDown()
        Me.NUD_TAB_Res_Wij_IND_Min = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_TAB_Res_Map_wij_Indexing = New System.Windows.Forms.Label()
        Me.Panel50 = New System.Windows.Forms.Panel()
        Me.CB_TAB_Res_Plot_Deso_IND___ = New System.Windows.Forms.CheckBox()
        Me.Lbl_TAB_Res_Unit_Deso_Indexing = New System.Windows.Forms.Label()
        Me.NUD_TAB_Res_DesoIND_Max = New System.Windows.Forms.NumericUpDown()
        Me.NUD_TAB_Res_DesoIND_Min = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_TAB_Res_Map_deso_Indexing = New System.Windows.Forms.Label()
        Me.Panel45 = New System.Windows.Forms.Panel()
        Me.CB_TAB_Res_Plot_GND_IND_CS1 = New System.Windows.Forms.CheckBox()
        Me.Lbl_TAB_Res_Unit_GND_5 = New System.Windows.Forms.Label()
        Me.NUD_TAB_Res_GND_IND_Max = New System.Windows.Forms.NumericUpDown()
        Me.NUD_TAB_Res_GND_IND_Min = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_TAB_Res_Map_aij_Indexing = New System.Windows.Forms.Label()
        Me.Panel46 = New System.Windows.Forms.Panel()
        Me.CB_TAB_Res_Plot_GNDnorm_IND = New System.Windows.Forms.CheckBox()
        Me.Lbl_TAB_Res_Unit_GND_6 = New System.Windows.Forms.Label()
        Me.NUD_TAB_Res_GNDnoINDMax = New System.Windows.Forms.NumericUpDown()
        Me.NUD_TAB_Res_GNDnoINDMin = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_TAB_Res_Map_a_norm_Indexing = New System.Windows.Forms.Label()
        Me.Label189 = New System.Windows.Forms.Label()
        Me.Label190 = New System.Windows.Forms.Label()
        Me.Label191 = New System.Windows.Forms.Label()
        Me.Label194 = New System.Windows.Forms.Label()
        Me.Label195 = New System.Windows.Forms.Label()
        Me.Label196 = New System.Windows.Forms.Label()
        Me.Btn_TAB_Res_DrawMaps = New System.Windows.Forms.Button()
        Me.TAB_Exp = New System.Windows.Forms.TabPage()
        Me.Btn_TAB_Exp_Reindexing = New System.Windows.Forms.Button()
        Me.Pnl_TAB_Exp_Report = New System.Windows.Forms.Panel()
        Me.Label174 = New System.Windows.Forms.Label()
        Me.CB_TAB_Exp_RPT_Pdf = New System.Windows.Forms.CheckBox()
        Me.CB_TAB_Exp_RPT_Wrd = New System.Windows.Forms.CheckBox()
        Me.Label173 = New System.Windows.Forms.Label()
        Me.CB_TAB_Exp_RPT_Img = New System.Windows.Forms.CheckBox()
        Me.CB_TAB_Exp_RPT_Zip = New System.Windows.Forms.CheckBox()
        Me.TB_TAB_Exp_RPT_Name = New System.Windows.Forms.TextBox()
        Me.Label149 = New System.Windows.Forms.Label()
        Me.Btn_TAB_Exp_WriteReport = New System.Windows.Forms.Button()
        Me.TAB_Rsd = New System.Windows.Forms.TabPage()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label184 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.NumericUpDown21 = New System.Windows.Forms.NumericUpDown()
        Me.Label181 = New System.Windows.Forms.Label()
        Me.Btn_Shifts_Animate = New System.Windows.Forms.Button()
        Me.NumericUpDown22 = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CheckBox7 = New System.Windows.Forms.CheckBox()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.CheckBox8 = New System.Windows.Forms.CheckBox()
        Me.CheckBox9 = New System.Windows.Forms.CheckBox()
        Me.Label182 = New System.Windows.Forms.Label()
        Me.CheckBox10 = New System.Windows.Forms.CheckBox()
        Me.Label183 = New System.Windows.Forms.Label()
        Me.CheckBox11 = New System.Windows.Forms.CheckBox()
        Me.PB_Residuals_TGT = New System.Windows.Forms.PictureBox()
        Me.PB_Residuals_REF = New System.Windows.Forms.PictureBox()
        Me.TAB_Adv = New System.Windows.Forms.TabPage()
        Me.Label166 = New System.Windows.Forms.Label()
        Me.Btn_TAB_Adv_DrawMaps = New System.Windows.Forms.Button()
        Me.Label244 = New System.Windows.Forms.Label()
        Me.Lbl_TAB_Adv_MatRESU_02 = New System.Windows.Forms.Label()
        Me.Lbl_TAB_Adv_MatRESU_12 = New System.Windows.Forms.Label()
        Me.Lbl_TAB_Adv_MatRESU_22 = New System.Windows.Forms.Label()
        Me.Label231 = New System.Windows.Forms.Label()
        Me.Label232 = New System.Windows.Forms.Label()
        Me.Label233 = New System.Windows.Forms.Label()
        Me.Lbl_TAB_Adv_MatRESU_01 = New System.Windows.Forms.Label()
        Me.Lbl_TAB_Adv_MatRESU_11 = New System.Windows.Forms.Label()
        Me.Lbl_TAB_Adv_MatRESU_21 = New System.Windows.Forms.Label()
        Me.Label237 = New System.Windows.Forms.Label()
        Me.Label238 = New System.Windows.Forms.Label()
        Me.Label239 = New System.Windows.Forms.Label()
        Me.Label240 = New System.Windows.Forms.Label()
        Me.Lbl_TAB_Adv_MatRESU_00 = New System.Windows.Forms.Label()
        Me.Lbl_TAB_Adv_MatRESU_10 = New System.Windows.Forms.Label()
        Me.Lbl_TAB_Adv_MatRESU_20 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel7 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.RB_TAB_Adv_Unit_Wij_DEG = New System.Windows.Forms.RadioButton()
        Me.RB_TAB_Adv_Unit_Wij_RAD = New System.Windows.Forms.RadioButton()
        Me.Panel64 = New System.Windows.Forms.Panel()
        Me.Panel65 = New System.Windows.Forms.Panel()
        Me.RB_TAB_Adv_Unit_Eij_Std = New System.Windows.Forms.RadioButton()
        Me.RB_TAB_Adv_Unit_Eij_µst = New System.Windows.Forms.RadioButton()
        Me.Panel66 = New System.Windows.Forms.Panel()
        Me.Panel67 = New System.Windows.Forms.Panel()
        Me.CB_TAB_Adv_INDvsSR_Dis_____Abs = New System.Windows.Forms.CheckBox()
        Me.CB_TAB_Adv_INDvsSR_Wij_CS1_Abs = New System.Windows.Forms.CheckBox()
        Me.CB_TAB_Adv_IGvsSR__Dis_____Abs = New System.Windows.Forms.CheckBox()
        Me.CB_TAB_Adv_IGvsSR__Wij_CSd_Abs = New System.Windows.Forms.CheckBox()
        Me.Panel68 = New System.Windows.Forms.Panel()
        Me.Label148 = New System.Windows.Forms.Label()
        Me.Lbl_TAB_Adv_MatDICM_02 = New System.Windows.Forms.Label()
        Me.Lbl_TAB_Adv_MatDICM_12 = New System.Windows.Forms.Label()
        Me.Lbl_TAB_Adv_MatDICM_22 = New System.Windows.Forms.Label()
        Me.Label204 = New System.Windows.Forms.Label()
        Me.Label205 = New System.Windows.Forms.Label()
        Me.Label206 = New System.Windows.Forms.Label()
        Me.Lbl_TAB_Adv_MatDICM_01 = New System.Windows.Forms.Label()
        Me.Lbl_TAB_Adv_MatDICM_11 = New System.Windows.Forms.Label()
        Me.Lbl_TAB_Adv_MatDICM_21 = New System.Windows.Forms.Label()
        Me.Label216 = New System.Windows.Forms.Label()
        Me.Label217 = New System.Windows.Forms.Label()
        Me.Label224 = New System.Windows.Forms.Label()
        Me.Label225 = New System.Windows.Forms.Label()
        Me.Lbl_TAB_Adv_MatDICM_00 = New System.Windows.Forms.Label()
        Me.Lbl_TAB_Adv_MatDICM_10 = New System.Windows.Forms.Label()
        Me.Lbl_TAB_Adv_MatDICM_20 = New System.Windows.Forms.Label()
        Me.Label150 = New System.Windows.Forms.Label()
        Me.Label154 = New System.Windows.Forms.Label()
        Me.Label155 = New System.Windows.Forms.Label()
        Me.Label156 = New System.Windows.Forms.Label()
        Me.Label158 = New System.Windows.Forms.Label()
        Me.Label161 = New System.Windows.Forms.Label()
        Me.Label162 = New System.Windows.Forms.Label()
        Me.Label163 = New System.Windows.Forms.Label()
        Me.Label170 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel5 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label159 = New System.Windows.Forms.Label()
        Me.Panel56 = New System.Windows.Forms.Panel()
        Me.Label160 = New System.Windows.Forms.Label()
        Me.Panel51 = New System.Windows.Forms.Panel()
        Me.Label165 = New System.Windows.Forms.Label()
        Me.Panel54 = New System.Windows.Forms.Panel()
        Me.Label164 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel6 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel57 = New System.Windows.Forms.Panel()
        Me.CB_TAB_Adv_Plot_Wij_IG__CS1 = New System.Windows.Forms.CheckBox()
        Me.CB_TAB_Adv_Plot_Wij_IG__CSd = New System.Windows.Forms.CheckBox()
        Me.Lbl_TAB_Adv_Unit_Wij_IG = New System.Windows.Forms.Label()
        Me.NUD_TAB_Adv_Wij_IG__Max = New System.Windows.Forms.NumericUpDown()
        Me.NUD_TAB_Adv_Wij_IG__Min = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_TAB_Adv_Map_Wij_IG = New System.Windows.Forms.Label()
        Me.Panel53 = New System.Windows.Forms.Panel()
        Me.CB_TAB_Adv_Plot_Dis_IG_____ = New System.Windows.Forms.CheckBox()
        Me.Lbl_TAB_Adv_Unit_Dis_IG = New System.Windows.Forms.Label()
        Me.NUD_TAB_Adv_Dis_IG__Max = New System.Windows.Forms.NumericUpDown()
        Me.NUD_TAB_Adv_Dis_IG__Min = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_TAB_Adv_Map_Dis_IG = New System.Windows.Forms.Label()
        Me.Panel59 = New System.Windows.Forms.Panel()
        Me.CB_TAB_Adv_Plot_hij_IG__CSd = New System.Windows.Forms.CheckBox()
        Me.Label147 = New System.Windows.Forms.Label()
        Me.NUD_TAB_Adv_hij_IG__Max = New System.Windows.Forms.NumericUpDown()
        Me.NUD_TAB_Adv_hij_IG__Min = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_TAB_Adv_Map_hij_IG = New System.Windows.Forms.Label()
        Me.Panel62 = New System.Windows.Forms.Panel()
        Me.Panel55 = New System.Windows.Forms.Panel()
        Me.CB_TAB_Adv_Plot_Wij_SR__CSd = New System.Windows.Forms.CheckBox()
        Me.Lbl_TAB_Adv_Unit_Wij_SR = New System.Windows.Forms.Label()
        Me.NUD_TAB_Adv_Wij_SR__Max = New System.Windows.Forms.NumericUpDown()
        Me.NUD_TAB_Adv_Wij_SR__Min = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_TAB_Adv_Map_Wij_SR = New System.Windows.Forms.Label()
        Me.Panel60 = New System.Windows.Forms.Panel()
        Me.CB_TAB_Adv_Plot_Eij_SR__CSd = New System.Windows.Forms.CheckBox()
        Me.Lbl_TAB_Adv_Unit_Eij_SR = New System.Windows.Forms.Label()
        Me.NUD_TAB_Adv_Eij_SR__Max = New System.Windows.Forms.NumericUpDown()
        Me.NUD_TAB_Adv_Eij_SR__Min = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_TAB_Adv_Map_Eij_SR = New System.Windows.Forms.Label()
        Me.Panel69 = New System.Windows.Forms.Panel()
        Me.CB_TAB_Adv_Plot_hij_SR__CSd = New System.Windows.Forms.CheckBox()
        Me.Label169 = New System.Windows.Forms.Label()
        Me.NUD_TAB_Adv_hij_SR__Max = New System.Windows.Forms.NumericUpDown()
        Me.NUD_TAB_Adv_hij_SR__Min = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_TAB_Adv_Map_hij_SR = New System.Windows.Forms.Label()
        Me.Panel77 = New System.Windows.Forms.Panel()
        Me.Panel61 = New System.Windows.Forms.Panel()
        Me.CB_TAB_Adv_Plot_IGvsSR__Wij_CSd = New System.Windows.Forms.CheckBox()
        Me.Lbl_TAB_Adv_Unit_IGvsSR_Wij = New System.Windows.Forms.Label()
        Me.NUD_TAB_Adv_IGvsSR__Wij_Max = New System.Windows.Forms.NumericUpDown()
        Me.NUD_TAB_Adv_IGvsSR__Wij_Min = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_TAB_Adv_Map_IGvsSR_Wij = New System.Windows.Forms.Label()
        Me.Panel71 = New System.Windows.Forms.Panel()
        Me.CB_TAB_Adv_Plot_IGvsSR__Dis____ = New System.Windows.Forms.CheckBox()
        Me.Lbl_TAB_Adv_Unit_IGvsSR_Dis = New System.Windows.Forms.Label()
        Me.NUD_TAB_Adv_IGvsSR__Dis_Max = New System.Windows.Forms.NumericUpDown()
        Me.NUD_TAB_Adv_IGvsSR__Dis_Min = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_TAB_Adv_Map_IGvsSR_Dis = New System.Windows.Forms.Label()
        Me.Panel63 = New System.Windows.Forms.Panel()
        Me.CB_TAB_Adv_Plot_INDvsSR_Wij_CS1 = New System.Windows.Forms.CheckBox()
        Me.Lbl_TAB_Adv_Unit_INDvsSR_Wij = New System.Windows.Forms.Label()
        Me.NUD_TAB_Adv_INDvsSR_Wij_Max = New System.Windows.Forms.NumericUpDown()
        Me.NUD_TAB_Adv_INDvsSR_Wij_Min = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_TAB_Adv_Map_INDvsSR_Wij = New System.Windows.Forms.Label()
        Me.Panel58 = New System.Windows.Forms.Panel()
        Me.CB_TAB_Adv_Plot_INDvsSR_Dis____ = New System.Windows.Forms.CheckBox()
        Me.Lbl_TAB_Adv_Unit_INDvsSR_Dis = New System.Windows.Forms.Label()
        Me.NUD_TAB_Adv_INDvsSR_Dis_Max = New System.Windows.Forms.NumericUpDown()
        Me.NUD_TAB_Adv_INDvsSR_Dis_Min = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_TAB_Adv_Map_INDvsSR_Dis = New System.Windows.Forms.Label()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Panel_TAB_Adv_FMTCC_PH = New System.Windows.Forms.Panel()
        Me.CB_TAB_Adv_Plot_FMT_PH_____ = New System.Windows.Forms.CheckBox()
        Me.Lbl_TAB_Adv_Unit_FMT_PH = New System.Windows.Forms.Label()
        Me.NUD_TAB_Adv_FMT_PH__Max = New System.Windows.Forms.NumericUpDown()
        Me.NUD_TAB_Adv_FMT_PH__Min = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_TAB_Adv_Map_FMTCC_PH = New System.Windows.Forms.Label()
        Me.Panel_TAB_Adv_FMTCC_SF = New System.Windows.Forms.Panel()
        Me.CB_TAB_Adv_Plot_FMT_Scale__ = New System.Windows.Forms.CheckBox()
        Me.Lbl_TAB_Adv_Unit_FMT_SF = New System.Windows.Forms.Label()
        Me.NUD_TAB_Adv_FMT_SF__Max = New System.Windows.Forms.NumericUpDown()
        Me.NUD_TAB_Adv_FMT_SF__Min = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_TAB_Adv_Map_FMTCC_SF = New System.Windows.Forms.Label()
        Me.Panel_TAB_Adv_FMTCC_rZ = New System.Windows.Forms.Panel()
        Me.CB_TAB_Adv_Plot_FMT_RotZ___ = New System.Windows.Forms.CheckBox()
        Me.Lbl_TAB_Adv_Unit_FMT_rZ = New System.Windows.Forms.Label()
        Me.NUD_TAB_Adv_FMT_rZ__Max = New System.Windows.Forms.NumericUpDown()
        Me.NUD_TAB_Adv_FMT_rZ__Min = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_TAB_Adv_Map_FMTCC_rZ = New System.Windows.Forms.Label()
        Me.Panel_TAB_Adv_FTCC_PH = New System.Windows.Forms.Panel()
        Me.CB_TAB_Adv_Plot_FT__PH_____ = New System.Windows.Forms.CheckBox()
        Me.Lbl_TAB_Adv_Unit_FT__PH = New System.Windows.Forms.Label()
        Me.NUD_TAB_Adv_FT__PH__Max = New System.Windows.Forms.NumericUpDown()
        Me.NUD_TAB_Adv_FT__PH__Min = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_TAB_Adv_Map_FTCC_PH = New System.Windows.Forms.Label()
        Me.Panel_TAB_Adv_FTCC_tX = New System.Windows.Forms.Panel()
        Me.CB_TAB_Adv_Plot_FT__tX_____ = New System.Windows.Forms.CheckBox()
        Me.Lbl_TAB_Adv_Unit_FT__tX = New System.Windows.Forms.Label()
        Me.NUD_TAB_Adv_FT__tX__Max = New System.Windows.Forms.NumericUpDown()
        Me.NUD_TAB_Adv_FT__tX__Min = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_TAB_Adv_Map_FTCC_tX = New System.Windows.Forms.Label()
        Me.btn_reindextation = New System.Windows.Forms.Button()
        Me.Panel_TabControl_EBSD = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel10 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Btn_menu_Home = New System.Windows.Forms.Button()
        Me.Btn_menu_Config = New System.Windows.Forms.Button()
        Me.Btn_menu_Pattern = New System.Windows.Forms.Button()
        Me.Btn_menu_DIC = New System.Windows.Forms.Button()
        Me.Btn_menu_Map = New System.Windows.Forms.Button()
        Me.Btn_menu_Sol = New System.Windows.Forms.Button()
        Me.Btn_menu_Res = New System.Windows.Forms.Button()
        Me.Btn_menu_Exp = New System.Windows.Forms.Button()
        Me.Btn_menu_Rsd = New System.Windows.Forms.Button()
        Me.Btn_menu_Adv = New System.Windows.Forms.Button()
        Me.Panel81 = New System.Windows.Forms.Panel()
        Me.Tab_Control_HR_EBSD = New System.Windows.Forms.TabControl()
        Me.Panel92 = New System.Windows.Forms.Panel()
        Me.TAB_Home.SuspendLayout()
        CType(Me.Panel_Home_LogoLarge, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_TAB_Home_Logo_Analysis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_Config.SuspendLayout()
        Me.Panel_Lbl_CS3_XYZ.SuspendLayout()
        Me.Panel_TAB_Config_PlotCS3_Orientation.SuspendLayout()
        CType(Me.NUD_TAB_Config_CS3_Offset_E2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Config_CS3_Offset_E3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Config_CS3_Offset_E1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_TAB_Config_BackNext.SuspendLayout()
        Me.TAB_Config_BackPnl.SuspendLayout()
        Me.TAB_Config_NextPnl.SuspendLayout()
        CType(Me.TrB_TAB_Config_CameraZ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrB_TAB_Config_Camera_Zoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrB_TAB_Config_CameraY, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.Panel_TAB_Config_AvrgProjGeom.SuspendLayout()
        CType(Me.NUD_TAB_Config_PCY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Config_PCX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Config_DD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_TAB_Config_Configuration.SuspendLayout()
        Me.GBox_TAB_Config_CS3.SuspendLayout()
        CType(Me.NUD_TAB_Config_CSd_Offset_E1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Config_CSd_Offset_E3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Config_CSd_Offset_E2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Config_CSd_TiltAngle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBox_TAB_Config_Map.SuspendLayout()
        CType(Me.NUD_TAB_Config_Map_Offset_E1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Config_Map_Offset_E2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Config_Map_Offset_E3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Config_Map_ScanRot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Config_Map_ScanRot_Offset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBox_TAB_Config_Output.SuspendLayout()
        Me.Panel_TAB_Config_CSc.SuspendLayout()
        CType(Me.NUD_TAB_Config_CSc_Vertex, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Config_CSc_E1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Config_CSc_E2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Config_CSc_E3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GBox_TAB_Config_CS1.SuspendLayout()
        CType(Me.NUD_TAB_Config_CS1_Vertex, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Config_CS1_Offset_E1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Config_CS1_TiltAngle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Config_CS1_Offset_E2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Config_CS1_Offset_E3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_Pattern.SuspendLayout()
        Me.Panel_TAB_Pattern_Mask_Plot.SuspendLayout()
        Me.Panel_TAB_Pattern_BackNext.SuspendLayout()
        Me.TAB_Pattern_BackPnl.SuspendLayout()
        Me.TAB_Pattern_NextPnl.SuspendLayout()
        Me.FlowPanel_TAB_FILTER.SuspendLayout()
        Me.Panel_TAB_Pattern_Filter.SuspendLayout()
        Me.FlowPanel_TAB_Pattern_Filter.SuspendLayout()
        Me.Panel_TAB_Pattern_FilterSubTop.SuspendLayout()
        Me.Panel_TAB_Pattern_HPL.SuspendLayout()
        CType(Me.NUD_TAB_Pattern_HPL_Size, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_TAB_Pattern_FFT.SuspendLayout()
        CType(Me.NUD_TAB_Pattern_FFT_Freq_High, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Pattern_FFT_HWHM_Low, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Pattern_FFT_Freq_Low, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Pattern_FFT_HWHM_High, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_TAB_Pattern_FilterSubBot.SuspendLayout()
        CType(Me.NUD_TAB_Pattern_NormThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Pattern_Gaussian_Rd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Pattern_Gaussian_Nb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Pattern_Median_Rd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Pattern_Median_Nb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_TAB_Pattern_Mask.SuspendLayout()
        Me.Panel_TAB_Pattern_Mask_Sub.SuspendLayout()
        Me.Panel_TAB_Pattern_Mask_RB.SuspendLayout()
        CType(Me.DataGrid_TAB_Pattern_Mask_RB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Pattern_Mask_RB_RegNb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_TAB_Pattern_Display.SuspendLayout()
        Me.Panel_TAB_Pattern_Display_SUBbot.SuspendLayout()
        CType(Me.NUD_TAB_Pattern_Display_PixX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Pattern_Display_PixY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Pattern_Display_GrNb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_TAB_Pattern_Map, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_TAB_Pattern_Kiku, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_DIC.SuspendLayout()
        CType(Me.NUD_TAB_DIC_PlotRef_GrNb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_TAB_DIC_BackNext.SuspendLayout()
        Me.TAB_DIC_BackPnl.SuspendLayout()
        Me.TAB_DIC_NextPnl.SuspendLayout()
        Me.FlowPanel_TAB_DIC.SuspendLayout()
        Me.Panel_TAB_DIC_IG.SuspendLayout()
        Me.FlowPanel_TAB_DIC_IG.SuspendLayout()
        Me.Panel_TAB_DIC_IGCC_Options.SuspendLayout()
        CType(Me.NUD_TAB_DIC_IGCC_Size, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_TAB_DIC_SR.SuspendLayout()
        Me.Panel_TAB_DIC_SR_Options.SuspendLayout()
        CType(Me.NUD_TAB_DIC_SR_Donut_Rint, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_DIC_SR_Donut_Rext, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_DIC_SR_ConvCrit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_DIC_SR_NbItMaxi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_DIC_SR_Ellipse_H, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_DIC_SR_Ellipse_W, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_DIC_SR_Rect_H, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_DIC_SR_Rect_W, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_DIC_SR_X0_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_DIC_SR_X0_X, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_TAB_DIC_OptDist.SuspendLayout()
        Me.FlowPanel_TAB_DIC_OptDist.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.NUD_TAB_DIC_OptDist_Xopt_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_DIC_OptDist_Xopt_X, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_TAB_DIC_OptDist_BC.SuspendLayout()
        CType(Me.NUD_TAB_DIC_OptDist_BC_OrderTg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGrid_TAB_DIC_OptDist_BC_Tg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_DIC_OptDist_BC_OrderRd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGrid_TAB_DIC_OptDist_BC_Rd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_TAB_DIC_OptDist_PlotFact.SuspendLayout()
        CType(Me.NUD_TAB_DIC_OptDist_PlotFact, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_TAB_DIC_Kiku, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_Map.SuspendLayout()
        Me.Panel_TAB_Map_PlotRef_Opt.SuspendLayout()
        Me.Panel_TAB_Map_BackNext.SuspendLayout()
        Me.TAB_Map_BackPnl.SuspendLayout()
        Me.TAB_Map_NextPnl.SuspendLayout()
        Me.FlowPanel_TAB_REGION.SuspendLayout()
        Me.Panel_TAB_Map_Area.SuspendLayout()
        Me.FlowPanel_TAB_Map_Area.SuspendLayout()
        Me.Panel_TAB_Map_Area_List_Opt.SuspendLayout()
        Me.Panel_TAB_Map_Area_Crit_Opt.SuspendLayout()
        CType(Me.NUD_TAB_Map_Area_Crit_Min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Map_Area_Crit_Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Map_Area_Crit_Thr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_TAB_Map_Area_Rect_Opt.SuspendLayout()
        CType(Me.NUD_TAB_Map_Area_Rect_Y2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Map_Area_Rect_Y1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Map_Area_Rect_X2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Map_Area_Rect_X1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_TAB_Map_Area_Free_Opt.SuspendLayout()
        Me.Panel_TAB_Map_Refs.SuspendLayout()
        Me.FlowPanel_TAB_Map_Refs.SuspendLayout()
        Me.Panel_TAB_Map_Refs_Cust_Opt.SuspendLayout()
        CType(Me.NUD_TAB_Map_Refs_Cust_GrID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Map_Refs_Cust_RefY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Map_Refs_Cust_RefX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_TAB_Map_Refs_Unique_Opt.SuspendLayout()
        CType(Me.NUD_TAB_Map_Refs_Uniq_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Map_Refs_Uniq_X, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_TAB_Map_ShowKiku.SuspendLayout()
        CType(Me.PB_TAB_Map_ShowKiku, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_TAB_Map_ExportPatt.SuspendLayout()
        CType(Me.PB_TAB_Map, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_Sol.SuspendLayout()
        Me.TAB_Solution_BackNext.SuspendLayout()
        Me.TAB_Sol_BackPnl.SuspendLayout()
        Me.TAB_Sol_NextPnl.SuspendLayout()
        Me.Panel5.SuspendLayout()
        CType(Me.Chart_TAB_Sol_PRG, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowPanel_TAB_SOLUTION.SuspendLayout()
        Me.Panel_TAB_Sol_SolCmp.SuspendLayout()
        Me.Panel_TAB_Sol_ProbeDisp.SuspendLayout()
        Me.FlowPnl_TAB_Sol_ProbeDisp.SuspendLayout()
        Me.Pnl_TAB_Sol_FixedGeom.SuspendLayout()
        Me.Panel_TAB_Sol_VaryingGeom.SuspendLayout()
        Me.Panel_TAB_Sol_Material.SuspendLayout()
        Me.Panel_TAB_Sol_Material_Opt.SuspendLayout()
        CType(Me.NUD_TAB_Sol_Material_PhaseID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_TAB_Sol_CmpOptions.SuspendLayout()
        CType(Me.NUD_TAB_Adv_Cmp_MinTaskSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Sol_Cmp_NbCoresUsed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Sol_Cmp_AutoSave, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_Res.SuspendLayout()
        Me.FlowLayoutPanel4.SuspendLayout()
        Me.Panel34.SuspendLayout()
        Me.Panel35.SuspendLayout()
        Me.Panel36.SuspendLayout()
        Me.Panel37.SuspendLayout()
        CType(Me.NUD_TAB_Res_Unit_GND_bnorm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel73.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.NUD_TAB_Res_PlotOpt_Exclu_Svm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Res_PlotOpt_Exclu_Deso, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Res_PlotOpt_Exclu_Evm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Res_PlotOpt_Exclu_Iter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Res_PlotOpt_TALLAZA_Thick, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_TAB_Res_PlotOpt_ShowRefOpt.SuspendLayout()
        Me.Panel44.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.NUD_TAB_Res_PlotOpt_RefSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.Panel14.SuspendLayout()
        CType(Me.NUD_TAB_Res_Wij_____Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Res_Wij_____Min, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel13.SuspendLayout()
        CType(Me.NUD_TAB_Res_Deso____Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Res_Deso____Min, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        CType(Me.NUD_TAB_Res_Eij_____Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Res_Eij_____Min, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel15.SuspendLayout()
        CType(Me.NUD_TAB_Res_EeqVM___Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Res_EeqVM___Min, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel22.SuspendLayout()
        CType(Me.NUD_TAB_Res_Sij_____Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Res_Sij_____Min, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel23.SuspendLayout()
        CType(Me.NUD_TAB_Res_SeqVM___Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Res_SeqVM___Min, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel24.SuspendLayout()
        CType(Me.NUD_TAB_Res_Shydro__Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Res_Shydro__Min, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel31.SuspendLayout()
        CType(Me.NUD_TAB_Res_Energy__Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Res_Energy__Min, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel26.SuspendLayout()
        CType(Me.NUD_TAB_Res_GND_____Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Res_GND_____Min, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel27.SuspendLayout()
        CType(Me.NUD_TAB_Res_GNDcurv_Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Res_GNDcurv_Min, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel28.SuspendLayout()
        CType(Me.NUD_TAB_Res_GNDcurl_Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Res_GNDcurl_Min, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel29.SuspendLayout()
        CType(Me.NUD_TAB_Res_GNDnorm_Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Res_GNDnorm_Min, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel33.SuspendLayout()
        CType(Me.NUD_TAB_Res_NbIter__Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Res_NbIter__Min, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel11.SuspendLayout()
        CType(Me.NUD_TAB_Res_RsdIni__Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Res_RsdIni__Min, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel38.SuspendLayout()
        CType(Me.NUD_TAB_Res_RsdFin__Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Res_RsdFin__Min, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel49.SuspendLayout()
        CType(Me.NUD_TAB_Res_Wij_IND_Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Res_Wij_IND_Min, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel50.SuspendLayout()
        CType(Me.NUD_TAB_Res_DesoIND_Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Res_DesoIND_Min, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel45.SuspendLayout()
        CType(Me.NUD_TAB_Res_GND_IND_Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Res_GND_IND_Min, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel46.SuspendLayout()
        CType(Me.NUD_TAB_Res_GNDnoINDMax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Res_GNDnoINDMin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_Exp.SuspendLayout()
        Me.Pnl_TAB_Exp_Report.SuspendLayout()
        Me.TAB_Rsd.SuspendLayout()
        Me.Panel9.SuspendLayout()
        CType(Me.NumericUpDown21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Residuals_TGT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Residuals_REF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB_Adv.SuspendLayout()
        Me.FlowLayoutPanel7.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel65.SuspendLayout()
        Me.Panel67.SuspendLayout()
        Me.FlowLayoutPanel5.SuspendLayout()
        Me.FlowLayoutPanel6.SuspendLayout()
        Me.Panel57.SuspendLayout()
        CType(Me.NUD_TAB_Adv_Wij_IG__Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Adv_Wij_IG__Min, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel53.SuspendLayout()
        CType(Me.NUD_TAB_Adv_Dis_IG__Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Adv_Dis_IG__Min, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel59.SuspendLayout()
        CType(Me.NUD_TAB_Adv_hij_IG__Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Adv_hij_IG__Min, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel55.SuspendLayout()
        CType(Me.NUD_TAB_Adv_Wij_SR__Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Adv_Wij_SR__Min, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel60.SuspendLayout()
        CType(Me.NUD_TAB_Adv_Eij_SR__Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Adv_Eij_SR__Min, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel69.SuspendLayout()
        CType(Me.NUD_TAB_Adv_hij_SR__Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Adv_hij_SR__Min, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel61.SuspendLayout()
        CType(Me.NUD_TAB_Adv_IGvsSR__Wij_Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Adv_IGvsSR__Wij_Min, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel71.SuspendLayout()
        CType(Me.NUD_TAB_Adv_IGvsSR__Dis_Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Adv_IGvsSR__Dis_Min, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel63.SuspendLayout()
        CType(Me.NUD_TAB_Adv_INDvsSR_Wij_Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Adv_INDvsSR_Wij_Min, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel58.SuspendLayout()
        CType(Me.NUD_TAB_Adv_INDvsSR_Dis_Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Adv_INDvsSR_Dis_Min, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_TAB_Adv_FMTCC_PH.SuspendLayout()
        CType(Me.NUD_TAB_Adv_FMT_PH__Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Adv_FMT_PH__Min, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_TAB_Adv_FMTCC_SF.SuspendLayout()
        CType(Me.NUD_TAB_Adv_FMT_SF__Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Adv_FMT_SF__Min, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_TAB_Adv_FMTCC_rZ.SuspendLayout()
        CType(Me.NUD_TAB_Adv_FMT_rZ__Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Adv_FMT_rZ__Min, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_TAB_Adv_FTCC_PH.SuspendLayout()
        CType(Me.NUD_TAB_Adv_FT__PH__Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Adv_FT__PH__Min, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_TAB_Adv_FTCC_tX.SuspendLayout()
        CType(Me.NUD_TAB_Adv_FT__tX__Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TAB_Adv_FT__tX__Min, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_TabControl_EBSD.SuspendLayout()
        Me.FlowLayoutPanel10.SuspendLayout()
        Me.Tab_Control_HR_EBSD.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel_BordDroit
        '
        Me.Panel_BordDroit.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel_BordDroit.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel_BordDroit.Location = New System.Drawing.Point(1369, 0)
        Me.Panel_BordDroit.Name = "Panel_BordDroit"
        Me.Panel_BordDroit.Size = New System.Drawing.Size(1, 749)
        Me.Panel_BordDroit.TabIndex = 399
        '
        'Panel_BordGauche
        '
        Me.Panel_BordGauche.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel_BordGauche.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel_BordGauche.Location = New System.Drawing.Point(0, 0)
        Me.Panel_BordGauche.Name = "Panel_BordGauche"
        Me.Panel_BordGauche.Size = New System.Drawing.Size(1, 749)
        Me.Panel_BordGauche.TabIndex = 400
        '
        'Panel_Bas
        '
        Me.Panel_Bas.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel_Bas.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel_Bas.Location = New System.Drawing.Point(1, 747)
        Me.Panel_Bas.Name = "Panel_Bas"
        Me.Panel_Bas.Size = New System.Drawing.Size(1368, 1)
        Me.Panel_Bas.TabIndex = 402
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(1, 748)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1368, 1)
        Me.Panel4.TabIndex = 401
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(191, 30)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(14, 15)
        Me.Label6.TabIndex = 290
        Me.Label6.Text = "Y"
        Me.ToolTip_HR_EBSD.SetToolTip(Me.Label6, "The pattern centre is localised with respect to the uper left corner of the patter" &
        "n.")
        '
        'RB_TAB_Config_Unit_Ratio
        '
        Me.RB_TAB_Config_Unit_Ratio.AutoSize = True
        Me.RB_TAB_Config_Unit_Ratio.BackColor = System.Drawing.Color.Transparent
        Me.RB_TAB_Config_Unit_Ratio.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_TAB_Config_Unit_Ratio.ForeColor = System.Drawing.Color.GhostWhite
        Me.RB_TAB_Config_Unit_Ratio.Location = New System.Drawing.Point(13, 54)
        Me.RB_TAB_Config_Unit_Ratio.Name = "RB_TAB_Config_Unit_Ratio"
        Me.RB_TAB_Config_Unit_Ratio.Size = New System.Drawing.Size(52, 19)
        Me.RB_TAB_Config_Unit_Ratio.TabIndex = 289
        Me.RB_TAB_Config_Unit_Ratio.Text = "Ratio"
        Me.ToolTip_HR_EBSD.SetToolTip(Me.RB_TAB_Config_Unit_Ratio, "The pattern width has to be considered when computing ratios.")
        Me.RB_TAB_Config_Unit_Ratio.UseVisualStyleBackColor = False
        '
        'lbl_PCX
        '
        Me.lbl_PCX.AutoSize = True
        Me.lbl_PCX.BackColor = System.Drawing.Color.Transparent
        Me.lbl_PCX.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbl_PCX.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_PCX.Location = New System.Drawing.Point(75, 30)
        Me.lbl_PCX.Name = "lbl_PCX"
        Me.lbl_PCX.Size = New System.Drawing.Size(32, 15)
        Me.lbl_PCX.TabIndex = 284
        Me.lbl_PCX.Text = "PC X"
        Me.ToolTip_HR_EBSD.SetToolTip(Me.lbl_PCX, "The pattern centre is localised with respect to the uper left corner of the patter" &
        "n (view from the camera sensor)")
        '
        'btn_ProjGeo_Help
        '
        Me.btn_ProjGeo_Help.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_ProjGeo_Help.BackColor = System.Drawing.Color.Transparent
        Me.btn_ProjGeo_Help.BackgroundImage = My.Resources.Resources.help_21439
        Me.btn_ProjGeo_Help.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_ProjGeo_Help.FlatAppearance.BorderSize = 0
        Me.btn_ProjGeo_Help.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_ProjGeo_Help.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_ProjGeo_Help.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ProjGeo_Help.Location = New System.Drawing.Point(275, 2)
        Me.btn_ProjGeo_Help.Name = "btn_ProjGeo_Help"
        Me.btn_ProjGeo_Help.Size = New System.Drawing.Size(17, 17)
        Me.btn_ProjGeo_Help.TabIndex = 280
        Me.ToolTip_HR_EBSD.SetToolTip(Me.btn_ProjGeo_Help, "PC coordinates (X,Y) with respect to the upper left corner of the image." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "DD i" &
        "n pixels, not mm.")
        Me.btn_ProjGeo_Help.UseVisualStyleBackColor = False
        '
        'Btn_TAB_Pattern_Mask_Plot
        '
        Me.Btn_TAB_Pattern_Mask_Plot.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_TAB_Pattern_Mask_Plot.BackgroundImage = My.Resources.Resources.pencil2_ghostwhite2
        Me.Btn_TAB_Pattern_Mask_Plot.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_TAB_Pattern_Mask_Plot.FlatAppearance.BorderSize = 0
        Me.Btn_TAB_Pattern_Mask_Plot.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_Pattern_Mask_Plot.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_TAB_Pattern_Mask_Plot.ForeColor = System.Drawing.Color.White
        Me.Btn_TAB_Pattern_Mask_Plot.Location = New System.Drawing.Point(640, 6)
        Me.Btn_TAB_Pattern_Mask_Plot.Name = "Btn_TAB_Pattern_Mask_Plot"
        Me.Btn_TAB_Pattern_Mask_Plot.Size = New System.Drawing.Size(38, 38)
        Me.Btn_TAB_Pattern_Mask_Plot.TabIndex = 538
        Me.ToolTip_HR_EBSD.SetToolTip(Me.Btn_TAB_Pattern_Mask_Plot, "Redraw")
        Me.Btn_TAB_Pattern_Mask_Plot.UseVisualStyleBackColor = False
        '
        'Btn_TAB_Pattern_Mask_AdvParam
        '
        Me.Btn_TAB_Pattern_Mask_AdvParam.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_TAB_Pattern_Mask_AdvParam.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_TAB_Pattern_Mask_AdvParam.BackgroundImage = My.Resources.Resources._0jtex_options
        Me.Btn_TAB_Pattern_Mask_AdvParam.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_TAB_Pattern_Mask_AdvParam.FlatAppearance.BorderSize = 0
        Me.Btn_TAB_Pattern_Mask_AdvParam.FlatAppearance.MouseDownBackColor = System.Drawing.Color.GreenYellow
        Me.Btn_TAB_Pattern_Mask_AdvParam.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_Pattern_Mask_AdvParam.Location = New System.Drawing.Point(218, 29)
        Me.Btn_TAB_Pattern_Mask_AdvParam.Name = "Btn_TAB_Pattern_Mask_AdvParam"
        Me.Btn_TAB_Pattern_Mask_AdvParam.Size = New System.Drawing.Size(30, 30)
        Me.Btn_TAB_Pattern_Mask_AdvParam.TabIndex = 425
        Me.ToolTip_HR_EBSD.SetToolTip(Me.Btn_TAB_Pattern_Mask_AdvParam, "Open help")
        Me.Btn_TAB_Pattern_Mask_AdvParam.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.BackgroundImage = My.Resources.Resources.help_21439
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button3.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Location = New System.Drawing.Point(275, 2)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(17, 17)
        Me.Button3.TabIndex = 280
        Me.ToolTip_HR_EBSD.SetToolTip(Me.Button3, "Open help")
        Me.Button3.UseVisualStyleBackColor = False
        Me.Button3.Visible = False
        '
        'Lbl_TAB_Pattern_Display_MouseMoveOn
        '
        Me.Lbl_TAB_Pattern_Display_MouseMoveOn.AutoSize = True
        Me.Lbl_TAB_Pattern_Display_MouseMoveOn.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Pattern_Display_MouseMoveOn.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Pattern_Display_MouseMoveOn.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_TAB_Pattern_Display_MouseMoveOn.Location = New System.Drawing.Point(219, 28)
        Me.Lbl_TAB_Pattern_Display_MouseMoveOn.Name = "Lbl_TAB_Pattern_Display_MouseMoveOn"
        Me.Lbl_TAB_Pattern_Display_MouseMoveOn.Size = New System.Drawing.Size(73, 15)
        Me.Lbl_TAB_Pattern_Display_MouseMoveOn.TabIndex = 496
        Me.Lbl_TAB_Pattern_Display_MouseMoveOn.Text = "MouseMove"
        Me.ToolTip_HR_EBSD.SetToolTip(Me.Lbl_TAB_Pattern_Display_MouseMoveOn, "The pattern centre is localised with respect to the uper left corner of the patter" &
        "n.")
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label15.Location = New System.Drawing.Point(4, 5)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(102, 15)
        Me.Label15.TabIndex = 282
        Me.Label15.Text = "Displayed Pattern "
        Me.ToolTip_HR_EBSD.SetToolTip(Me.Label15, "The pattern centre is localised with respect to the uper left corner of the patter" &
        "n.")
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label83.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label83.Location = New System.Drawing.Point(111, 5)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(14, 15)
        Me.Label83.TabIndex = 492
        Me.Label83.Text = "X"
        Me.ToolTip_HR_EBSD.SetToolTip(Me.Label83, "The pattern centre is localised with respect to the uper left corner of the patter" &
        "n.")
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label96.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label96.Location = New System.Drawing.Point(201, 5)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(14, 15)
        Me.Label96.TabIndex = 493
        Me.Label96.Text = "Y"
        Me.ToolTip_HR_EBSD.SetToolTip(Me.Label96, "The pattern centre is localised with respect to the uper left corner of the patter" &
        "n.")
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label16.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label16.Location = New System.Drawing.Point(181, 52)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(45, 15)
        Me.Label16.TabIndex = 473
        Me.Label16.Text = "Grain #"
        Me.ToolTip_HR_EBSD.SetToolTip(Me.Label16, "The pattern centre is localised with respect to the uper left corner of the patter" &
        "n.")
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = My.Resources.Resources.help_21439
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Location = New System.Drawing.Point(275, 2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(17, 17)
        Me.Button2.TabIndex = 280
        Me.ToolTip_HR_EBSD.SetToolTip(Me.Button2, resources.GetString("Button2.ToolTip"))
        Me.Button2.UseVisualStyleBackColor = False
        Me.Button2.Visible = False
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.BackColor = System.Drawing.Color.Transparent
        Me.Label81.Font = New System.Drawing.Font("Segoe UI", 9.0!)
    End Sub
End Class
