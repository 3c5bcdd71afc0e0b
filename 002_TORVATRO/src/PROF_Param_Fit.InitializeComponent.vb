' Every control declared for this form is created, named after its field and put in the form, row
' after row; the numeric boxes take the ranges of the fit settings Claque_dans_les_NUD shows (calls,
' tolerances, wave lengths).
Partial Public Class PROF_Param_Fit
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Panel5 = New Panel()
        Me.Panel5.Name = "Panel5"
        Me.Panel6 = New Panel()
        Me.Panel6.Name = "Panel6"
        Me.lbl_0 = New Label()
        Me.lbl_0.Name = "lbl_0"
        Me.NUD_Da_1 = New NumericUpDown()
        Me.NUD_Da_1.Name = "NUD_Da_1"
        Me.NUD_Dgamma_1 = New NumericUpDown()
        Me.NUD_Dgamma_1.Name = "NUD_Dgamma_1"
        Me.NUD_Dbeta_1 = New NumericUpDown()
        Me.NUD_Dbeta_1.Name = "NUD_Dbeta_1"
        Me.NUD_Dalpha_1 = New NumericUpDown()
        Me.NUD_Dalpha_1.Name = "NUD_Dalpha_1"
        Me.NUD_Dc_1 = New NumericUpDown()
        Me.NUD_Dc_1.Name = "NUD_Dc_1"
        Me.NUD_Db_1 = New NumericUpDown()
        Me.NUD_Db_1.Name = "NUD_Db_1"
        Me.NUD_Dgamma_2 = New NumericUpDown()
        Me.NUD_Dgamma_2.Name = "NUD_Dgamma_2"
        Me.NUD_Dbeta_2 = New NumericUpDown()
        Me.NUD_Dbeta_2.Name = "NUD_Dbeta_2"
        Me.NUD_Dalpha_2 = New NumericUpDown()
        Me.NUD_Dalpha_2.Name = "NUD_Dalpha_2"
        Me.NUD_Dc_2 = New NumericUpDown()
        Me.NUD_Dc_2.Name = "NUD_Dc_2"
        Me.NUD_Db_2 = New NumericUpDown()
        Me.NUD_Db_2.Name = "NUD_Db_2"
        Me.NUD_Da_2 = New NumericUpDown()
        Me.NUD_Da_2.Name = "NUD_Da_2"
        Me.Label1 = New Label()
        Me.Label1.Name = "Label1"
        Me.NUD_Dgamma_3 = New NumericUpDown()
        Me.NUD_Dgamma_3.Name = "NUD_Dgamma_3"
        Me.NUD_Dbeta_3 = New NumericUpDown()
        Me.NUD_Dbeta_3.Name = "NUD_Dbeta_3"
        Me.NUD_Dalpha_3 = New NumericUpDown()
        Me.NUD_Dalpha_3.Name = "NUD_Dalpha_3"
        Me.NUD_Dc_3 = New NumericUpDown()
        Me.NUD_Dc_3.Name = "NUD_Dc_3"
        Me.NUD_Db_3 = New NumericUpDown()
        Me.NUD_Db_3.Name = "NUD_Db_3"
        Me.NUD_Da_3 = New NumericUpDown()
        Me.NUD_Da_3.Name = "NUD_Da_3"
        Me.Label2 = New Label()
        Me.Label2.Name = "Label2"
        Me.NUD_Dgamma_4 = New NumericUpDown()
        Me.NUD_Dgamma_4.Name = "NUD_Dgamma_4"
        Me.NUD_Dbeta_4 = New NumericUpDown()
        Me.NUD_Dbeta_4.Name = "NUD_Dbeta_4"
        Me.NUD_Dalpha_4 = New NumericUpDown()
        Me.NUD_Dalpha_4.Name = "NUD_Dalpha_4"
        Me.NUD_Dc_4 = New NumericUpDown()
        Me.NUD_Dc_4.Name = "NUD_Dc_4"
        Me.NUD_Db_4 = New NumericUpDown()
        Me.NUD_Db_4.Name = "NUD_Db_4"
        Me.NUD_Da_4 = New NumericUpDown()
        Me.NUD_Da_4.Name = "NUD_Da_4"
        Me.Label4 = New Label()
        Me.Label4.Name = "Label4"
        Me.Panel81 = New Panel()
        Me.Panel81.Name = "Panel81"
        Me.Label346 = New Label()
        Me.Label346.Name = "Label346"
        Me.Label11 = New Label()
        Me.Label11.Name = "Label11"
        Me.Label10 = New Label()
        Me.Label10.Name = "Label10"
        Me.Label9 = New Label()
        Me.Label9.Name = "Label9"
        Me.Panel11 = New Panel()
        Me.Panel11.Name = "Panel11"
        Me.Btn_Save = New Button()
        Me.Btn_Save.Name = "Btn_Save"
        Me.Label5 = New Label()
        Me.Label5.Name = "Label5"
        Me.Label17 = New Label()
        Me.Label17.Name = "Label17"
        Me.Label16 = New Label()
        Me.Label16.Name = "Label16"
        Me.Label15 = New Label()
        Me.Label15.Name = "Label15"
        Me.Label19 = New Label()
        Me.Label19.Name = "Label19"
        Me.Label18 = New Label()
        Me.Label18.Name = "Label18"
        Me.Label14 = New Label()
        Me.Label14.Name = "Label14"
        Me.NUD_Precision = New NumericUpDown()
        Me.NUD_Precision.Name = "NUD_Precision"
        Me.Label23 = New Label()
        Me.Label23.Name = "Label23"
        Me.NUD_Nb_Big_Loops = New NumericUpDown()
        Me.NUD_Nb_Big_Loops.Name = "NUD_Nb_Big_Loops"
        Me.NUD_Nb_Loops = New NumericUpDown()
        Me.NUD_Nb_Loops.Name = "NUD_Nb_Loops"
        Me.NUD_Nb_calls = New NumericUpDown()
        Me.NUD_Nb_calls.Name = "NUD_Nb_calls"
        Me.Label22 = New Label()
        Me.Label22.Name = "Label22"
        Me.Label21 = New Label()
        Me.Label21.Name = "Label21"
        Me.Label20 = New Label()
        Me.Label20.Name = "Label20"
        Me.Flow_prof_adv_ph_1 = New FlowLayoutPanel()
        Me.Flow_prof_adv_ph_1.Name = "Flow_prof_adv_ph_1"
        Me.Flow_prof_adv_ph_4 = New FlowLayoutPanel()
        Me.Flow_prof_adv_ph_4.Name = "Flow_prof_adv_ph_4"
        Me.Flow_prof_adv_ph_3 = New FlowLayoutPanel()
        Me.Flow_prof_adv_ph_3.Name = "Flow_prof_adv_ph_3"
        Me.Flow_prof_adv_ph_2 = New FlowLayoutPanel()
        Me.Flow_prof_adv_ph_2.Name = "Flow_prof_adv_ph_2"
        Me.NUD_D_SF_4 = New NumericUpDown()
        Me.NUD_D_SF_4.Name = "NUD_D_SF_4"
        Me.NUD_D_SF_3 = New NumericUpDown()
        Me.NUD_D_SF_3.Name = "NUD_D_SF_3"
        Me.NUD_D_SF_2 = New NumericUpDown()
        Me.NUD_D_SF_2.Name = "NUD_D_SF_2"
        Me.NUD_D_SF_1 = New NumericUpDown()
        Me.NUD_D_SF_1.Name = "NUD_D_SF_1"
        Me.Panel7 = New Panel()
        Me.Panel7.Name = "Panel7"
        Me.Panel12 = New Panel()
        Me.Panel12.Name = "Panel12"
        Me.Label25 = New Label()
        Me.Label25.Name = "Label25"
        Me.Label26 = New Label()
        Me.Label26.Name = "Label26"
        Me.Panel10 = New Panel()
        Me.Panel10.Name = "Panel10"
        Me.Panel9 = New Panel()
        Me.Panel9.Name = "Panel9"
        Me.Panel8 = New Panel()
        Me.Panel8.Name = "Panel8"
        Me.lbl_nbphase_adv = New Label()
        Me.lbl_nbphase_adv.Name = "lbl_nbphase_adv"
        Me.Panel13 = New Panel()
        Me.Panel13.Name = "Panel13"
        Me.Label31 = New Label()
        Me.Label31.Name = "Label31"
        Me.Pan_9 = New FlowLayoutPanel()
        Me.Pan_9.Name = "Pan_9"
        Me.lbl_9 = New Label()
        Me.lbl_9.Name = "lbl_9"
        Me.NUD_Delta_Intens_9 = New NumericUpDown()
        Me.NUD_Delta_Intens_9.Name = "NUD_Delta_Intens_9"
        Me.NUD_Delta_FWHM_9 = New NumericUpDown()
        Me.NUD_Delta_FWHM_9.Name = "NUD_Delta_FWHM_9"
        Me.Pan_8 = New FlowLayoutPanel()
        Me.Pan_8.Name = "Pan_8"
        Me.lbl_8 = New Label()
        Me.lbl_8.Name = "lbl_8"
        Me.NUD_Delta_Intens_8 = New NumericUpDown()
        Me.NUD_Delta_Intens_8.Name = "NUD_Delta_Intens_8"
        Me.NUD_Delta_FWHM_8 = New NumericUpDown()
        Me.NUD_Delta_FWHM_8.Name = "NUD_Delta_FWHM_8"
        Me.Pan_7 = New FlowLayoutPanel()
        Me.Pan_7.Name = "Pan_7"
        Me.lbl_7 = New Label()
        Me.lbl_7.Name = "lbl_7"
        Me.NUD_Delta_Intens_7 = New NumericUpDown()
        Me.NUD_Delta_Intens_7.Name = "NUD_Delta_Intens_7"
        Me.NUD_Delta_FWHM_7 = New NumericUpDown()
        Me.NUD_Delta_FWHM_7.Name = "NUD_Delta_FWHM_7"
        Me.Pan_6 = New FlowLayoutPanel()
        Me.Pan_6.Name = "Pan_6"
        Me.lbl_6 = New Label()
        Me.lbl_6.Name = "lbl_6"
        Me.NUD_Delta_Intens_6 = New NumericUpDown()
        Me.NUD_Delta_Intens_6.Name = "NUD_Delta_Intens_6"
        Me.NUD_Delta_FWHM_6 = New NumericUpDown()
        Me.NUD_Delta_FWHM_6.Name = "NUD_Delta_FWHM_6"
        Me.Pan_5 = New FlowLayoutPanel()
        Me.Pan_5.Name = "Pan_5"
        Me.lbl_5 = New Label()
        Me.lbl_5.Name = "lbl_5"
        Me.NUD_Delta_Intens_5 = New NumericUpDown()
        Me.NUD_Delta_Intens_5.Name = "NUD_Delta_Intens_5"
        Me.NUD_Delta_FWHM_5 = New NumericUpDown()
        Me.NUD_Delta_FWHM_5.Name = "NUD_Delta_FWHM_5"
        Me.Pan_0 = New FlowLayoutPanel()
        Me.Pan_0.Name = "Pan_0"
        Me.Label27 = New Label()
        Me.Label27.Name = "Label27"
        Me.NUD_Delta_Intens_0 = New NumericUpDown()
        Me.NUD_Delta_Intens_0.Name = "NUD_Delta_Intens_0"
        Me.NUD_Delta_FWHM_0 = New NumericUpDown()
        Me.NUD_Delta_FWHM_0.Name = "NUD_Delta_FWHM_0"
        Me.Pan_4 = New FlowLayoutPanel()
        Me.Pan_4.Name = "Pan_4"
        Me.lbl_4 = New Label()
        Me.lbl_4.Name = "lbl_4"
        Me.NUD_Delta_Intens_4 = New NumericUpDown()
        Me.NUD_Delta_Intens_4.Name = "NUD_Delta_Intens_4"
        Me.NUD_Delta_FWHM_4 = New NumericUpDown()
        Me.NUD_Delta_FWHM_4.Name = "NUD_Delta_FWHM_4"
        Me.Pan_3 = New FlowLayoutPanel()
        Me.Pan_3.Name = "Pan_3"
        Me.lbl_3 = New Label()
        Me.lbl_3.Name = "lbl_3"
        Me.NUD_Delta_Intens_3 = New NumericUpDown()
        Me.NUD_Delta_Intens_3.Name = "NUD_Delta_Intens_3"
        Me.NUD_Delta_FWHM_3 = New NumericUpDown()
        Me.NUD_Delta_FWHM_3.Name = "NUD_Delta_FWHM_3"
        Me.Pan_2 = New FlowLayoutPanel()
        Me.Pan_2.Name = "Pan_2"
        Me.lbl_2 = New Label()
        Me.lbl_2.Name = "lbl_2"
        Me.NUD_Delta_Intens_2 = New NumericUpDown()
        Me.NUD_Delta_Intens_2.Name = "NUD_Delta_Intens_2"
        Me.NUD_Delta_FWHM_2 = New NumericUpDown()
        Me.NUD_Delta_FWHM_2.Name = "NUD_Delta_FWHM_2"
        Me.Pan_1 = New FlowLayoutPanel()
        Me.Pan_1.Name = "Pan_1"
        Me.lbl_1 = New Label()
        Me.lbl_1.Name = "lbl_1"
        Me.NUD_Delta_Intens_1 = New NumericUpDown()
        Me.NUD_Delta_Intens_1.Name = "NUD_Delta_Intens_1"
        Me.NUD_Delta_FWHM_1 = New NumericUpDown()
        Me.NUD_Delta_FWHM_1.Name = "NUD_Delta_FWHM_1"
        Me.lbl_prof_adv_peaks = New Label()
        Me.lbl_prof_adv_peaks.Name = "lbl_prof_adv_peaks"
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
        Me.Label7 = New Label()
        Me.Label7.Name = "Label7"
        Me.Label6 = New Label()
        Me.Label6.Name = "Label6"
        Me.CB_same_peak_DFWHM = New CheckBox()
        Me.CB_same_peak_DFWHM.Name = "CB_same_peak_DFWHM"
        Me.CB_same_peak_Dintens = New CheckBox()
        Me.CB_same_peak_Dintens.Name = "CB_same_peak_Dintens"
        Me.CB_all_the_same_peak = New CheckBox()
        Me.CB_all_the_same_peak.Name = "CB_all_the_same_peak"
        Me.Label12 = New Label()
        Me.Label12.Name = "Label12"
        Me.Label8 = New Label()
        Me.Label8.Name = "Label8"
        Me.Lbl_le_scan_marque = New Label()
        Me.Lbl_le_scan_marque.Name = "Lbl_le_scan_marque"
        Me.Label36 = New Label()
        Me.Label36.Name = "Label36"
        Me.Lbl_hkl_9 = New Label()
        Me.Lbl_hkl_9.Name = "Lbl_hkl_9"
        Me.Lbl_hkl_8 = New Label()
        Me.Lbl_hkl_8.Name = "Lbl_hkl_8"
        Me.Lbl_hkl_7 = New Label()
        Me.Lbl_hkl_7.Name = "Lbl_hkl_7"
        Me.Lbl_hkl_6 = New Label()
        Me.Lbl_hkl_6.Name = "Lbl_hkl_6"
        Me.Lbl_hkl_5 = New Label()
        Me.Lbl_hkl_5.Name = "Lbl_hkl_5"
        Me.Lbl_hkl_0 = New Label()
        Me.Lbl_hkl_0.Name = "Lbl_hkl_0"
        Me.Lbl_hkl_4 = New Label()
        Me.Lbl_hkl_4.Name = "Lbl_hkl_4"
        Me.Lbl_hkl_3 = New Label()
        Me.Lbl_hkl_3.Name = "Lbl_hkl_3"
        Me.Lbl_hkl_2 = New Label()
        Me.Lbl_hkl_2.Name = "Lbl_hkl_2"
        Me.Lbl_hkl_1 = New Label()
        Me.Lbl_hkl_1.Name = "Lbl_hkl_1"
        Me.Label13 = New Label()
        Me.Label13.Name = "Label13"
        Me.NUD_Param_Lambda = New NumericUpDown()
        Me.NUD_Param_Lambda.Name = "NUD_Param_Lambda"
        Me.Label32 = New Label()
        Me.Label32.Name = "Label32"
        Me.Label30 = New Label()
        Me.Label30.Name = "Label30"
        Me.Label29 = New Label()
        Me.Label29.Name = "Label29"
        Me.Label24 = New Label()
        Me.Label24.Name = "Label24"
        Me.Label28 = New Label()
        Me.Label28.Name = "Label28"
        Me.NUD_Param_Long_Onde_Ratio = New NumericUpDown()
        Me.NUD_Param_Long_Onde_Ratio.Name = "NUD_Param_Long_Onde_Ratio"
        Me.NUD_Param_Long_Onde_K2 = New NumericUpDown()
        Me.NUD_Param_Long_Onde_K2.Name = "NUD_Param_Long_Onde_K2"
        Me.NUD_Param_Long_Onde_K1 = New NumericUpDown()
        Me.NUD_Param_Long_Onde_K1.Name = "NUD_Param_Long_Onde_K1"
        Me.Panel14 = New Panel()
        Me.Panel14.Name = "Panel14"
        Me.Label33 = New Label()
        Me.Label33.Name = "Label33"
        Me.Label34 = New Label()
        Me.Label34.Name = "Label34"
        Me.Label35 = New Label()
        Me.Label35.Name = "Label35"
        Me.Label37 = New Label()
        Me.Label37.Name = "Label37"
        Me.FlowLayoutPanel1 = New FlowLayoutPanel()
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.Label38 = New Label()
        Me.Label38.Name = "Label38"
        Me.NumericUpDown1 = New NumericUpDown()
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown2 = New NumericUpDown()
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.Label39 = New Label()
        Me.Label39.Name = "Label39"
        Me.FlowLayoutPanel2 = New FlowLayoutPanel()
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.Label40 = New Label()
        Me.Label40.Name = "Label40"
        Me.NumericUpDown3 = New NumericUpDown()
        Me.NumericUpDown3.Name = "NumericUpDown3"
        Me.NumericUpDown4 = New NumericUpDown()
        Me.NumericUpDown4.Name = "NumericUpDown4"
        Me.Label41 = New Label()
        Me.Label41.Name = "Label41"
        Me.FlowLayoutPanel3 = New FlowLayoutPanel()
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.Label42 = New Label()
        Me.Label42.Name = "Label42"
        Me.NumericUpDown5 = New NumericUpDown()
        Me.NumericUpDown5.Name = "NumericUpDown5"
        Me.NumericUpDown6 = New NumericUpDown()
        Me.NumericUpDown6.Name = "NumericUpDown6"
        Me.Label43 = New Label()
        Me.Label43.Name = "Label43"
        Me.FlowLayoutPanel4 = New FlowLayoutPanel()
        Me.FlowLayoutPanel4.Name = "FlowLayoutPanel4"
        Me.Label44 = New Label()
        Me.Label44.Name = "Label44"
        Me.NumericUpDown7 = New NumericUpDown()
        Me.NumericUpDown7.Name = "NumericUpDown7"
        Me.NumericUpDown8 = New NumericUpDown()
        Me.NumericUpDown8.Name = "NumericUpDown8"
        Me.Label45 = New Label()
        Me.Label45.Name = "Label45"
        Me.FlowLayoutPanel5 = New FlowLayoutPanel()
        Me.FlowLayoutPanel5.Name = "FlowLayoutPanel5"
        Me.Label46 = New Label()
        Me.Label46.Name = "Label46"
        Me.NumericUpDown9 = New NumericUpDown()
        Me.NumericUpDown9.Name = "NumericUpDown9"
        Me.NumericUpDown10 = New NumericUpDown()
        Me.NumericUpDown10.Name = "NumericUpDown10"
        Me.Label47 = New Label()
        Me.Label47.Name = "Label47"
        Me.CheckBox1 = New CheckBox()
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox2 = New CheckBox()
        Me.CheckBox2.Name = "CheckBox2"
        Me.FlowLayoutPanel6 = New FlowLayoutPanel()
        Me.FlowLayoutPanel6.Name = "FlowLayoutPanel6"
        Me.Label48 = New Label()
        Me.Label48.Name = "Label48"
        Me.NumericUpDown11 = New NumericUpDown()
        Me.NumericUpDown11.Name = "NumericUpDown11"
        Me.NumericUpDown12 = New NumericUpDown()
        Me.NumericUpDown12.Name = "NumericUpDown12"
        Me.Label49 = New Label()
        Me.Label49.Name = "Label49"
        Me.FlowLayoutPanel7 = New FlowLayoutPanel()
        Me.FlowLayoutPanel7.Name = "FlowLayoutPanel7"
        Me.Label50 = New Label()
        Me.Label50.Name = "Label50"
        Me.NumericUpDown13 = New NumericUpDown()
        Me.NumericUpDown13.Name = "NumericUpDown13"
        Me.NumericUpDown14 = New NumericUpDown()
        Me.NumericUpDown14.Name = "NumericUpDown14"
        Me.Label51 = New Label()
        Me.Label51.Name = "Label51"
        Me.Label52 = New Label()
        Me.Label52.Name = "Label52"
        Me.CheckBox3 = New CheckBox()
        Me.CheckBox3.Name = "CheckBox3"
        Me.FlowLayoutPanel8 = New FlowLayoutPanel()
        Me.FlowLayoutPanel8.Name = "FlowLayoutPanel8"
        Me.Label53 = New Label()
        Me.Label53.Name = "Label53"
        Me.NumericUpDown15 = New NumericUpDown()
        Me.NumericUpDown15.Name = "NumericUpDown15"
        Me.NumericUpDown16 = New NumericUpDown()
        Me.NumericUpDown16.Name = "NumericUpDown16"
        Me.Label54 = New Label()
        Me.Label54.Name = "Label54"
        Me.FlowLayoutPanel9 = New FlowLayoutPanel()
        Me.FlowLayoutPanel9.Name = "FlowLayoutPanel9"
        Me.Label55 = New Label()
        Me.Label55.Name = "Label55"
        Me.NumericUpDown17 = New NumericUpDown()
        Me.NumericUpDown17.Name = "NumericUpDown17"
        Me.NumericUpDown18 = New NumericUpDown()
        Me.NumericUpDown18.Name = "NumericUpDown18"
        Me.Label56 = New Label()
        Me.Label56.Name = "Label56"
        Me.FlowLayoutPanel10 = New FlowLayoutPanel()
        Me.FlowLayoutPanel10.Name = "FlowLayoutPanel10"
        Me.Label57 = New Label()
        Me.Label57.Name = "Label57"
        Me.NumericUpDown19 = New NumericUpDown()
        Me.NumericUpDown19.Name = "NumericUpDown19"
        Me.NumericUpDown20 = New NumericUpDown()
        Me.NumericUpDown20.Name = "NumericUpDown20"
        Me.Label58 = New Label()
        Me.Label58.Name = "Label58"
        Me.Label59 = New Label()
        Me.Label59.Name = "Label59"
        Me.Label60 = New Label()
        Me.Label60.Name = "Label60"
        Me.CB_use_old_fit_routine = New CheckBox()
        Me.CB_use_old_fit_routine.Name = "CB_use_old_fit_routine"
        Me.NUD_Da_1.Maximum = 1000
        Me.NUD_Da_1.DecimalPlaces = 3
        Me.NUD_Dgamma_1.Maximum = 1000
        Me.NUD_Dgamma_1.DecimalPlaces = 3
        Me.NUD_Dbeta_1.Maximum = 1000
        Me.NUD_Dbeta_1.DecimalPlaces = 3
        Me.NUD_Dalpha_1.Maximum = 1000
        Me.NUD_Dalpha_1.DecimalPlaces = 3
        Me.NUD_Dc_1.Maximum = 1000
        Me.NUD_Dc_1.DecimalPlaces = 3
        Me.NUD_Db_1.Maximum = 1000
        Me.NUD_Db_1.DecimalPlaces = 3
        Me.NUD_Dgamma_2.Maximum = 1000
        Me.NUD_Dgamma_2.DecimalPlaces = 3
        Me.NUD_Dbeta_2.Maximum = 1000
        Me.NUD_Dbeta_2.DecimalPlaces = 3
        Me.NUD_Dalpha_2.Maximum = 1000
        Me.NUD_Dalpha_2.DecimalPlaces = 3
        Me.NUD_Dc_2.Maximum = 1000
        Me.NUD_Dc_2.DecimalPlaces = 3
        Me.NUD_Db_2.Maximum = 1000
        Me.NUD_Db_2.DecimalPlaces = 3
        Me.NUD_Da_2.Maximum = 1000
        Me.NUD_Da_2.DecimalPlaces = 3
        Me.NUD_Dgamma_3.Maximum = 1000
        Me.NUD_Dgamma_3.DecimalPlaces = 3
        Me.NUD_Dbeta_3.Maximum = 1000
        Me.NUD_Dbeta_3.DecimalPlaces = 3
        Me.NUD_Dalpha_3.Maximum = 1000
        Me.NUD_Dalpha_3.DecimalPlaces = 3
        Me.NUD_Dc_3.Maximum = 1000
        Me.NUD_Dc_3.DecimalPlaces = 3
        Me.NUD_Db_3.Maximum = 1000
        Me.NUD_Db_3.DecimalPlaces = 3
        Me.NUD_Da_3.Maximum = 1000
        Me.NUD_Da_3.DecimalPlaces = 3
        Me.NUD_Dgamma_4.Maximum = 1000
        Me.NUD_Dgamma_4.DecimalPlaces = 3
        Me.NUD_Dbeta_4.Maximum = 1000
        Me.NUD_Dbeta_4.DecimalPlaces = 3
        Me.NUD_Dalpha_4.Maximum = 1000
        Me.NUD_Dalpha_4.DecimalPlaces = 3
        Me.NUD_Dc_4.Maximum = 1000
        Me.NUD_Dc_4.DecimalPlaces = 3
        Me.NUD_Db_4.Maximum = 1000
        Me.NUD_Db_4.DecimalPlaces = 3
        Me.NUD_Da_4.Maximum = 1000
        Me.NUD_Da_4.DecimalPlaces = 3
        Me.NUD_Precision.DecimalPlaces = 6
        Me.NUD_Precision.Increment = 0.00001D
        Me.NUD_Nb_Big_Loops.Maximum = 1000000
        Me.NUD_Nb_Loops.Maximum = 1000000
        Me.NUD_Nb_calls.Maximum = 1000000
        Me.NUD_D_SF_4.Maximum = 1000
        Me.NUD_D_SF_4.DecimalPlaces = 3
        Me.NUD_D_SF_3.Maximum = 1000
        Me.NUD_D_SF_3.DecimalPlaces = 3
        Me.NUD_D_SF_2.Maximum = 1000
        Me.NUD_D_SF_2.DecimalPlaces = 3
        Me.NUD_D_SF_1.Maximum = 1000
        Me.NUD_D_SF_1.DecimalPlaces = 3
        Me.NUD_Delta_Intens_9.Maximum = 1000
        Me.NUD_Delta_Intens_9.DecimalPlaces = 3
        Me.NUD_Delta_FWHM_9.Maximum = 1000
        Me.NUD_Delta_FWHM_9.DecimalPlaces = 3
        Me.NUD_Delta_Intens_8.Maximum = 1000
        Me.NUD_Delta_Intens_8.DecimalPlaces = 3
        Me.NUD_Delta_FWHM_8.Maximum = 1000
        Me.NUD_Delta_FWHM_8.DecimalPlaces = 3
        Me.NUD_Delta_Intens_7.Maximum = 1000
        Me.NUD_Delta_Intens_7.DecimalPlaces = 3
        Me.NUD_Delta_FWHM_7.Maximum = 1000
        Me.NUD_Delta_FWHM_7.DecimalPlaces = 3
        Me.NUD_Delta_Intens_6.Maximum = 1000
        Me.NUD_Delta_Intens_6.DecimalPlaces = 3
        Me.NUD_Delta_FWHM_6.Maximum = 1000
        Me.NUD_Delta_FWHM_6.DecimalPlaces = 3
        Me.NUD_Delta_Intens_5.Maximum = 1000
        Me.NUD_Delta_Intens_5.DecimalPlaces = 3
        Me.NUD_Delta_FWHM_5.Maximum = 1000
        Me.NUD_Delta_FWHM_5.DecimalPlaces = 3
        Me.NUD_Delta_Intens_0.Maximum = 1000
        Me.NUD_Delta_Intens_0.DecimalPlaces = 3
        Me.NUD_Delta_FWHM_0.Maximum = 1000
        Me.NUD_Delta_FWHM_0.DecimalPlaces = 3
        Me.NUD_Delta_Intens_4.Maximum = 1000
        Me.NUD_Delta_Intens_4.DecimalPlaces = 3
        Me.NUD_Delta_FWHM_4.Maximum = 1000
        Me.NUD_Delta_FWHM_4.DecimalPlaces = 3
        Me.NUD_Delta_Intens_3.Maximum = 1000
        Me.NUD_Delta_Intens_3.DecimalPlaces = 3
        Me.NUD_Delta_FWHM_3.Maximum = 1000
        Me.NUD_Delta_FWHM_3.DecimalPlaces = 3
        Me.NUD_Delta_Intens_2.Maximum = 1000
        Me.NUD_Delta_Intens_2.DecimalPlaces = 3
        Me.NUD_Delta_FWHM_2.Maximum = 1000
        Me.NUD_Delta_FWHM_2.DecimalPlaces = 3
        Me.NUD_Delta_Intens_1.Maximum = 1000
        Me.NUD_Delta_Intens_1.DecimalPlaces = 3
        Me.NUD_Delta_FWHM_1.Maximum = 1000
        Me.NUD_Delta_FWHM_1.DecimalPlaces = 3
        Me.NUD_Param_Lambda.DecimalPlaces = 6
        Me.NUD_Param_Long_Onde_Ratio.DecimalPlaces = 6
        Me.NUD_Param_Long_Onde_K2.DecimalPlaces = 6
        Me.NUD_Param_Long_Onde_K1.DecimalPlaces = 6
        Me.NumericUpDown1.Maximum = 1000
        Me.NumericUpDown1.DecimalPlaces = 3
        Me.NumericUpDown2.Maximum = 1000
        Me.NumericUpDown2.DecimalPlaces = 3
        Me.NumericUpDown3.Maximum = 1000
        Me.NumericUpDown3.DecimalPlaces = 3
        Me.NumericUpDown4.Maximum = 1000
        Me.NumericUpDown4.DecimalPlaces = 3
        Me.NumericUpDown5.Maximum = 1000
        Me.NumericUpDown5.DecimalPlaces = 3
        Me.NumericUpDown6.Maximum = 1000
        Me.NumericUpDown6.DecimalPlaces = 3
        Me.NumericUpDown7.Maximum = 1000
        Me.NumericUpDown7.DecimalPlaces = 3
        Me.NumericUpDown8.Maximum = 1000
        Me.NumericUpDown8.DecimalPlaces = 3
        Me.NumericUpDown9.Maximum = 1000
        Me.NumericUpDown9.DecimalPlaces = 3
        Me.NumericUpDown10.Maximum = 1000
        Me.NumericUpDown10.DecimalPlaces = 3
        Me.NumericUpDown11.Maximum = 1000
        Me.NumericUpDown11.DecimalPlaces = 3
        Me.NumericUpDown12.Maximum = 1000
        Me.NumericUpDown12.DecimalPlaces = 3
        Me.NumericUpDown13.Maximum = 1000
        Me.NumericUpDown13.DecimalPlaces = 3
        Me.NumericUpDown14.Maximum = 1000
        Me.NumericUpDown14.DecimalPlaces = 3
        Me.NumericUpDown15.Maximum = 1000
        Me.NumericUpDown15.DecimalPlaces = 3
        Me.NumericUpDown16.Maximum = 1000
        Me.NumericUpDown16.DecimalPlaces = 3
        Me.NumericUpDown17.Maximum = 1000
        Me.NumericUpDown17.DecimalPlaces = 3
        Me.NumericUpDown18.Maximum = 1000
        Me.NumericUpDown18.DecimalPlaces = 3
        Me.NumericUpDown19.Maximum = 1000
        Me.NumericUpDown19.DecimalPlaces = 3
        Me.NumericUpDown20.Maximum = 1000
        Me.NumericUpDown20.DecimalPlaces = 3
        Me.Controls.AddRange(New Control() {
            Me.Panel5,
            Me.Panel6,
            Me.lbl_0,
            Me.NUD_Da_1,
            Me.NUD_Dgamma_1,
            Me.NUD_Dbeta_1,
            Me.NUD_Dalpha_1,
            Me.NUD_Dc_1,
            Me.NUD_Db_1,
            Me.NUD_Dgamma_2,
            Me.NUD_Dbeta_2,
            Me.NUD_Dalpha_2,
            Me.NUD_Dc_2,
            Me.NUD_Db_2,
            Me.NUD_Da_2,
            Me.Label1,
            Me.NUD_Dgamma_3,
            Me.NUD_Dbeta_3,
            Me.NUD_Dalpha_3,
            Me.NUD_Dc_3,
            Me.NUD_Db_3,
            Me.NUD_Da_3,
            Me.Label2,
            Me.NUD_Dgamma_4,
            Me.NUD_Dbeta_4,
            Me.NUD_Dalpha_4,
            Me.NUD_Dc_4,
            Me.NUD_Db_4,
            Me.NUD_Da_4,
            Me.Label4,
            Me.Panel81,
            Me.Label346,
            Me.Label11,
            Me.Label10,
            Me.Label9,
            Me.Panel11,
            Me.Btn_Save,
            Me.Label5,
            Me.Label17,
            Me.Label16,
            Me.Label15,
            Me.Label19,
            Me.Label18,
            Me.Label14,
            Me.NUD_Precision,
            Me.Label23,
            Me.NUD_Nb_Big_Loops,
            Me.NUD_Nb_Loops,
            Me.NUD_Nb_calls,
            Me.Label22,
            Me.Label21,
            Me.Label20,
            Me.Flow_prof_adv_ph_1,
            Me.Flow_prof_adv_ph_4,
            Me.Flow_prof_adv_ph_3,
            Me.Flow_prof_adv_ph_2,
            Me.NUD_D_SF_4,
            Me.NUD_D_SF_3,
            Me.NUD_D_SF_2,
            Me.NUD_D_SF_1,
            Me.Panel7,
            Me.Panel12,
            Me.Label25,
            Me.Label26,
            Me.Panel10,
            Me.Panel9,
            Me.Panel8,
            Me.lbl_nbphase_adv,
            Me.Panel13,
            Me.Label31,
            Me.Pan_9,
            Me.lbl_9,
            Me.NUD_Delta_Intens_9,
            Me.NUD_Delta_FWHM_9,
            Me.Pan_8,
            Me.lbl_8,
            Me.NUD_Delta_Intens_8,
            Me.NUD_Delta_FWHM_8,
            Me.Pan_7,
            Me.lbl_7,
            Me.NUD_Delta_Intens_7,
            Me.NUD_Delta_FWHM_7,
            Me.Pan_6,
            Me.lbl_6,
            Me.NUD_Delta_Intens_6,
            Me.NUD_Delta_FWHM_6,
            Me.Pan_5,
            Me.lbl_5,
            Me.NUD_Delta_Intens_5,
            Me.NUD_Delta_FWHM_5,
            Me.Pan_0,
            Me.Label27,
            Me.NUD_Delta_Intens_0,
            Me.NUD_Delta_FWHM_0,
            Me.Pan_4,
            Me.lbl_4,
            Me.NUD_Delta_Intens_4,
            Me.NUD_Delta_FWHM_4,
            Me.Pan_3,
            Me.lbl_3,
            Me.NUD_Delta_Intens_3,
            Me.NUD_Delta_FWHM_3,
            Me.Pan_2,
            Me.lbl_2,
            Me.NUD_Delta_Intens_2,
            Me.NUD_Delta_FWHM_2,
            Me.Pan_1,
            Me.lbl_1,
            Me.NUD_Delta_Intens_1,
            Me.NUD_Delta_FWHM_1,
            Me.lbl_prof_adv_peaks,
            Me.CB_all_the_same_phase,
            Me.CB_same_phase_SF,
            Me.CB_same_phase_gamma,
            Me.CB_same_phase_beta,
            Me.CB_same_phase_alpha,
            Me.CB_same_phase_c,
            Me.CB_same_phase_b,
            Me.CB_same_phase_a,
            Me.CB_same_phase_4,
            Me.CB_same_phase_3,
            Me.CB_same_phase_2,
            Me.CB_same_phase_1,
            Me.Label7,
            Me.Label6,
            Me.CB_same_peak_DFWHM,
            Me.CB_same_peak_Dintens,
            Me.CB_all_the_same_peak,
            Me.Label12,
            Me.Label8,
            Me.Lbl_le_scan_marque,
            Me.Label36,
            Me.Lbl_hkl_9,
            Me.Lbl_hkl_8,
            Me.Lbl_hkl_7,
            Me.Lbl_hkl_6,
            Me.Lbl_hkl_5,
            Me.Lbl_hkl_0,
            Me.Lbl_hkl_4,
            Me.Lbl_hkl_3,
            Me.Lbl_hkl_2,
            Me.Lbl_hkl_1,
            Me.Label13,
            Me.NUD_Param_Lambda,
            Me.Label32,
            Me.Label30,
            Me.Label29,
            Me.Label24,
            Me.Label28,
            Me.NUD_Param_Long_Onde_Ratio,
            Me.NUD_Param_Long_Onde_K2,
            Me.NUD_Param_Long_Onde_K1,
            Me.Panel14,
            Me.Label33,
            Me.Label34,
            Me.Label35,
            Me.Label37,
            Me.FlowLayoutPanel1,
            Me.Label38,
            Me.NumericUpDown1,
            Me.NumericUpDown2,
            Me.Label39,
            Me.FlowLayoutPanel2,
            Me.Label40,
            Me.NumericUpDown3,
            Me.NumericUpDown4,
            Me.Label41,
            Me.FlowLayoutPanel3,
            Me.Label42,
            Me.NumericUpDown5,
            Me.NumericUpDown6,
            Me.Label43,
            Me.FlowLayoutPanel4,
            Me.Label44,
            Me.NumericUpDown7,
            Me.NumericUpDown8,
            Me.Label45,
            Me.FlowLayoutPanel5,
            Me.Label46,
            Me.NumericUpDown9,
            Me.NumericUpDown10,
            Me.Label47,
            Me.CheckBox1,
            Me.CheckBox2,
            Me.FlowLayoutPanel6,
            Me.Label48,
            Me.NumericUpDown11,
            Me.NumericUpDown12,
            Me.Label49,
            Me.FlowLayoutPanel7,
            Me.Label50,
            Me.NumericUpDown13,
            Me.NumericUpDown14,
            Me.Label51,
            Me.Label52,
            Me.CheckBox3,
            Me.FlowLayoutPanel8,
            Me.Label53,
            Me.NumericUpDown15,
            Me.NumericUpDown16,
            Me.Label54,
            Me.FlowLayoutPanel9,
            Me.Label55,
            Me.NumericUpDown17,
            Me.NumericUpDown18,
            Me.Label56,
            Me.FlowLayoutPanel10,
            Me.Label57,
            Me.NumericUpDown19,
            Me.NumericUpDown20,
            Me.Label58,
            Me.Label59,
            Me.Label60,
            Me.CB_use_old_fit_routine})
        Dim x, y As Integer
        For Each c As Control In Me.Controls
            If TypeOf c Is Panel Then c.Size = New System.Drawing.Size(4, 4)
            If TypeOf c Is Label Then c.AutoSize = True
            If x + c.Width > 1000 Then x = 0 : y += 28
            c.Location = New System.Drawing.Point(x, y)
            x += c.Width + 4
        Next
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(1000, 700)
        Me.Name = "PROF_Param_Fit"
        Me.Text = "PROF_Param_Fit"
    End Sub

End Class
