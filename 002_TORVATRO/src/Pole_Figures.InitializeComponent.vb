' The designer layout of this form is not in the sources: every control declared for it is created,
' named after its field and put in the form (tab pages in the first tab control, tool-strip items in
' the first tool strip, menu items in the first context menu, grid columns in the first grid).
Partial Public Class Pole_Figures
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.Btn_Isoline_Color_5 = New Button()
        Me.Btn_Isoline_Color_5.Name = "Btn_Isoline_Color_5"
        Me.Label22 = New Label()
        Me.Label22.Name = "Label22"
        Me.Label28 = New Label()
        Me.Label28.Name = "Label28"
        Me.Btn_Isoline_Color_3 = New Button()
        Me.Btn_Isoline_Color_3.Name = "Btn_Isoline_Color_3"
        Me.TB_Isoline_Level_4 = New TextBox()
        Me.TB_Isoline_Level_4.Name = "TB_Isoline_Level_4"
        Me.NUD_maxlevel = New NumericUpDown()
        Me.NUD_maxlevel.Name = "NUD_maxlevel"
        Me.NUD_minlevel = New NumericUpDown()
        Me.NUD_minlevel.Name = "NUD_minlevel"
        Me.NUD_Increment = New NumericUpDown()
        Me.NUD_Increment.Name = "NUD_Increment"
        Me.Label13 = New Label()
        Me.Label13.Name = "Label13"
        Me.NUD_LineThick = New NumericUpDown()
        Me.NUD_LineThick.Name = "NUD_LineThick"
        Me.Label44 = New Label()
        Me.Label44.Name = "Label44"
        Me.Label11 = New Label()
        Me.Label11.Name = "Label11"
        Me.Label10 = New Label()
        Me.Label10.Name = "Label10"
        Me.Label12 = New Label()
        Me.Label12.Name = "Label12"
        Me.Label43 = New Label()
        Me.Label43.Name = "Label43"
        Me.CB_evol_Textures = New ComboBox()
        Me.CB_evol_Textures.Name = "CB_evol_Textures"
        Me.CB_evol_Textures.Items.AddRange(New Object() {"Linear", "Sqrt(2)", "Sqrt(3)", "Fixed"})
        Me.Btn_ADPlevel = New Button()
        Me.Btn_ADPlevel.Name = "Btn_ADPlevel"
        Me.CB_ShowCompo_Only = New CheckBox()
        Me.CB_ShowCompo_Only.Name = "CB_ShowCompo_Only"
        Me.RB_symbol = New RadioButton()
        Me.RB_symbol.Name = "RB_symbol"
        Me.RB_letter = New RadioButton()
        Me.RB_letter.Name = "RB_letter"
        Me.RB_Points = New RadioButton()
        Me.RB_Points.Name = "RB_Points"
        Me.NUD_compsize = New NumericUpDown()
        Me.NUD_compsize.Name = "NUD_compsize"
        Me.Label1 = New Label()
        Me.Label1.Name = "Label1"
        Me.CB_colorchannel = New ComboBox()
        Me.CB_colorchannel.Name = "CB_colorchannel"
        Me.CB_colorchannel.Items.AddRange(New Object() {"Current Map", "Phi1", "Phi", "Phi2", "Vol. Fraction", "Channel 1", "Channel 2", "Channel 3", "Channel 4", "Channel 5"})
        Me.NUD_directSize = New NumericUpDown()
        Me.NUD_directSize.Name = "NUD_directSize"
        Me.Lbl_colorbar_DirectProj = New Label()
        Me.Lbl_colorbar_DirectProj.Name = "Lbl_colorbar_DirectProj"
        Me.Label2 = New Label()
        Me.Label2.Name = "Label2"
        Me.Label30 = New Label()
        Me.Label30.Name = "Label30"
        Me.Panel_Pole_Fig = New Panel()
        Me.Panel_Pole_Fig.Name = "Panel_Pole_Fig"
        Me.Label32 = New Label()
        Me.Label32.Name = "Label32"
        Me.Panel_PlotOptions_DirProj = New Panel()
        Me.Panel_PlotOptions_DirProj.Name = "Panel_PlotOptions_DirProj"
        Me.Label37 = New Label()
        Me.Label37.Name = "Label37"
        Me.Panel10 = New Panel()
        Me.Panel10.Name = "Panel10"
        Me.Label33 = New Label()
        Me.Label33.Name = "Label33"
        Me.Panel13 = New Panel()
        Me.Panel13.Name = "Panel13"
        Me.Label36 = New Label()
        Me.Label36.Name = "Label36"
        Me.Panel_PlotOptions_ODF = New Panel()
        Me.Panel_PlotOptions_ODF.Name = "Panel_PlotOptions_ODF"
        Me.Label35 = New Label()
        Me.Label35.Name = "Label35"
        Me.FlowLayoutPanel1 = New FlowLayoutPanel()
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.Panel11 = New Panel()
        Me.Panel11.Name = "Panel11"
        Me.Panel15 = New Panel()
        Me.Panel15.Name = "Panel15"
        Me.Panel18 = New Panel()
        Me.Panel18.Name = "Panel18"
        Me.Panel16 = New Panel()
        Me.Panel16.Name = "Panel16"
        Me.lbl_localval = New Label()
        Me.lbl_localval.Name = "lbl_localval"
        Me.Pict_PF_1 = New PictureBox()
        Me.Pict_PF_1.Name = "Pict_PF_1"
        Me.Pict_PF_2 = New PictureBox()
        Me.Pict_PF_2.Name = "Pict_PF_2"
        Me.Pict_PF_3 = New PictureBox()
        Me.Pict_PF_3.Name = "Pict_PF_3"
        Me.Pict_PF_4 = New PictureBox()
        Me.Pict_PF_4.Name = "Pict_PF_4"
        Me.Pict_PF_5 = New PictureBox()
        Me.Pict_PF_5.Name = "Pict_PF_5"
        Me.Pict_PF_6 = New PictureBox()
        Me.Pict_PF_6.Name = "Pict_PF_6"
        Me.Pict_PF_7 = New PictureBox()
        Me.Pict_PF_7.Name = "Pict_PF_7"
        Me.Pict_PF_8 = New PictureBox()
        Me.Pict_PF_8.Name = "Pict_PF_8"
        Me.Pict_PF_9 = New PictureBox()
        Me.Pict_PF_9.Name = "Pict_PF_9"
        Me.Pict_PF_10 = New PictureBox()
        Me.Pict_PF_10.Name = "Pict_PF_10"
        Me.Pict_PF_11 = New PictureBox()
        Me.Pict_PF_11.Name = "Pict_PF_11"
        Me.Pict_PF_12 = New System.Windows.Forms.PictureBox()
        Me.Pict_PF_12.Name = "Pict_PF_12"
        Me.Pict_PF_13 = New System.Windows.Forms.PictureBox()
        Me.Pict_PF_13.Name = "Pict_PF_13"
        Me.Pict_PF_14 = New System.Windows.Forms.PictureBox()
        Me.Pict_PF_14.Name = "Pict_PF_14"
        Me.Pict_PF_15 = New System.Windows.Forms.PictureBox()
        Me.Pict_PF_15.Name = "Pict_PF_15"
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStripBtn_EXE = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtn_EXE.Name = "ToolStripBtn_EXE"
        Me.ToolStripBtn_Redraw = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtn_Redraw.Name = "ToolStripBtn_Redraw"
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripButton_Xray_Zoom_Plus = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_Xray_Zoom_Plus.Name = "ToolStripButton_Xray_Zoom_Plus"
        Me.ToolStripButton_Xray_Zoom_moins = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_Xray_Zoom_moins.Name = "ToolStripButton_Xray_Zoom_moins"
        Me.ToolStripButton_Xray_Zoom_Resize = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_Xray_Zoom_Resize.Name = "ToolStripButton_Xray_Zoom_Resize"
        Me.ToolStripBtn_RefSys = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtn_RefSys.Name = "ToolStripBtn_RefSys"
        Me.ToolStrip_MinMax = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip_MinMax.Name = "ToolStrip_MinMax"
        Me.ToolStripBtn_colorbar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtn_colorbar.Name = "ToolStripBtn_colorbar"
        Me.ToolStripBtn_axes = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtn_axes.Name = "ToolStripBtn_axes"
        Me.ToolStripBtn_Wulf = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtn_Wulf.Name = "ToolStripBtn_Wulf"
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStrip_Compo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip_Compo.Name = "ToolStrip_Compo"
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripBtn_Boule = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtn_Boule.Name = "ToolStripBtn_Boule"
        Me.ToolStrip_InstantPlot = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip_InstantPlot.Name = "ToolStrip_InstantPlot"
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripBtn_help = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtn_help.Name = "ToolStripBtn_help"
        Me.CB_All_Same_Level = New System.Windows.Forms.CheckBox()
        Me.CB_All_Same_Level.Name = "CB_All_Same_Level"
        Me.NUD_Font_Size = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Font_Size.Name = "NUD_Font_Size"
        Me.NUD_Font_Size.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.NUD_Font_Size.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_Font_Size.Value = New Decimal(New Integer() {8, 0, 0, 0})
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label56.Name = "Label56"
        Me.ContextMenuStrip_XRay = New System.Windows.Forms.ContextMenuStrip()
        Me.ContextMenuStrip_XRay.Name = "ContextMenuStrip_XRay"
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.toolstrip_btn_save = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolstrip_btn_save.Name = "toolstrip_btn_save"
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.SaveFileDialog_PF = New System.Windows.Forms.SaveFileDialog()
        Me.Panel20 = New System.Windows.Forms.Panel()
        Me.Panel20.Name = "Panel20"
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Panel17.Name = "Panel17"
        Me.ToolStrip_clipboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip_clipboard.Name = "ToolStrip_clipboard"
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Btn_Reset_Levels = New System.Windows.Forms.Button()
        Me.Btn_Reset_Levels.Name = "Btn_Reset_Levels"
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1.Name = "Column1"
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2.Name = "Column2"
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3.Name = "Column3"
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4.Name = "Column4"
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5.Name = "Column5"
        Me.Pict_PF_16 = New System.Windows.Forms.PictureBox()
        Me.Pict_PF_16.Name = "Pict_PF_16"
        Me.Pict_PF_17 = New System.Windows.Forms.PictureBox()
        Me.Pict_PF_17.Name = "Pict_PF_17"
        Me.Pict_PF_18 = New PictureBox()
        Me.Pict_PF_18.Name = "Pict_PF_18"
        Me.ToolStrip_Add_Report = New ToolStripMenuItem()
        Me.ToolStrip_Add_Report.Name = "ToolStrip_Add_Report"
        Me.ToolStripSeparator5 = New ToolStripSeparator()
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStrip_btn_save_all = New ToolStripMenuItem()
        Me.ToolStrip_btn_save_all.Name = "ToolStrip_btn_save_all"
        Me.ToolStrip_Add_Report_all = New ToolStripMenuItem()
        Me.ToolStrip_Add_Report_all.Name = "ToolStrip_Add_Report_all"
        Me.NUD_DirtProj_StepSize = New NumericUpDown()
        Me.NUD_DirtProj_StepSize.Name = "NUD_DirtProj_StepSize"
        Me.Label34 = New Label()
        Me.Label34.Name = "Label34"
        Me.Save_All_to_One = New ToolStripMenuItem()
        Me.Save_All_to_One.Name = "Save_All_to_One"
        Me.Save_All_to_several = New ToolStripMenuItem()
        Me.Save_All_to_several.Name = "Save_All_to_several"
        Me.Add_All_to_One = New ToolStripMenuItem()
        Me.Add_All_to_One.Name = "Add_All_to_One"
        Me.Add_All_to_Several = New ToolStripMenuItem()
        Me.Add_All_to_Several.Name = "Add_All_to_Several"
        Me.ToolStripSeparator7 = New ToolStripSeparator()
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.TB_lbl_Y = New TextBox()
        Me.TB_lbl_Y.Name = "TB_lbl_Y"
        Me.TB_lbl_X = New TextBox()
        Me.TB_lbl_X.Name = "TB_lbl_X"
        Me.CB_west = New CheckBox()
        Me.CB_west.Name = "CB_west"
        Me.CB_north = New CheckBox()
        Me.CB_north.Name = "CB_north"
        Me.Label38 = New Label()
        Me.Label38.Name = "Label38"
        Me.btn_videohelp = New Button()
        Me.btn_videohelp.Name = "btn_videohelp"
        Me.ToolStrip_Save_Txt = New ToolStripMenuItem()
        Me.ToolStrip_Save_Txt.Name = "ToolStrip_Save_Txt"
        Me.btn_colorbar_PoleFig = New Button()
        Me.btn_colorbar_PoleFig.Name = "btn_colorbar_PoleFig"
        Me.btn_colorbar_PoleFig_Levels = New Button()
        Me.btn_colorbar_PoleFig_Levels.Name = "btn_colorbar_PoleFig_Levels"
        Me.btn_colorbar_PoleFig_Direct_Proj = New Button()
        Me.btn_colorbar_PoleFig_Direct_Proj.Name = "btn_colorbar_PoleFig_Direct_Proj"
        Me.RB_DirProj = New RadioButton()
        Me.RB_DirProj.Name = "RB_DirProj"
        Me.RB_ODF = New RadioButton()
        Me.RB_ODF.Name = "RB_ODF"
        Me.btn_Calculate = New Button()
        Me.btn_Calculate.Name = "btn_Calculate"
        Me.btn_redraw_1 = New Button()
        Me.btn_redraw_1.Name = "btn_redraw_1"
        Me.btn_redraw_2 = New Button()
        Me.btn_redraw_2.Name = "btn_redraw_2"
        Me.btn_redraw_6 = New Button()
        Me.btn_redraw_6.Name = "btn_redraw_6"
        Me.btn_redraw_5 = New Button()
        Me.btn_redraw_5.Name = "btn_redraw_5"
        Me.CB_ShowCompo = New CheckBox()
        Me.CB_ShowCompo.Name = "CB_ShowCompo"
        Me.Lbl_Panel_Isolines = New Label()
        Me.Lbl_Panel_Isolines.Name = "Lbl_Panel_Isolines"
        Me.Label31 = New Label()
        Me.Label31.Name = "Label31"
        Me.Panel80 = New Panel()
        Me.Panel80.Name = "Panel80"
        Me.CB_circle = New CheckBox()
        Me.CB_circle.Name = "CB_circle"
        Me.CB_Isolines = New CheckBox()
        Me.CB_Isolines.Name = "CB_Isolines"
        Me.CB_Filled = New CheckBox()
        Me.CB_Filled.Name = "CB_Filled"
        Me.Panel_levels = New Panel()
        Me.Panel_levels.Name = "Panel_levels"
        Me.Panel21 = New Panel()
        Me.Panel21.Name = "Panel21"
        Me.FlowLayoutPanel2 = New FlowLayoutPanel()
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.Panel22 = New Panel()
        Me.Panel22.Name = "Panel22"
        Me.btn_redraw_4 = New Button()
        Me.btn_redraw_4.Name = "btn_redraw_4"
        Me.Label41 = New Label()
        Me.Label41.Name = "Label41"
        Me.Label40 = New Label()
        Me.Label40.Name = "Label40"
        Me.Panel8 = New Panel()
        Me.Panel8.Name = "Panel8"
        Me.ToolTip1 = New ToolTip()
        Me.CB_Show_Wulf = New CheckBox()
        Me.CB_Show_Wulf.Name = "CB_Show_Wulf"
        Me.Orientation_Factor = New TabPage()
        Me.Orientation_Factor.Name = "Orientation_Factor"
        Me.Panel_Kearns = New Panel()
        Me.Panel_Kearns.Name = "Panel_Kearns"
        Me.Lb_Kearns_ND = New Label()
        Me.Lb_Kearns_ND.Name = "Lb_Kearns_ND"
        Me.Btn_Kearns = New Button()
        Me.Btn_Kearns.Name = "Btn_Kearns"
        Me.Label3 = New Label()
        Me.Label3.Name = "Label3"
        Me.Lb_Kearns_TD = New Label()
        Me.Lb_Kearns_TD.Name = "Lb_Kearns_TD"
        Me.Lb_Kearns_RD = New Label()
        Me.Lb_Kearns_RD.Name = "Lb_Kearns_RD"
        Me.Panel4 = New Panel()
        Me.Panel4.Name = "Panel4"
        Me.Panel3 = New Panel()
        Me.Panel3.Name = "Panel3"
        Me.Panel5 = New Panel()
        Me.Panel5.Name = "Panel5"
        Me.Panel6 = New Panel()
        Me.Panel6.Name = "Panel6"
        Me.Tab_Control_PF = New TabControl()
        Me.Tab_Control_PF.Name = "Tab_Control_PF"
        Me.Plotting = New TabPage()
        Me.Plotting.Name = "Plotting"
        Me.NUD_taille_wulf = New NumericUpDown()
        Me.NUD_taille_wulf.Name = "NUD_taille_wulf"
        Me.Label4 = New Label()
        Me.Label4.Name = "Label4"
        Me.Label50 = New Label()
        Me.Label50.Name = "Label50"
        Me.TB_Wulfrot = New TextBox()
        Me.TB_Wulfrot.Name = "TB_Wulfrot"
        Me.TB_Wulfrot.Text = "0"
        Me.Label51 = New Label()
        Me.Label51.Name = "Label51"
        Me.TB_Wulfax3 = New TextBox()
        Me.TB_Wulfax3.Name = "TB_Wulfax3"
        Me.TB_Wulfax3.Text = "1"
        Me.TB_Wulfax2 = New TextBox()
        Me.TB_Wulfax2.Name = "TB_Wulfax2"
        Me.TB_Wulfax2.Text = "0"
        Me.TB_Wulfax1 = New TextBox()
        Me.TB_Wulfax1.Name = "TB_Wulfax1"
        Me.TB_Wulfax1.Text = "0"
        Me.NUDNbPole = New NumericUpDown()
        Me.NUDNbPole.Name = "NUDNbPole"
        Me.Label8 = New Label()
        Me.Label8.Name = "Label8"
        Me.Label9 = New Label()
        Me.Label9.Name = "Label9"
        Me.Panel7 = New Panel()
        Me.Panel7.Name = "Panel7"
        Me.DataGridView_PoleFig = New DataGridView()
        Me.DataGridView_PoleFig.Name = "DataGridView_PoleFig"
        Me.DataGridView_PoleFig.AllowUserToAddRows = False
        Me.Label29 = New Label()
        Me.Label29.Name = "Label29"
        Me.Label6 = New Label()
        Me.Label6.Name = "Label6"
        Me.Label7 = New Label()
        Me.Label7.Name = "Label7"
        Me.Label5 = New Label()
        Me.Label5.Name = "Label5"
        Me.NUD_inc = New NumericUpDown()
        Me.NUD_inc.Name = "NUD_inc"
        Me.Label15 = New Label()
        Me.Label15.Name = "Label15"
        Me.RBtn_Equal_Area = New RadioButton()
        Me.RBtn_Equal_Area.Name = "RBtn_Equal_Area"
        Me.NUD_azi = New NumericUpDown()
        Me.NUD_azi.Name = "NUD_azi"
        Me.Label14 = New Label()
        Me.Label14.Name = "Label14"
        Me.RBtn_Stereo = New RadioButton()
        Me.RBtn_Stereo.Name = "RBtn_Stereo"
        Me.Advanced_Plotting = New TabPage()
        Me.Advanced_Plotting.Name = "Advanced_Plotting"
        Me.TB_Isoline_Level_5 = New TextBox()
        Me.TB_Isoline_Level_5.Name = "TB_Isoline_Level_5"
        Me.NUD_nblevel = New NumericUpDown()
        Me.NUD_nblevel.Name = "NUD_nblevel"
        Me.TB_Isoline_Level_1 = New TextBox()
        Me.TB_Isoline_Level_1.Name = "TB_Isoline_Level_1"
        Me.Btn_Isoline_Color_6 = New Button()
        Me.Btn_Isoline_Color_6.Name = "Btn_Isoline_Color_6"
        Me.Btn_Isoline_Color_7 = New Button()
        Me.Btn_Isoline_Color_7.Name = "Btn_Isoline_Color_7"
        Me.Label16 = New Label()
        Me.Label16.Name = "Label16"
        Me.TB_Isoline_Level_12 = New TextBox()
        Me.TB_Isoline_Level_12.Name = "TB_Isoline_Level_12"
        Me.Label17 = New Label()
        Me.Label17.Name = "Label17"
        Me.Btn_Isoline_Color_8 = New Button()
        Me.Btn_Isoline_Color_8.Name = "Btn_Isoline_Color_8"
        Me.Label18 = New Label()
        Me.Label18.Name = "Label18"
        Me.TB_Isoline_Level_11 = New TextBox()
        Me.TB_Isoline_Level_11.Name = "TB_Isoline_Level_11"
        Me.Btn_Isoline_Color_1 = New Button()
        Me.Btn_Isoline_Color_1.Name = "Btn_Isoline_Color_1"
        Me.Btn_Isoline_Color_9 = New Button()
        Me.Btn_Isoline_Color_9.Name = "Btn_Isoline_Color_9"
        Me.TB_Isoline_Level_2 = New TextBox()
        Me.TB_Isoline_Level_2.Name = "TB_Isoline_Level_2"
        Me.TB_Isoline_Level_10 = New TextBox()
        Me.TB_Isoline_Level_10.Name = "TB_Isoline_Level_10"
        Me.Label19 = New Label()
        Me.Label19.Name = "Label19"
        Me.Btn_Isoline_Color_10 = New Button()
        Me.Btn_Isoline_Color_10.Name = "Btn_Isoline_Color_10"
        Me.Label25 = New Label()
        Me.Label25.Name = "Label25"
        Me.TB_Isoline_Level_9 = New TextBox()
        Me.TB_Isoline_Level_9.Name = "TB_Isoline_Level_9"
        Me.Btn_Isoline_Color_2 = New Button()
        Me.Btn_Isoline_Color_2.Name = "Btn_Isoline_Color_2"
        Me.Btn_Isoline_Color_11 = New Button()
        Me.Btn_Isoline_Color_11.Name = "Btn_Isoline_Color_11"
        Me.Label24 = New Label()
        Me.Label24.Name = "Label24"
        Me.TB_Isoline_Level_8 = New TextBox()
        Me.TB_Isoline_Level_8.Name = "TB_Isoline_Level_8"
        Me.Label26 = New Label()
        Me.Label26.Name = "Label26"
        Me.Btn_Isoline_Color_12 = New Button()
        Me.Btn_Isoline_Color_12.Name = "Btn_Isoline_Color_12"
        Me.TB_Isoline_Level_3 = New TextBox()
        Me.TB_Isoline_Level_3.Name = "TB_Isoline_Level_3"
        Me.TB_Isoline_Level_7 = New TextBox()
        Me.TB_Isoline_Level_7.Name = "TB_Isoline_Level_7"
        Me.Label23 = New Label()
        Me.Label23.Name = "Label23"
        Me.Btn_Isoline_Color_4 = New Button()
        Me.Btn_Isoline_Color_4.Name = "Btn_Isoline_Color_4"
        Me.Label27 = New Label()
        Me.Label27.Name = "Label27"
        Me.TB_Isoline_Level_6 = New TextBox()
        Me.TB_Isoline_Level_6.Name = "TB_Isoline_Level_6"
        Me.Label20 = New Label()
        Me.Label20.Name = "Label20"
        Me.Label21 = New Label()
        Me.Label21.Name = "Label21"
        Me.Label39 = New Label()
        Me.Label39.Name = "Label39"
        Me.Label42 = New Label()
        Me.Label42.Name = "Label42"
        Me.Label45 = New Label()
        Me.Label45.Name = "Label45"
        Me.Panel1 = New Panel()
        Me.Panel1.Name = "Panel1"
        Me.btn_redraw_7 = New Button()
        Me.btn_redraw_7.Name = "btn_redraw_7"
        Me.Label46 = New Label()
        Me.Label46.Name = "Label46"
        Me.RB_normal_Z = New RadioButton()
        Me.RB_normal_Z.Name = "RB_normal_Z"
        Me.RB_normal_Y = New RadioButton()
        Me.RB_normal_Y.Name = "RB_normal_Y"
        Me.RB_normal_X = New RadioButton()
        Me.RB_normal_X.Name = "RB_normal_X"
        Me.lbl_2_1 = New Label()
        Me.lbl_2_1.Name = "lbl_2_1"
        Me.lbl_2_2 = New Label()
        Me.lbl_2_2.Name = "lbl_2_2"
        Me.lbl_1_1 = New Label()
        Me.lbl_1_1.Name = "lbl_1_1"
        Me.lbl_3_2 = New Label()
        Me.lbl_3_2.Name = "lbl_3_2"
        Me.lbl_4_2 = New Label()
        Me.lbl_4_2.Name = "lbl_4_2"
        Me.lbl_4_1 = New Label()
        Me.lbl_4_1.Name = "lbl_4_1"
        Me.lbl_3_1 = New Label()
        Me.lbl_3_1.Name = "lbl_3_1"
        Me.lbl_1_2 = New Label()
        Me.lbl_1_2.Name = "lbl_1_2"
        Me.btn_REP_4 = New Button()
        Me.btn_REP_4.Name = "btn_REP_4"
        Me.btn_REP_3 = New Button()
        Me.btn_REP_3.Name = "btn_REP_3"
        Me.btn_REP_1 = New Button()
        Me.btn_REP_1.Name = "btn_REP_1"
        Me.btn_REP_2 = New Button()
        Me.btn_REP_2.Name = "btn_REP_2"
        Me.Label47 = New Label()
        Me.Label47.Name = "Label47"
        Me.Save_As_Measured_PF = New ToolStripMenuItem()
        Me.Save_As_Measured_PF.Name = "Save_As_Measured_PF"
        Me.Btn_Save_Settings = New Button()
        Me.Btn_Save_Settings.Name = "Btn_Save_Settings"
        Me.Btn_Read_Settings = New Button()
        Me.Btn_Read_Settings.Name = "Btn_Read_Settings"
        Me.Label52 = New Label()
        Me.Label52.Name = "Label52"
        Me.Label48 = New Label()
        Me.Label48.Name = "Label48"
        Me.FlowLayoutPanel10 = New FlowLayoutPanel()
        Me.FlowLayoutPanel10.Name = "FlowLayoutPanel10"
        Me.Btn_menu_Plotting = New Button()
        Me.Btn_menu_Plotting.Name = "Btn_menu_Plotting"
        Me.Btn_menu_Options = New Button()
        Me.Btn_menu_Options.Name = "Btn_menu_Options"
        Me.Btn_menu_Factor = New Button()
        Me.Btn_menu_Factor.Name = "Btn_menu_Factor"
        Me.Panel_Select_ORLI = New Panel()
        Me.Panel_Select_ORLI.Name = "Panel_Select_ORLI"
        Me.Label49 = New Label()
        Me.Label49.Name = "Label49"
        Me.NUD_Select_Orientation_Set = New NumericUpDown()
        Me.NUD_Select_Orientation_Set.Name = "NUD_Select_Orientation_Set"
        Me.Label53 = New Label()
        Me.Label53.Name = "Label53"
        Me.NUD_Orientation_Set_Frames_per_sec = New NumericUpDown()
        Me.NUD_Orientation_Set_Frames_per_sec.Name = "NUD_Orientation_Set_Frames_per_sec"
        Me.Label54 = New Label()
        Me.Label54.Name = "Label54"
        Me.CB_add_images_in_h5 = New CheckBox()
        Me.CB_add_images_in_h5.Name = "CB_add_images_in_h5"
        Me.btn_plot_list = New Button()
        Me.btn_plot_list.Name = "btn_plot_list"
        Me.btn_makemovie = New Button()
        Me.btn_makemovie.Name = "btn_makemovie"
        Me.CB_make_movie = New CheckBox()
        Me.CB_make_movie.Name = "CB_make_movie"
        Me.ExportToPowerpointToolStripMenuItem = New ToolStripMenuItem()
        Me.ExportToPowerpointToolStripMenuItem.Name = "ExportToPowerpointToolStripMenuItem"
        Me.CB_keep_scale = New CheckBox()
        Me.CB_keep_scale.Name = "CB_keep_scale"
        Me.SuspendLayout()
        Me.Controls.Add(Me.Btn_Isoline_Color_5)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Btn_Isoline_Color_3)
        Me.Controls.Add(Me.TB_Isoline_Level_4)
        Me.Controls.Add(Me.NUD_maxlevel)
        Me.Controls.Add(Me.NUD_minlevel)
        Me.Controls.Add(Me.NUD_Increment)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.NUD_LineThick)
        Me.Controls.Add(Me.Label44)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label43)
        Me.Controls.Add(Me.CB_evol_Textures)
        Me.Controls.Add(Me.Btn_ADPlevel)
        Me.Controls.Add(Me.CB_ShowCompo_Only)
        Me.Controls.Add(Me.RB_symbol)
        Me.Controls.Add(Me.RB_letter)
        Me.Controls.Add(Me.RB_Points)
        Me.Controls.Add(Me.NUD_compsize)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CB_colorchannel)
        Me.Controls.Add(Me.NUD_directSize)
        Me.Controls.Add(Me.Lbl_colorbar_DirectProj)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Panel_Pole_Fig)
        Me.Controls.Add(Me.Label32)
        Me.Controls.Add(Me.Panel_PlotOptions_DirProj)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.Panel13)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.Panel_PlotOptions_ODF)
        Me.Controls.Add(Me.Label35)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.Panel11)
        Me.Controls.Add(Me.Panel15)
        Me.Controls.Add(Me.Panel18)
        Me.Controls.Add(Me.Panel16)
        Me.Controls.Add(Me.lbl_localval)
        Me.Controls.Add(Me.Pict_PF_1)
        Me.Controls.Add(Me.Pict_PF_2)
        Me.Controls.Add(Me.Pict_PF_3)
        Me.Controls.Add(Me.Pict_PF_4)
        Me.Controls.Add(Me.Pict_PF_5)
        Me.Controls.Add(Me.Pict_PF_6)
        Me.Controls.Add(Me.Pict_PF_7)
        Me.Controls.Add(Me.Pict_PF_8)
        Me.Controls.Add(Me.Pict_PF_9)
        Me.Controls.Add(Me.Pict_PF_10)
        Me.Controls.Add(Me.Pict_PF_11)
        Me.Controls.Add(Me.Pict_PF_12)
        Me.Controls.Add(Me.Pict_PF_13)
        Me.Controls.Add(Me.Pict_PF_14)
        Me.Controls.Add(Me.Pict_PF_15)
        Me.Controls.Add(Me.ToolStrip2)
        Me.ToolStrip2.Items.Add(Me.ToolStripBtn_EXE)
        Me.ToolStrip2.Items.Add(Me.ToolStripBtn_Redraw)
        Me.ToolStrip2.Items.Add(Me.ToolStripSeparator1)
        Me.ToolStrip2.Items.Add(Me.ToolStripButton_Xray_Zoom_Plus)
        Me.ToolStrip2.Items.Add(Me.ToolStripButton_Xray_Zoom_moins)
        Me.ToolStrip2.Items.Add(Me.ToolStripButton_Xray_Zoom_Resize)
        Me.ToolStrip2.Items.Add(Me.ToolStripBtn_RefSys)
        Me.ToolStrip2.Items.Add(Me.ToolStrip_MinMax)
        Me.ToolStrip2.Items.Add(Me.ToolStripBtn_colorbar)
        Me.ToolStrip2.Items.Add(Me.ToolStripBtn_axes)
        Me.ToolStrip2.Items.Add(Me.ToolStripBtn_Wulf)
        Me.ToolStrip2.Items.Add(Me.ToolStripSeparator2)
        Me.ToolStrip2.Items.Add(Me.ToolStrip_Compo)
        Me.ToolStrip2.Items.Add(Me.ToolStripSeparator3)
        Me.ToolStrip2.Items.Add(Me.ToolStripButton2)
        Me.ToolStrip2.Items.Add(Me.ToolStripBtn_Boule)
        Me.ToolStrip2.Items.Add(Me.ToolStrip_InstantPlot)
        Me.ToolStrip2.Items.Add(Me.ToolStripSeparator4)
        Me.ToolStrip2.Items.Add(Me.ToolStripBtn_help)
        Me.Controls.Add(Me.CB_All_Same_Level)
        Me.Controls.Add(Me.NUD_Font_Size)
        Me.Controls.Add(Me.Label56)
        Me.ContextMenuStrip_XRay.Items.Add(Me.ToolStripMenuItem1)
        Me.ContextMenuStrip_XRay.Items.Add(Me.ToolStripMenuItem2)
        Me.ToolStrip2.Items.Add(Me.ToolStripSeparator6)
        Me.ContextMenuStrip_XRay.Items.Add(Me.toolstrip_btn_save)
        Me.Controls.Add(Me.Panel20)
        Me.Controls.Add(Me.Panel17)
        Me.ContextMenuStrip_XRay.Items.Add(Me.ToolStrip_clipboard)
        Me.Controls.Add(Me.Btn_Reset_Levels)
        Me.DataGridView_PoleFig.Columns.Add(Me.Column1)
        Me.DataGridView_PoleFig.Columns.Add(Me.Column2)
        Me.DataGridView_PoleFig.Columns.Add(Me.Column3)
        Me.DataGridView_PoleFig.Columns.Add(Me.Column4)
        Me.DataGridView_PoleFig.Columns.Add(Me.Column5)
        Me.Controls.Add(Me.Pict_PF_16)
        Me.Controls.Add(Me.Pict_PF_17)
        Me.Controls.Add(Me.Pict_PF_18)
        Me.ContextMenuStrip_XRay.Items.Add(Me.ToolStrip_Add_Report)
        Me.ToolStrip2.Items.Add(Me.ToolStripSeparator5)
        Me.ContextMenuStrip_XRay.Items.Add(Me.ToolStrip_btn_save_all)
        Me.ContextMenuStrip_XRay.Items.Add(Me.ToolStrip_Add_Report_all)
        Me.Controls.Add(Me.NUD_DirtProj_StepSize)
        Me.Controls.Add(Me.Label34)
        Me.ToolStrip_btn_save_all.DropDownItems.Add(Me.Save_All_to_One)
        Me.ToolStrip_btn_save_all.DropDownItems.Add(Me.Save_All_to_several)
        Me.ToolStrip_Add_Report_all.DropDownItems.Add(Me.Add_All_to_One)
        Me.ToolStrip_Add_Report_all.DropDownItems.Add(Me.Add_All_to_Several)
        Me.ToolStrip2.Items.Add(Me.ToolStripSeparator7)
        Me.Controls.Add(Me.TB_lbl_Y)
        Me.Controls.Add(Me.TB_lbl_X)
        Me.Controls.Add(Me.CB_west)
        Me.Controls.Add(Me.CB_north)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.btn_videohelp)
        Me.ContextMenuStrip_XRay.Items.Add(Me.ToolStrip_Save_Txt)
        Me.Controls.Add(Me.btn_colorbar_PoleFig)
        Me.Controls.Add(Me.btn_colorbar_PoleFig_Levels)
        Me.Controls.Add(Me.btn_colorbar_PoleFig_Direct_Proj)
        Me.Controls.Add(Me.RB_DirProj)
        Me.Controls.Add(Me.RB_ODF)
        Me.Controls.Add(Me.btn_Calculate)
        Me.Controls.Add(Me.btn_redraw_1)
        Me.Controls.Add(Me.btn_redraw_2)
        Me.Controls.Add(Me.btn_redraw_6)
        Me.Controls.Add(Me.btn_redraw_5)
        Me.Controls.Add(Me.CB_ShowCompo)
        Me.Controls.Add(Me.Lbl_Panel_Isolines)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Panel80)
        Me.Controls.Add(Me.CB_circle)
        Me.Controls.Add(Me.CB_Isolines)
        Me.Controls.Add(Me.CB_Filled)
        Me.Controls.Add(Me.Panel_levels)
        Me.Controls.Add(Me.Panel21)
        Me.Controls.Add(Me.FlowLayoutPanel2)
        Me.Controls.Add(Me.Panel22)
        Me.Controls.Add(Me.btn_redraw_4)
        Me.Controls.Add(Me.Label41)
        Me.Controls.Add(Me.Label40)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.CB_Show_Wulf)
        Me.Tab_Control_PF.TabPages.Add(Me.Orientation_Factor)
        Me.Controls.Add(Me.Panel_Kearns)
        Me.Controls.Add(Me.Lb_Kearns_ND)
        Me.Controls.Add(Me.Btn_Kearns)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Lb_Kearns_TD)
        Me.Controls.Add(Me.Lb_Kearns_RD)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Tab_Control_PF)
        Me.Tab_Control_PF.TabPages.Add(Me.Plotting)
        Me.Controls.Add(Me.NUD_taille_wulf)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label50)
        Me.Controls.Add(Me.TB_Wulfrot)
        Me.Controls.Add(Me.Label51)
        Me.Controls.Add(Me.TB_Wulfax3)
        Me.Controls.Add(Me.TB_Wulfax2)
        Me.Controls.Add(Me.TB_Wulfax1)
        Me.Controls.Add(Me.NUDNbPole)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.DataGridView_PoleFig)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.NUD_inc)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.RBtn_Equal_Area)
        Me.Controls.Add(Me.NUD_azi)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.RBtn_Stereo)
        Me.Tab_Control_PF.TabPages.Add(Me.Advanced_Plotting)
        Me.Controls.Add(Me.TB_Isoline_Level_5)
        Me.Controls.Add(Me.NUD_nblevel)
        Me.Controls.Add(Me.TB_Isoline_Level_1)
        Me.Controls.Add(Me.Btn_Isoline_Color_6)
        Me.Controls.Add(Me.Btn_Isoline_Color_7)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.TB_Isoline_Level_12)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Btn_Isoline_Color_8)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.TB_Isoline_Level_11)
        Me.Controls.Add(Me.Btn_Isoline_Color_1)
        Me.Controls.Add(Me.Btn_Isoline_Color_9)
        Me.Controls.Add(Me.TB_Isoline_Level_2)
        Me.Controls.Add(Me.TB_Isoline_Level_10)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Btn_Isoline_Color_10)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.TB_Isoline_Level_9)
        Me.Controls.Add(Me.Btn_Isoline_Color_2)
        Me.Controls.Add(Me.Btn_Isoline_Color_11)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.TB_Isoline_Level_8)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Btn_Isoline_Color_12)
        Me.Controls.Add(Me.TB_Isoline_Level_3)
        Me.Controls.Add(Me.TB_Isoline_Level_7)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Btn_Isoline_Color_4)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.TB_Isoline_Level_6)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.Label42)
        Me.Controls.Add(Me.Label45)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btn_redraw_7)
        Me.Controls.Add(Me.Label46)
        Me.Controls.Add(Me.RB_normal_Z)
        Me.Controls.Add(Me.RB_normal_Y)
        Me.Controls.Add(Me.RB_normal_X)
        Me.Controls.Add(Me.lbl_2_1)
        Me.Controls.Add(Me.lbl_2_2)
        Me.Controls.Add(Me.lbl_1_1)
        Me.Controls.Add(Me.lbl_3_2)
        Me.Controls.Add(Me.lbl_4_2)
        Me.Controls.Add(Me.lbl_4_1)
        Me.Controls.Add(Me.lbl_3_1)
        Me.Controls.Add(Me.lbl_1_2)
        Me.Controls.Add(Me.btn_REP_4)
        Me.Controls.Add(Me.btn_REP_3)
        Me.Controls.Add(Me.btn_REP_1)
        Me.Controls.Add(Me.btn_REP_2)
        Me.Controls.Add(Me.Label47)
        Me.ContextMenuStrip_XRay.Items.Add(Me.Save_As_Measured_PF)
        Me.Controls.Add(Me.Btn_Save_Settings)
        Me.Controls.Add(Me.Btn_Read_Settings)
        Me.Controls.Add(Me.Label52)
        Me.Controls.Add(Me.Label48)
        Me.Controls.Add(Me.FlowLayoutPanel10)
        Me.Controls.Add(Me.Btn_menu_Plotting)
        Me.Controls.Add(Me.Btn_menu_Options)
        Me.Controls.Add(Me.Btn_menu_Factor)
        Me.Controls.Add(Me.Panel_Select_ORLI)
        Me.Controls.Add(Me.Label49)
        Me.Controls.Add(Me.NUD_Select_Orientation_Set)
        Me.Controls.Add(Me.Label53)
        Me.Controls.Add(Me.NUD_Orientation_Set_Frames_per_sec)
        Me.Controls.Add(Me.Label54)
        Me.Controls.Add(Me.CB_add_images_in_h5)
        Me.Controls.Add(Me.btn_plot_list)
        Me.Controls.Add(Me.btn_makemovie)
        Me.Controls.Add(Me.CB_make_movie)
        Me.ContextMenuStrip_XRay.Items.Add(Me.ExportToPowerpointToolStripMenuItem)
        Me.Controls.Add(Me.CB_keep_scale)
        ' The figures are drawn into the picture boxes of FlowLayoutPanel1, one per pole, in order.
        Me.FlowLayoutPanel1.Controls.AddRange(New Control() {Me.Pict_PF_1, Me.Pict_PF_2, Me.Pict_PF_3, Me.Pict_PF_4, Me.Pict_PF_5, Me.Pict_PF_6, Me.Pict_PF_7, Me.Pict_PF_8, Me.Pict_PF_9, Me.Pict_PF_10, Me.Pict_PF_11, Me.Pict_PF_12, Me.Pict_PF_13, Me.Pict_PF_14, Me.Pict_PF_15, Me.Pict_PF_16, Me.Pict_PF_17, Me.Pict_PF_18})
        ' Geometry and background as in the sibling windows IPF and Euler_Sections, whose figures are
        ' sized from FlowLayoutPanel1 as here (Pole_Figures.7.vb) and labelled in light colours: the
        ' tool strip down the left of Panel15, FlowLayoutPanel1 beside it.
        Me.Panel15.Controls.AddRange(New Control() {Me.FlowLayoutPanel1, Me.ToolStrip2})
        Me.Panel15.SetBounds(334, 12, 929, 705)
        Me.Panel15.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Me.ToolStrip2.Dock = DockStyle.Left
        Me.ToolStrip2.LayoutStyle = ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.FlowLayoutPanel1.SetBounds(38, 3, 888, 699)
        Me.FlowLayoutPanel1.Anchor = Me.Panel15.Anchor
        Me.FlowLayoutPanel1.AutoScroll = True
        Me.ClientSize = New Size(1267, 742)
        Me.BackColor = Color.FromArgb(38, 46, 54)
        ' The figures' menu with the texts of XRAY_PF's, where this menu (ContextMenuStrip_XRay) comes from.
        For Each figure As Control In Me.FlowLayoutPanel1.Controls
            figure.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Next
        Me.ToolStripMenuItem1.Text = "Set First Point"
        Me.ToolStripMenuItem2.Text = "Set Second Point"
        Me.toolstrip_btn_save.Text = "Save as Image"
        Me.ToolStrip_clipboard.Text = "Copy to Clipboard"
        Me.ToolStrip_Add_Report.Text = "Add to Report"
        Me.ToolStrip_Save_Txt.Text = "Save as text file"
        Me.ToolStrip_btn_save_all.Text = "Save all as Image"
        Me.ToolStrip_Add_Report_all.Text = "Add all to Report"
        Me.Save_All_to_One.Text = "One Image"
        Me.Add_All_to_One.Text = "One Image"
        Me.Save_All_to_several.Text = "Several Images"
        Me.Add_All_to_Several.Text = "Several Images"
        Me.Save_As_Measured_PF.Text = "Save as Measured Pole Figures"
        Me.ExportToPowerpointToolStripMenuItem.Text = "Export to Powerpoint"
        Me.Name = "Pole_Figures"
        Me.ResumeLayout(False)
    End Sub

End Class
