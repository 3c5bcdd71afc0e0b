Partial Class Flowlines
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea13 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series33 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series34 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series35 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series36 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series37 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series38 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series39 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series40 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series41 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series42 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title4 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea14 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series43 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series44 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series45 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series46 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series47 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series48 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series49 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series50 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series51 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series52 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series53 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title5 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea15 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Me.Tab_Control_Flowline = New System.Windows.Forms.TabControl()
        Me.TP_ROLLING = New System.Windows.Forms.TabPage()
        Me.NUD_Rot_Angle_roll = New System.Windows.Forms.NumericUpDown()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.NUD_Rot_Axe_Z_roll = New System.Windows.Forms.NumericUpDown()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.NUD_Rot_Axe_Y_roll = New System.Windows.Forms.NumericUpDown()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.NUD_Rot_Axe_X_roll = New System.Windows.Forms.NumericUpDown()
        Me.btn_add_vel_roll = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.nud_x_start = New System.Windows.Forms.NumericUpDown()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Chart4 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart5 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart6 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart2 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart3 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Panel45 = New System.Windows.Forms.Panel()
        Me.lbl_dielong = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lbl_CoupleLam = New System.Windows.Forms.Label()
        Me.labl23 = New System.Windows.Forms.Label()
        Me.lbl_angleattaque = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lbl_ForceLam = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.lbl_rayondef = New System.Windows.Forms.Label()
        Me.label40 = New System.Windows.Forms.Label()
        Me.lbl_hn = New System.Windows.Forms.Label()
        Me.label31 = New System.Windows.Forms.Label()
        Me.lbl_xn = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.lbl_PuissanceLam = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.lbl_temps = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lbl_LXX = New System.Windows.Forms.Label()
        Me.lbl_Glissement = New System.Windows.Forms.Label()
        Me.labe = New System.Windows.Forms.Label()
        Me.lbl_BExV = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lbl_TExV = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.lbl_BEnV = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lbl_TEnV = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TB_file = New System.Windows.Forms.TextBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Q_exponent = New System.Windows.Forms.PictureBox()
        Me.Q_Yield = New System.Windows.Forms.PictureBox()
        Me.Q_friction = New System.Windows.Forms.PictureBox()
        Me.Q_largeur = New System.Windows.Forms.PictureBox()
        Me.Q_longueur = New System.Windows.Forms.PictureBox()
        Me.Q_reduction = New System.Windows.Forms.PictureBox()
        Me.Q_Exit = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Q_Entry = New System.Windows.Forms.PictureBox()
        Me.TB_Roll_Radius = New System.Windows.Forms.TextBox()
        Me.PB_Roll_Radius = New System.Windows.Forms.PictureBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Q_Rolldiam = New System.Windows.Forms.PictureBox()
        Me.TB_exponent = New System.Windows.Forms.TextBox()
        Me.PB_exponent = New System.Windows.Forms.PictureBox()
        Me.TB_Sigma0 = New System.Windows.Forms.TextBox()
        Me.PB_Sigma0 = New System.Windows.Forms.PictureBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TB_frot = New System.Windows.Forms.TextBox()
        Me.PB_frot = New System.Windows.Forms.PictureBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TB_LargeTole = New System.Windows.Forms.TextBox()
        Me.PB_LargeTole = New System.Windows.Forms.PictureBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TB_LongTole = New System.Windows.Forms.TextBox()
        Me.PB_LongTole = New System.Windows.Forms.PictureBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TB_reduction = New System.Windows.Forms.TextBox()
        Me.PB_reduction = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TB_Exit = New System.Windows.Forms.TextBox()
        Me.PB_Exit = New System.Windows.Forms.PictureBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TB_Entry = New System.Windows.Forms.TextBox()
        Me.PB_Entry = New System.Windows.Forms.PictureBox()
        Me.Q_speedratio = New System.Windows.Forms.PictureBox()
        Me.Q_speedbottom = New System.Windows.Forms.PictureBox()
        Me.Q_speedUp = New System.Windows.Forms.PictureBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.PB_speedratio = New System.Windows.Forms.PictureBox()
        Me.TB_speedratio = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.PB_SpeedLower = New System.Windows.Forms.PictureBox()
        Me.PB_SpeedUpper = New System.Windows.Forms.PictureBox()
        Me.TB_Speed_Lower = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TB_Speed_Upper = New System.Windows.Forms.TextBox()
        Me.btn_refresh = New System.Windows.Forms.Button()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.lbl_diam = New System.Windows.Forms.Label()
        Me.lbl_exit = New System.Windows.Forms.Label()
        Me.lbl_died = New System.Windows.Forms.Label()
        Me.lbl_ent = New System.Windows.Forms.Label()
        Me.lbl_vellow = New System.Windows.Forms.Label()
        Me.lbl_velup = New System.Windows.Forms.Label()
        Me.lbl_speedlow = New System.Windows.Forms.Label()
        Me.lbl_speedup = New System.Windows.Forms.Label()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.NUD_entrypos = New System.Windows.Forms.NumericUpDown()
        Me.NUD_nbincrem = New System.Windows.Forms.NumericUpDown()
        Me.TP_ECAE = New System.Windows.Forms.TabPage()
        Me.NUD_Rot_Angle_ecae = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_Rot_Axis_Angle_ebsd = New System.Windows.Forms.Label()
        Me.NUD_Rot_Axe_Z_ecae = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_Z_Phi2_ebsd = New System.Windows.Forms.Label()
        Me.btn_add_vel_ecae = New System.Windows.Forms.Button()
        Me.Lbl_Y_Phi0_ebsd = New System.Windows.Forms.Label()
        Me.NUD_Rot_Axe_Y_ecae = New System.Windows.Forms.NumericUpDown()
        Me.TB_file_ecae = New System.Windows.Forms.TextBox()
        Me.btn_write_ecae = New System.Windows.Forms.Button()
        Me.Lbl_X_Phi1_ebsd = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.nud_entrypos_ecae = New System.Windows.Forms.NumericUpDown()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label78 = New System.Windows.Forms.Label()
        Me.nud_nbinc_ecae = New System.Windows.Forms.NumericUpDown()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.NUD_Rot_Axe_X_ecae = New System.Windows.Forms.NumericUpDown()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Chart07 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ContextMenuStrip_flowlines = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ExportValuesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Chart09 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart08 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.lbl_pp = New System.Windows.Forms.Label()
        Me.lbl_cc = New System.Windows.Forms.Label()
        Me.lbl_xo_ecae = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.NUD_ecae_k = New System.Windows.Forms.NumericUpDown()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.NUD_ecae_expo = New System.Windows.Forms.NumericUpDown()
        Me.NUD_ecae_m = New System.Windows.Forms.NumericUpDown()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.PB_Die_angle = New System.Windows.Forms.PictureBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.NUD_ecae_die_angle = New System.Windows.Forms.NumericUpDown()
        Me.NUD_v0 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_exit_w = New System.Windows.Forms.NumericUpDown()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.NUD_entry_w = New System.Windows.Forms.NumericUpDown()
        Me.TP_WIRED = New System.Windows.Forms.TabPage()
        Me.NUD_Rot_Angle_wire = New System.Windows.Forms.NumericUpDown()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.NUD_Rot_Axe_Z_wire = New System.Windows.Forms.NumericUpDown()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.NUD_Rot_Axe_Y_wire = New System.Windows.Forms.NumericUpDown()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.NUD_Rot_Axe_X_wire = New System.Windows.Forms.NumericUpDown()
        Me.btn_add_vel_wire = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.lbl_wire_eqvm = New System.Windows.Forms.Label()
        Me.NUD_wire_entry_pourcent = New System.Windows.Forms.NumericUpDown()
        Me.lbl_wire_maxstrainrate = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.nud_nbinc_wire = New System.Windows.Forms.NumericUpDown()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lbl_die_length = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.NUD_wire_die_angle = New System.Windows.Forms.NumericUpDown()
        Me.NUD_wire_R2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_wire_R1 = New System.Windows.Forms.NumericUpDown()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.NUD_wire_V0 = New System.Windows.Forms.NumericUpDown()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.chart_wire_flowlines = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart_LIJ = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.btn_write_wiredrawing = New System.Windows.Forms.Button()
        Me.PB_Doi_Rolling = New System.Windows.Forms.PictureBox()
        Me.PB_Doi_ecae1 = New System.Windows.Forms.PictureBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PB_Doi_ecae2 = New System.Windows.Forms.PictureBox()
        Me.PB_Doi_ecae3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.SaveFileDialog2 = New System.Windows.Forms.SaveFileDialog()
        Me.PictureBox_torvatro = New System.Windows.Forms.PictureBox()
        Me.FlowLayoutPanel10 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Btn_menu_ROLLING = New System.Windows.Forms.Button()
        Me.Btn_menu_ECAE = New System.Windows.Forms.Button()
        Me.Btn_menu_WIRE = New System.Windows.Forms.Button()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.CB_opposite_roll = New System.Windows.Forms.CheckBox()
        Me.CB_opposite_ecae = New System.Windows.Forms.CheckBox()
        Me.CB_opposite_wire = New System.Windows.Forms.CheckBox()
        Me.Tab_Control_Flowline.SuspendLayout()
        Me.TP_ROLLING.SuspendLayout()
        CType(Me.NUD_Rot_Angle_roll, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Rot_Axe_Z_roll, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Rot_Axe_Y_roll, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Rot_Axe_X_roll, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_x_start, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.Chart4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel45.SuspendLayout()
        Me.Panel7.SuspendLayout()
        CType(Me.Q_exponent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Q_Yield, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Q_friction, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Q_largeur, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Q_longueur, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Q_reduction, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Q_Exit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Q_Entry, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Roll_Radius, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Q_Rolldiam, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_exponent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Sigma0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_frot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_LargeTole, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_LongTole, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_reduction, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Exit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Entry, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Q_speedratio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Q_speedbottom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Q_speedUp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_speedratio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_SpeedLower, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_SpeedUpper, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_entrypos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_nbincrem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TP_ECAE.SuspendLayout()
        CType(Me.NUD_Rot_Angle_ecae, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Rot_Axe_Z_ecae, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Rot_Axe_Y_ecae, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel11.SuspendLayout()
        CType(Me.nud_entrypos_ecae, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_nbinc_ecae, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Rot_Axe_X_ecae, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.Chart07, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip_flowlines.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        CType(Me.Chart09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart08, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel10.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel9.SuspendLayout()
        CType(Me.NUD_ecae_k, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_ecae_expo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_ecae_m, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        CType(Me.PB_Die_angle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_ecae_die_angle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_v0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_exit_w, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_entry_w, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TP_WIRED.SuspendLayout()
        CType(Me.NUD_Rot_Angle_wire, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Rot_Axe_Z_wire, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Rot_Axe_Y_wire, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Rot_Axe_X_wire, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.NUD_wire_entry_pourcent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_nbinc_wire, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.NUD_wire_die_angle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_wire_R2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_wire_R1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_wire_V0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.chart_wire_flowlines, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart_LIJ, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Doi_Rolling, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Doi_ecae1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Doi_ecae2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_Doi_ecae3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_torvatro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel10.SuspendLayout()
        Me.SuspendLayout()
        '
        'Tab_Control_Flowline
        '
        Me.Tab_Control_Flowline.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tab_Control_Flowline.Controls.Add(Me.TP_ROLLING)
        Me.Tab_Control_Flowline.Controls.Add(Me.TP_ECAE)
        Me.Tab_Control_Flowline.Controls.Add(Me.TP_WIRED)
        Me.Tab_Control_Flowline.ItemSize = New System.Drawing.Size(72, 21)
        Me.Tab_Control_Flowline.Location = New System.Drawing.Point(-3, 71)
        Me.Tab_Control_Flowline.Name = "Tab_Control_Flowline"
        Me.Tab_Control_Flowline.Padding = New System.Drawing.Point(0, 0)
        Me.Tab_Control_Flowline.SelectedIndex = 0
        Me.Tab_Control_Flowline.Size = New System.Drawing.Size(1184, 677)
        Me.Tab_Control_Flowline.TabIndex = 457
        '
        'TP_ROLLING
        '
        Me.TP_ROLLING.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TP_ROLLING.Controls.Add(Me.CB_opposite_roll)
        Me.TP_ROLLING.Controls.Add(Me.NUD_Rot_Angle_roll)
        Me.TP_ROLLING.Controls.Add(Me.Label52)
        Me.TP_ROLLING.Controls.Add(Me.NUD_Rot_Axe_Z_roll)
        Me.TP_ROLLING.Controls.Add(Me.Label54)
        Me.TP_ROLLING.Controls.Add(Me.Label59)
        Me.TP_ROLLING.Controls.Add(Me.NUD_Rot_Axe_Y_roll)
        Me.TP_ROLLING.Controls.Add(Me.Label60)
        Me.TP_ROLLING.Controls.Add(Me.NUD_Rot_Axe_X_roll)
        Me.TP_ROLLING.Controls.Add(Me.btn_add_vel_roll)
        Me.TP_ROLLING.Controls.Add(Me.Label3)
        Me.TP_ROLLING.Controls.Add(Me.nud_x_start)
        Me.TP_ROLLING.Controls.Add(Me.FlowLayoutPanel1)
        Me.TP_ROLLING.Controls.Add(Me.Label23)
        Me.TP_ROLLING.Controls.Add(Me.Panel45)
        Me.TP_ROLLING.Controls.Add(Me.Label14)
        Me.TP_ROLLING.Controls.Add(Me.TB_file)
        Me.TP_ROLLING.Controls.Add(Me.Panel7)
        Me.TP_ROLLING.Controls.Add(Me.btn_refresh)
        Me.TP_ROLLING.Controls.Add(Me.Panel6)
        Me.TP_ROLLING.Controls.Add(Me.NUD_entrypos)
        Me.TP_ROLLING.Controls.Add(Me.NUD_nbincrem)
        Me.TP_ROLLING.Location = New System.Drawing.Point(4, 25)
        Me.TP_ROLLING.Name = "TP_ROLLING"
        Me.TP_ROLLING.Padding = New System.Windows.Forms.Padding(3)
        Me.TP_ROLLING.Size = New System.Drawing.Size(1176, 648)
        Me.TP_ROLLING.TabIndex = 0
        Me.TP_ROLLING.Text = "ROLLING"
        '
        'NUD_Rot_Angle_roll
        '
        Me.NUD_Rot_Angle_roll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NUD_Rot_Angle_roll.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Rot_Angle_roll.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Rot_Angle_roll.DecimalPlaces = 1
        Me.NUD_Rot_Angle_roll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Rot_Angle_roll.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Rot_Angle_roll.Location = New System.Drawing.Point(945, 595)
        Me.NUD_Rot_Angle_roll.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        Me.NUD_Rot_Angle_roll.Minimum = New Decimal(New Integer() {3600, 0, 0, -2147483648})
        Me.NUD_Rot_Angle_roll.Name = "NUD_Rot_Angle_roll"
        Me.NUD_Rot_Angle_roll.Size = New System.Drawing.Size(65, 20)
        Me.NUD_Rot_Angle_roll.TabIndex = 525
        Me.NUD_Rot_Angle_roll.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label52
        '
        Me.Label52.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label52.AutoSize = True
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label52.Location = New System.Drawing.Point(858, 597)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(84, 15)
        Me.Label52.TabIndex = 524
        Me.Label52.Text = "Rot. Angle (°):"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NUD_Rot_Axe_Z_roll
        '
        Me.NUD_Rot_Axe_Z_roll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NUD_Rot_Axe_Z_roll.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Rot_Axe_Z_roll.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Rot_Axe_Z_roll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Rot_Axe_Z_roll.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Rot_Axe_Z_roll.Location = New System.Drawing.Point(805, 595)
        Me.NUD_Rot_Axe_Z_roll.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Rot_Axe_Z_roll.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_Rot_Axe_Z_roll.Name = "NUD_Rot_Axe_Z_roll"
        Me.NUD_Rot_Axe_Z_roll.Size = New System.Drawing.Size(44, 20)
        Me.NUD_Rot_Axe_Z_roll.TabIndex = 528
        Me.NUD_Rot_Axe_Z_roll.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Rot_Axe_Z_roll.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label54
        '
        Me.Label54.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label54.Location = New System.Drawing.Point(785, 597)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(17, 15)
        Me.Label54.TabIndex = 530
        Me.Label54.Text = "Z:"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label59
        '
        Me.Label59.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label59.AutoSize = True
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label59.Location = New System.Drawing.Point(712, 597)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(17, 15)
        Me.Label59.TabIndex = 529
        Me.Label59.Text = "Y:"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NUD_Rot_Axe_Y_roll
        '
        Me.NUD_Rot_Axe_Y_roll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NUD_Rot_Axe_Y_roll.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Rot_Axe_Y_roll.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Rot_Axe_Y_roll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Rot_Axe_Y_roll.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Rot_Axe_Y_roll.Location = New System.Drawing.Point(732, 595)
        Me.NUD_Rot_Axe_Y_roll.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Rot_Axe_Y_roll.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_Rot_Axe_Y_roll.Name = "NUD_Rot_Axe_Y_roll"
        Me.NUD_Rot_Axe_Y_roll.Size = New System.Drawing.Size(44, 20)
        Me.NUD_Rot_Axe_Y_roll.TabIndex = 527
        Me.NUD_Rot_Axe_Y_roll.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label60
        '
        Me.Label60.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label60.Location = New System.Drawing.Point(486, 597)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(172, 15)
        Me.Label60.TabIndex = 523
        Me.Label60.Text = "Apply Sample Rotation Axis X:"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NUD_Rot_Axe_X_roll
        '
        Me.NUD_Rot_Axe_X_roll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NUD_Rot_Axe_X_roll.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Rot_Axe_X_roll.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Rot_Axe_X_roll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Rot_Axe_X_roll.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Rot_Axe_X_roll.Location = New System.Drawing.Point(661, 595)
        Me.NUD_Rot_Axe_X_roll.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Rot_Axe_X_roll.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_Rot_Axe_X_roll.Name = "NUD_Rot_Axe_X_roll"
        Me.NUD_Rot_Axe_X_roll.Size = New System.Drawing.Size(44, 20)
        Me.NUD_Rot_Axe_X_roll.TabIndex = 526
        Me.NUD_Rot_Axe_X_roll.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btn_add_vel_roll
        '
        Me.btn_add_vel_roll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_add_vel_roll.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_add_vel_roll.FlatAppearance.BorderSize = 0
        Me.btn_add_vel_roll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_add_vel_roll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_add_vel_roll.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_add_vel_roll.Location = New System.Drawing.Point(538, 621)
        Me.btn_add_vel_roll.Name = "btn_add_vel_roll"
        Me.btn_add_vel_roll.Size = New System.Drawing.Size(178, 22)
        Me.btn_add_vel_roll.TabIndex = 505
        Me.btn_add_vel_roll.Text = "Add to an existing *.vel file"
        Me.btn_add_vel_roll.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label3.Location = New System.Drawing.Point(234, 597)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(163, 15)
        Me.Label3.TabIndex = 499
        Me.Label3.Text = "X Start (% of the die lenght):"
        '
        'nud_x_start
        '
        Me.nud_x_start.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.nud_x_start.BackColor = System.Drawing.Color.DodgerBlue
        Me.nud_x_start.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nud_x_start.DecimalPlaces = 1
        Me.nud_x_start.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nud_x_start.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.nud_x_start.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_x_start.Location = New System.Drawing.Point(403, 595)
        Me.nud_x_start.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nud_x_start.Name = "nud_x_start"
        Me.nud_x_start.Size = New System.Drawing.Size(73, 20)
        Me.nud_x_start.TabIndex = 500
        Me.nud_x_start.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nud_x_start.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.Controls.Add(Me.Chart4)
        Me.FlowLayoutPanel1.Controls.Add(Me.Chart5)
        Me.FlowLayoutPanel1.Controls.Add(Me.Chart6)
        Me.FlowLayoutPanel1.Controls.Add(Me.Chart1)
        Me.FlowLayoutPanel1.Controls.Add(Me.Chart2)
        Me.FlowLayoutPanel1.Controls.Add(Me.Chart3)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(315, 8)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(835, 432)
        Me.FlowLayoutPanel1.TabIndex = 498
        '
        'Chart4
        '
        Me.Chart4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart4.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Chart4.BorderlineColor = System.Drawing.Color.Transparent
        ChartArea13.AxisX.IsLabelAutoFit = False
        ChartArea13.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea13.AxisX.LabelStyle.ForeColor = System.Drawing.Color.Bisque
        ChartArea13.AxisX.LineColor = System.Drawing.Color.White
        ChartArea13.AxisX.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea13.AxisX.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea13.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea13.AxisX.TitleForeColor = System.Drawing.Color.Bisque
        ChartArea13.AxisY.IsLabelAutoFit = False
        ChartArea13.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        ChartArea13.AxisY.LabelStyle.ForeColor = System.Drawing.Color.Bisque
        ChartArea13.AxisY.LineColor = System.Drawing.Color.White
        ChartArea13.AxisY.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea13.AxisY.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea13.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea13.AxisY.TitleForeColor = System.Drawing.Color.GreenYellow
        ChartArea13.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea13.BorderColor = System.Drawing.Color.White
        ChartArea13.Name = "ChartArea1"
        ChartArea13.ShadowColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Chart4.ChartAreas.Add(ChartArea13)
        Me.Chart4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Chart4.Location = New System.Drawing.Point(3, 3)
        Me.Chart4.Name = "Chart4"
        Series33.ChartArea = "ChartArea1"
        Series33.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series33.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Series33.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Series33.MarkerSize = 1
        Series33.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Diamond
        Series33.Name = "Series1"
        Series34.ChartArea = "ChartArea1"
        Series34.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series34.MarkerBorderColor = System.Drawing.Color.Red
        Series34.MarkerColor = System.Drawing.Color.Red
        Series34.MarkerSize = 1
        Series34.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series34.Name = "Series2"
        Series35.ChartArea = "ChartArea1"
        Series35.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series35.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Series35.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Series35.MarkerSize = 1
        Series35.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series35.Name = "Series3"
        Series36.ChartArea = "ChartArea1"
        Series36.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series36.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(0, Byte), Integer))
        Series36.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(0, Byte), Integer))
        Series36.MarkerSize = 1
        Series36.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series36.Name = "Series4"
        Series37.ChartArea = "ChartArea1"
        Series37.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series37.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(96, Byte), Integer))
        Series37.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(96, Byte), Integer))
        Series37.MarkerSize = 1
        Series37.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series37.Name = "Series5"
        Series38.ChartArea = "ChartArea1"
        Series38.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series38.Color = System.Drawing.Color.DeepPink
        Series38.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Series38.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Series38.MarkerSize = 1
        Series38.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series38.Name = "Series6"
        Series39.ChartArea = "ChartArea1"
        Series39.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series39.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(255, Byte), Integer))
        Series39.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(255, Byte), Integer))
        Series39.MarkerSize = 1
        Series39.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series39.Name = "Series7"
        Series40.ChartArea = "ChartArea1"
        Series40.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series40.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(255, Byte), Integer))
        Series40.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(255, Byte), Integer))
        Series40.MarkerSize = 1
        Series40.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series40.Name = "Series8"
        Series41.ChartArea = "ChartArea1"
        Series41.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series41.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(191, Byte), Integer))
        Series41.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(191, Byte), Integer))
        Series41.MarkerSize = 1
        Series41.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series41.Name = "Series9"
        Series42.ChartArea = "ChartArea1"
        Series42.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series42.MarkerBorderColor = System.Drawing.Color.Bisque
        Series42.MarkerColor = System.Drawing.Color.Bisque
        Series42.MarkerSize = 4
        Series42.Name = "Series10"
        Me.Chart4.Series.Add(Series33)
        Me.Chart4.Series.Add(Series34)
        Me.Chart4.Series.Add(Series35)
        Me.Chart4.Series.Add(Series36)
        Me.Chart4.Series.Add(Series37)
        Me.Chart4.Series.Add(Series38)
        Me.Chart4.Series.Add(Series39)
        Me.Chart4.Series.Add(Series40)
        Me.Chart4.Series.Add(Series41)
        Me.Chart4.Series.Add(Series42)
        Me.Chart4.Size = New System.Drawing.Size(260, 195)
        Me.Chart4.TabIndex = 490
        Me.Chart4.Text = "Chart4"
        Title4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title4.ForeColor = System.Drawing.Color.Bisque
        Title4.Name = "Title1"
        Me.Chart4.Titles.Add(Title4)
        '
        'Chart5
        '
        Me.Chart5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart5.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Chart5.BorderlineColor = System.Drawing.Color.Transparent
        ChartArea14.AxisX.IsLabelAutoFit = False
        ChartArea14.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea14.AxisX.LabelStyle.ForeColor = System.Drawing.Color.Bisque
        ChartArea14.AxisX.LineColor = System.Drawing.Color.White
        ChartArea14.AxisX.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea14.AxisX.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea14.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea14.AxisX.TitleForeColor = System.Drawing.Color.Bisque
        ChartArea14.AxisY.IsLabelAutoFit = False
        ChartArea14.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        ChartArea14.AxisY.LabelStyle.ForeColor = System.Drawing.Color.Bisque
        ChartArea14.AxisY.LineColor = System.Drawing.Color.White
        ChartArea14.AxisY.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea14.AxisY.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea14.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea14.AxisY.TitleForeColor = System.Drawing.Color.GreenYellow
        ChartArea14.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea14.BorderColor = System.Drawing.Color.White
        ChartArea14.Name = "ChartArea1"
        ChartArea14.ShadowColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Chart5.ChartAreas.Add(ChartArea14)
        Me.Chart5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Chart5.Location = New System.Drawing.Point(269, 3)
        Me.Chart5.Name = "Chart5"
        Series43.ChartArea = "ChartArea1"
        Series43.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series43.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Series43.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Series43.MarkerSize = 1
        Series43.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Diamond
        Series43.Name = "Series1"
        Series44.ChartArea = "ChartArea1"
        Series44.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series44.MarkerBorderColor = System.Drawing.Color.Red
        Series44.MarkerColor = System.Drawing.Color.Red
        Series44.MarkerSize = 1
        Series44.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series44.Name = "Series2"
        Series45.ChartArea = "ChartArea1"
        Series45.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series45.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Series45.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Series45.MarkerSize = 1
        Series45.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series45.Name = "Series3"
        Series46.ChartArea = "ChartArea1"
        Series46.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series46.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(0, Byte), Integer))
        Series46.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(0, Byte), Integer))
        Series46.MarkerSize = 1
        Series46.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series46.Name = "Series4"
        Series47.ChartArea = "ChartArea1"
        Series47.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series47.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(96, Byte), Integer))
        Series47.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(96, Byte), Integer))
        Series47.MarkerSize = 1
        Series47.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series47.Name = "Series5"
        Series48.ChartArea = "ChartArea1"
        Series48.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series48.Color = System.Drawing.Color.DeepPink
        Series48.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Series48.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Series48.MarkerSize = 1
        Series48.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series48.Name = "Series6"
        Series49.ChartArea = "ChartArea1"
        Series49.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series49.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(255, Byte), Integer))
        Series49.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(255, Byte), Integer))
        Series49.MarkerSize = 1
        Series49.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series49.Name = "Series7"
        Series50.ChartArea = "ChartArea1"
        Series50.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series50.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(255, Byte), Integer))
        Series50.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(255, Byte), Integer))
        Series50.MarkerSize = 1
        Series50.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series50.Name = "Series8"
        Series51.ChartArea = "ChartArea1"
        Series51.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series51.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(191, Byte), Integer))
        Series51.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(191, Byte), Integer))
        Series51.MarkerSize = 1
        Series51.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series51.Name = "Series9"
        Series52.ChartArea = "ChartArea1"
        Series52.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series52.MarkerBorderColor = System.Drawing.Color.Bisque
        Series52.MarkerColor = System.Drawing.Color.Bisque
        Series52.MarkerSize = 4
        Series52.Name = "Series10"
        Me.Chart5.Series.Add(Series43)
        Me.Chart5.Series.Add(Series44)
        Me.Chart5.Series.Add(Series45)
        Me.Chart5.Series.Add(Series46)
        Me.Chart5.Series.Add(Series47)
        Me.Chart5.Series.Add(Series48)
        Me.Chart5.Series.Add(Series49)
        Me.Chart5.Series.Add(Series50)
        Me.Chart5.Series.Add(Series51)
        Me.Chart5.Series.Add(Series52)
        Me.Chart5.Size = New System.Drawing.Size(260, 195)
        Me.Chart5.TabIndex = 496
        Me.Chart5.Text = "Chart5"
        Title5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title5.ForeColor = System.Drawing.Color.Bisque
        Title5.Name = "Title1"
        Me.Chart5.Titles.Add(Title5)
        '
        'Chart6
        '
        Me.Chart6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart6.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Chart6.BorderlineColor = System.Drawing.Color.Transparent
        ChartArea15.AxisX.IsLabelAutoFit = False
        ChartArea15.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea15.AxisX.LabelStyle.ForeColor = System.Drawing.Color.Bisque
        ChartArea15.AxisX.LineColor = System.Drawing.Color.White
        ChartArea15.AxisX.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea15.AxisX.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea15.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea15.AxisX.TitleForeColor = System.Drawing.Color.Bisque
        ChartArea15.AxisY.IsLabelAutoFit = False
        ChartArea15.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        ChartArea15.AxisY.LabelStyle.ForeColor = System.Drawing.Color.Bisque
        ChartArea15.AxisY.LineColor = System.Drawing.Color.White
        ChartArea15.AxisY.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea15.AxisY.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea15.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea15.AxisY.TitleForeColor = System.Drawing.Color.GreenYellow
        ChartArea15.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea15.BorderColor = System.Drawing.Color.White
        ChartArea15.Name = "ChartArea1"
        ChartArea15.ShadowColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Chart6.ChartAreas.Add(ChartArea15)
        Me.Chart6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Chart6.Location = New System.Drawing.Point(535, 3)
        Me.Chart6.Name = "Chart6"
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
    End Sub

End Class
