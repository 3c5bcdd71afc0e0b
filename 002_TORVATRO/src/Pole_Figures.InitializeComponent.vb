' Every control declared for this form is created, named after its field and put in the form (tab
' pages in the first tab control, tool-strip items in the first tool strip, menu items in the first
' context menu, grid columns in the first grid).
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
        Me.Tab_Control_PF.TabPages.Add(Me.Orientation_Factor)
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
        ' sized from FlowLayoutPanel1 as here (Pole_Figures.FigurePlottingAndGrid.vb) and labelled in light colours: the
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
        ' Parents, places, sizes and texts of the options controls as in the sibling window IPF
        ' (IPF.designer.vb; TextBoxN/ButtonN there are TB_Isoline_Level_N/Btn_Isoline_Color_N here);
        ' the children of IPF's Panel23-25, which this form has not, sit at the same places in the panel above.
        Me.Panel4.Controls.Add(Me.Panel3)
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 741)
        Me.Panel3.Size = New System.Drawing.Size(1, 1)
        Me.Panel17.Controls.Add(Me.Panel20)
        Me.Panel20.Location = New System.Drawing.Point(7, 694)
        Me.Panel20.Size = New System.Drawing.Size(312, 10)
        Me.Plotting.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Plotting.Location = New System.Drawing.Point(4, 22)
        Me.Plotting.Padding = New System.Windows.Forms.Padding(3)
        Me.Plotting.Size = New System.Drawing.Size(317, 722)
        Me.Plotting.Text = "Plotting Parameters"
        Me.Advanced_Plotting.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Advanced_Plotting.Location = New System.Drawing.Point(4, 22)
        Me.Advanced_Plotting.Padding = New System.Windows.Forms.Padding(3)
        Me.Advanced_Plotting.Size = New System.Drawing.Size(317, 722)
        Me.Advanced_Plotting.Text = "Other Plotting Options"
        Me.Plotting.Controls.Add(Me.FlowLayoutPanel2)
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(1, 2)
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(313, 671)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel22)
        Me.Panel22.Location = New System.Drawing.Point(3, 3)
        Me.Panel22.Size = New System.Drawing.Size(308, 31)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel_Pole_Fig)
        Me.Panel_Pole_Fig.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Pole_Fig.Location = New System.Drawing.Point(3, 40)
        Me.Panel_Pole_Fig.Size = New System.Drawing.Size(308, 174)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel_PlotOptions_ODF)
        Me.Panel_PlotOptions_ODF.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_PlotOptions_ODF.Location = New System.Drawing.Point(3, 220)
        Me.Panel_PlotOptions_ODF.Size = New System.Drawing.Size(308, 416)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel_PlotOptions_DirProj)
        Me.Panel_PlotOptions_DirProj.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_PlotOptions_DirProj.Location = New System.Drawing.Point(3, 642)
        Me.Panel_PlotOptions_DirProj.Size = New System.Drawing.Size(308, 88)
        Me.Panel22.Controls.Add(Me.RB_ODF)
        Me.RB_ODF.AutoSize = True
        Me.RB_ODF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_ODF.ForeColor = System.Drawing.Color.GreenYellow
        Me.RB_ODF.Location = New System.Drawing.Point(2, 6)
        Me.RB_ODF.Size = New System.Drawing.Size(178, 19)
        Me.RB_ODF.Text = "Orientation Density Function"
        Me.Panel22.Controls.Add(Me.RB_DirProj)
        Me.RB_DirProj.AutoSize = True
        Me.RB_DirProj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_DirProj.ForeColor = System.Drawing.Color.GreenYellow
        Me.RB_DirProj.Location = New System.Drawing.Point(183, 6)
        Me.RB_DirProj.Size = New System.Drawing.Size(121, 19)
        Me.RB_DirProj.Text = "Direct Projections"
        Me.Panel_Pole_Fig.Controls.Add(Me.btn_Calculate)
        Me.btn_Calculate.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Calculate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_Calculate.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_Calculate.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_Calculate.FlatAppearance.BorderSize = 0
        Me.btn_Calculate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Calculate.Location = New System.Drawing.Point(284, 19)
        Me.btn_Calculate.Size = New System.Drawing.Size(24, 155)
        Me.Panel_Pole_Fig.Controls.Add(Me.Label29)
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Honeydew
        Me.Label29.Location = New System.Drawing.Point(155, 21)
        Me.Label29.Size = New System.Drawing.Size(128, 32)
        Me.Label29.Text = "If you change the pole figures" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "you need to recalculate"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Panel_Pole_Fig.Controls.Add(Me.NUDNbPole)
        Me.NUDNbPole.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUDNbPole.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUDNbPole.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUDNbPole.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUDNbPole.Location = New System.Drawing.Point(120, 28)
        Me.NUDNbPole.Size = New System.Drawing.Size(34, 20)
        Me.NUDNbPole.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Panel_Pole_Fig.Controls.Add(Me.Label8)
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Location = New System.Drawing.Point(1, 100)
        Me.Label8.Size = New System.Drawing.Size(17, 15)
        Me.Label8.Text = "k:"
        Me.Panel_Pole_Fig.Controls.Add(Me.Label9)
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label9.Location = New System.Drawing.Point(1, 123)
        Me.Label9.Size = New System.Drawing.Size(17, 15)
        Me.Label9.Text = "l:"
        Me.Panel_Pole_Fig.Controls.Add(Me.Panel7)
        Me.Panel7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel7.Location = New System.Drawing.Point(18, 56)
        Me.Panel7.Size = New System.Drawing.Size(262, 111)
        Me.Panel_Pole_Fig.Controls.Add(Me.Label6)
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(5, 29)
        Me.Label6.Size = New System.Drawing.Size(113, 15)
        Me.Label6.Text = "# Pole Figures:"
        Me.Panel_Pole_Fig.Controls.Add(Me.Label7)
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Location = New System.Drawing.Point(1, 78)
        Me.Label7.Size = New System.Drawing.Size(18, 15)
        Me.Label7.Text = "h:"
        Me.Panel_Pole_Fig.Controls.Add(Me.Label32)
        Me.Label32.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label32.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label32.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label32.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label32.Location = New System.Drawing.Point(0, 0)
        Me.Label32.Size = New System.Drawing.Size(308, 19)
        Me.Label32.Text = "Select Pole Figures"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Panel7.Controls.Add(Me.DataGridView_PoleFig)
        Me.DataGridView_PoleFig.AllowUserToDeleteRows = False
        Me.DataGridView_PoleFig.AllowUserToResizeColumns = False
        Me.DataGridView_PoleFig.AllowUserToResizeRows = False
        Me.DataGridView_PoleFig.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.DataGridView_PoleFig.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView_PoleFig.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView_PoleFig.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.DataGridView_PoleFig.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_PoleFig.EnableHeadersVisualStyles = False
        Me.DataGridView_PoleFig.GridColor = System.Drawing.Color.White
        Me.DataGridView_PoleFig.Location = New System.Drawing.Point(3, 4)
        Me.DataGridView_PoleFig.RowHeadersVisible = False
        Me.DataGridView_PoleFig.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView_PoleFig.Size = New System.Drawing.Size(252, 101)
        Me.Panel_PlotOptions_ODF.Controls.Add(Me.Label40)
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label40.Location = New System.Drawing.Point(9, 95)
        Me.Label40.Size = New System.Drawing.Size(89, 15)
        Me.Label40.Text = "Plotting Range"
        Me.Panel_PlotOptions_ODF.Controls.Add(Me.Label39)
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label39.Location = New System.Drawing.Point(9, 229)
        Me.Label39.Size = New System.Drawing.Size(94, 15)
        Me.Label39.Text = "Isolines Options"
        Me.Panel_PlotOptions_ODF.Controls.Add(Me.Label42)
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label42.Location = New System.Drawing.Point(9, 20)
        Me.Label42.Size = New System.Drawing.Size(107, 15)
        Me.Label42.Text = "Coloring and Style"
        Me.Panel_PlotOptions_ODF.Controls.Add(Me.btn_redraw_1)
        Me.btn_redraw_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw_1.BackgroundImage = My.Resources.Resources.pencil2_ghostwhite2
        Me.btn_redraw_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_redraw_1.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_redraw_1.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw_1.FlatAppearance.BorderSize = 0
        Me.btn_redraw_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_redraw_1.Location = New System.Drawing.Point(284, 19)
        Me.btn_redraw_1.Size = New System.Drawing.Size(24, 397)
        Me.Panel_PlotOptions_ODF.Controls.Add(Me.Label45)
        Me.Label45.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label45.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label45.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label45.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label45.Location = New System.Drawing.Point(0, 0)
        Me.Label45.Size = New System.Drawing.Size(308, 19)
        Me.Label45.Text = "Plotting Options"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Panel_PlotOptions_ODF.Controls.Add(Me.Panel80)
        Me.Panel80.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel80.Location = New System.Drawing.Point(2, 29)
        Me.Panel80.Size = New System.Drawing.Size(278, 64)
        Me.Panel_PlotOptions_ODF.Controls.Add(Me.Panel_levels)
        Me.Panel_levels.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_levels.Location = New System.Drawing.Point(2, 238)
        Me.Panel_levels.Size = New System.Drawing.Size(278, 172)
        Me.Panel_PlotOptions_ODF.Controls.Add(Me.CB_All_Same_Level)
        Me.CB_All_Same_Level.AutoSize = True
        Me.CB_All_Same_Level.BackColor = System.Drawing.Color.Transparent
        Me.CB_All_Same_Level.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_All_Same_Level.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_All_Same_Level.Location = New System.Drawing.Point(11, 200)
        Me.CB_All_Same_Level.Size = New System.Drawing.Size(252, 19)
        Me.CB_All_Same_Level.Text = "Plot Pole figures with their own Min/Max"
        Me.Panel_PlotOptions_ODF.Controls.Add(Me.Btn_Reset_Levels)
        Me.Btn_Reset_Levels.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Reset_Levels.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Reset_Levels.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Reset_Levels.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_Reset_Levels.Location = New System.Drawing.Point(170, 170)
        Me.Btn_Reset_Levels.Size = New System.Drawing.Size(103, 23)
        Me.Btn_Reset_Levels.Text = "Reset levels"
        Me.Panel_PlotOptions_ODF.Controls.Add(Me.NUD_maxlevel)
        Me.NUD_maxlevel.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_maxlevel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_maxlevel.DecimalPlaces = 2
        Me.NUD_maxlevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_maxlevel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_maxlevel.Location = New System.Drawing.Point(172, 114)
        Me.NUD_maxlevel.Size = New System.Drawing.Size(74, 20)
        Me.NUD_maxlevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Panel_PlotOptions_ODF.Controls.Add(Me.Btn_ADPlevel)
        Me.Btn_ADPlevel.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_ADPlevel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_ADPlevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_ADPlevel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_ADPlevel.Location = New System.Drawing.Point(170, 142)
        Me.Btn_ADPlevel.Size = New System.Drawing.Size(103, 23)
        Me.Btn_ADPlevel.Text = "Adapt levels"
        Me.Panel_PlotOptions_ODF.Controls.Add(Me.NUD_Increment)
        Me.NUD_Increment.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Increment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Increment.DecimalPlaces = 2
        Me.NUD_Increment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Increment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Increment.Location = New System.Drawing.Point(81, 171)
        Me.NUD_Increment.Size = New System.Drawing.Size(76, 20)
        Me.NUD_Increment.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Panel_PlotOptions_ODF.Controls.Add(Me.NUD_minlevel)
        Me.NUD_minlevel.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_minlevel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_minlevel.DecimalPlaces = 2
        Me.NUD_minlevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_minlevel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_minlevel.Location = New System.Drawing.Point(49, 114)
        Me.NUD_minlevel.Size = New System.Drawing.Size(74, 20)
        Me.NUD_minlevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Panel_PlotOptions_ODF.Controls.Add(Me.Label4)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(11, 172)
        Me.Label4.Size = New System.Drawing.Size(65, 15)
        Me.Label4.Text = "Increment:"
        Me.Panel_PlotOptions_ODF.Controls.Add(Me.Label11)
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label11.Location = New System.Drawing.Point(135, 115)
        Me.Label11.Size = New System.Drawing.Size(34, 15)
        Me.Label11.Text = "max:"
        Me.Panel_PlotOptions_ODF.Controls.Add(Me.Label12)
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.Location = New System.Drawing.Point(15, 115)
        Me.Label12.Size = New System.Drawing.Size(31, 15)
        Me.Label12.Text = "min:"
        Me.Panel_PlotOptions_ODF.Controls.Add(Me.CB_evol_Textures)
        Me.CB_evol_Textures.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_evol_Textures.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_evol_Textures.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_evol_Textures.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_evol_Textures.Location = New System.Drawing.Point(81, 143)
        Me.CB_evol_Textures.Size = New System.Drawing.Size(76, 21)
        Me.Panel_PlotOptions_ODF.Controls.Add(Me.Label43)
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label43.Location = New System.Drawing.Point(15, 144)
        Me.Label43.Size = New System.Drawing.Size(60, 15)
        Me.Label43.Text = "Evolution:"
        Me.Panel80.Controls.Add(Me.btn_colorbar_PoleFig)
        Me.btn_colorbar_PoleFig.Location = New System.Drawing.Point(68, 36)
        Me.btn_colorbar_PoleFig.Size = New System.Drawing.Size(203, 19)
        Me.Panel80.Controls.Add(Me.CB_circle)
        Me.CB_circle.AutoSize = True
        Me.CB_circle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_circle.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_circle.Location = New System.Drawing.Point(145, 12)
        Me.CB_circle.Size = New System.Drawing.Size(63, 19)
        Me.CB_circle.Text = "Circles"
        Me.Panel80.Controls.Add(Me.CB_Isolines)
        Me.CB_Isolines.AutoSize = True
        Me.CB_Isolines.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Isolines.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Isolines.Location = New System.Drawing.Point(73, 12)
        Me.CB_Isolines.Size = New System.Drawing.Size(68, 19)
        Me.CB_Isolines.Text = "Isolines"
        Me.Panel80.Controls.Add(Me.Label5)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(8, 37)
        Me.Label5.Size = New System.Drawing.Size(57, 15)
        Me.Label5.Text = "Colorbar:"
        Me.Panel80.Controls.Add(Me.CB_Filled)
        Me.CB_Filled.AutoSize = True
        Me.CB_Filled.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Filled.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Filled.Location = New System.Drawing.Point(13, 12)
        Me.CB_Filled.Size = New System.Drawing.Size(56, 19)
        Me.CB_Filled.Text = "Filled"
        Me.Panel_levels.Controls.Add(Me.Btn_Isoline_Color_9)
        Me.Btn_Isoline_Color_9.BackColor = System.Drawing.Color.Silver
        Me.Btn_Isoline_Color_9.FlatAppearance.BorderSize = 0
        Me.Btn_Isoline_Color_9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn_Isoline_Color_9.Location = New System.Drawing.Point(252, 40)
        Me.Btn_Isoline_Color_9.Size = New System.Drawing.Size(20, 20)
        Me.Panel_levels.Controls.Add(Me.Btn_Isoline_Color_7)
        Me.Btn_Isoline_Color_7.BackColor = System.Drawing.Color.Silver
        Me.Btn_Isoline_Color_7.FlatAppearance.BorderSize = 0
        Me.Btn_Isoline_Color_7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn_Isoline_Color_7.Location = New System.Drawing.Point(156, 92)
        Me.Btn_Isoline_Color_7.Size = New System.Drawing.Size(20, 20)
        Me.Panel_levels.Controls.Add(Me.Btn_Isoline_Color_10)
        Me.Btn_Isoline_Color_10.BackColor = System.Drawing.Color.Silver
        Me.Btn_Isoline_Color_10.FlatAppearance.BorderSize = 0
        Me.Btn_Isoline_Color_10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn_Isoline_Color_10.Location = New System.Drawing.Point(252, 66)
        Me.Btn_Isoline_Color_10.Size = New System.Drawing.Size(20, 20)
        Me.Panel_levels.Controls.Add(Me.Btn_Isoline_Color_11)
        Me.Btn_Isoline_Color_11.BackColor = System.Drawing.Color.Silver
        Me.Btn_Isoline_Color_11.FlatAppearance.BorderSize = 0
        Me.Btn_Isoline_Color_11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn_Isoline_Color_11.Location = New System.Drawing.Point(252, 92)
        Me.Btn_Isoline_Color_11.Size = New System.Drawing.Size(20, 20)
        Me.Panel_levels.Controls.Add(Me.Btn_Isoline_Color_6)
        Me.Btn_Isoline_Color_6.BackColor = System.Drawing.Color.Silver
        Me.Btn_Isoline_Color_6.FlatAppearance.BorderSize = 0
        Me.Btn_Isoline_Color_6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn_Isoline_Color_6.Location = New System.Drawing.Point(156, 66)
        Me.Btn_Isoline_Color_6.Size = New System.Drawing.Size(20, 20)
        Me.Panel_levels.Controls.Add(Me.Btn_Isoline_Color_12)
        Me.Btn_Isoline_Color_12.BackColor = System.Drawing.Color.Silver
        Me.Btn_Isoline_Color_12.FlatAppearance.BorderSize = 0
        Me.Btn_Isoline_Color_12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn_Isoline_Color_12.Location = New System.Drawing.Point(252, 118)
        Me.Btn_Isoline_Color_12.Size = New System.Drawing.Size(20, 20)
        Me.Panel_levels.Controls.Add(Me.Btn_Isoline_Color_8)
        Me.Btn_Isoline_Color_8.BackColor = System.Drawing.Color.Silver
        Me.Btn_Isoline_Color_8.FlatAppearance.BorderSize = 0
        Me.Btn_Isoline_Color_8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn_Isoline_Color_8.Location = New System.Drawing.Point(156, 118)
        Me.Btn_Isoline_Color_8.Size = New System.Drawing.Size(20, 20)
        Me.Panel_levels.Controls.Add(Me.TB_Isoline_Level_5)
        Me.TB_Isoline_Level_5.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Isoline_Level_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Isoline_Level_5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Isoline_Level_5.Location = New System.Drawing.Point(108, 40)
        Me.TB_Isoline_Level_5.Size = New System.Drawing.Size(45, 20)
        Me.TB_Isoline_Level_5.Text = "5"
        Me.TB_Isoline_Level_5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Panel_levels.Controls.Add(Me.btn_colorbar_PoleFig_Levels)
        Me.btn_colorbar_PoleFig_Levels.Location = New System.Drawing.Point(67, 144)
        Me.btn_colorbar_PoleFig_Levels.Size = New System.Drawing.Size(205, 19)
        Me.Panel_levels.Controls.Add(Me.Label17)
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label17.Location = New System.Drawing.Point(2, 44)
        Me.Label17.Size = New System.Drawing.Size(16, 13)
        Me.Label17.Text = "1:"
        Me.Panel_levels.Controls.Add(Me.Btn_Isoline_Color_1)
        Me.Btn_Isoline_Color_1.BackColor = System.Drawing.Color.Silver
        Me.Btn_Isoline_Color_1.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Btn_Isoline_Color_1.FlatAppearance.BorderSize = 0
        Me.Btn_Isoline_Color_1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn_Isoline_Color_1.Location = New System.Drawing.Point(67, 40)
        Me.Btn_Isoline_Color_1.Size = New System.Drawing.Size(20, 20)
        Me.Panel_levels.Controls.Add(Me.TB_Isoline_Level_12)
        Me.TB_Isoline_Level_12.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Isoline_Level_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Isoline_Level_12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Isoline_Level_12.Location = New System.Drawing.Point(204, 118)
        Me.TB_Isoline_Level_12.Size = New System.Drawing.Size(45, 20)
        Me.TB_Isoline_Level_12.Text = "5"
        Me.TB_Isoline_Level_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Panel_levels.Controls.Add(Me.TB_Isoline_Level_1)
        Me.TB_Isoline_Level_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Isoline_Level_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Isoline_Level_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Isoline_Level_1.Location = New System.Drawing.Point(19, 40)
        Me.TB_Isoline_Level_1.Size = New System.Drawing.Size(45, 20)
        Me.TB_Isoline_Level_1.Text = "5"
        Me.TB_Isoline_Level_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Panel_levels.Controls.Add(Me.Label18)
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label18.Location = New System.Drawing.Point(2, 70)
        Me.Label18.Size = New System.Drawing.Size(16, 13)
        Me.Label18.Text = "2:"
        Me.Panel_levels.Controls.Add(Me.Btn_Isoline_Color_5)
        Me.Btn_Isoline_Color_5.BackColor = System.Drawing.Color.Silver
        Me.Btn_Isoline_Color_5.FlatAppearance.BorderSize = 0
        Me.Btn_Isoline_Color_5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn_Isoline_Color_5.Location = New System.Drawing.Point(156, 40)
        Me.Btn_Isoline_Color_5.Size = New System.Drawing.Size(20, 20)
        Me.Panel_levels.Controls.Add(Me.Btn_Isoline_Color_2)
        Me.Btn_Isoline_Color_2.BackColor = System.Drawing.Color.Silver
        Me.Btn_Isoline_Color_2.FlatAppearance.BorderSize = 0
        Me.Btn_Isoline_Color_2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn_Isoline_Color_2.Location = New System.Drawing.Point(67, 66)
        Me.Btn_Isoline_Color_2.Size = New System.Drawing.Size(20, 20)
        Me.Panel_levels.Controls.Add(Me.Label25)
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label25.Location = New System.Drawing.Point(186, 44)
        Me.Label25.Size = New System.Drawing.Size(16, 13)
        Me.Label25.Text = "9:"
        Me.Panel_levels.Controls.Add(Me.Label10)
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(8, 145)
        Me.Label10.Size = New System.Drawing.Size(57, 15)
        Me.Label10.Text = "Colorbar:"
        Me.Panel_levels.Controls.Add(Me.NUD_LineThick)
        Me.NUD_LineThick.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_LineThick.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_LineThick.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_LineThick.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_LineThick.Location = New System.Drawing.Point(224, 10)
        Me.NUD_LineThick.Size = New System.Drawing.Size(48, 20)
        Me.NUD_LineThick.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Panel_levels.Controls.Add(Me.Btn_Isoline_Color_4)
        Me.Btn_Isoline_Color_4.BackColor = System.Drawing.Color.Silver
        Me.Btn_Isoline_Color_4.FlatAppearance.BorderSize = 0
        Me.Btn_Isoline_Color_4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn_Isoline_Color_4.Location = New System.Drawing.Point(67, 118)
        Me.Btn_Isoline_Color_4.Size = New System.Drawing.Size(20, 20)
        Me.Panel_levels.Controls.Add(Me.Label44)
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label44.Location = New System.Drawing.Point(157, 12)
        Me.Label44.Size = New System.Drawing.Size(65, 15)
        Me.Label44.Text = "Thickness:"
        Me.Panel_levels.Controls.Add(Me.Label26)
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label26.Location = New System.Drawing.Point(180, 70)
        Me.Label26.Size = New System.Drawing.Size(22, 13)
        Me.Label26.Text = "10:"
        Me.Panel_levels.Controls.Add(Me.Btn_Isoline_Color_3)
        Me.Btn_Isoline_Color_3.BackColor = System.Drawing.Color.Silver
        Me.Btn_Isoline_Color_3.FlatAppearance.BorderSize = 0
        Me.Btn_Isoline_Color_3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Btn_Isoline_Color_3.Location = New System.Drawing.Point(67, 92)
        Me.Btn_Isoline_Color_3.Size = New System.Drawing.Size(20, 20)
        Me.Panel_levels.Controls.Add(Me.Label24)
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label24.Location = New System.Drawing.Point(91, 122)
        Me.Label24.Size = New System.Drawing.Size(16, 13)
        Me.Label24.Text = "8:"
        Me.Panel_levels.Controls.Add(Me.Label19)
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label19.Location = New System.Drawing.Point(2, 96)
        Me.Label19.Size = New System.Drawing.Size(16, 13)
        Me.Label19.Text = "3:"
        Me.Panel_levels.Controls.Add(Me.TB_Isoline_Level_11)
        Me.TB_Isoline_Level_11.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Isoline_Level_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Isoline_Level_11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Isoline_Level_11.Location = New System.Drawing.Point(204, 92)
        Me.TB_Isoline_Level_11.Size = New System.Drawing.Size(45, 20)
        Me.TB_Isoline_Level_11.Text = "5"
        Me.TB_Isoline_Level_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Panel_levels.Controls.Add(Me.Label27)
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label27.Location = New System.Drawing.Point(180, 96)
        Me.Label27.Size = New System.Drawing.Size(22, 13)
        Me.Label27.Text = "11:"
        Me.Panel_levels.Controls.Add(Me.Label23)
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label23.Location = New System.Drawing.Point(91, 96)
        Me.Label23.Size = New System.Drawing.Size(16, 13)
        Me.Label23.Text = "7:"
        Me.Panel_levels.Controls.Add(Me.Label28)
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label28.Location = New System.Drawing.Point(180, 122)
        Me.Label28.Size = New System.Drawing.Size(22, 13)
        Me.Label28.Text = "12:"
        Me.Panel_levels.Controls.Add(Me.TB_Isoline_Level_10)
        Me.TB_Isoline_Level_10.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Isoline_Level_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Isoline_Level_10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Isoline_Level_10.Location = New System.Drawing.Point(204, 66)
        Me.TB_Isoline_Level_10.Size = New System.Drawing.Size(45, 20)
        Me.TB_Isoline_Level_10.Text = "5"
        Me.TB_Isoline_Level_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Panel_levels.Controls.Add(Me.NUD_nblevel)
        Me.NUD_nblevel.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_nblevel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_nblevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_nblevel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_nblevel.Location = New System.Drawing.Point(110, 10)
        Me.NUD_nblevel.Size = New System.Drawing.Size(44, 20)
        Me.NUD_nblevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Panel_levels.Controls.Add(Me.Label21)
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label21.Location = New System.Drawing.Point(91, 44)
        Me.Label21.Size = New System.Drawing.Size(16, 13)
        Me.Label21.Text = "5:"
        Me.Panel_levels.Controls.Add(Me.TB_Isoline_Level_2)
        Me.TB_Isoline_Level_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Isoline_Level_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Isoline_Level_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Isoline_Level_2.Location = New System.Drawing.Point(19, 66)
        Me.TB_Isoline_Level_2.Size = New System.Drawing.Size(45, 20)
        Me.TB_Isoline_Level_2.Text = "5"
        Me.TB_Isoline_Level_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Panel_levels.Controls.Add(Me.TB_Isoline_Level_9)
        Me.TB_Isoline_Level_9.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Isoline_Level_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Isoline_Level_9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Isoline_Level_9.Location = New System.Drawing.Point(204, 40)
        Me.TB_Isoline_Level_9.Size = New System.Drawing.Size(45, 20)
        Me.TB_Isoline_Level_9.Text = "5"
        Me.TB_Isoline_Level_9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Panel_levels.Controls.Add(Me.Label22)
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label22.Location = New System.Drawing.Point(91, 70)
        Me.Label22.Size = New System.Drawing.Size(16, 13)
        Me.Label22.Text = "6:"
        Me.Panel_levels.Controls.Add(Me.Label16)
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label16.Location = New System.Drawing.Point(7, 12)
        Me.Label16.Size = New System.Drawing.Size(102, 15)
        Me.Label16.Text = "Number of levels:"
        Me.Panel_levels.Controls.Add(Me.TB_Isoline_Level_8)
        Me.TB_Isoline_Level_8.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Isoline_Level_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Isoline_Level_8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Isoline_Level_8.Location = New System.Drawing.Point(108, 118)
        Me.TB_Isoline_Level_8.Size = New System.Drawing.Size(45, 20)
        Me.TB_Isoline_Level_8.Text = "5"
        Me.TB_Isoline_Level_8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Panel_levels.Controls.Add(Me.Label20)
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label20.Location = New System.Drawing.Point(2, 122)
        Me.Label20.Size = New System.Drawing.Size(16, 13)
        Me.Label20.Text = "4:"
        Me.Panel_levels.Controls.Add(Me.TB_Isoline_Level_7)
        Me.TB_Isoline_Level_7.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Isoline_Level_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Isoline_Level_7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Isoline_Level_7.Location = New System.Drawing.Point(108, 92)
        Me.TB_Isoline_Level_7.Size = New System.Drawing.Size(45, 20)
        Me.TB_Isoline_Level_7.Text = "5"
        Me.TB_Isoline_Level_7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Panel_levels.Controls.Add(Me.TB_Isoline_Level_3)
        Me.TB_Isoline_Level_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Isoline_Level_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Isoline_Level_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Isoline_Level_3.Location = New System.Drawing.Point(19, 92)
        Me.TB_Isoline_Level_3.Size = New System.Drawing.Size(45, 20)
        Me.TB_Isoline_Level_3.Text = "5"
        Me.TB_Isoline_Level_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Panel_levels.Controls.Add(Me.TB_Isoline_Level_6)
        Me.TB_Isoline_Level_6.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Isoline_Level_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Isoline_Level_6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Isoline_Level_6.Location = New System.Drawing.Point(108, 66)
        Me.TB_Isoline_Level_6.Size = New System.Drawing.Size(45, 20)
        Me.TB_Isoline_Level_6.Text = "5"
        Me.TB_Isoline_Level_6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Panel_levels.Controls.Add(Me.TB_Isoline_Level_4)
        Me.TB_Isoline_Level_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Isoline_Level_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Isoline_Level_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Isoline_Level_4.Location = New System.Drawing.Point(19, 118)
        Me.TB_Isoline_Level_4.Size = New System.Drawing.Size(45, 20)
        Me.TB_Isoline_Level_4.Text = "5"
        Me.TB_Isoline_Level_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Panel_PlotOptions_DirProj.Controls.Add(Me.btn_colorbar_PoleFig_Direct_Proj)
        Me.btn_colorbar_PoleFig_Direct_Proj.Location = New System.Drawing.Point(184, 57)
        Me.btn_colorbar_PoleFig_Direct_Proj.Size = New System.Drawing.Size(95, 19)
        Me.Panel_PlotOptions_DirProj.Controls.Add(Me.Lbl_colorbar_DirectProj)
        Me.Lbl_colorbar_DirectProj.AutoSize = True
        Me.Lbl_colorbar_DirectProj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_colorbar_DirectProj.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_colorbar_DirectProj.Location = New System.Drawing.Point(122, 58)
        Me.Lbl_colorbar_DirectProj.Size = New System.Drawing.Size(57, 15)
        Me.Lbl_colorbar_DirectProj.Text = "Colorbar:"
        Me.Panel_PlotOptions_DirProj.Controls.Add(Me.btn_redraw_2)
        Me.btn_redraw_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw_2.BackgroundImage = My.Resources.Resources.pencil2_ghostwhite2
        Me.btn_redraw_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_redraw_2.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_redraw_2.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw_2.FlatAppearance.BorderSize = 0
        Me.btn_redraw_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_redraw_2.Location = New System.Drawing.Point(284, 19)
        Me.btn_redraw_2.Size = New System.Drawing.Size(24, 69)
        Me.Panel_PlotOptions_DirProj.Controls.Add(Me.CB_colorchannel)
        Me.CB_colorchannel.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_colorchannel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_colorchannel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_colorchannel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_colorchannel.Location = New System.Drawing.Point(185, 28)
        Me.CB_colorchannel.Size = New System.Drawing.Size(93, 21)
        Me.Panel_PlotOptions_DirProj.Controls.Add(Me.NUD_DirtProj_StepSize)
        Me.NUD_DirtProj_StepSize.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_DirtProj_StepSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_DirtProj_StepSize.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_DirtProj_StepSize.Location = New System.Drawing.Point(47, 55)
        Me.NUD_DirtProj_StepSize.Size = New System.Drawing.Size(71, 20)
        Me.NUD_DirtProj_StepSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Panel_PlotOptions_DirProj.Controls.Add(Me.Label2)
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(127, 30)
        Me.Label2.Size = New System.Drawing.Size(54, 15)
        Me.Label2.Text = "Color by:"
        Me.Panel_PlotOptions_DirProj.Controls.Add(Me.Label30)
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label30.Location = New System.Drawing.Point(5, 56)
        Me.Label30.Size = New System.Drawing.Size(38, 15)
        Me.Label30.Text = "Step :"
        Me.Panel_PlotOptions_DirProj.Controls.Add(Me.NUD_directSize)
        Me.NUD_directSize.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_directSize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_directSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_directSize.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_directSize.Location = New System.Drawing.Point(76, 28)
        Me.NUD_directSize.Size = New System.Drawing.Size(42, 20)
        Me.NUD_directSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Panel_PlotOptions_DirProj.Controls.Add(Me.Label33)
        Me.Label33.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label33.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label33.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label33.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label33.Location = New System.Drawing.Point(0, 0)
        Me.Label33.Size = New System.Drawing.Size(308, 19)
        Me.Label33.Text = "Plotting Options"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Panel_PlotOptions_DirProj.Controls.Add(Me.Label13)
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label13.Location = New System.Drawing.Point(5, 29)
        Me.Label13.Size = New System.Drawing.Size(71, 15)
        Me.Label13.Text = "Points Size:"
        Me.Advanced_Plotting.Controls.Add(Me.Panel_Select_ORLI)
        Me.Panel_Select_ORLI.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Select_ORLI.Location = New System.Drawing.Point(3, 298)
        Me.Panel_Select_ORLI.Size = New System.Drawing.Size(309, 123)
        Me.Advanced_Plotting.Controls.Add(Me.Panel13)
        Me.Panel13.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel13.Location = New System.Drawing.Point(3, 189)
        Me.Panel13.Size = New System.Drawing.Size(309, 103)
        Me.Panel_Select_ORLI.Controls.Add(Me.CB_keep_scale)
        Me.CB_keep_scale.AutoSize = True
        Me.CB_keep_scale.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_keep_scale.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_keep_scale.Location = New System.Drawing.Point(5, 78)
        Me.CB_keep_scale.Size = New System.Drawing.Size(90, 19)
        Me.CB_keep_scale.Text = "Fixed Scale"
        Me.Panel_Select_ORLI.Controls.Add(Me.btn_makemovie)
        Me.btn_makemovie.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_makemovie.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_makemovie.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_makemovie.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_makemovie.FlatAppearance.BorderSize = 0
        Me.btn_makemovie.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_makemovie.Location = New System.Drawing.Point(285, 19)
        Me.btn_makemovie.Size = New System.Drawing.Size(24, 104)
        Me.Panel_Select_ORLI.Controls.Add(Me.CB_make_movie)
        Me.CB_make_movie.AutoSize = True
        Me.CB_make_movie.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_make_movie.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_make_movie.Location = New System.Drawing.Point(154, 58)
        Me.CB_make_movie.Size = New System.Drawing.Size(93, 19)
        Me.CB_make_movie.Text = "Make Movie"
        Me.Panel_Select_ORLI.Controls.Add(Me.CB_add_images_in_h5)
        Me.CB_add_images_in_h5.AutoSize = True
        Me.CB_add_images_in_h5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_add_images_in_h5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_add_images_in_h5.Location = New System.Drawing.Point(5, 99)
        Me.CB_add_images_in_h5.Size = New System.Drawing.Size(283, 19)
        Me.CB_add_images_in_h5.Text = "Add Images in h5 to be opened in Movie Maker"
        Me.Panel_Select_ORLI.Controls.Add(Me.btn_plot_list)
        Me.btn_plot_list.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_plot_list.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_plot_list.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_plot_list.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_plot_list.Location = New System.Drawing.Point(153, 27)
        Me.btn_plot_list.Size = New System.Drawing.Size(97, 23)
        Me.btn_plot_list.Text = "Preview List"
        Me.Panel_Select_ORLI.Controls.Add(Me.NUD_Orientation_Set_Frames_per_sec)
        Me.NUD_Orientation_Set_Frames_per_sec.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Orientation_Set_Frames_per_sec.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Orientation_Set_Frames_per_sec.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Orientation_Set_Frames_per_sec.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Orientation_Set_Frames_per_sec.Location = New System.Drawing.Point(85, 54)
        Me.NUD_Orientation_Set_Frames_per_sec.Size = New System.Drawing.Size(50, 20)
        Me.NUD_Orientation_Set_Frames_per_sec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Panel_Select_ORLI.Controls.Add(Me.Label54)
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label54.Location = New System.Drawing.Point(13, 55)
        Me.Label54.Size = New System.Drawing.Size(67, 15)
        Me.Label54.Text = "Frames / s:"
        Me.Panel_Select_ORLI.Controls.Add(Me.Label49)
        Me.Label49.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label49.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label49.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label49.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label49.Location = New System.Drawing.Point(0, 0)
        Me.Label49.Size = New System.Drawing.Size(309, 19)
        Me.Label49.Text = "Movie / Select Orientation List"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Panel_Select_ORLI.Controls.Add(Me.NUD_Select_Orientation_Set)
        Me.NUD_Select_Orientation_Set.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Select_Orientation_Set.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Select_Orientation_Set.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Select_Orientation_Set.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Select_Orientation_Set.Location = New System.Drawing.Point(85, 27)
        Me.NUD_Select_Orientation_Set.Size = New System.Drawing.Size(50, 20)
        Me.NUD_Select_Orientation_Set.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Panel_Select_ORLI.Controls.Add(Me.Label53)
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label53.Location = New System.Drawing.Point(4, 27)
        Me.Label53.Size = New System.Drawing.Size(76, 15)
        Me.Label53.Text = "Selected list:"
        Me.Advanced_Plotting.Controls.Add(Me.Label14)
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label14.Location = New System.Drawing.Point(42, 128)
        Me.Label14.Size = New System.Drawing.Size(96, 15)
        Me.Label14.Text = "Azimuth step (°):"
        Me.Advanced_Plotting.Controls.Add(Me.btn_redraw_4)
        Me.btn_redraw_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw_4.BackgroundImage = My.Resources.Resources.pencil2_ghostwhite2
        Me.btn_redraw_4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_redraw_4.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw_4.FlatAppearance.BorderSize = 0
        Me.btn_redraw_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_redraw_4.Location = New System.Drawing.Point(288, 93)
        Me.btn_redraw_4.Size = New System.Drawing.Size(24, 92)
        Me.Advanced_Plotting.Controls.Add(Me.NUD_inc)
        Me.NUD_inc.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_inc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_inc.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_inc.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_inc.Location = New System.Drawing.Point(140, 154)
        Me.NUD_inc.Size = New System.Drawing.Size(45, 20)
        Me.NUD_inc.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Advanced_Plotting.Controls.Add(Me.Label15)
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label15.Location = New System.Drawing.Point(30, 154)
        Me.Label15.Size = New System.Drawing.Size(108, 15)
        Me.Label15.Text = "Inclination step (°):"
        Me.Advanced_Plotting.Controls.Add(Me.Label41)
        Me.Label41.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label41.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label41.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label41.Location = New System.Drawing.Point(4, 74)
        Me.Label41.Size = New System.Drawing.Size(308, 19)
        Me.Label41.Text = "Plotting Options"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Advanced_Plotting.Controls.Add(Me.NUD_azi)
        Me.NUD_azi.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_azi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_azi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_azi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_azi.Location = New System.Drawing.Point(140, 128)
        Me.NUD_azi.Size = New System.Drawing.Size(45, 20)
        Me.NUD_azi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Advanced_Plotting.Controls.Add(Me.RBtn_Stereo)
        Me.RBtn_Stereo.AutoSize = True
        Me.RBtn_Stereo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBtn_Stereo.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RBtn_Stereo.Location = New System.Drawing.Point(16, 102)
        Me.RBtn_Stereo.Size = New System.Drawing.Size(102, 19)
        Me.RBtn_Stereo.Text = "Stereographic"
        Me.Advanced_Plotting.Controls.Add(Me.RBtn_Equal_Area)
        Me.RBtn_Equal_Area.AutoSize = True
        Me.RBtn_Equal_Area.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBtn_Equal_Area.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RBtn_Equal_Area.Location = New System.Drawing.Point(125, 102)
        Me.RBtn_Equal_Area.Size = New System.Drawing.Size(85, 19)
        Me.RBtn_Equal_Area.Text = "Equal Area"
        Me.Advanced_Plotting.Controls.Add(Me.NUD_Font_Size)
        Me.NUD_Font_Size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Font_Size.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Font_Size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Font_Size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Font_Size.Location = New System.Drawing.Point(84, 35)
        Me.NUD_Font_Size.Size = New System.Drawing.Size(51, 20)
        Me.NUD_Font_Size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Advanced_Plotting.Controls.Add(Me.Label56)
        Me.Label56.AutoSize = True
        Me.Label56.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label56.Location = New System.Drawing.Point(17, 35)
        Me.Label56.Size = New System.Drawing.Size(64, 15)
        Me.Label56.Text = "Font Size :"
        Me.Advanced_Plotting.Controls.Add(Me.btn_redraw_5)
        Me.btn_redraw_5.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw_5.BackgroundImage = My.Resources.Resources.pencil2_ghostwhite2
        Me.btn_redraw_5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_redraw_5.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw_5.FlatAppearance.BorderSize = 0
        Me.btn_redraw_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_redraw_5.Location = New System.Drawing.Point(288, 24)
        Me.btn_redraw_5.Size = New System.Drawing.Size(24, 45)
        Me.Advanced_Plotting.Controls.Add(Me.Label38)
        Me.Label38.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label38.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label38.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label38.Location = New System.Drawing.Point(4, 5)
        Me.Label38.Size = New System.Drawing.Size(308, 19)
        Me.Label38.Text = "Legend Options"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Panel13.Controls.Add(Me.CB_ShowCompo)
        Me.CB_ShowCompo.AutoSize = True
        Me.CB_ShowCompo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_ShowCompo.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_ShowCompo.Location = New System.Drawing.Point(12, 26)
        Me.CB_ShowCompo.Size = New System.Drawing.Size(120, 19)
        Me.CB_ShowCompo.Text = "Plot Components"
        Me.Panel13.Controls.Add(Me.btn_redraw_6)
        Me.btn_redraw_6.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw_6.BackgroundImage = My.Resources.Resources.pencil2_ghostwhite2
        Me.btn_redraw_6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_redraw_6.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_redraw_6.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_redraw_6.FlatAppearance.BorderSize = 0
        Me.btn_redraw_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_redraw_6.Location = New System.Drawing.Point(285, 19)
        Me.btn_redraw_6.Size = New System.Drawing.Size(24, 84)
        Me.Panel13.Controls.Add(Me.CB_ShowCompo_Only)
        Me.CB_ShowCompo_Only.AutoSize = True
        Me.CB_ShowCompo_Only.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_ShowCompo_Only.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_ShowCompo_Only.Location = New System.Drawing.Point(12, 49)
        Me.CB_ShowCompo_Only.Size = New System.Drawing.Size(123, 19)
        Me.CB_ShowCompo_Only.Text = "Components Only"
        Me.Panel13.Controls.Add(Me.RB_symbol)
        Me.RB_symbol.AutoSize = True
        Me.RB_symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_symbol.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_symbol.Location = New System.Drawing.Point(199, 72)
        Me.RB_symbol.Size = New System.Drawing.Size(72, 19)
        Me.RB_symbol.Text = "Symbols"
        Me.Panel13.Controls.Add(Me.RB_letter)
        Me.RB_letter.AutoSize = True
        Me.RB_letter.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_letter.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_letter.Location = New System.Drawing.Point(199, 49)
        Me.RB_letter.Size = New System.Drawing.Size(65, 19)
        Me.RB_letter.Text = "Names"
        Me.Panel13.Controls.Add(Me.RB_Points)
        Me.RB_Points.AutoSize = True
        Me.RB_Points.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Points.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Points.Location = New System.Drawing.Point(199, 26)
        Me.RB_Points.Size = New System.Drawing.Size(59, 19)
        Me.RB_Points.Text = "Points"
        Me.Panel13.Controls.Add(Me.NUD_compsize)
        Me.NUD_compsize.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_compsize.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_compsize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_compsize.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_compsize.Location = New System.Drawing.Point(121, 73)
        Me.NUD_compsize.Size = New System.Drawing.Size(52, 20)
        Me.NUD_compsize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Panel13.Controls.Add(Me.Label1)
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(11, 74)
        Me.Label1.Size = New System.Drawing.Size(107, 15)
        Me.Label1.Text = "Components Size:"
        Me.Panel13.Controls.Add(Me.Label36)
        Me.Label36.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label36.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label36.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label36.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label36.Location = New System.Drawing.Point(0, 0)
        Me.Label36.Size = New System.Drawing.Size(309, 19)
        Me.Label36.Text = "Components Plotting Options"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Panel11.Controls.Add(Me.Panel18)
        Me.Panel18.Location = New System.Drawing.Point(0, 689)
        Me.Panel18.Size = New System.Drawing.Size(323, 8)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Plotting)
        Me.Btn_menu_Plotting.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Plotting.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Plotting.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Plotting.ForeColor = System.Drawing.Color.GreenYellow
        Me.Btn_menu_Plotting.Location = New System.Drawing.Point(3, 3)
        Me.Btn_menu_Plotting.Size = New System.Drawing.Size(155, 27)
        Me.Btn_menu_Plotting.Text = "Plotting Paramaters"
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Options)
        Me.Btn_menu_Options.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Options.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Options.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Options.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Btn_menu_Options.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Options.Location = New System.Drawing.Point(164, 3)
        Me.Btn_menu_Options.Size = New System.Drawing.Size(155, 27)
        Me.Btn_menu_Options.Text = "Other Plotting Options"
        Me.FlowLayoutPanel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.FlowLayoutPanel10.ForeColor = System.Drawing.Color.DimGray
        Me.FlowLayoutPanel10.Location = New System.Drawing.Point(2, 0)
        Me.FlowLayoutPanel10.Size = New System.Drawing.Size(331, 40)
        Me.Panel21.Location = New System.Drawing.Point(331, 696)
        Me.Panel21.Size = New System.Drawing.Size(41, 22)
        Me.Panel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel10.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel10.Location = New System.Drawing.Point(2, 740)
        Me.Panel10.Size = New System.Drawing.Size(1264, 1)
        Me.lbl_localval.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_localval.AutoSize = True
        Me.lbl_localval.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_localval.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_localval.Location = New System.Drawing.Point(335, 726)
        Me.lbl_localval.Size = New System.Drawing.Size(67, 15)
        Me.lbl_localval.Text = "lbl_localval"
        Me.Panel17.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel17.Location = New System.Drawing.Point(4, 29)
        Me.Panel17.Size = New System.Drawing.Size(5, 816)
        Me.Panel16.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel16.Location = New System.Drawing.Point(323, 29)
        Me.Panel16.Size = New System.Drawing.Size(10, 713)
        Me.Tab_Control_PF.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Tab_Control_PF.Location = New System.Drawing.Point(4, 32)
        Me.Tab_Control_PF.Size = New System.Drawing.Size(325, 748)
        Me.Panel11.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel11.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel11.Location = New System.Drawing.Point(1, 0)
        Me.Panel11.Size = New System.Drawing.Size(1, 741)
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(1, 741)
        Me.Panel6.Size = New System.Drawing.Size(1265, 1)
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Size = New System.Drawing.Size(1, 742)
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(1266, 0)
        Me.Panel4.Size = New System.Drawing.Size(1, 742)

        ' Controls the sibling windows lack, in order in the options pages: the Kearns factors page
        ' with its menu button, the Wulff net (Panel8) and reference frame (Panel1) options, the
        ' settings buttons (placed by PoleFigures_Load) under them, above the orientation-list panel.
        Me.FlowLayoutPanel10.Height = 66
        Me.Tab_Control_PF.SetBounds(4, 66, 325, 714)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Factor)
        Me.Btn_menu_Factor.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Factor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Factor.Font = Me.Btn_menu_Options.Font
        Me.Btn_menu_Factor.Size = Me.Btn_menu_Options.Size
        Me.Btn_menu_Factor.Text = "Orientation Factors"
        Me.Orientation_Factor.BackColor = Me.Plotting.BackColor
        Me.Orientation_Factor.Controls.Add(Me.Panel_Kearns)
        Me.Panel_Kearns.BackColor = Me.Panel_Pole_Fig.BackColor
        Me.Panel_Kearns.SetBounds(4, 5, 308, 100)
        Me.Panel_Kearns.Controls.AddRange(New Control() {Me.Btn_Kearns, Me.Label3, Me.Lb_Kearns_RD, Me.Lb_Kearns_TD, Me.Lb_Kearns_ND})
        Me.Btn_Kearns.SetBounds(8, 8, 150, 27)
        Me.Btn_Kearns.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Kearns.Text = "Kearns Factors"
        Me.Label3.Text = "RD:" & vbCrLf & "TD:" & vbCrLf & "ND:"
        Me.Lb_Kearns_RD.Location = New System.Drawing.Point(45, 44)
        Me.Lb_Kearns_TD.Location = New System.Drawing.Point(45, 59)
        Me.Lb_Kearns_ND.Location = New System.Drawing.Point(45, 74)
        Me.Label3.Location = New System.Drawing.Point(8, 44)
        For Each lbl As Label In New Label() {Me.Label3, Me.Lb_Kearns_RD, Me.Lb_Kearns_TD, Me.Lb_Kearns_ND}
            lbl.AutoSize = True
            lbl.Font = Me.Label7.Font
            lbl.ForeColor = System.Drawing.Color.DodgerBlue
        Next
        Me.Advanced_Plotting.Controls.AddRange(New Control() {Me.Panel8, Me.Panel1, Me.Btn_Save_Settings, Me.Btn_Read_Settings})
        Me.Panel_Select_ORLI.Location = New System.Drawing.Point(3, 508)
        Me.Btn_Save_Settings.Size = New System.Drawing.Size(104, 27)
        Me.Btn_Read_Settings.Size = Me.Btn_Save_Settings.Size
        Me.Btn_Save_Settings.Text = "Save Settings"
        Me.Btn_Read_Settings.Text = "Read Settings"
        Me.Btn_Save_Settings.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Read_Settings.ForeColor = System.Drawing.Color.GhostWhite
        Me.Panel8.BackColor = Me.Panel13.BackColor
        Me.Panel8.SetBounds(3, 298, 309, 76)
        Me.Panel8.Controls.AddRange(New Control() {Me.CB_Show_Wulf, Me.Label50, Me.NUD_taille_wulf, Me.Label51, Me.TB_Wulfax1, Me.TB_Wulfax2, Me.TB_Wulfax3, Me.TB_Wulfrot})
        Me.CB_Show_Wulf.SetBounds(5, 5, 150, 20)
        Me.CB_Show_Wulf.Text = "Wulff Net"
        Me.Label50.SetBounds(160, 8, 70, 15)
        Me.Label50.Text = "Thickness:"
        Me.NUD_taille_wulf.SetBounds(235, 5, 45, 20)
        Me.Label51.SetBounds(5, 42, 105, 15)
        Me.Label51.Text = "Axis, rotation (°):"
        Me.TB_Wulfax1.SetBounds(115, 40, 35, 20)
        Me.TB_Wulfax2.SetBounds(155, 40, 35, 20)
        Me.TB_Wulfax3.SetBounds(195, 40, 35, 20)
        Me.TB_Wulfrot.SetBounds(240, 40, 40, 20)
        Me.Panel1.BackColor = Me.Panel13.BackColor
        Me.Panel1.SetBounds(3, 378, 309, 126)
        Me.Panel1.Controls.AddRange(New Control() {Me.btn_redraw_7, Me.Label46, Me.Label47, Me.RB_normal_X, Me.RB_normal_Y, Me.RB_normal_Z, Me.btn_REP_1, Me.btn_REP_2, Me.btn_REP_3, Me.btn_REP_4, Me.lbl_1_1, Me.lbl_1_2, Me.lbl_2_1, Me.lbl_2_2, Me.lbl_3_1, Me.lbl_3_2, Me.lbl_4_1, Me.lbl_4_2, Me.Label52, Me.TB_lbl_X, Me.TB_lbl_Y, Me.CB_north, Me.CB_west})
        Me.btn_redraw_7.BackColor = Me.btn_redraw_6.BackColor
        Me.btn_redraw_7.BackgroundImage = Me.btn_redraw_6.BackgroundImage
        Me.btn_redraw_7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_redraw_7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_redraw_7.FlatAppearance.BorderSize = 0
        Me.btn_redraw_7.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_redraw_7.Width = 24
        Me.Label46.BackColor = Me.Label36.BackColor
        Me.Label46.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label46.Font = Me.Label36.Font
        Me.Label46.ForeColor = Me.Label36.ForeColor
        Me.Label46.Height = Me.Label36.Height
        Me.Label46.Text = "Reference Frame"
        Me.Label47.SetBounds(5, 24, 50, 15)
        Me.Label47.Text = "Normal:"
        Me.RB_normal_X.SetBounds(60, 22, 40, 20)
        Me.RB_normal_Y.SetBounds(100, 22, 40, 20)
        Me.RB_normal_Z.SetBounds(140, 22, 40, 20)
        Me.RB_normal_X.Text = "X"
        Me.RB_normal_Y.Text = "Y"
        Me.RB_normal_Z.Text = "Z"
        Dim frames As Button() = {Me.btn_REP_1, Me.btn_REP_2, Me.btn_REP_3, Me.btn_REP_4}
        Dim axes As Label()() = {New Label() {Me.lbl_1_1, Me.lbl_1_2}, New Label() {Me.lbl_2_1, Me.lbl_2_2}, New Label() {Me.lbl_3_1, Me.lbl_3_2}, New Label() {Me.lbl_4_1, Me.lbl_4_2}}
        For i As Integer = 0 To 3
            frames(i).SetBounds(18 + 66 * i, 46, 36, 36)
            frames(i).BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
            axes(i)(0).SetBounds(18 + 66 * i, 84, 36, 13)
            axes(i)(1).SetBounds(4 + 66 * i, 58, 14, 13)
            axes(i)(0).TextAlign = ContentAlignment.MiddleCenter
        Next
        Me.btn_REP_1.BackgroundImage = My.Resources._1_B
        Me.btn_REP_2.BackgroundImage = My.Resources._2_B
        Me.btn_REP_3.BackgroundImage = My.Resources._3_B
        Me.btn_REP_4.BackgroundImage = My.Resources._4_B
        Me.Label52.SetBounds(5, 103, 70, 15)
        Me.Label52.Text = "Axis labels:"
        Me.TB_lbl_X.SetBounds(80, 100, 40, 20)
        Me.TB_lbl_Y.SetBounds(125, 100, 40, 20)
        Me.CB_north.SetBounds(175, 100, 55, 20)
        Me.CB_west.SetBounds(230, 100, 50, 20)
        Me.CB_north.Text = "North"
        Me.CB_west.Text = "West"
        For Each ctrl As Control In New Control() {Me.CB_Show_Wulf, Me.Label50, Me.Label51, Me.Label47, Me.RB_normal_X, Me.RB_normal_Y, Me.RB_normal_Z, Me.Label52, Me.CB_north, Me.CB_west}
            ctrl.ForeColor = System.Drawing.Color.DodgerBlue
        Next
        ' Labels and a help button the code neither reads nor writes, whose text is not known.
        For Each ctrl As Control In New Control() {Me.Label31, Me.Label34, Me.Label35, Me.Label37, Me.Label48, Me.Lbl_Panel_Isolines, Me.btn_videohelp}
            ctrl.Visible = False
        Next
        ' In Mono's wider font the two choices of Panel22 overlap on one line: one under the other.
        Me.Panel22.Height = 50
        Me.RB_DirProj.Location = New System.Drawing.Point(2, 27)
        Me.Name = "Pole_Figures"
        Me.ResumeLayout(False)
    End Sub

End Class
