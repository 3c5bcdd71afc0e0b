Partial Class Euler_Sections
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Euler_Sections))
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Tab_Control_EULER = New System.Windows.Forms.TabControl()
        Me.Tab_Plotting = New System.Windows.Forms.TabPage()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel21 = New System.Windows.Forms.Panel()
        Me.RB_ODF = New System.Windows.Forms.RadioButton()
        Me.RB_DirProj = New System.Windows.Forms.RadioButton()
        Me.Panel_Select_ODF_Sections = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btn_Calculate = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.NUD_ODFangstep = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btn_selectall = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CB_predefined = New System.Windows.Forms.ComboBox()
        Me.ComboBoxType_Sections = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.NUD_odfmaxphi1 = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.NUD_odfmaxphi2 = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.NUD_odfmaxphi0 = New System.Windows.Forms.NumericUpDown()
        Me.ListView_ODF_Sections = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Panel_PlotOptions_ODF = New System.Windows.Forms.Panel()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Panel18 = New System.Windows.Forms.Panel()
        Me.Btn_Reset_Levels = New System.Windows.Forms.Button()
        Me.NUD_maxlevel = New System.Windows.Forms.NumericUpDown()
        Me.NUD_minlevel = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Btn_ADPlevel = New System.Windows.Forms.Button()
        Me.NUD_Increment = New System.Windows.Forms.NumericUpDown()
        Me.CB_evol_ODF = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.btn_redraw_1 = New System.Windows.Forms.Button()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Panel80 = New System.Windows.Forms.Panel()
        Me.btn_colorbar_ODF = New System.Windows.Forms.Button()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.CB_circle = New System.Windows.Forms.CheckBox()
        Me.CB_Isolines = New System.Windows.Forms.CheckBox()
        Me.CB_Filled = New System.Windows.Forms.CheckBox()
        Me.Panel_levels = New System.Windows.Forms.Panel()
        Me.btn_colorbar_ODF_Levels = New System.Windows.Forms.Button()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.NUD_nblevel = New System.Windows.Forms.NumericUpDown()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.NUD_LineThick = New System.Windows.Forms.NumericUpDown()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Panel_PlotOptions_DirProj = New System.Windows.Forms.Panel()
        Me.btn_colorbar_ODF_Direct_Proj = New System.Windows.Forms.Button()
        Me.btn_redraw_2 = New System.Windows.Forms.Button()
        Me.NUD_directSize = New System.Windows.Forms.NumericUpDown()
        Me.CB_colorchannel = New System.Windows.Forms.ComboBox()
        Me.NUD_DirtProj_StepSize = New System.Windows.Forms.NumericUpDown()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Lbl_Colorbar_DirectProj = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Tab_Options = New System.Windows.Forms.TabPage()
        Me.Panel_Stability = New System.Windows.Forms.Panel()
        Me.CB_velocity_field = New System.Windows.Forms.CheckBox()
        Me.RB_stab_rate_of_change = New System.Windows.Forms.RadioButton()
        Me.RB_stab_stability_param = New System.Windows.Forms.RadioButton()
        Me.btn_draw_stability = New System.Windows.Forms.Button()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Panel_gradient = New System.Windows.Forms.Panel()
        Me.CB_show_gradient = New System.Windows.Forms.CheckBox()
        Me.btn_colorbar_gradient = New System.Windows.Forms.Button()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label258 = New System.Windows.Forms.Label()
        Me.ComboBox_grad_Colorby = New System.Windows.Forms.ComboBox()
        Me.NUD_grad_arrows_size = New System.Windows.Forms.NumericUpDown()
        Me.Label259 = New System.Windows.Forms.Label()
        Me.Label136 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.NUD_grad_thickness = New System.Windows.Forms.NumericUpDown()
        Me.NUD_grad_seuil = New System.Windows.Forms.NumericUpDown()
        Me.NUD_grad_arrows_length = New System.Windows.Forms.NumericUpDown()
        Me.btn_plot_gradient = New System.Windows.Forms.Button()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Panel_Select_ORLI = New System.Windows.Forms.Panel()
        Me.CB_keep_scale = New System.Windows.Forms.CheckBox()
        Me.btn_makemovie = New System.Windows.Forms.Button()
        Me.CB_make_movie = New System.Windows.Forms.CheckBox()
        Me.btn_plot_list = New System.Windows.Forms.Button()
        Me.CB_add_images_in_h5 = New System.Windows.Forms.CheckBox()
        Me.NUD_Orientation_Set_Frames_per_sec = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.NUD_Select_Orientation_Set = New System.Windows.Forms.NumericUpDown()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Panel_ODF_Misc = New System.Windows.Forms.Panel()
        Me.CB_Top_Bottom = New System.Windows.Forms.CheckBox()
        Me.CB_Cylindrical_Sections = New System.Windows.Forms.CheckBox()
        Me.CB_Fond_Domain = New System.Windows.Forms.CheckBox()
        Me.btn_redraw_3 = New System.Windows.Forms.Button()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.NUD_Font_Size = New System.Windows.Forms.NumericUpDown()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Panel_ODF_Component = New System.Windows.Forms.Panel()
        Me.CB_ShowCompo = New System.Windows.Forms.CheckBox()
        Me.btn_redraw_6 = New System.Windows.Forms.Button()
        Me.CB_ShowCompo_Only = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RB_Points = New System.Windows.Forms.RadioButton()
        Me.RB_symbol = New System.Windows.Forms.RadioButton()
        Me.RB_letter = New System.Windows.Forms.RadioButton()
        Me.NUD_compsize = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripBtn_EXE = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtn_Redraw = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_ODF_Zoom_Plus = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_ODF_Zoom_moins = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_ODF_Zoom_Resize = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtn_RefSys = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip_MinMax = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtn_colorbar = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtn_axes = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtn_Grid = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip_Compo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripBtn_Dview = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtn_Boule = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip_InstantPlot = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripBtn_help = New System.Windows.Forms.ToolStripButton()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Pict_ODF_1 = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStrip_Euler = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStrip_Add_Component = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.Toolstrip_Btn_Save = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip_clipboard = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip_Add_Report = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToPowerpointToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStrip_Btn_Save_All = New System.Windows.Forms.ToolStripMenuItem()
        Me.Save_All_One_Image = New System.Windows.Forms.ToolStripMenuItem()
        Me.Save_All_Several_Images = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip_Clipboard_All = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip_Add_Report_All = New System.Windows.Forms.ToolStripMenuItem()
        Me.Add_All_One_Image = New System.Windows.Forms.ToolStripMenuItem()
        Me.Add_All_Several_Image = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripodfexport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportODFToBinaryFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.lbl_localval = New System.Windows.Forms.Label()
        Me.SaveFileDialog_Euler = New System.Windows.Forms.SaveFileDialog()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Panel16 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel10 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Btn_menu_Plotting = New System.Windows.Forms.Button()
        Me.Btn_menu_Options = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel4.SuspendLayout()
        Me.Tab_Control_EULER.SuspendLayout()
        Me.Tab_Plotting.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.Panel21.SuspendLayout()
        Me.Panel_Select_ODF_Sections.SuspendLayout()
        CType(Me.NUD_ODFangstep, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_odfmaxphi1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_odfmaxphi2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_odfmaxphi0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_PlotOptions_ODF.SuspendLayout()
        Me.Panel18.SuspendLayout()
        CType(Me.NUD_maxlevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_minlevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Increment, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel80.SuspendLayout()
        Me.Panel_levels.SuspendLayout()
        CType(Me.NUD_nblevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_LineThick, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_PlotOptions_DirProj.SuspendLayout()
        CType(Me.NUD_directSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_DirtProj_StepSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tab_Options.SuspendLayout()
        Me.Panel_Stability.SuspendLayout()
        Me.Panel_gradient.SuspendLayout()
        CType(Me.NUD_grad_arrows_size, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_grad_thickness, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_grad_seuil, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_grad_arrows_length, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Select_ORLI.SuspendLayout()
        CType(Me.NUD_Orientation_Set_Frames_per_sec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Select_Orientation_Set, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_ODF_Misc.SuspendLayout()
        CType(Me.NUD_Font_Size, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_ODF_Component.SuspendLayout()
        CType(Me.NUD_compsize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel11.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.Pict_ODF_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip_Euler.SuspendLayout()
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
        Me.FlowLayoutPanel10.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(0, 840)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1273, 1)
        Me.Panel6.TabIndex = 397
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Controls.Add(Me.Panel3)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(1273, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 841)
        Me.Panel4.TabIndex = 396
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 840)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1, 1)
        Me.Panel3.TabIndex = 391
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 840)
        Me.Panel5.TabIndex = 398
        '
        'Tab_Control_EULER
        '
        Me.Tab_Control_EULER.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Tab_Control_EULER.Controls.Add(Me.Tab_Plotting)
        Me.Tab_Control_EULER.Controls.Add(Me.Tab_Options)
        Me.Tab_Control_EULER.Location = New System.Drawing.Point(3, 33)
        Me.Tab_Control_EULER.Name = "Tab_Control_EULER"
        Me.Tab_Control_EULER.SelectedIndex = 0
        Me.Tab_Control_EULER.Size = New System.Drawing.Size(325, 843)
        Me.Tab_Control_EULER.TabIndex = 400
        '
        'Tab_Plotting
        '
        Me.Tab_Plotting.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Tab_Plotting.Controls.Add(Me.FlowLayoutPanel2)
        Me.Tab_Plotting.Location = New System.Drawing.Point(4, 22)
        Me.Tab_Plotting.Name = "Tab_Plotting"
        Me.Tab_Plotting.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_Plotting.Size = New System.Drawing.Size(317, 817)
        Me.Tab_Plotting.TabIndex = 0
        Me.Tab_Plotting.Text = "Plotting Parameters"
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel21)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel_Select_ODF_Sections)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel_PlotOptions_ODF)
        Me.FlowLayoutPanel2.Controls.Add(Me.Panel_PlotOptions_DirProj)
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(1, 2)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(315, 717)
        Me.FlowLayoutPanel2.TabIndex = 0
        '
        'Panel21
        '
        Me.Panel21.Controls.Add(Me.RB_ODF)
        Me.Panel21.Controls.Add(Me.RB_DirProj)
        Me.Panel21.Location = New System.Drawing.Point(3, 3)
        Me.Panel21.Name = "Panel21"
        Me.Panel21.Size = New System.Drawing.Size(308, 31)
        Me.Panel21.TabIndex = 140
        '
        'RB_ODF
        '
        Me.RB_ODF.AutoSize = True
        Me.RB_ODF.Checked = True
        Me.RB_ODF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_ODF.ForeColor = System.Drawing.Color.GreenYellow
        Me.RB_ODF.Location = New System.Drawing.Point(2, 6)
        Me.RB_ODF.Name = "RB_ODF"
        Me.RB_ODF.Size = New System.Drawing.Size(178, 19)
        Me.RB_ODF.TabIndex = 138
        Me.RB_ODF.TabStop = True
        Me.RB_ODF.Text = "Orientation Density Function"
        Me.RB_ODF.UseVisualStyleBackColor = True
        '
        'RB_DirProj
        '
        Me.RB_DirProj.AutoSize = True
        Me.RB_DirProj.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_DirProj.ForeColor = System.Drawing.Color.GreenYellow
        Me.RB_DirProj.Location = New System.Drawing.Point(183, 6)
        Me.RB_DirProj.Name = "RB_DirProj"
        Me.RB_DirProj.Size = New System.Drawing.Size(121, 19)
        Me.RB_DirProj.TabIndex = 138
        Me.RB_DirProj.Text = "Direct Projections"
        Me.RB_DirProj.UseVisualStyleBackColor = True
        '
        'Panel_Select_ODF_Sections
        '
        Me.Panel_Select_ODF_Sections.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.Label9)
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.btn_Calculate)
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.Label6)
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.NUD_ODFangstep)
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.Label4)
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.btn_selectall)
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.Label7)
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.CB_predefined)
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.ComboBoxType_Sections)
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.Label3)
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.NUD_odfmaxphi1)
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.Label8)
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.NUD_odfmaxphi2)
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.Label14)
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.NUD_odfmaxphi0)
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.ListView_ODF_Sections)
        Me.Panel_Select_ODF_Sections.Controls.Add(Me.Label32)
        Me.Panel_Select_ODF_Sections.Location = New System.Drawing.Point(3, 40)
        Me.Panel_Select_ODF_Sections.Name = "Panel_Select_ODF_Sections"
        Me.Panel_Select_ODF_Sections.Size = New System.Drawing.Size(308, 262)
        Me.Panel_Select_ODF_Sections.TabIndex = 398
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label9.Location = New System.Drawing.Point(6, 231)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(31, 15)
        Me.Label9.TabIndex = 319
        Me.Label9.Text = "max"
        '
        'btn_Calculate
        '
        Me.btn_Calculate.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Calculate.BackgroundImage = CType(resources.GetObject("btn_Calculate.BackgroundImage"), System.Drawing.Image)
        Me.btn_Calculate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_Calculate.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_Calculate.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_Calculate.FlatAppearance.BorderSize = 0
        Me.btn_Calculate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Calculate.Location = New System.Drawing.Point(284, 19)
        Me.btn_Calculate.Name = "btn_Calculate"
        Me.btn_Calculate.Size = New System.Drawing.Size(24, 243)
        Me.btn_Calculate.TabIndex = 248
        Me.btn_Calculate.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(197, 229)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(27, 19)
        Me.Label6.TabIndex = 317
        Me.Label6.Text = "j2"
        '
        'NUD_ODFangstep
        '
        Me.NUD_ODFangstep.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_ODFangstep.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_ODFangstep.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_ODFangstep.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_ODFangstep.Location = New System.Drawing.Point(108, 27)
        Me.NUD_ODFangstep.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_ODFangstep.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_ODFangstep.Name = "NUD_ODFangstep"
        Me.NUD_ODFangstep.Size = New System.Drawing.Size(71, 20)
        Me.NUD_ODFangstep.TabIndex = 247
        Me.NUD_ODFangstep.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_ODFangstep.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(120, 229)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(19, 19)
        Me.Label4.TabIndex = 318
        Me.Label4.Text = "j"
        '
        'btn_selectall
        '
        Me.btn_selectall.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_selectall.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_selectall.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_selectall.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_selectall.Location = New System.Drawing.Point(185, 27)
        Me.btn_selectall.Name = "btn_selectall"
        Me.btn_selectall.Size = New System.Drawing.Size(91, 47)
        Me.btn_selectall.TabIndex = 246
        Me.btn_selectall.Text = "Select all"
        Me.btn_selectall.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Location = New System.Drawing.Point(34, 229)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(27, 19)
        Me.Label7.TabIndex = 316
        Me.Label7.Text = "j1"
        '
        'CB_predefined
        '
        Me.CB_predefined.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_predefined.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_predefined.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_predefined.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_predefined.FormattingEnabled = True
        Me.CB_predefined.Items.AddRange(New Object() {"None", "Rolling 5° (phi1 up to 90°)", "Rolling 45° (phi1 up to 360°)"})
        Me.CB_predefined.Location = New System.Drawing.Point(108, 79)
        Me.CB_predefined.Name = "CB_predefined"
        Me.CB_predefined.Size = New System.Drawing.Size(168, 21)
        Me.CB_predefined.TabIndex = 245
        '
        'ComboBoxType_Sections
        '
        Me.ComboBoxType_Sections.BackColor = System.Drawing.Color.DodgerBlue
        Me.ComboBoxType_Sections.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxType_Sections.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxType_Sections.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ComboBoxType_Sections.FormattingEnabled = True
        Me.ComboBoxType_Sections.Items.AddRange(New Object() {"Phi", "Phi1", "Phi2"})
        Me.ComboBoxType_Sections.Location = New System.Drawing.Point(108, 52)
        Me.ComboBoxType_Sections.Name = "ComboBoxType_Sections"
        Me.ComboBoxType_Sections.Size = New System.Drawing.Size(71, 21)
        Me.ComboBoxType_Sections.TabIndex = 245
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label3.Location = New System.Drawing.Point(35, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 15)
        Me.Label3.TabIndex = 244
        Me.Label3.Text = "predefined:"
        '
        'NUD_odfmaxphi1
        '
        Me.NUD_odfmaxphi1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_odfmaxphi1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_odfmaxphi1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_odfmaxphi1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_odfmaxphi1.Location = New System.Drawing.Point(64, 230)
        Me.NUD_odfmaxphi1.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_odfmaxphi1.Name = "NUD_odfmaxphi1"
        Me.NUD_odfmaxphi1.Size = New System.Drawing.Size(50, 20)
        Me.NUD_odfmaxphi1.TabIndex = 313
        Me.NUD_odfmaxphi1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_odfmaxphi1.Value = New Decimal(New Integer() {360, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Location = New System.Drawing.Point(4, 53)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 15)
        Me.Label8.TabIndex = 244
        Me.Label8.Text = "Type of sections :"
        '
        'NUD_odfmaxphi2
        '
        Me.NUD_odfmaxphi2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_odfmaxphi2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_odfmaxphi2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_odfmaxphi2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_odfmaxphi2.Location = New System.Drawing.Point(226, 230)
        Me.NUD_odfmaxphi2.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_odfmaxphi2.Name = "NUD_odfmaxphi2"
        Me.NUD_odfmaxphi2.Size = New System.Drawing.Size(50, 20)
        Me.NUD_odfmaxphi2.TabIndex = 315
        Me.NUD_odfmaxphi2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_odfmaxphi2.Value = New Decimal(New Integer() {360, 0, 0, 0})
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label14.Location = New System.Drawing.Point(19, 28)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(85, 15)
        Me.Label14.TabIndex = 243
        Me.Label14.Text = "Boxes size (°):"
        '
        'NUD_odfmaxphi0
        '
        Me.NUD_odfmaxphi0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_odfmaxphi0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_odfmaxphi0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_odfmaxphi0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_odfmaxphi0.Location = New System.Drawing.Point(141, 230)
        Me.NUD_odfmaxphi0.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_odfmaxphi0.Name = "NUD_odfmaxphi0"
        Me.NUD_odfmaxphi0.Size = New System.Drawing.Size(50, 20)
        Me.NUD_odfmaxphi0.TabIndex = 314
        Me.NUD_odfmaxphi0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_odfmaxphi0.Value = New Decimal(New Integer() {360, 0, 0, 0})
        '
        'ListView_ODF_Sections
        '
        Me.ListView_ODF_Sections.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ListView_ODF_Sections.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView_ODF_Sections.CheckBoxes = True
        Me.ListView_ODF_Sections.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListView_ODF_Sections.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ListView_ODF_Sections.HideSelection = False
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
    End Sub
End Class
