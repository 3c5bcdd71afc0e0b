' The designer layout of this form is not in the sources: every control declared for it is created,
' named after its field and put in the form (tab pages in the first tab control, tool-strip items in
' the first tool strip, menu items in the first context menu, grid columns in the first grid).
Partial Public Class Phase_Plan_Param
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.CB_same_phase_b = New CheckBox()
        Me.CB_same_phase_b.Name = "CB_same_phase_b"
        Me.CB_same_phase_a = New CheckBox()
        Me.CB_same_phase_a.Name = "CB_same_phase_a"
        Me.CB_same_phase_4 = New CheckBox()
        Me.CB_same_phase_4.Name = "CB_same_phase_4"
        Me.CB_same_phase_3 = New CheckBox()
        Me.CB_same_phase_3.Name = "CB_same_phase_3"
        Me.CB_same_phase_2 = New CheckBox()
        Me.CB_same_phase_2.Name = "CB_same_phase_2"
        Me.CB_same_phase_1 = New CheckBox()
        Me.CB_same_phase_1.Name = "CB_same_phase_1"
        Me.Label12 = New Label()
        Me.Label12.Name = "Label12"
        Me.NUD_Param_Lambda = New NumericUpDown()
        Me.NUD_Param_Lambda.Name = "NUD_Param_Lambda"
        Me.Lbl_Wave_Length = New Label()
        Me.Lbl_Wave_Length.Name = "Lbl_Wave_Length"
        Me.Panel_Simulation_Param = New Panel()
        Me.Panel_Simulation_Param.Name = "Panel_Simulation_Param"
        Me.NUD_Cagliotti_V = New NumericUpDown()
        Me.NUD_Cagliotti_V.Name = "NUD_Cagliotti_V"
        Me.NUD_FWHM = New NumericUpDown()
        Me.NUD_FWHM.Name = "NUD_FWHM"
        Me.Label34 = New Label()
        Me.Label34.Name = "Label34"
        Me.NUD_Form_Fact = New NumericUpDown()
        Me.NUD_Form_Fact.Name = "NUD_Form_Fact"
        Me.NUD_Cagliotti_U = New NumericUpDown()
        Me.NUD_Cagliotti_U.Name = "NUD_Cagliotti_U"
        Me.NUD_Phase_Miller_max = New NumericUpDown()
        Me.NUD_Phase_Miller_max.Name = "NUD_Phase_Miller_max"
        Me.Label40 = New Label()
        Me.Label40.Name = "Label40"
        Me.NUD_Struct_Fac_Threshold = New NumericUpDown()
        Me.NUD_Struct_Fac_Threshold.Name = "NUD_Struct_Fac_Threshold"
        Me.Panel15 = New Panel()
        Me.Panel15.Name = "Panel15"
        Me.Label23 = New Label()
        Me.Label23.Name = "Label23"
        Me.Label28 = New Label()
        Me.Label28.Name = "Label28"
        Me.Label29 = New Label()
        Me.Label29.Name = "Label29"
        Me.Label41 = New Label()
        Me.Label41.Name = "Label41"
        Me.FlowLayoutPanel1 = New FlowLayoutPanel()
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.Label42 = New Label()
        Me.Label42.Name = "Label42"
        Me.NumericUpDown1 = New NumericUpDown()
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown2 = New NumericUpDown()
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.Label43 = New Label()
        Me.Label43.Name = "Label43"
        Me.FlowLayoutPanel2 = New FlowLayoutPanel()
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.Label44 = New Label()
        Me.Label44.Name = "Label44"
        Me.NumericUpDown5 = New NumericUpDown()
        Me.NumericUpDown5.Name = "NumericUpDown5"
        Me.NumericUpDown6 = New NumericUpDown()
        Me.NumericUpDown6.Name = "NumericUpDown6"
        Me.Label45 = New Label()
        Me.Label45.Name = "Label45"
        Me.FlowLayoutPanel3 = New FlowLayoutPanel()
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.Label46 = New Label()
        Me.Label46.Name = "Label46"
        Me.NumericUpDown7 = New NumericUpDown()
        Me.NumericUpDown7.Name = "NumericUpDown7"
        Me.NumericUpDown8 = New NumericUpDown()
        Me.NumericUpDown8.Name = "NumericUpDown8"
        Me.Label47 = New Label()
        Me.Label47.Name = "Label47"
        Me.FlowLayoutPanel4 = New FlowLayoutPanel()
        Me.FlowLayoutPanel4.Name = "FlowLayoutPanel4"
        Me.Label48 = New Label()
        Me.Label48.Name = "Label48"
        Me.NumericUpDown9 = New NumericUpDown()
        Me.NumericUpDown9.Name = "NumericUpDown9"
        Me.NumericUpDown10 = New NumericUpDown()
        Me.NumericUpDown10.Name = "NumericUpDown10"
        Me.Label49 = New Label()
        Me.Label49.Name = "Label49"
        Me.FlowLayoutPanel5 = New FlowLayoutPanel()
        Me.FlowLayoutPanel5.Name = "FlowLayoutPanel5"
        Me.Label50 = New Label()
        Me.Label50.Name = "Label50"
        Me.NumericUpDown11 = New NumericUpDown()
        Me.NumericUpDown11.Name = "NumericUpDown11"
        Me.NumericUpDown12 = New NumericUpDown()
        Me.NumericUpDown12.Name = "NumericUpDown12"
        Me.Label51 = New Label()
        Me.Label51.Name = "Label51"
        Me.CheckBox1 = New CheckBox()
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox2 = New CheckBox()
        Me.CheckBox2.Name = "CheckBox2"
        Me.FlowLayoutPanel6 = New FlowLayoutPanel()
        Me.FlowLayoutPanel6.Name = "FlowLayoutPanel6"
        Me.Label52 = New Label()
        Me.Label52.Name = "Label52"
        Me.NumericUpDown13 = New NumericUpDown()
        Me.NumericUpDown13.Name = "NumericUpDown13"
        Me.NumericUpDown14 = New NumericUpDown()
        Me.NumericUpDown14.Name = "NumericUpDown14"
        Me.Label53 = New Label()
        Me.Label53.Name = "Label53"
        Me.FlowLayoutPanel7 = New FlowLayoutPanel()
        Me.FlowLayoutPanel7.Name = "FlowLayoutPanel7"
        Me.Label54 = New Label()
        Me.Label54.Name = "Label54"
        Me.NumericUpDown15 = New NumericUpDown()
        Me.NumericUpDown15.Name = "NumericUpDown15"
        Me.NumericUpDown16 = New NumericUpDown()
        Me.NumericUpDown16.Name = "NumericUpDown16"
        Me.Label55 = New Label()
        Me.Label55.Name = "Label55"
        Me.Label56 = New Label()
        Me.Label56.Name = "Label56"
        Me.CheckBox3 = New CheckBox()
        Me.CheckBox3.Name = "CheckBox3"
        Me.FlowLayoutPanel8 = New FlowLayoutPanel()
        Me.FlowLayoutPanel8.Name = "FlowLayoutPanel8"
        Me.Label57 = New Label()
        Me.Label57.Name = "Label57"
        Me.NumericUpDown17 = New NumericUpDown()
        Me.NumericUpDown17.Name = "NumericUpDown17"
        Me.NumericUpDown18 = New NumericUpDown()
        Me.NumericUpDown18.Name = "NumericUpDown18"
        Me.Label58 = New Label()
        Me.Label58.Name = "Label58"
        Me.FlowLayoutPanel9 = New FlowLayoutPanel()
        Me.FlowLayoutPanel9.Name = "FlowLayoutPanel9"
        Me.Label59 = New Label()
        Me.Label59.Name = "Label59"
        Me.NumericUpDown19 = New NumericUpDown()
        Me.NumericUpDown19.Name = "NumericUpDown19"
        Me.NumericUpDown20 = New NumericUpDown()
        Me.NumericUpDown20.Name = "NumericUpDown20"
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label60.Name = "Label60"
        Me.FlowLayoutPanel10 = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowLayoutPanel10.Name = "FlowLayoutPanel10"
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Label61.Name = "Label61"
        Me.NumericUpDown21 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown21.Name = "NumericUpDown21"
        Me.NumericUpDown22 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown22.Name = "NumericUpDown22"
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label62.Name = "Label62"
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label63.Name = "Label63"
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label64.Name = "Label64"
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label31.Name = "Label31"
        Me.Panel_Plane_List = New System.Windows.Forms.Panel()
        Me.Panel_Plane_List.Name = "Panel_Plane_List"
        Me.DataGridView_Planes = New System.Windows.Forms.DataGridView()
        Me.DataGridView_Planes.Name = "DataGridView_Planes"
        Me.btn_calcul_plans = New System.Windows.Forms.Button()
        Me.btn_calcul_plans.Name = "btn_calcul_plans"
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.CmB_Lambda = New System.Windows.Forms.ComboBox()
        Me.CmB_Lambda.Name = "CmB_Lambda"
        ' Load selects the first entry; Traite_Lambda reads these names.
        Me.CmB_Lambda.Items.AddRange(New Object() {"Cu", "Co", "Cr", "Mo", "V", "Fe", "Ag", "User defined", "Electrons"})
        Me.Chart_prof = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart_prof.Name = "Chart_prof"
        ' Calcul_Profile draws in the chart's first area.
        Me.Chart_prof.ChartAreas.Add(New System.Windows.Forms.DataVisualization.Charting.ChartArea("ChartArea1"))
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label27.Name = "Label27"
        Me.btn_color_planes = New System.Windows.Forms.Button()
        Me.btn_color_planes.Name = "btn_color_planes"
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label3.Name = "Label3"
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label6.Name = "Label6"
        Me.Lbl_Lambda = New System.Windows.Forms.Label()
        Me.Lbl_Lambda.Name = "Lbl_Lambda"
        Me.ContextMenuStrip_Diffracto = New System.Windows.Forms.ContextMenuStrip()
        Me.ContextMenuStrip_Diffracto.Name = "ContextMenuStrip_Diffracto"
        Me.ExportValuesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportValuesToolStripMenuItem.Name = "ExportValuesToolStripMenuItem"
        Me.SaveFileDialogue = New System.Windows.Forms.SaveFileDialog()
        Me.FlowLayoutPanel11 = New System.Windows.Forms.FlowLayoutPanel()
        Me.FlowLayoutPanel11.Name = "FlowLayoutPanel11"
        Me.Btn_menu_Phases = New System.Windows.Forms.Button()
        Me.Btn_menu_Phases.Name = "Btn_menu_Phases"
        Me.Btn_menu_Options = New System.Windows.Forms.Button()
        Me.Btn_menu_Options.Name = "Btn_menu_Options"
        Me.Tab_Control_Diffraction = New System.Windows.Forms.TabControl()
        Me.Tab_Control_Diffraction.Name = "Tab_Control_Diffraction"
        Me.Tab_Phases = New System.Windows.Forms.TabPage()
        Me.Tab_Phases.Name = "Tab_Phases"
        Me.Tab_Options = New System.Windows.Forms.TabPage()
        Me.Tab_Options.Name = "Tab_Options"
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label7.Name = "Label7"
        Me.PictureBox_torvatro = New System.Windows.Forms.PictureBox()
        Me.PictureBox_torvatro.Name = "PictureBox_torvatro"
        Me.Panel68 = New System.Windows.Forms.Panel()
        Me.Panel68.Name = "Panel68"
        Me.lbl_phase_ga = New System.Windows.Forms.Label()
        Me.lbl_phase_ga.Name = "lbl_phase_ga"
        Me.lbl_phase_be = New System.Windows.Forms.Label()
        Me.lbl_phase_be.Name = "lbl_phase_be"
        Me.lbl_phase_al = New System.Windows.Forms.Label()
        Me.lbl_phase_al.Name = "lbl_phase_al"
        Me.lbl_phase_a = New System.Windows.Forms.Label()
        Me.lbl_phase_a.Name = "lbl_phase_a"
        Me.lbl_phase_b = New System.Windows.Forms.Label()
        Me.lbl_phase_b.Name = "lbl_phase_b"
        Me.lbl_phase_c = New System.Windows.Forms.Label()
        Me.lbl_phase_c.Name = "lbl_phase_c"
        Me.lbl_phase_name = New System.Windows.Forms.Label()
        Me.lbl_phase_name.Name = "lbl_phase_name"
        Me.lbl_GR_ponc2 = New System.Windows.Forms.Label()
        Me.lbl_GR_ponc2.Name = "lbl_GR_ponc2"
        Me.lbl_GR_ponc1 = New System.Windows.Forms.Label()
        Me.lbl_GR_ponc1.Name = "lbl_GR_ponc1"
        Me.lbl_motif = New System.Windows.Forms.Label()
        Me.lbl_motif.Name = "lbl_motif"
        Me.lbl_source = New System.Windows.Forms.Label()
        Me.lbl_source.Name = "lbl_source"
        Me.lbl_temperature = New System.Windows.Forms.Label()
        Me.lbl_temperature.Name = "lbl_temperature"
        Me.lbl_system = New System.Windows.Forms.Label()
        Me.lbl_system.Name = "lbl_system"
        Me.lbl_phase_spg = New System.Windows.Forms.Label()
        Me.lbl_phase_spg.Name = "lbl_phase_spg"
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label30.Name = "Label30"
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label33.Name = "Label33"
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label35.Name = "Label35"
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label36.Name = "Label36"
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label37.Name = "Label37"
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label38.Name = "Label38"
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label65.Name = "Label65"
        Me.Label306 = New System.Windows.Forms.Label()
        Me.Label306.Name = "Label306"
        Me.Label324 = New System.Windows.Forms.Label()
        Me.Label324.Name = "Label324"
        Me.Label307 = New System.Windows.Forms.Label()
        Me.Label307.Name = "Label307"
        Me.Label308 = New System.Windows.Forms.Label()
        Me.Label308.Name = "Label308"
        Me.Label309 = New System.Windows.Forms.Label()
        Me.Label309.Name = "Label309"
        Me.Label311 = New System.Windows.Forms.Label()
        Me.Label311.Name = "Label311"
        Me.Label310 = New System.Windows.Forms.Label()
        Me.Label310.Name = "Label310"
        Me.Panel16 = New Panel()
        Me.Panel16.Name = "Panel16"
        Me.CB_show_label = New CheckBox()
        Me.CB_show_label.Name = "CB_show_label"
        Me.RB_Style2 = New RadioButton()
        Me.RB_Style2.Name = "RB_Style2"
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel4.Name = "Panel4"
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel3.Name = "Panel3"
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel5.Name = "Panel5"
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel6.Name = "Panel6"
        Me.lbl_0 = New System.Windows.Forms.Label()
        Me.lbl_0.Name = "lbl_0"
        Me.NUD_Da_1 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Da_1.Name = "NUD_Da_1"
        Me.NUD_Dgamma_1 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Dgamma_1.Name = "NUD_Dgamma_1"
        Me.NUD_Dbeta_1 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Dbeta_1.Name = "NUD_Dbeta_1"
        Me.NUD_Dalpha_1 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Dalpha_1.Name = "NUD_Dalpha_1"
        Me.NUD_Dc_1 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Dc_1.Name = "NUD_Dc_1"
        Me.NUD_Db_1 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Db_1.Name = "NUD_Db_1"
        Me.NUD_Dgamma_2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Dgamma_2.Name = "NUD_Dgamma_2"
        Me.NUD_Dbeta_2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Dbeta_2.Name = "NUD_Dbeta_2"
        Me.NUD_Dalpha_2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Dalpha_2.Name = "NUD_Dalpha_2"
        Me.NUD_Dc_2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Dc_2.Name = "NUD_Dc_2"
        Me.NUD_Db_2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Db_2.Name = "NUD_Db_2"
        Me.NUD_Da_2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Da_2.Name = "NUD_Da_2"
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label1.Name = "Label1"
        Me.NUD_Dgamma_3 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Dgamma_3.Name = "NUD_Dgamma_3"
        Me.NUD_Dbeta_3 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Dbeta_3.Name = "NUD_Dbeta_3"
        Me.NUD_Dalpha_3 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Dalpha_3.Name = "NUD_Dalpha_3"
        Me.NUD_Dc_3 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Dc_3.Name = "NUD_Dc_3"
        Me.NUD_Db_3 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Db_3.Name = "NUD_Db_3"
        Me.NUD_Da_3 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Da_3.Name = "NUD_Da_3"
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label2.Name = "Label2"
        Me.NUD_Dgamma_4 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Dgamma_4.Name = "NUD_Dgamma_4"
        Me.NUD_Dbeta_4 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Dbeta_4.Name = "NUD_Dbeta_4"
        Me.NUD_Dalpha_4 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Dalpha_4.Name = "NUD_Dalpha_4"
        Me.NUD_Dc_4 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Dc_4.Name = "NUD_Dc_4"
        Me.NUD_Db_4 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Db_4.Name = "NUD_Db_4"
        Me.NUD_Da_4 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Da_4.Name = "NUD_Da_4"
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label4.Name = "Label4"
        Me.Panel81 = New System.Windows.Forms.Panel()
        Me.Panel81.Name = "Panel81"
        Me.Label346 = New System.Windows.Forms.Label()
        Me.Label346.Name = "Label346"
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label11.Name = "Label11"
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label10.Name = "Label10"
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label9.Name = "Label9"
        Me.Panel_Plane_List_Param = New System.Windows.Forms.Panel()
        Me.Panel_Plane_List_Param.Name = "Panel_Plane_List_Param"
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label5.Name = "Label5"
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label17.Name = "Label17"
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label16.Name = "Label16"
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label15.Name = "Label15"
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label19.Name = "Label19"
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label18.Name = "Label18"
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label14.Name = "Label14"
        Me.NUD_Phase_D_hkl_Limit = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Phase_D_hkl_Limit.Name = "NUD_Phase_D_hkl_Limit"
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label21.Name = "Label21"
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label20.Name = "Label20"
        Me.Flow_prof_adv_ph_1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Flow_prof_adv_ph_1.Name = "Flow_prof_adv_ph_1"
        Me.Flow_prof_adv_ph_4 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Flow_prof_adv_ph_4.Name = "Flow_prof_adv_ph_4"
        Me.Flow_prof_adv_ph_3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Flow_prof_adv_ph_3.Name = "Flow_prof_adv_ph_3"
        Me.Flow_prof_adv_ph_2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Flow_prof_adv_ph_2.Name = "Flow_prof_adv_ph_2"
        Me.NUD_D_SF_4 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_D_SF_4.Name = "NUD_D_SF_4"
        Me.NUD_D_SF_3 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_D_SF_3.Name = "NUD_D_SF_3"
        Me.NUD_D_SF_2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_D_SF_2.Name = "NUD_D_SF_2"
        Me.NUD_D_SF_1 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_D_SF_1.Name = "NUD_D_SF_1"
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel7.Name = "Panel7"
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Panel12.Name = "Panel12"
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label25.Name = "Label25"
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label26.Name = "Label26"
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Panel10.Name = "Panel10"
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel9.Name = "Panel9"
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel8.Name = "Panel8"
        Me.lbl_nbphase_adv = New System.Windows.Forms.Label()
        Me.lbl_nbphase_adv.Name = "lbl_nbphase_adv"
        Me.CB_all_the_same_phase = New CheckBox()
        Me.CB_all_the_same_phase.Name = "CB_all_the_same_phase"
        Me.CB_same_phase_SF = New CheckBox()
        Me.CB_same_phase_SF.Name = "CB_same_phase_SF"
        Me.CB_same_phase_gamma = New CheckBox()
        Me.CB_same_phase_gamma.Name = "CB_same_phase_gamma"
        Me.CB_same_phase_beta = New CheckBox()
        Me.CB_same_phase_beta.Name = "CB_same_phase_beta"
        Me.CB_same_phase_alpha = New CheckBox()
        Me.CB_same_phase_alpha.Name = "CB_same_phase_alpha"
        Me.CB_same_phase_c = New CheckBox()
        Me.CB_same_phase_c.Name = "CB_same_phase_c"
        Me.RB_style1 = New System.Windows.Forms.RadioButton()
        Me.RB_style1.Name = "RB_style1"
        Me.Panel_label_style = New System.Windows.Forms.Panel()
        Me.Panel_label_style.Name = "Panel_label_style"
        Me.btn_load_phase = New System.Windows.Forms.Button()
        Me.btn_load_phase.Name = "btn_load_phase"
        Me.RB_Style3 = New System.Windows.Forms.RadioButton()
        Me.RB_Style3.Name = "RB_Style3"
        Me.SuspendLayout()
        Me.Controls.Add(Me.CB_same_phase_b)
        Me.Controls.Add(Me.CB_same_phase_a)
        Me.Controls.Add(Me.CB_same_phase_4)
        Me.Controls.Add(Me.CB_same_phase_3)
        Me.Controls.Add(Me.CB_same_phase_2)
        Me.Controls.Add(Me.CB_same_phase_1)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.NUD_Param_Lambda)
        Me.Controls.Add(Me.Lbl_Wave_Length)
        Me.Controls.Add(Me.Panel_Simulation_Param)
        Me.Controls.Add(Me.NUD_Cagliotti_V)
        Me.Controls.Add(Me.NUD_FWHM)
        Me.Controls.Add(Me.Label34)
        Me.Controls.Add(Me.NUD_Form_Fact)
        Me.Controls.Add(Me.NUD_Cagliotti_U)
        Me.Controls.Add(Me.NUD_Phase_Miller_max)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.NUD_Struct_Fac_Threshold)
        Me.Controls.Add(Me.Panel15)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.NumericUpDown1)
        Me.Controls.Add(Me.NumericUpDown2)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.FlowLayoutPanel2)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.NumericUpDown5)
        Me.Controls.Add(Me.NumericUpDown6)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.FlowLayoutPanel3)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.NumericUpDown7)
        Me.Controls.Add(Me.NumericUpDown8)
        Me.Controls.Add(Me.Label47)
        Me.Controls.Add(Me.FlowLayoutPanel4)
        Me.Controls.Add(Me.Label48)
        Me.Controls.Add(Me.NumericUpDown9)
        Me.Controls.Add(Me.NumericUpDown10)
        Me.Controls.Add(Me.Label49)
        Me.Controls.Add(Me.FlowLayoutPanel5)
        Me.Controls.Add(Me.Label50)
        Me.Controls.Add(Me.NumericUpDown11)
        Me.Controls.Add(Me.NumericUpDown12)
        Me.Controls.Add(Me.Label51)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.FlowLayoutPanel6)
        Me.Controls.Add(Me.Label52)
        Me.Controls.Add(Me.NumericUpDown13)
        Me.Controls.Add(Me.NumericUpDown14)
        Me.Controls.Add(Me.Label53)
        Me.Controls.Add(Me.FlowLayoutPanel7)
        Me.Controls.Add(Me.Label54)
        Me.Controls.Add(Me.NumericUpDown15)
        Me.Controls.Add(Me.NumericUpDown16)
        Me.Controls.Add(Me.Label55)
        Me.Controls.Add(Me.Label56)
        Me.Controls.Add(Me.CheckBox3)
        Me.Controls.Add(Me.FlowLayoutPanel8)
        Me.Controls.Add(Me.Label57)
        Me.Controls.Add(Me.NumericUpDown17)
        Me.Controls.Add(Me.NumericUpDown18)
        Me.Controls.Add(Me.Label58)
        Me.Controls.Add(Me.FlowLayoutPanel9)
        Me.Controls.Add(Me.Label59)
        Me.Controls.Add(Me.NumericUpDown19)
        Me.Controls.Add(Me.NumericUpDown20)
        Me.Controls.Add(Me.Label60)
        Me.Controls.Add(Me.FlowLayoutPanel10)
        Me.Controls.Add(Me.Label61)
        Me.Controls.Add(Me.NumericUpDown21)
        Me.Controls.Add(Me.NumericUpDown22)
        Me.Controls.Add(Me.Label62)
        Me.Controls.Add(Me.Label63)
        Me.Controls.Add(Me.Label64)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Panel_Plane_List)
        Me.Controls.Add(Me.DataGridView_Planes)
        Me.Controls.Add(Me.btn_calcul_plans)
        Me.DataGridView_Planes.Columns.Add(Me.DataGridViewTextBoxColumn1)
        Me.DataGridView_Planes.Columns.Add(Me.DataGridViewTextBoxColumn2)
        Me.DataGridView_Planes.Columns.Add(Me.DataGridViewTextBoxColumn3)
        Me.DataGridView_Planes.Columns.Add(Me.DataGridViewTextBoxColumn4)
        Me.Controls.Add(Me.CmB_Lambda)
        Me.Controls.Add(Me.Chart_prof)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.btn_color_planes)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Lbl_Lambda)
        Me.ContextMenuStrip_Diffracto.Items.Add(Me.ExportValuesToolStripMenuItem)
        Me.Controls.Add(Me.FlowLayoutPanel11)
        Me.Controls.Add(Me.Btn_menu_Phases)
        Me.Controls.Add(Me.Btn_menu_Options)
        Me.Controls.Add(Me.Tab_Control_Diffraction)
        Me.Tab_Control_Diffraction.TabPages.Add(Me.Tab_Phases)
        Me.Tab_Control_Diffraction.TabPages.Add(Me.Tab_Options)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.PictureBox_torvatro)
        Me.Controls.Add(Me.Panel68)
        Me.Controls.Add(Me.lbl_phase_ga)
        Me.Controls.Add(Me.lbl_phase_be)
        Me.Controls.Add(Me.lbl_phase_al)
        Me.Controls.Add(Me.lbl_phase_a)
        Me.Controls.Add(Me.lbl_phase_b)
        Me.Controls.Add(Me.lbl_phase_c)
        Me.Controls.Add(Me.lbl_phase_name)
        Me.Controls.Add(Me.lbl_GR_ponc2)
        Me.Controls.Add(Me.lbl_GR_ponc1)
        Me.Controls.Add(Me.lbl_motif)
        Me.Controls.Add(Me.lbl_source)
        Me.Controls.Add(Me.lbl_temperature)
        Me.Controls.Add(Me.lbl_system)
        Me.Controls.Add(Me.lbl_phase_spg)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.Label65)
        Me.Controls.Add(Me.Label306)
        Me.Controls.Add(Me.Label324)
        Me.Controls.Add(Me.Label307)
        Me.Controls.Add(Me.Label308)
        Me.Controls.Add(Me.Label309)
        Me.Controls.Add(Me.Label311)
        Me.Controls.Add(Me.Label310)
        Me.Controls.Add(Me.Panel16)
        Me.Controls.Add(Me.CB_show_label)
        Me.Controls.Add(Me.RB_Style2)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.lbl_0)
        Me.Controls.Add(Me.NUD_Da_1)
        Me.Controls.Add(Me.NUD_Dgamma_1)
        Me.Controls.Add(Me.NUD_Dbeta_1)
        Me.Controls.Add(Me.NUD_Dalpha_1)
        Me.Controls.Add(Me.NUD_Dc_1)
        Me.Controls.Add(Me.NUD_Db_1)
        Me.Controls.Add(Me.NUD_Dgamma_2)
        Me.Controls.Add(Me.NUD_Dbeta_2)
        Me.Controls.Add(Me.NUD_Dalpha_2)
        Me.Controls.Add(Me.NUD_Dc_2)
        Me.Controls.Add(Me.NUD_Db_2)
        Me.Controls.Add(Me.NUD_Da_2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.NUD_Dgamma_3)
        Me.Controls.Add(Me.NUD_Dbeta_3)
        Me.Controls.Add(Me.NUD_Dalpha_3)
        Me.Controls.Add(Me.NUD_Dc_3)
        Me.Controls.Add(Me.NUD_Db_3)
        Me.Controls.Add(Me.NUD_Da_3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.NUD_Dgamma_4)
        Me.Controls.Add(Me.NUD_Dbeta_4)
        Me.Controls.Add(Me.NUD_Dalpha_4)
        Me.Controls.Add(Me.NUD_Dc_4)
        Me.Controls.Add(Me.NUD_Db_4)
        Me.Controls.Add(Me.NUD_Da_4)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Panel81)
        Me.Controls.Add(Me.Label346)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Panel_Plane_List_Param)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.NUD_Phase_D_hkl_Limit)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Flow_prof_adv_ph_1)
        Me.Controls.Add(Me.Flow_prof_adv_ph_4)
        Me.Controls.Add(Me.Flow_prof_adv_ph_3)
        Me.Controls.Add(Me.Flow_prof_adv_ph_2)
        Me.Controls.Add(Me.NUD_D_SF_4)
        Me.Controls.Add(Me.NUD_D_SF_3)
        Me.Controls.Add(Me.NUD_D_SF_2)
        Me.Controls.Add(Me.NUD_D_SF_1)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel12)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.lbl_nbphase_adv)
        Me.Controls.Add(Me.CB_all_the_same_phase)
        Me.Controls.Add(Me.CB_same_phase_SF)
        Me.Controls.Add(Me.CB_same_phase_gamma)
        Me.Controls.Add(Me.CB_same_phase_beta)
        Me.Controls.Add(Me.CB_same_phase_alpha)
        Me.Controls.Add(Me.CB_same_phase_c)
        Me.Controls.Add(Me.RB_style1)
        Me.Controls.Add(Me.Panel_label_style)
        Me.Controls.Add(Me.btn_load_phase)
        Me.Controls.Add(Me.RB_Style3)
        Me.Name = "Phase_Plan_Param"
        Me.ResumeLayout(False)
    End Sub

End Class
