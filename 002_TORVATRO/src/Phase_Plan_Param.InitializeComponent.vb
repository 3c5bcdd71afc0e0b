' Every control declared for this form is created and named after its field; the controls the code
' uses are laid out in rows in the panels and tab pages they belong to, with the captions of the
' sibling windows (phases_test's phase details, ECCI_Diffraction_Condition's plane thresholds). The
' fitting boxes that X2_D_Param also has, which this form's code never reads, are together in Panel81,
' hidden.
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
        Dim place = Sub(c As Control, parent As Control, x As Integer, y As Integer, w As Integer, h As Integer, txt As String)
                        c.SetBounds(x, y, w, h)
                        If txt IsNot Nothing Then c.Text = txt
                        parent.Controls.Add(c)
                    End Sub
        Dim sombre As Color = Color.FromArgb(38, 46, 54)
        Me.BackColor = sombre
        Me.ForeColor = Color.DodgerBlue
        Me.Font = New Font("Candara", 9.75!)
        ' Window frame lines, as in the sibling windows.
        For Each p In {Me.Panel3, Me.Panel4, Me.Panel5, Me.Panel6}
            p.BackColor = Color.FromArgb(68, 76, 84)
            p.Size = New Size(1, 1)
            Me.Controls.Add(p)
        Next
        Me.Panel3.Dock = DockStyle.Bottom
        Me.Panel4.Dock = DockStyle.Right
        Me.Panel5.Dock = DockStyle.Left
        Me.Panel6.Dock = DockStyle.Top
        ' Label4 is the title bar the form is dragged by.
        place(Me.Label4, Me, 4, 2, 540, 24, "Diffraction Profiles")
        Me.Label4.Font = New Font("Segoe UI", 11.25!, FontStyle.Bold)
        ' Side menu: its buttons switch the tabs (Btn_menu_Phases_Click).
        place(Me.FlowLayoutPanel11, Me, 4, 30, 104, 680, Nothing)
        Me.FlowLayoutPanel11.FlowDirection = FlowDirection.TopDown
        place(Me.Btn_menu_Phases, Me.FlowLayoutPanel11, 0, 0, 98, 27, "Phases")
        place(Me.Btn_menu_Options, Me.FlowLayoutPanel11, 0, 0, 98, 27, "Options")
        For Each b In {Me.Btn_menu_Phases, Me.Btn_menu_Options}
            b.FlatStyle = FlatStyle.Flat
            b.ForeColor = Color.GhostWhite
        Next
        place(Me.Tab_Control_Diffraction, Me, 112, 30, 440, 680, Nothing)
        Me.Tab_Control_Diffraction.TabPages.Add(Me.Tab_Phases)
        Me.Tab_Control_Diffraction.TabPages.Add(Me.Tab_Options)
        Me.Tab_Phases.BackColor = sombre
        Me.Tab_Options.BackColor = sombre
        ' Phase details, as phases_test shows them.
        place(Me.Panel68, Me.Tab_Phases, 3, 3, 425, 190, Nothing)
        Me.Panel68.BackColor = Color.FromArgb(43, 51, 59)
        place(Me.Label324, Me.Panel68, 0, 0, 425, 20, "Phase Details")
        Me.Label324.Font = New Font("Segoe UI", 11.25!, FontStyle.Bold)
        place(Me.lbl_phase_name, Me.Panel68, 10, 24, 400, 20, Nothing)
        Me.lbl_phase_name.ForeColor = Color.GhostWhite
        Dim rangs = {({Me.Label311, Me.lbl_phase_a, Me.Label310, Me.lbl_phase_b, Me.Label309, Me.lbl_phase_c}),
                     ({Me.Label308, Me.lbl_phase_al, Me.Label307, Me.lbl_phase_be, Me.Label306, Me.lbl_phase_ga}),
                     ({Me.Label36, Me.lbl_temperature, Me.Label38, Me.lbl_system, Me.Label65, Me.lbl_phase_spg}),
                     ({Me.Label37, Me.lbl_motif, Me.Label35, Me.lbl_GR_ponc1, Me.Label30, Me.lbl_GR_ponc2})}
        Dim textes = {({"a:", "b:", "c:"}), ({"α:", "β:", "γ:"}), ({"Temp. [K]:", "System:", "Sp. Group:"}), ({"Motif:", "Pt Gr. 1:", "Pt Gr. 2:"})}
        For r = 0 To 3
            For k = 0 To 2
                place(rangs(r)(2 * k), Me.Panel68, 10 + 140 * k, 50 + 24 * r, 70, 20, textes(r)(k))
                place(rangs(r)(2 * k + 1), Me.Panel68, 80 + 140 * k, 50 + 24 * r, 68, 20, Nothing)
                rangs(r)(2 * k + 1).ForeColor = Color.GhostWhite
            Next
        Next
        place(Me.Label33, Me.Panel68, 10, 150, 70, 20, "Source:")
        place(Me.lbl_source, Me.Panel68, 80, 150, 335, 36, Nothing)
        Me.lbl_source.ForeColor = Color.GhostWhite
        place(Me.btn_load_phase, Me.Tab_Phases, 3, 198, 140, 27, "Choose Phase")
        ' Wave length and the limits of the plane list (Claque_dans_Phase).
        place(Me.Panel_Plane_List_Param, Me.Tab_Phases, 3, 230, 425, 84, Nothing)
        place(Me.Lbl_Wave_Length, Me.Panel_Plane_List_Param, 0, 5, 95, 20, "Lambda (nm):")
        place(Me.CmB_Lambda, Me.Panel_Plane_List_Param, 95, 2, 110, 21, Nothing)
        Me.CmB_Lambda.DropDownStyle = ComboBoxStyle.DropDownList
        place(Me.NUD_Param_Lambda, Me.Panel_Plane_List_Param, 210, 2, 90, 21, Nothing)
        Me.NUD_Param_Lambda.DecimalPlaces = 5
        Me.NUD_Param_Lambda.Increment = 0.001D
        Me.NUD_Param_Lambda.Maximum = 1000
        place(Me.Lbl_Lambda, Me.Panel_Plane_List_Param, 305, 5, 120, 20, Nothing)
        place(Me.Label40, Me.Panel_Plane_List_Param, 0, 32, 95, 20, "Max Indices:")
        place(Me.NUD_Phase_Miller_max, Me.Panel_Plane_List_Param, 95, 30, 60, 21, Nothing)
        Me.NUD_Phase_Miller_max.Minimum = 1
        Me.NUD_Phase_Miller_max.Value = 3
        place(Me.Label5, Me.Panel_Plane_List_Param, 165, 32, 135, 20, "dhkl threshold (nm):")
        place(Me.NUD_Phase_D_hkl_Limit, Me.Panel_Plane_List_Param, 305, 30, 80, 21, Nothing)
        Me.NUD_Phase_D_hkl_Limit.DecimalPlaces = 3
        Me.NUD_Phase_D_hkl_Limit.Increment = 0.01D
        place(Me.Label21, Me.Panel_Plane_List_Param, 0, 59, 160, 20, "Struct. Fact. threshold:")
        place(Me.NUD_Struct_Fac_Threshold, Me.Panel_Plane_List_Param, 165, 57, 80, 21, Nothing)
        Me.NUD_Struct_Fac_Threshold.DecimalPlaces = 3
        Me.NUD_Struct_Fac_Threshold.Increment = 0.01D
        Me.NUD_Struct_Fac_Threshold.Maximum = 0.99D
        Me.NUD_Struct_Fac_Threshold.Value = 0.05D
        place(Me.btn_calcul_plans, Me.Tab_Phases, 3, 318, 140, 27, "Calculate")
        ' The planes of the phase: hkl, d, structure factor and 2theta (Update_Plans' four cells).
        place(Me.Panel_Plane_List, Me.Tab_Phases, 3, 350, 425, 300, Nothing)
        place(Me.Label31, Me.Panel_Plane_List, 0, 0, 425, 20, "Planes")
        place(Me.DataGridView_Planes, Me.Panel_Plane_List, 0, 22, 425, 278, Nothing)
        Me.DataGridView_Planes.Columns.AddRange(Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4)
        Me.DataGridViewTextBoxColumn1.HeaderText = "hkl"
        Me.DataGridViewTextBoxColumn2.HeaderText = "d (nm)"
        Me.DataGridViewTextBoxColumn3.HeaderText = "Struct. Fact."
        Me.DataGridViewTextBoxColumn4.HeaderText = "2θ (°)"
        Me.DataGridView_Planes.AllowUserToAddRows = False
        Me.DataGridView_Planes.ReadOnly = True
        Me.DataGridView_Planes.RowHeadersVisible = False
        Me.DataGridView_Planes.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView_Planes.ForeColor = Color.Black
        ' Peak shape of Calcul_Profile: FWHM + V tan(theta) + U tan²(theta), exponent m.
        place(Me.Panel_Simulation_Param, Me.Tab_Options, 3, 3, 425, 84, Nothing)
        place(Me.Label34, Me.Panel_Simulation_Param, 0, 5, 95, 20, "FWHM (°):")
        place(Me.NUD_FWHM, Me.Panel_Simulation_Param, 95, 3, 80, 21, Nothing)
        place(Me.Label3, Me.Panel_Simulation_Param, 200, 5, 120, 20, "Shape factor m:")
        place(Me.NUD_Form_Fact, Me.Panel_Simulation_Param, 320, 3, 80, 21, Nothing)
        place(Me.Label6, Me.Panel_Simulation_Param, 0, 32, 95, 20, "Cagliotti U:")
        place(Me.NUD_Cagliotti_U, Me.Panel_Simulation_Param, 95, 30, 80, 21, Nothing)
        place(Me.Label12, Me.Panel_Simulation_Param, 200, 32, 120, 20, "Cagliotti V:")
        place(Me.NUD_Cagliotti_V, Me.Panel_Simulation_Param, 320, 30, 80, 21, Nothing)
        For Each n In {Me.NUD_FWHM, Me.NUD_Form_Fact, Me.NUD_Cagliotti_U, Me.NUD_Cagliotti_V}
            n.DecimalPlaces = 3
            n.Increment = 0.01D
            n.Minimum = -100
        Next
        ' The widths Claque_dans_les_NUD gives every family and the exponent the buttons set.
        Me.NUD_FWHM.Value = 0.7D
        Me.NUD_Form_Fact.Value = 2.1D
        ' Plane labels on the profile and their colour.
        place(Me.Panel16, Me.Tab_Options, 3, 92, 425, 84, Nothing)
        place(Me.CB_show_label, Me.Panel16, 0, 3, 120, 22, "Show labels")
        place(Me.Panel_label_style, Me.Panel16, 120, 0, 300, 28, Nothing)
        Me.Panel_label_style.Enabled = False
        place(Me.RB_style1, Me.Panel_label_style, 0, 3, 80, 22, "Style 1")
        place(Me.RB_Style2, Me.Panel_label_style, 90, 3, 80, 22, "Style 2")
        place(Me.RB_Style3, Me.Panel_label_style, 180, 3, 80, 22, "Style 3")
        Me.RB_style1.Checked = True
        place(Me.Label27, Me.Panel16, 0, 35, 95, 20, "Colour:")
        place(Me.btn_color_planes, Me.Panel16, 95, 33, 60, 22, Nothing)
        Me.btn_color_planes.FlatStyle = FlatStyle.Flat
        Me.btn_color_planes.BackColor = Color.DodgerBlue
        ' The simulated profile; its context menu exports the values.
        place(Me.Chart_prof, Me, 556, 30, 620, 680, Nothing)
        Me.Chart_prof.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Me.Chart_prof.BackColor = sombre
        Me.Chart_prof.ChartAreas(0).BackColor = sombre
        Me.Chart_prof.ContextMenuStrip = Me.ContextMenuStrip_Diffracto
        Me.ContextMenuStrip_Diffracto.Items.Add(Me.ExportValuesToolStripMenuItem)
        Me.ExportValuesToolStripMenuItem.Text = "Export Values"
        Me.SaveFileDialogue.DefaultExt = "csv"
        place(Me.Panel81, Me.Tab_Options, 3, 180, 425, 10, Nothing)
        Me.Panel81.Visible = False
        Me.Panel81.Controls.AddRange(New Control() {Me.Label1, Me.Label2, Me.Label7, Me.Label9, Me.Label10, Me.Label11, Me.Label14, Me.Label15, Me.Label16,
            Me.Label17, Me.Label18, Me.Label19, Me.Label20, Me.Label25, Me.Label26, Me.Label346, Me.lbl_0, Me.lbl_nbphase_adv, Me.PictureBox_torvatro,
            Me.Panel7, Me.Panel8, Me.Panel9, Me.Panel10, Me.Panel12, Me.Panel15, Me.Flow_prof_adv_ph_1, Me.Flow_prof_adv_ph_2, Me.Flow_prof_adv_ph_3, Me.Flow_prof_adv_ph_4,
            Me.NUD_Da_1, Me.NUD_Db_1, Me.NUD_Dc_1, Me.NUD_Dalpha_1, Me.NUD_Dbeta_1, Me.NUD_Dgamma_1, Me.NUD_D_SF_1,
            Me.NUD_Da_2, Me.NUD_Db_2, Me.NUD_Dc_2, Me.NUD_Dalpha_2, Me.NUD_Dbeta_2, Me.NUD_Dgamma_2, Me.NUD_D_SF_2,
            Me.NUD_Da_3, Me.NUD_Db_3, Me.NUD_Dc_3, Me.NUD_Dalpha_3, Me.NUD_Dbeta_3, Me.NUD_Dgamma_3, Me.NUD_D_SF_3,
            Me.NUD_Da_4, Me.NUD_Db_4, Me.NUD_Dc_4, Me.NUD_Dalpha_4, Me.NUD_Dbeta_4, Me.NUD_Dgamma_4, Me.NUD_D_SF_4,
            Me.CB_all_the_same_phase, Me.CB_same_phase_a, Me.CB_same_phase_b, Me.CB_same_phase_c, Me.CB_same_phase_alpha, Me.CB_same_phase_beta,
            Me.CB_same_phase_gamma, Me.CB_same_phase_SF, Me.CB_same_phase_1, Me.CB_same_phase_2, Me.CB_same_phase_3, Me.CB_same_phase_4})
        Me.Panel15.Controls.AddRange(New Control() {Me.Label23, Me.Label28, Me.Label29, Me.Label41, Me.Label42, Me.Label43, Me.Label44, Me.Label45, Me.Label46,
            Me.Label47, Me.Label48, Me.Label49, Me.Label50, Me.Label51, Me.Label52, Me.Label53, Me.Label54, Me.Label55, Me.Label56, Me.Label57, Me.Label58,
            Me.Label59, Me.Label60, Me.Label61, Me.Label62, Me.Label63, Me.Label64, Me.CheckBox1, Me.CheckBox2, Me.CheckBox3,
            Me.FlowLayoutPanel1, Me.FlowLayoutPanel2, Me.FlowLayoutPanel3, Me.FlowLayoutPanel4, Me.FlowLayoutPanel5, Me.FlowLayoutPanel6,
            Me.FlowLayoutPanel7, Me.FlowLayoutPanel8, Me.FlowLayoutPanel9, Me.FlowLayoutPanel10,
            Me.NumericUpDown1, Me.NumericUpDown2, Me.NumericUpDown5, Me.NumericUpDown6, Me.NumericUpDown7, Me.NumericUpDown8, Me.NumericUpDown9,
            Me.NumericUpDown10, Me.NumericUpDown11, Me.NumericUpDown12, Me.NumericUpDown13, Me.NumericUpDown14, Me.NumericUpDown15,
            Me.NumericUpDown16, Me.NumericUpDown17, Me.NumericUpDown18, Me.NumericUpDown19, Me.NumericUpDown20, Me.NumericUpDown21, Me.NumericUpDown22})
        Me.ClientSize = New Size(1180, 716)
        Me.Name = "Phase_Plan_Param"
        Me.Text = "Diffraction Profiles"
        Me.ResumeLayout(False)
    End Sub

End Class
