Partial Class Rolling
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea11 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series16 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series17 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series18 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series19 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series20 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series21 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series22 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series23 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series24 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series25 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title6 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea12 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series26 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series27 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series28 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series29 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series30 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series31 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series32 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series33 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series34 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series35 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title7 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea13 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series36 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series37 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series38 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series39 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series40 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series41 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series42 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series43 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series44 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series45 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title8 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea14 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series46 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series47 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series48 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series49 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series50 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series51 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series52 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series53 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series54 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series55 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title9 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea15 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series56 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series57 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series58 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series59 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series60 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series61 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series62 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series63 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series64 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series65 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title10 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea16 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series66 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series67 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series68 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series69 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series70 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series71 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series72 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series73 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series74 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series75 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title11 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Rolling))
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series7 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series8 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series9 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series10 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title1 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Panel_operations = New System.Windows.Forms.Panel()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.btn_refresh = New System.Windows.Forms.Button()
        Me.NUD_entrypos = New System.Windows.Forms.NumericUpDown()
        Me.NUD_nbincrem = New System.Windows.Forms.NumericUpDown()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Chart4 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart5 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart6 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart2 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart3 = New System.Windows.Forms.DataVisualization.Charting.Chart()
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
        Me.Panel9 = New System.Windows.Forms.Panel()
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
        Me.Label1 = New System.Windows.Forms.Label()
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
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TB_Speed_Upper = New System.Windows.Forms.TextBox()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.lbl_diam = New System.Windows.Forms.Label()
        Me.lbl_exit = New System.Windows.Forms.Label()
        Me.lbl_died = New System.Windows.Forms.Label()
        Me.lbl_ent = New System.Windows.Forms.Label()
        Me.lbl_vellow = New System.Windows.Forms.Label()
        Me.lbl_velup = New System.Windows.Forms.Label()
        Me.lbl_speedlow = New System.Windows.Forms.Label()
        Me.lbl_speedup = New System.Windows.Forms.Label()
        Me.PictureBox7 = New System.Windows.Forms.PictureBox()
        Me.Label_operations = New System.Windows.Forms.Label()
        Me.Panel_areas = New System.Windows.Forms.Panel()
        Me.CB_Sense = New System.Windows.Forms.ComboBox()
        Me.Lbl_AcqDwn = New System.Windows.Forms.Label()
        Me.LbllAcqUp = New System.Windows.Forms.Label()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TB_file = New System.Windows.Forms.TextBox()
        Me.Chart_Forces = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Q_speedbottom_Acq = New System.Windows.Forms.PictureBox()
        Me.Q_speedUp_Acq = New System.Windows.Forms.PictureBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.PB_SpeedLower_Acq = New System.Windows.Forms.PictureBox()
        Me.PB_test_name = New System.Windows.Forms.PictureBox()
        Me.PB_SpeedUpper_Acq = New System.Windows.Forms.PictureBox()
        Me.TB_Speed_Lower_Acq = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TB_testname = New System.Windows.Forms.TextBox()
        Me.TB_Speed_Upper_Acq = New System.Windows.Forms.TextBox()
        Me.Label_areas = New System.Windows.Forms.Label()
        Me.btn_browse = New System.Windows.Forms.Button()
        Me.btn_start_rolling = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.LoopTimer = New System.Windows.Forms.Timer(Me.components)
        Me.AcqTimer = New System.Windows.Forms.Timer(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel7.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.Panel_operations.SuspendLayout()
        CType(Me.NUD_entrypos, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_nbincrem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel2.SuspendLayout()
        CType(Me.Chart4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel45.SuspendLayout()
        Me.Panel9.SuspendLayout()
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
        Me.Panel10.SuspendLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_areas.SuspendLayout()
        CType(Me.Chart_Forces, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Q_speedbottom_Acq, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Q_speedUp_Acq, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_SpeedLower_Acq, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_test_name, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_SpeedUpper_Acq, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel7.Controls.Add(Me.Panel6)
        Me.Panel7.Controls.Add(Me.Panel4)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel7.Location = New System.Drawing.Point(1266, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1, 749)
        Me.Panel7.TabIndex = 402
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(0, 747)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1, 1)
        Me.Panel6.TabIndex = 409
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 748)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 1)
        Me.Panel4.TabIndex = 408
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 749)
        Me.Panel5.TabIndex = 410
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(1, 747)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1265, 1)
        Me.Panel3.TabIndex = 413
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel8.Location = New System.Drawing.Point(1, 748)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(1265, 1)
        Me.Panel8.TabIndex = 412
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_operations)
        Me.FlowLayoutPanel1.Controls.Add(Me.Panel_areas)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(4, 36)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(1258, 691)
        Me.FlowLayoutPanel1.TabIndex = 421
        '
        'Panel_operations
        '
        Me.Panel_operations.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_operations.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_operations.Controls.Add(Me.Label23)
        Me.Panel_operations.Controls.Add(Me.Label14)
        Me.Panel_operations.Controls.Add(Me.btn_refresh)
        Me.Panel_operations.Controls.Add(Me.NUD_entrypos)
        Me.Panel_operations.Controls.Add(Me.NUD_nbincrem)
        Me.Panel_operations.Controls.Add(Me.FlowLayoutPanel2)
        Me.Panel_operations.Controls.Add(Me.Panel45)
        Me.Panel_operations.Controls.Add(Me.Panel9)
        Me.Panel_operations.Controls.Add(Me.Panel10)
        Me.Panel_operations.Controls.Add(Me.Label_operations)
        Me.Panel_operations.Location = New System.Drawing.Point(3, 3)
        Me.Panel_operations.Name = "Panel_operations"
        Me.Panel_operations.Size = New System.Drawing.Size(1252, 641)
        Me.Panel_operations.TabIndex = 418
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label23.Location = New System.Drawing.Point(62, 651)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(107, 15)
        Me.Label23.TabIndex = 505
        Me.Label23.Text = "Entry Position (%):"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label14.Location = New System.Drawing.Point(33, 627)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(136, 15)
        Me.Label14.TabIndex = 506
        Me.Label14.Text = "Number of increments:"
        '
        'btn_refresh
        '
        Me.btn_refresh.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_refresh.FlatAppearance.BorderSize = 0
        Me.btn_refresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_refresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_refresh.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_refresh.Location = New System.Drawing.Point(257, 644)
        Me.btn_refresh.Name = "btn_refresh"
        Me.btn_refresh.Size = New System.Drawing.Size(300, 22)
        Me.btn_refresh.TabIndex = 504
        Me.btn_refresh.Text = "Export Velocity Gradient for Texture Simulation"
        Me.btn_refresh.UseVisualStyleBackColor = False
        '
        'NUD_entrypos
        '
        Me.NUD_entrypos.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_entrypos.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_entrypos.DecimalPlaces = 1
        Me.NUD_entrypos.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_entrypos.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_entrypos.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_entrypos.Location = New System.Drawing.Point(175, 649)
        Me.NUD_entrypos.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NUD_entrypos.Name = "NUD_entrypos"
        Me.NUD_entrypos.Size = New System.Drawing.Size(73, 20)
        Me.NUD_entrypos.TabIndex = 507
        Me.NUD_entrypos.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_entrypos.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'NUD_nbincrem
        '
        Me.NUD_nbincrem.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_nbincrem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_nbincrem.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_nbincrem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_nbincrem.Location = New System.Drawing.Point(175, 625)
        Me.NUD_nbincrem.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_nbincrem.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_nbincrem.Name = "NUD_nbincrem"
        Me.NUD_nbincrem.Size = New System.Drawing.Size(73, 20)
        Me.NUD_nbincrem.TabIndex = 508
        Me.NUD_nbincrem.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_nbincrem.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Controls.Add(Me.Chart4)
        Me.FlowLayoutPanel2.Controls.Add(Me.Chart5)
        Me.FlowLayoutPanel2.Controls.Add(Me.Chart6)
        Me.FlowLayoutPanel2.Controls.Add(Me.Chart1)
        Me.FlowLayoutPanel2.Controls.Add(Me.Chart2)
        Me.FlowLayoutPanel2.Controls.Add(Me.Chart3)
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(321, 41)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(817, 432)
        Me.FlowLayoutPanel2.TabIndex = 502
        '
        'Chart4
        '
        Me.Chart4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart4.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Chart4.BorderlineColor = System.Drawing.Color.Transparent
        ChartArea11.AxisX.IsLabelAutoFit = False
        ChartArea11.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea11.AxisX.LabelStyle.ForeColor = System.Drawing.Color.Bisque
        ChartArea11.AxisX.LineColor = System.Drawing.Color.White
        ChartArea11.AxisX.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea11.AxisX.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea11.AxisX.Minimum = 0R
        ChartArea11.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea11.AxisX.TitleForeColor = System.Drawing.Color.Bisque
        ChartArea11.AxisY.IsLabelAutoFit = False
        ChartArea11.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        ChartArea11.AxisY.LabelStyle.ForeColor = System.Drawing.Color.Bisque
        ChartArea11.AxisY.LineColor = System.Drawing.Color.White
        ChartArea11.AxisY.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea11.AxisY.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea11.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea11.AxisY.TitleForeColor = System.Drawing.Color.GreenYellow
        ChartArea11.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea11.BorderColor = System.Drawing.Color.White
        ChartArea11.Name = "ChartArea1"
        ChartArea11.ShadowColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Chart4.ChartAreas.Add(ChartArea11)
        Me.Chart4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Chart4.Location = New System.Drawing.Point(3, 3)
        Me.Chart4.Name = "Chart4"
        Series16.ChartArea = "ChartArea1"
        Series16.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series16.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Series16.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Series16.MarkerSize = 1
        Series16.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Diamond
        Series16.Name = "Series1"
        Series17.ChartArea = "ChartArea1"
        Series17.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series17.MarkerBorderColor = System.Drawing.Color.Red
        Series17.MarkerColor = System.Drawing.Color.Red
        Series17.MarkerSize = 1
        Series17.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series17.Name = "Series2"
        Series18.ChartArea = "ChartArea1"
        Series18.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series18.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Series18.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Series18.MarkerSize = 1
        Series18.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series18.Name = "Series3"
        Series19.ChartArea = "ChartArea1"
        Series19.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series19.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(0, Byte), Integer))
        Series19.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(0, Byte), Integer))
        Series19.MarkerSize = 1
        Series19.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series19.Name = "Series4"
        Series20.ChartArea = "ChartArea1"
        Series20.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series20.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(96, Byte), Integer))
        Series20.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(96, Byte), Integer))
        Series20.MarkerSize = 1
        Series20.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series20.Name = "Series5"
        Series21.ChartArea = "ChartArea1"
        Series21.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series21.Color = System.Drawing.Color.DeepPink
        Series21.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Series21.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Series21.MarkerSize = 1
        Series21.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series21.Name = "Series6"
        Series22.ChartArea = "ChartArea1"
        Series22.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series22.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(255, Byte), Integer))
        Series22.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(255, Byte), Integer))
        Series22.MarkerSize = 1
        Series22.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series22.Name = "Series7"
        Series23.ChartArea = "ChartArea1"
        Series23.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series23.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(255, Byte), Integer))
        Series23.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(255, Byte), Integer))
        Series23.MarkerSize = 1
        Series23.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series23.Name = "Series8"
        Series24.ChartArea = "ChartArea1"
        Series24.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series24.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(191, Byte), Integer))
        Series24.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(191, Byte), Integer))
        Series24.MarkerSize = 1
        Series24.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series24.Name = "Series9"
        Series25.ChartArea = "ChartArea1"
        Series25.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series25.MarkerBorderColor = System.Drawing.Color.Bisque
        Series25.MarkerColor = System.Drawing.Color.Bisque
        Series25.MarkerSize = 4
        Series25.Name = "Series10"
        Me.Chart4.Series.Add(Series16)
        Me.Chart4.Series.Add(Series17)
        Me.Chart4.Series.Add(Series18)
        Me.Chart4.Series.Add(Series19)
        Me.Chart4.Series.Add(Series20)
        Me.Chart4.Series.Add(Series21)
        Me.Chart4.Series.Add(Series22)
        Me.Chart4.Series.Add(Series23)
        Me.Chart4.Series.Add(Series24)
        Me.Chart4.Series.Add(Series25)
        Me.Chart4.Size = New System.Drawing.Size(260, 195)
        Me.Chart4.TabIndex = 490
        Me.Chart4.Text = "Chart4"
        Title6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title6.ForeColor = System.Drawing.Color.Bisque
        Title6.Name = "Title1"
        Me.Chart4.Titles.Add(Title6)
        '
        'Chart5
        '
        Me.Chart5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart5.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Chart5.BorderlineColor = System.Drawing.Color.Transparent
        ChartArea12.AxisX.IsLabelAutoFit = False
        ChartArea12.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea12.AxisX.LabelStyle.ForeColor = System.Drawing.Color.Bisque
        ChartArea12.AxisX.LineColor = System.Drawing.Color.White
        ChartArea12.AxisX.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea12.AxisX.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea12.AxisX.Minimum = 0R
        ChartArea12.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea12.AxisX.TitleForeColor = System.Drawing.Color.Bisque
        ChartArea12.AxisY.IsLabelAutoFit = False
        ChartArea12.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        ChartArea12.AxisY.LabelStyle.ForeColor = System.Drawing.Color.Bisque
        ChartArea12.AxisY.LineColor = System.Drawing.Color.White
        ChartArea12.AxisY.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea12.AxisY.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea12.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea12.AxisY.TitleForeColor = System.Drawing.Color.GreenYellow
        ChartArea12.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea12.BorderColor = System.Drawing.Color.White
        ChartArea12.Name = "ChartArea1"
        ChartArea12.ShadowColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Chart5.ChartAreas.Add(ChartArea12)
        Me.Chart5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Chart5.Location = New System.Drawing.Point(269, 3)
        Me.Chart5.Name = "Chart5"
        Series26.ChartArea = "ChartArea1"
        Series26.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series26.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Series26.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Series26.MarkerSize = 1
        Series26.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Diamond
        Series26.Name = "Series1"
        Series27.ChartArea = "ChartArea1"
        Series27.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series27.MarkerBorderColor = System.Drawing.Color.Red
        Series27.MarkerColor = System.Drawing.Color.Red
        Series27.MarkerSize = 1
        Series27.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series27.Name = "Series2"
        Series28.ChartArea = "ChartArea1"
        Series28.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series28.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Series28.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Series28.MarkerSize = 1
        Series28.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series28.Name = "Series3"
        Series29.ChartArea = "ChartArea1"
        Series29.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series29.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(0, Byte), Integer))
        Series29.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(0, Byte), Integer))
        Series29.MarkerSize = 1
        Series29.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series29.Name = "Series4"
        Series30.ChartArea = "ChartArea1"
        Series30.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series30.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(96, Byte), Integer))
        Series30.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(96, Byte), Integer))
        Series30.MarkerSize = 1
        Series30.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series30.Name = "Series5"
        Series31.ChartArea = "ChartArea1"
        Series31.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series31.Color = System.Drawing.Color.DeepPink
        Series31.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Series31.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Series31.MarkerSize = 1
        Series31.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series31.Name = "Series6"
        Series32.ChartArea = "ChartArea1"
        Series32.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series32.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(255, Byte), Integer))
        Series32.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(255, Byte), Integer))
        Series32.MarkerSize = 1
        Series32.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series32.Name = "Series7"
        Series33.ChartArea = "ChartArea1"
        Series33.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series33.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(255, Byte), Integer))
        Series33.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(255, Byte), Integer))
        Series33.MarkerSize = 1
        Series33.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series33.Name = "Series8"
        Series34.ChartArea = "ChartArea1"
        Series34.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series34.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(191, Byte), Integer))
        Series34.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(191, Byte), Integer))
        Series34.MarkerSize = 1
        Series34.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series34.Name = "Series9"
        Series35.ChartArea = "ChartArea1"
        Series35.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series35.MarkerBorderColor = System.Drawing.Color.Bisque
        Series35.MarkerColor = System.Drawing.Color.Bisque
        Series35.MarkerSize = 4
        Series35.Name = "Series10"
        Me.Chart5.Series.Add(Series26)
        Me.Chart5.Series.Add(Series27)
        Me.Chart5.Series.Add(Series28)
        Me.Chart5.Series.Add(Series29)
        Me.Chart5.Series.Add(Series30)
        Me.Chart5.Series.Add(Series31)
        Me.Chart5.Series.Add(Series32)
        Me.Chart5.Series.Add(Series33)
        Me.Chart5.Series.Add(Series34)
        Me.Chart5.Series.Add(Series35)
        Me.Chart5.Size = New System.Drawing.Size(260, 195)
        Me.Chart5.TabIndex = 496
        Me.Chart5.Text = "Chart5"
        Title7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title7.ForeColor = System.Drawing.Color.Bisque
        Title7.Name = "Title1"
        Me.Chart5.Titles.Add(Title7)
        '
        'Chart6
        '
        Me.Chart6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart6.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Chart6.BorderlineColor = System.Drawing.Color.Transparent
        ChartArea13.AxisX.IsLabelAutoFit = False
        ChartArea13.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea13.AxisX.LabelStyle.ForeColor = System.Drawing.Color.Bisque
        ChartArea13.AxisX.LineColor = System.Drawing.Color.White
        ChartArea13.AxisX.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea13.AxisX.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea13.AxisX.Minimum = 0R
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
        Me.Chart6.ChartAreas.Add(ChartArea13)
        Me.Chart6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Chart6.Location = New System.Drawing.Point(535, 3)
        Me.Chart6.Name = "Chart6"
        Series36.ChartArea = "ChartArea1"
        Series36.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series36.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Series36.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Series36.MarkerSize = 1
        Series36.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Diamond
        Series36.Name = "Series1"
        Series37.ChartArea = "ChartArea1"
        Series37.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series37.MarkerBorderColor = System.Drawing.Color.Red
        Series37.MarkerColor = System.Drawing.Color.Red
        Series37.MarkerSize = 1
        Series37.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series37.Name = "Series2"
        Series38.ChartArea = "ChartArea1"
        Series38.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series38.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Series38.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Series38.MarkerSize = 1
        Series38.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series38.Name = "Series3"
        Series39.ChartArea = "ChartArea1"
        Series39.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series39.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(0, Byte), Integer))
        Series39.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(0, Byte), Integer))
        Series39.MarkerSize = 1
        Series39.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series39.Name = "Series4"
        Series40.ChartArea = "ChartArea1"
        Series40.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series40.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(96, Byte), Integer))
        Series40.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(96, Byte), Integer))
        Series40.MarkerSize = 1
        Series40.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series40.Name = "Series5"
        Series41.ChartArea = "ChartArea1"
        Series41.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series41.Color = System.Drawing.Color.DeepPink
        Series41.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Series41.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Series41.MarkerSize = 1
        Series41.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series41.Name = "Series6"
        Series42.ChartArea = "ChartArea1"
        Series42.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series42.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(255, Byte), Integer))
        Series42.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(255, Byte), Integer))
        Series42.MarkerSize = 1
        Series42.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series42.Name = "Series7"
        Series43.ChartArea = "ChartArea1"
        Series43.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series43.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(255, Byte), Integer))
        Series43.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(255, Byte), Integer))
        Series43.MarkerSize = 1
        Series43.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series43.Name = "Series8"
        Series44.ChartArea = "ChartArea1"
        Series44.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series44.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(191, Byte), Integer))
        Series44.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(191, Byte), Integer))
        Series44.MarkerSize = 1
        Series44.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series44.Name = "Series9"
        Series45.ChartArea = "ChartArea1"
        Series45.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series45.MarkerBorderColor = System.Drawing.Color.Bisque
        Series45.MarkerColor = System.Drawing.Color.Bisque
        Series45.MarkerSize = 4
        Series45.Name = "Series10"
        Me.Chart6.Series.Add(Series36)
        Me.Chart6.Series.Add(Series37)
        Me.Chart6.Series.Add(Series38)
        Me.Chart6.Series.Add(Series39)
        Me.Chart6.Series.Add(Series40)
        Me.Chart6.Series.Add(Series41)
        Me.Chart6.Series.Add(Series42)
        Me.Chart6.Series.Add(Series43)
        Me.Chart6.Series.Add(Series44)
        Me.Chart6.Series.Add(Series45)
        Me.Chart6.Size = New System.Drawing.Size(260, 195)
        Me.Chart6.TabIndex = 497
        Me.Chart6.Text = "Chart6"
        Title8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title8.ForeColor = System.Drawing.Color.Bisque
        Title8.Name = "Title1"
        Me.Chart6.Titles.Add(Title8)
        '
        'Chart1
        '
        Me.Chart1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Chart1.BorderlineColor = System.Drawing.Color.Transparent
        ChartArea14.AxisX.IsLabelAutoFit = False
        ChartArea14.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea14.AxisX.LabelStyle.ForeColor = System.Drawing.Color.Bisque
        ChartArea14.AxisX.LineColor = System.Drawing.Color.White
        ChartArea14.AxisX.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea14.AxisX.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea14.AxisX.Minimum = 0R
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
        Me.Chart1.ChartAreas.Add(ChartArea14)
        Me.Chart1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Chart1.Location = New System.Drawing.Point(3, 204)
        Me.Chart1.Name = "Chart1"
        Series46.ChartArea = "ChartArea1"
        Series46.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series46.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Series46.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Series46.MarkerSize = 1
        Series46.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Diamond
        Series46.Name = "Series1"
        Series47.ChartArea = "ChartArea1"
        Series47.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series47.MarkerBorderColor = System.Drawing.Color.Red
        Series47.MarkerColor = System.Drawing.Color.Red
        Series47.MarkerSize = 1
        Series47.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series47.Name = "Series2"
        Series48.ChartArea = "ChartArea1"
        Series48.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series48.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Series48.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Series48.MarkerSize = 1
        Series48.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series48.Name = "Series3"
        Series49.ChartArea = "ChartArea1"
        Series49.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series49.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(0, Byte), Integer))
        Series49.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(0, Byte), Integer))
        Series49.MarkerSize = 1
        Series49.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series49.Name = "Series4"
        Series50.ChartArea = "ChartArea1"
        Series50.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series50.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(96, Byte), Integer))
        Series50.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(96, Byte), Integer))
        Series50.MarkerSize = 1
        Series50.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series50.Name = "Series5"
        Series51.ChartArea = "ChartArea1"
        Series51.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series51.Color = System.Drawing.Color.DeepPink
        Series51.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Series51.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Series51.MarkerSize = 1
        Series51.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series51.Name = "Series6"
        Series52.ChartArea = "ChartArea1"
        Series52.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series52.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(255, Byte), Integer))
        Series52.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(255, Byte), Integer))
        Series52.MarkerSize = 1
        Series52.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series52.Name = "Series7"
        Series53.ChartArea = "ChartArea1"
        Series53.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series53.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(255, Byte), Integer))
        Series53.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(255, Byte), Integer))
        Series53.MarkerSize = 1
        Series53.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series53.Name = "Series8"
        Series54.ChartArea = "ChartArea1"
        Series54.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series54.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(191, Byte), Integer))
        Series54.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(191, Byte), Integer))
        Series54.MarkerSize = 1
        Series54.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series54.Name = "Series9"
        Series55.ChartArea = "ChartArea1"
        Series55.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series55.MarkerBorderColor = System.Drawing.Color.Bisque
        Series55.MarkerColor = System.Drawing.Color.Bisque
        Series55.MarkerSize = 4
        Series55.Name = "Series10"
        Me.Chart1.Series.Add(Series46)
        Me.Chart1.Series.Add(Series47)
        Me.Chart1.Series.Add(Series48)
        Me.Chart1.Series.Add(Series49)
        Me.Chart1.Series.Add(Series50)
        Me.Chart1.Series.Add(Series51)
        Me.Chart1.Series.Add(Series52)
        Me.Chart1.Series.Add(Series53)
        Me.Chart1.Series.Add(Series54)
        Me.Chart1.Series.Add(Series55)
        Me.Chart1.Size = New System.Drawing.Size(260, 195)
        Me.Chart1.TabIndex = 493
        Me.Chart1.Text = "Chart1"
        Title9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title9.ForeColor = System.Drawing.Color.Bisque
        Title9.Name = "Title1"
        Me.Chart1.Titles.Add(Title9)
        '
        'Chart2
        '
        Me.Chart2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Chart2.BorderlineColor = System.Drawing.Color.Transparent
        ChartArea15.AxisX.IsLabelAutoFit = False
        ChartArea15.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea15.AxisX.LabelStyle.ForeColor = System.Drawing.Color.Bisque
        ChartArea15.AxisX.LineColor = System.Drawing.Color.White
        ChartArea15.AxisX.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea15.AxisX.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea15.AxisX.Minimum = 0R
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
        Me.Chart2.ChartAreas.Add(ChartArea15)
        Me.Chart2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Chart2.Location = New System.Drawing.Point(269, 204)
        Me.Chart2.Name = "Chart2"
        Series56.ChartArea = "ChartArea1"
        Series56.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series56.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Series56.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Series56.MarkerSize = 1
        Series56.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Diamond
        Series56.Name = "Series1"
        Series57.ChartArea = "ChartArea1"
        Series57.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series57.MarkerBorderColor = System.Drawing.Color.Red
        Series57.MarkerColor = System.Drawing.Color.Red
        Series57.MarkerSize = 1
        Series57.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series57.Name = "Series2"
        Series58.ChartArea = "ChartArea1"
        Series58.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series58.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Series58.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Series58.MarkerSize = 1
        Series58.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series58.Name = "Series3"
        Series59.ChartArea = "ChartArea1"
        Series59.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series59.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(0, Byte), Integer))
        Series59.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(0, Byte), Integer))
        Series59.MarkerSize = 1
        Series59.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series59.Name = "Series4"
        Series60.ChartArea = "ChartArea1"
        Series60.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series60.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(96, Byte), Integer))
        Series60.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(96, Byte), Integer))
        Series60.MarkerSize = 1
        Series60.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series60.Name = "Series5"
        Series61.ChartArea = "ChartArea1"
        Series61.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series61.Color = System.Drawing.Color.DeepPink
        Series61.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Series61.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Series61.MarkerSize = 1
        Series61.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series61.Name = "Series6"
        Series62.ChartArea = "ChartArea1"
        Series62.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series62.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(255, Byte), Integer))
        Series62.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(255, Byte), Integer))
        Series62.MarkerSize = 1
        Series62.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series62.Name = "Series7"
        Series63.ChartArea = "ChartArea1"
        Series63.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series63.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(255, Byte), Integer))
        Series63.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(255, Byte), Integer))
        Series63.MarkerSize = 1
        Series63.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series63.Name = "Series8"
        Series64.ChartArea = "ChartArea1"
        Series64.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series64.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(191, Byte), Integer))
        Series64.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(191, Byte), Integer))
        Series64.MarkerSize = 1
        Series64.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series64.Name = "Series9"
        Series65.ChartArea = "ChartArea1"
        Series65.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series65.MarkerBorderColor = System.Drawing.Color.Bisque
        Series65.MarkerColor = System.Drawing.Color.Bisque
        Series65.MarkerSize = 4
        Series65.Name = "Series10"
        Me.Chart2.Series.Add(Series56)
        Me.Chart2.Series.Add(Series57)
        Me.Chart2.Series.Add(Series58)
        Me.Chart2.Series.Add(Series59)
        Me.Chart2.Series.Add(Series60)
        Me.Chart2.Series.Add(Series61)
        Me.Chart2.Series.Add(Series62)
        Me.Chart2.Series.Add(Series63)
        Me.Chart2.Series.Add(Series64)
        Me.Chart2.Series.Add(Series65)
        Me.Chart2.Size = New System.Drawing.Size(260, 195)
        Me.Chart2.TabIndex = 494
        Me.Chart2.Text = "Chart2"
        Title10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title10.ForeColor = System.Drawing.Color.Bisque
        Title10.Name = "Title1"
        Me.Chart2.Titles.Add(Title10)
        '
        'Chart3
        '
        Me.Chart3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart3.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Chart3.BorderlineColor = System.Drawing.Color.Transparent
        ChartArea16.AxisX.IsLabelAutoFit = False
        ChartArea16.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea16.AxisX.LabelStyle.ForeColor = System.Drawing.Color.Bisque
        ChartArea16.AxisX.LineColor = System.Drawing.Color.White
        ChartArea16.AxisX.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea16.AxisX.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea16.AxisX.Minimum = 0R
        ChartArea16.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea16.AxisX.TitleForeColor = System.Drawing.Color.Bisque
        ChartArea16.AxisY.IsLabelAutoFit = False
        ChartArea16.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        ChartArea16.AxisY.LabelStyle.ForeColor = System.Drawing.Color.Bisque
        ChartArea16.AxisY.LineColor = System.Drawing.Color.White
        ChartArea16.AxisY.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea16.AxisY.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea16.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea16.AxisY.TitleForeColor = System.Drawing.Color.GreenYellow
        ChartArea16.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea16.BorderColor = System.Drawing.Color.White
        ChartArea16.Name = "ChartArea1"
        ChartArea16.ShadowColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Chart3.ChartAreas.Add(ChartArea16)
        Me.Chart3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Chart3.Location = New System.Drawing.Point(535, 204)
        Me.Chart3.Name = "Chart3"
        Series66.ChartArea = "ChartArea1"
        Series66.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series66.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Series66.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Series66.MarkerSize = 1
        Series66.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Diamond
        Series66.Name = "Series1"
        Series67.ChartArea = "ChartArea1"
        Series67.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series67.MarkerBorderColor = System.Drawing.Color.Red
        Series67.MarkerColor = System.Drawing.Color.Red
        Series67.MarkerSize = 1
        Series67.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series67.Name = "Series2"
        Series68.ChartArea = "ChartArea1"
        Series68.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series68.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Series68.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Series68.MarkerSize = 1
        Series68.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series68.Name = "Series3"
        Series69.ChartArea = "ChartArea1"
        Series69.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series69.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(0, Byte), Integer))
        Series69.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(0, Byte), Integer))
        Series69.MarkerSize = 1
        Series69.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series69.Name = "Series4"
        Series70.ChartArea = "ChartArea1"
        Series70.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series70.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(96, Byte), Integer))
        Series70.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(96, Byte), Integer))
        Series70.MarkerSize = 1
        Series70.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series70.Name = "Series5"
        Series71.ChartArea = "ChartArea1"
        Series71.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series71.Color = System.Drawing.Color.DeepPink
        Series71.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Series71.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Series71.MarkerSize = 1
        Series71.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series71.Name = "Series6"
        Series72.ChartArea = "ChartArea1"
        Series72.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series72.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(255, Byte), Integer))
        Series72.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(255, Byte), Integer))
        Series72.MarkerSize = 1
        Series72.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series72.Name = "Series7"
        Series73.ChartArea = "ChartArea1"
        Series73.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series73.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(255, Byte), Integer))
        Series73.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(255, Byte), Integer))
        Series73.MarkerSize = 1
        Series73.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series73.Name = "Series8"
        Series74.ChartArea = "ChartArea1"
        Series74.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series74.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(191, Byte), Integer))
        Series74.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(191, Byte), Integer))
        Series74.MarkerSize = 1
        Series74.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series74.Name = "Series9"
        Series75.ChartArea = "ChartArea1"
        Series75.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series75.MarkerBorderColor = System.Drawing.Color.Bisque
        Series75.MarkerColor = System.Drawing.Color.Bisque
        Series75.MarkerSize = 4
        Series75.Name = "Series10"
        Me.Chart3.Series.Add(Series66)
        Me.Chart3.Series.Add(Series67)
        Me.Chart3.Series.Add(Series68)
        Me.Chart3.Series.Add(Series69)
        Me.Chart3.Series.Add(Series70)
        Me.Chart3.Series.Add(Series71)
        Me.Chart3.Series.Add(Series72)
        Me.Chart3.Series.Add(Series73)
        Me.Chart3.Series.Add(Series74)
        Me.Chart3.Series.Add(Series75)
        Me.Chart3.Size = New System.Drawing.Size(260, 195)
        Me.Chart3.TabIndex = 495
        Me.Chart3.Text = "Chart3"
        Title11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title11.ForeColor = System.Drawing.Color.Bisque
        Title11.Name = "Title1"
        Me.Chart3.Titles.Add(Title11)
        '
        'Panel45
        '
        Me.Panel45.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel45.Controls.Add(Me.lbl_dielong)
        Me.Panel45.Controls.Add(Me.Label20)
        Me.Panel45.Controls.Add(Me.Label19)
        Me.Panel45.Controls.Add(Me.lbl_CoupleLam)
        Me.Panel45.Controls.Add(Me.labl23)
        Me.Panel45.Controls.Add(Me.lbl_angleattaque)
        Me.Panel45.Controls.Add(Me.Label22)
        Me.Panel45.Controls.Add(Me.lbl_ForceLam)
        Me.Panel45.Controls.Add(Me.Label24)
        Me.Panel45.Controls.Add(Me.lbl_rayondef)
        Me.Panel45.Controls.Add(Me.label40)
        Me.Panel45.Controls.Add(Me.lbl_hn)
        Me.Panel45.Controls.Add(Me.label31)
        Me.Panel45.Controls.Add(Me.lbl_xn)
        Me.Panel45.Controls.Add(Me.Label30)
        Me.Panel45.Controls.Add(Me.lbl_PuissanceLam)
        Me.Panel45.Controls.Add(Me.Label32)
        Me.Panel45.Controls.Add(Me.lbl_temps)
        Me.Panel45.Controls.Add(Me.Label15)
        Me.Panel45.Controls.Add(Me.lbl_LXX)
        Me.Panel45.Controls.Add(Me.lbl_Glissement)
        Me.Panel45.Controls.Add(Me.labe)
        Me.Panel45.Controls.Add(Me.lbl_BExV)
        Me.Panel45.Controls.Add(Me.Label18)
        Me.Panel45.Controls.Add(Me.lbl_TExV)
        Me.Panel45.Controls.Add(Me.Label16)
        Me.Panel45.Controls.Add(Me.lbl_BEnV)
        Me.Panel45.Controls.Add(Me.Label12)
        Me.Panel45.Controls.Add(Me.lbl_TEnV)
        Me.Panel45.Controls.Add(Me.Label21)
        Me.Panel45.Controls.Add(Me.Label53)
        Me.Panel45.Location = New System.Drawing.Point(318, 479)
        Me.Panel45.Name = "Panel45"
        Me.Panel45.Size = New System.Drawing.Size(822, 142)
        Me.Panel45.TabIndex = 501
        '
        'lbl_dielong
        '
        Me.lbl_dielong.AutoSize = True
        Me.lbl_dielong.BackColor = System.Drawing.Color.Transparent
        Me.lbl_dielong.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_dielong.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_dielong.Location = New System.Drawing.Point(438, 72)
        Me.lbl_dielong.Name = "lbl_dielong"
        Me.lbl_dielong.Size = New System.Drawing.Size(10, 15)
        Me.lbl_dielong.TabIndex = 181
        Me.lbl_dielong.Text = "-"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Bisque
        Me.Label20.Location = New System.Drawing.Point(334, 72)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(102, 15)
        Me.Label20.TabIndex = 180
        Me.Label20.Text = "Die length (mm):"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Bisque
        Me.Label19.Location = New System.Drawing.Point(546, 117)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(170, 15)
        Me.Label19.TabIndex = 179
        Me.Label19.Text = "Eq. von Mises Strain (centre):"
        '
        'lbl_CoupleLam
        '
        Me.lbl_CoupleLam.AutoSize = True
        Me.lbl_CoupleLam.BackColor = System.Drawing.Color.Transparent
        Me.lbl_CoupleLam.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_CoupleLam.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_CoupleLam.Location = New System.Drawing.Point(718, 73)
        Me.lbl_CoupleLam.Name = "lbl_CoupleLam"
        Me.lbl_CoupleLam.Size = New System.Drawing.Size(10, 15)
        Me.lbl_CoupleLam.TabIndex = 178
        Me.lbl_CoupleLam.Text = "-"
        '
        'labl23
        '
        Me.labl23.AutoSize = True
        Me.labl23.BackColor = System.Drawing.Color.Transparent
        Me.labl23.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labl23.ForeColor = System.Drawing.Color.Bisque
        Me.labl23.Location = New System.Drawing.Point(593, 73)
        Me.labl23.Name = "labl23"
        Me.labl23.Size = New System.Drawing.Size(123, 15)
        Me.labl23.TabIndex = 177
        Me.labl23.Text = "Rolling Torque (Nm):"
        '
        'lbl_angleattaque
        '
        Me.lbl_angleattaque.AutoSize = True
        Me.lbl_angleattaque.BackColor = System.Drawing.Color.Transparent
        Me.lbl_angleattaque.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_angleattaque.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_angleattaque.Location = New System.Drawing.Point(438, 50)
        Me.lbl_angleattaque.Name = "lbl_angleattaque"
        Me.lbl_angleattaque.Size = New System.Drawing.Size(10, 15)
        Me.lbl_angleattaque.TabIndex = 176
        Me.lbl_angleattaque.Text = "-"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Bisque
        Me.Label22.Location = New System.Drawing.Point(361, 50)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(75, 15)
        Me.Label22.TabIndex = 175
        Me.Label22.Text = "Entry Angle:"
        '
        'lbl_ForceLam
        '
        Me.lbl_ForceLam.AutoSize = True
        Me.lbl_ForceLam.BackColor = System.Drawing.Color.Transparent
        Me.lbl_ForceLam.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ForceLam.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_ForceLam.Location = New System.Drawing.Point(718, 51)
        Me.lbl_ForceLam.Name = "lbl_ForceLam"
        Me.lbl_ForceLam.Size = New System.Drawing.Size(10, 15)
        Me.lbl_ForceLam.TabIndex = 173
        Me.lbl_ForceLam.Text = "-"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Bisque
        Me.Label24.Location = New System.Drawing.Point(606, 51)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(110, 15)
        Me.Label24.TabIndex = 172
        Me.Label24.Text = "Rolling Force (kN):"
        '
        'lbl_rayondef
        '
        Me.lbl_rayondef.AutoSize = True
        Me.lbl_rayondef.BackColor = System.Drawing.Color.Transparent
        Me.lbl_rayondef.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_rayondef.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_rayondef.Location = New System.Drawing.Point(718, 29)
        Me.lbl_rayondef.Name = "lbl_rayondef"
        Me.lbl_rayondef.Size = New System.Drawing.Size(10, 15)
        Me.lbl_rayondef.TabIndex = 171
        Me.lbl_rayondef.Text = "-"
        '
        'label40
        '
        Me.label40.AutoSize = True
        Me.label40.BackColor = System.Drawing.Color.Transparent
        Me.label40.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label40.ForeColor = System.Drawing.Color.Bisque
        Me.label40.Location = New System.Drawing.Point(579, 29)
        Me.label40.Name = "label40"
        Me.label40.Size = New System.Drawing.Size(137, 15)
        Me.label40.TabIndex = 170
        Me.label40.Text = "Deformed radius (mm):"
        '
        'lbl_hn
        '
        Me.lbl_hn.AutoSize = True
        Me.lbl_hn.BackColor = System.Drawing.Color.Transparent
        Me.lbl_hn.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_hn.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_hn.Location = New System.Drawing.Point(438, 116)
        Me.lbl_hn.Name = "lbl_hn"
        Me.lbl_hn.Size = New System.Drawing.Size(10, 15)
        Me.lbl_hn.TabIndex = 169
        Me.lbl_hn.Text = "-"
        '
        'label31
        '
        Me.label31.AutoSize = True
        Me.label31.BackColor = System.Drawing.Color.Transparent
        Me.label31.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label31.ForeColor = System.Drawing.Color.Bisque
        Me.label31.Location = New System.Drawing.Point(293, 116)
        Me.label31.Name = "label31"
        Me.label31.Size = New System.Drawing.Size(143, 15)
        Me.label31.TabIndex = 168
        Me.label31.Text = "Neutral Thickness (mm):"
        '
        'lbl_xn
        '
        Me.lbl_xn.AutoSize = True
        Me.lbl_xn.BackColor = System.Drawing.Color.Transparent
        Me.lbl_xn.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_xn.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_xn.Location = New System.Drawing.Point(438, 94)
        Me.lbl_xn.Name = "lbl_xn"
        Me.lbl_xn.Size = New System.Drawing.Size(10, 15)
        Me.lbl_xn.TabIndex = 167
        Me.lbl_xn.Text = "-"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Bisque
        Me.Label30.Location = New System.Drawing.Point(283, 94)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(153, 15)
        Me.Label30.TabIndex = 166
        Me.Label30.Text = "Neutral Point x-axis (mm):"
        '
        'lbl_PuissanceLam
        '
        Me.lbl_PuissanceLam.AutoSize = True
        Me.lbl_PuissanceLam.BackColor = System.Drawing.Color.Transparent
        Me.lbl_PuissanceLam.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PuissanceLam.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_PuissanceLam.Location = New System.Drawing.Point(718, 95)
        Me.lbl_PuissanceLam.Name = "lbl_PuissanceLam"
        Me.lbl_PuissanceLam.Size = New System.Drawing.Size(10, 15)
        Me.lbl_PuissanceLam.TabIndex = 165
        Me.lbl_PuissanceLam.Text = "-"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Bisque
        Me.Label32.Location = New System.Drawing.Point(604, 95)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(112, 15)
        Me.Label32.TabIndex = 164
        Me.Label32.Text = "Rolling Power (W):"
        '
        'lbl_temps
        '
        Me.lbl_temps.AutoSize = True
        Me.lbl_temps.BackColor = System.Drawing.Color.Transparent
        Me.lbl_temps.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_temps.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_temps.Location = New System.Drawing.Point(438, 28)
        Me.lbl_temps.Name = "lbl_temps"
        Me.lbl_temps.Size = New System.Drawing.Size(10, 15)
        Me.lbl_temps.TabIndex = 163
        Me.lbl_temps.Text = "-"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Bisque
        Me.Label15.Location = New System.Drawing.Point(275, 28)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(161, 15)
        Me.Label15.TabIndex = 162
        Me.Label15.Text = "Estimated Test Duration (s):"
        '
        'lbl_LXX
        '
        Me.lbl_LXX.AutoSize = True
        Me.lbl_LXX.BackColor = System.Drawing.Color.Transparent
        Me.lbl_LXX.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_LXX.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_LXX.Location = New System.Drawing.Point(718, 117)
        Me.lbl_LXX.Name = "lbl_LXX"
        Me.lbl_LXX.Size = New System.Drawing.Size(10, 15)
        Me.lbl_LXX.TabIndex = 174
        Me.lbl_LXX.Text = "-"
        '
        'lbl_Glissement
        '
        Me.lbl_Glissement.AutoSize = True
        Me.lbl_Glissement.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Glissement.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Glissement.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_Glissement.Location = New System.Drawing.Point(189, 28)
        Me.lbl_Glissement.Name = "lbl_Glissement"
        Me.lbl_Glissement.Size = New System.Drawing.Size(10, 15)
        Me.lbl_Glissement.TabIndex = 161
        Me.lbl_Glissement.Text = "-"
        '
        'labe
        '
        Me.labe.AutoSize = True
        Me.labe.BackColor = System.Drawing.Color.Transparent
        Me.labe.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labe.ForeColor = System.Drawing.Color.Bisque
        Me.labe.Location = New System.Drawing.Point(139, 28)
        Me.labe.Name = "labe"
        Me.labe.Size = New System.Drawing.Size(48, 15)
        Me.labe.TabIndex = 160
        Me.labe.Text = "Gliding:"
        '
        'lbl_BExV
        '
        Me.lbl_BExV.AutoSize = True
        Me.lbl_BExV.BackColor = System.Drawing.Color.Transparent
        Me.lbl_BExV.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_BExV.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_BExV.Location = New System.Drawing.Point(189, 116)
        Me.lbl_BExV.Name = "lbl_BExV"
        Me.lbl_BExV.Size = New System.Drawing.Size(10, 15)
        Me.lbl_BExV.TabIndex = 159
        Me.lbl_BExV.Text = "-"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Bisque
        Me.Label18.Location = New System.Drawing.Point(19, 116)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(168, 15)
        Me.Label18.TabIndex = 158
        Me.Label18.Text = "Bottom Exit Velocity (mm/s):"
        '
        'lbl_TExV
        '
        Me.lbl_TExV.AutoSize = True
        Me.lbl_TExV.BackColor = System.Drawing.Color.Transparent
        Me.lbl_TExV.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_TExV.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_TExV.Location = New System.Drawing.Point(189, 94)
        Me.lbl_TExV.Name = "lbl_TExV"
        Me.lbl_TExV.Size = New System.Drawing.Size(10, 15)
        Me.lbl_TExV.TabIndex = 157
        Me.lbl_TExV.Text = "-"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Bisque
        Me.Label16.Location = New System.Drawing.Point(42, 94)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(145, 15)
        Me.Label16.TabIndex = 156
        Me.Label16.Text = "Top Exit Velocity (mm/s):"
        '
        'lbl_BEnV
        '
        Me.lbl_BEnV.AutoSize = True
        Me.lbl_BEnV.BackColor = System.Drawing.Color.Transparent
        Me.lbl_BEnV.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_BEnV.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_BEnV.Location = New System.Drawing.Point(189, 72)
        Me.lbl_BEnV.Name = "lbl_BEnV"
        Me.lbl_BEnV.Size = New System.Drawing.Size(10, 15)
        Me.lbl_BEnV.TabIndex = 155
        Me.lbl_BEnV.Text = "-"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Bisque
        Me.Label12.Location = New System.Drawing.Point(11, 72)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(176, 15)
        Me.Label12.TabIndex = 154
        Me.Label12.Text = "Bottom Entry Velocity (mm/s):"
        '
        'lbl_TEnV
        '
        Me.lbl_TEnV.AutoSize = True
        Me.lbl_TEnV.BackColor = System.Drawing.Color.Transparent
        Me.lbl_TEnV.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_TEnV.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_TEnV.Location = New System.Drawing.Point(189, 50)
        Me.lbl_TEnV.Name = "lbl_TEnV"
        Me.lbl_TEnV.Size = New System.Drawing.Size(10, 15)
        Me.lbl_TEnV.TabIndex = 153
        Me.lbl_TEnV.Text = "-"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Bisque
        Me.Label21.Location = New System.Drawing.Point(34, 50)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(153, 15)
        Me.Label21.TabIndex = 152
        Me.Label21.Text = "Top Entry Velocity (mm/s):"
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label53.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label53.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label53.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label53.Location = New System.Drawing.Point(0, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(822, 19)
        Me.Label53.TabIndex = 42
        Me.Label53.Text = "Information"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel9.Controls.Add(Me.Label10)
        Me.Panel9.Controls.Add(Me.Q_exponent)
        Me.Panel9.Controls.Add(Me.Q_Yield)
        Me.Panel9.Controls.Add(Me.Q_friction)
        Me.Panel9.Controls.Add(Me.Q_largeur)
        Me.Panel9.Controls.Add(Me.Q_longueur)
        Me.Panel9.Controls.Add(Me.Q_reduction)
        Me.Panel9.Controls.Add(Me.Q_Exit)
        Me.Panel9.Controls.Add(Me.Label6)
        Me.Panel9.Controls.Add(Me.Q_Entry)
        Me.Panel9.Controls.Add(Me.TB_Roll_Radius)
        Me.Panel9.Controls.Add(Me.PB_Roll_Radius)
        Me.Panel9.Controls.Add(Me.Label25)
        Me.Panel9.Controls.Add(Me.Label7)
        Me.Panel9.Controls.Add(Me.Q_Rolldiam)
        Me.Panel9.Controls.Add(Me.TB_exponent)
        Me.Panel9.Controls.Add(Me.PB_exponent)
        Me.Panel9.Controls.Add(Me.TB_Sigma0)
        Me.Panel9.Controls.Add(Me.PB_Sigma0)
        Me.Panel9.Controls.Add(Me.Label13)
        Me.Panel9.Controls.Add(Me.TB_frot)
        Me.Panel9.Controls.Add(Me.PB_frot)
        Me.Panel9.Controls.Add(Me.Label17)
        Me.Panel9.Controls.Add(Me.TB_LargeTole)
        Me.Panel9.Controls.Add(Me.PB_LargeTole)
        Me.Panel9.Controls.Add(Me.Label11)
        Me.Panel9.Controls.Add(Me.TB_LongTole)
        Me.Panel9.Controls.Add(Me.PB_LongTole)
        Me.Panel9.Controls.Add(Me.Label8)
        Me.Panel9.Controls.Add(Me.TB_reduction)
        Me.Panel9.Controls.Add(Me.PB_reduction)
        Me.Panel9.Controls.Add(Me.Label1)
        Me.Panel9.Controls.Add(Me.TB_Exit)
        Me.Panel9.Controls.Add(Me.PB_Exit)
        Me.Panel9.Controls.Add(Me.Label2)
        Me.Panel9.Controls.Add(Me.TB_Entry)
        Me.Panel9.Controls.Add(Me.PB_Entry)
        Me.Panel9.Controls.Add(Me.Q_speedratio)
        Me.Panel9.Controls.Add(Me.Q_speedbottom)
        Me.Panel9.Controls.Add(Me.Q_speedUp)
        Me.Panel9.Controls.Add(Me.Label9)
        Me.Panel9.Controls.Add(Me.PB_speedratio)
        Me.Panel9.Controls.Add(Me.TB_speedratio)
        Me.Panel9.Controls.Add(Me.Label5)
        Me.Panel9.Controls.Add(Me.PB_SpeedLower)
        Me.Panel9.Controls.Add(Me.PB_SpeedUpper)
        Me.Panel9.Controls.Add(Me.TB_Speed_Lower)
        Me.Panel9.Controls.Add(Me.Label3)
        Me.Panel9.Controls.Add(Me.TB_Speed_Upper)
        Me.Panel9.Location = New System.Drawing.Point(4, 41)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(303, 372)
        Me.Panel9.TabIndex = 500
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label10.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label10.Location = New System.Drawing.Point(0, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(303, 19)
        Me.Label10.TabIndex = 478
        Me.Label10.Text = "Rolling Parameters"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Q_exponent
        '
        Me.Q_exponent.BackgroundImage = CType(resources.GetObject("Q_exponent.BackgroundImage"), System.Drawing.Image)
        Me.Q_exponent.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Q_exponent.Location = New System.Drawing.Point(278, 347)
        Me.Q_exponent.Name = "Q_exponent"
        Me.Q_exponent.Size = New System.Drawing.Size(17, 17)
        Me.Q_exponent.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Q_exponent.TabIndex = 477
        Me.Q_exponent.TabStop = False
        '
        'Q_Yield
        '
        Me.Q_Yield.BackgroundImage = CType(resources.GetObject("Q_Yield.BackgroundImage"), System.Drawing.Image)
        Me.Q_Yield.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Q_Yield.Location = New System.Drawing.Point(278, 318)
        Me.Q_Yield.Name = "Q_Yield"
        Me.Q_Yield.Size = New System.Drawing.Size(17, 17)
        Me.Q_Yield.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Q_Yield.TabIndex = 477
        Me.Q_Yield.TabStop = False
        '
        'Q_friction
        '
        Me.Q_friction.BackgroundImage = CType(resources.GetObject("Q_friction.BackgroundImage"), System.Drawing.Image)
        Me.Q_friction.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Q_friction.Location = New System.Drawing.Point(278, 289)
        Me.Q_friction.Name = "Q_friction"
        Me.Q_friction.Size = New System.Drawing.Size(17, 17)
        Me.Q_friction.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Q_friction.TabIndex = 476
        Me.Q_friction.TabStop = False
        '
        'Q_largeur
        '
        Me.Q_largeur.BackgroundImage = My.Resources.Resources.help
        Me.Q_largeur.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Q_largeur.Location = New System.Drawing.Point(278, 260)
        Me.Q_largeur.Name = "Q_largeur"
        Me.Q_largeur.Size = New System.Drawing.Size(17, 17)
        Me.Q_largeur.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Q_largeur.TabIndex = 475
        Me.Q_largeur.TabStop = False
        '
        'Q_longueur
        '
        Me.Q_longueur.BackgroundImage = CType(resources.GetObject("Q_longueur.BackgroundImage"), System.Drawing.Image)
        Me.Q_longueur.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Q_longueur.Location = New System.Drawing.Point(278, 231)
        Me.Q_longueur.Name = "Q_longueur"
        Me.Q_longueur.Size = New System.Drawing.Size(17, 17)
        Me.Q_longueur.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Q_longueur.TabIndex = 474
        Me.Q_longueur.TabStop = False
        '
        'Q_reduction
        '
        Me.Q_reduction.BackgroundImage = CType(resources.GetObject("Q_reduction.BackgroundImage"), System.Drawing.Image)
        Me.Q_reduction.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Q_reduction.Location = New System.Drawing.Point(278, 202)
        Me.Q_reduction.Name = "Q_reduction"
        Me.Q_reduction.Size = New System.Drawing.Size(17, 17)
        Me.Q_reduction.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Q_reduction.TabIndex = 473
        Me.Q_reduction.TabStop = False
        '
        'Q_Exit
        '
        Me.Q_Exit.BackgroundImage = CType(resources.GetObject("Q_Exit.BackgroundImage"), System.Drawing.Image)
        Me.Q_Exit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Q_Exit.Location = New System.Drawing.Point(278, 173)
        Me.Q_Exit.Name = "Q_Exit"
        Me.Q_Exit.Size = New System.Drawing.Size(17, 17)
        Me.Q_Exit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Q_Exit.TabIndex = 472
        Me.Q_Exit.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(30, 28)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(121, 15)
        Me.Label6.TabIndex = 438
        Me.Label6.Text = "Roll Diameter (mm):"
        '
        'Q_Entry
        '
        Me.Q_Entry.BackgroundImage = CType(resources.GetObject("Q_Entry.BackgroundImage"), System.Drawing.Image)
        Me.Q_Entry.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Q_Entry.Location = New System.Drawing.Point(278, 144)
        Me.Q_Entry.Name = "Q_Entry"
        Me.Q_Entry.Size = New System.Drawing.Size(17, 17)
        Me.Q_Entry.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Q_Entry.TabIndex = 471
        Me.Q_Entry.TabStop = False
        '
        'TB_Roll_Radius
        '
        Me.TB_Roll_Radius.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Roll_Radius.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_Roll_Radius.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Roll_Radius.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Roll_Radius.Location = New System.Drawing.Point(157, 27)
        Me.TB_Roll_Radius.Name = "TB_Roll_Radius"
        Me.TB_Roll_Radius.Size = New System.Drawing.Size(117, 19)
        Me.TB_Roll_Radius.TabIndex = 434
        Me.TB_Roll_Radius.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PB_Roll_Radius
        '
        Me.PB_Roll_Radius.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_Roll_Radius.Location = New System.Drawing.Point(5, 25)
        Me.PB_Roll_Radius.Name = "PB_Roll_Radius"
        Me.PB_Roll_Radius.Size = New System.Drawing.Size(20, 20)
        Me.PB_Roll_Radius.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_Roll_Radius.TabIndex = 439
        Me.PB_Roll_Radius.TabStop = False
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label25.Location = New System.Drawing.Point(28, 347)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(123, 15)
        Me.Label25.TabIndex = 470
        Me.Label25.Text = "Flowline exponent n:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Location = New System.Drawing.Point(28, 318)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(111, 15)
        Me.Label7.TabIndex = 470
        Me.Label7.Text = "Yield Stress (MPa):"
        '
        'Q_Rolldiam
        '
        Me.Q_Rolldiam.BackgroundImage = CType(resources.GetObject("Q_Rolldiam.BackgroundImage"), System.Drawing.Image)
        Me.Q_Rolldiam.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Q_Rolldiam.Location = New System.Drawing.Point(278, 28)
        Me.Q_Rolldiam.Name = "Q_Rolldiam"
        Me.Q_Rolldiam.Size = New System.Drawing.Size(17, 17)
        Me.Q_Rolldiam.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Q_Rolldiam.TabIndex = 447
        Me.Q_Rolldiam.TabStop = False
        '
        'TB_exponent
        '
        Me.TB_exponent.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_exponent.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_exponent.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_exponent.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_exponent.Location = New System.Drawing.Point(154, 346)
        Me.TB_exponent.Name = "TB_exponent"
        Me.TB_exponent.Size = New System.Drawing.Size(120, 19)
        Me.TB_exponent.TabIndex = 457
        Me.TB_exponent.Text = "20"
        Me.TB_exponent.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PB_exponent
        '
        Me.PB_exponent.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_exponent.Location = New System.Drawing.Point(5, 344)
        Me.PB_exponent.Name = "PB_exponent"
        Me.PB_exponent.Size = New System.Drawing.Size(20, 20)
        Me.PB_exponent.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_exponent.TabIndex = 469
        Me.PB_exponent.TabStop = False
        '
        'TB_Sigma0
        '
        Me.TB_Sigma0.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Sigma0.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_Sigma0.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Sigma0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Sigma0.Location = New System.Drawing.Point(145, 317)
        Me.TB_Sigma0.Name = "TB_Sigma0"
        Me.TB_Sigma0.Size = New System.Drawing.Size(129, 19)
        Me.TB_Sigma0.TabIndex = 456
        Me.TB_Sigma0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PB_Sigma0
        '
        Me.PB_Sigma0.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_Sigma0.Location = New System.Drawing.Point(5, 315)
        Me.PB_Sigma0.Name = "PB_Sigma0"
        Me.PB_Sigma0.Size = New System.Drawing.Size(20, 20)
        Me.PB_Sigma0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_Sigma0.TabIndex = 469
        Me.PB_Sigma0.TabStop = False
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label13.Location = New System.Drawing.Point(28, 289)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(115, 15)
        Me.Label13.TabIndex = 468
        Me.Label13.Text = "Friction Coefficient:"
        '
        'TB_frot
        '
        Me.TB_frot.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_frot.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_frot.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_frot.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_frot.Location = New System.Drawing.Point(149, 288)
        Me.TB_frot.Name = "TB_frot"
        Me.TB_frot.Size = New System.Drawing.Size(125, 19)
        Me.TB_frot.TabIndex = 455
        Me.TB_frot.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PB_frot
        '
        Me.PB_frot.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_frot.Location = New System.Drawing.Point(5, 286)
        Me.PB_frot.Name = "PB_frot"
        Me.PB_frot.Size = New System.Drawing.Size(20, 20)
        Me.PB_frot.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_frot.TabIndex = 467
        Me.PB_frot.TabStop = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label17.Location = New System.Drawing.Point(28, 260)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(112, 15)
        Me.Label17.TabIndex = 466
        Me.Label17.Text = "Sheet Width(mm):"
        '
        'TB_LargeTole
        '
        Me.TB_LargeTole.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_LargeTole.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_LargeTole.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_LargeTole.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_LargeTole.Location = New System.Drawing.Point(147, 259)
        Me.TB_LargeTole.Name = "TB_LargeTole"
        Me.TB_LargeTole.Size = New System.Drawing.Size(127, 19)
        Me.TB_LargeTole.TabIndex = 454
        Me.TB_LargeTole.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PB_LargeTole
        '
        Me.PB_LargeTole.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_LargeTole.Location = New System.Drawing.Point(5, 257)
        Me.PB_LargeTole.Name = "PB_LargeTole"
        Me.PB_LargeTole.Size = New System.Drawing.Size(20, 20)
        Me.PB_LargeTole.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_LargeTole.TabIndex = 465
        Me.PB_LargeTole.TabStop = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label11.Location = New System.Drawing.Point(28, 231)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(120, 15)
        Me.Label11.TabIndex = 464
        Me.Label11.Text = "Sheet Length (mm):"
        '
        'TB_LongTole
        '
        Me.TB_LongTole.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_LongTole.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_LongTole.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_LongTole.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_LongTole.Location = New System.Drawing.Point(154, 230)
        Me.TB_LongTole.Name = "TB_LongTole"
        Me.TB_LongTole.Size = New System.Drawing.Size(120, 19)
        Me.TB_LongTole.TabIndex = 453
        Me.TB_LongTole.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PB_LongTole
        '
        Me.PB_LongTole.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_LongTole.Location = New System.Drawing.Point(5, 228)
        Me.PB_LongTole.Name = "PB_LongTole"
        Me.PB_LongTole.Size = New System.Drawing.Size(20, 20)
        Me.PB_LongTole.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_LongTole.TabIndex = 463
        Me.PB_LongTole.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Location = New System.Drawing.Point(28, 202)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(113, 15)
        Me.Label8.TabIndex = 462
        Me.Label8.Text = "Reduction rate (%):"
        '
        'TB_reduction
        '
        Me.TB_reduction.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_reduction.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_reduction.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_reduction.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_reduction.Location = New System.Drawing.Point(147, 201)
        Me.TB_reduction.Name = "TB_reduction"
        Me.TB_reduction.Size = New System.Drawing.Size(127, 19)
        Me.TB_reduction.TabIndex = 452
        Me.TB_reduction.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PB_reduction
        '
        Me.PB_reduction.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_reduction.Location = New System.Drawing.Point(5, 199)
        Me.PB_reduction.Name = "PB_reduction"
        Me.PB_reduction.Size = New System.Drawing.Size(20, 20)
        Me.PB_reduction.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_reduction.TabIndex = 461
        Me.PB_reduction.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(28, 173)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(123, 15)
        Me.Label1.TabIndex = 460
        Me.Label1.Text = "Exit Thickness (mm):"
        '
        'TB_Exit
        '
        Me.TB_Exit.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Exit.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_Exit.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Exit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Exit.Location = New System.Drawing.Point(157, 172)
        Me.TB_Exit.Name = "TB_Exit"
        Me.TB_Exit.Size = New System.Drawing.Size(117, 19)
        Me.TB_Exit.TabIndex = 451
        Me.TB_Exit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PB_Exit
        '
        Me.PB_Exit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_Exit.Location = New System.Drawing.Point(5, 170)
        Me.PB_Exit.Name = "PB_Exit"
        Me.PB_Exit.Size = New System.Drawing.Size(20, 20)
        Me.PB_Exit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_Exit.TabIndex = 459
        Me.PB_Exit.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(28, 144)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(131, 15)
        Me.Label2.TabIndex = 458
        Me.Label2.Text = "Entry Thickness (mm):"
        '
        'TB_Entry
        '
        Me.TB_Entry.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Entry.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_Entry.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Entry.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Entry.Location = New System.Drawing.Point(165, 143)
        Me.TB_Entry.Name = "TB_Entry"
        Me.TB_Entry.Size = New System.Drawing.Size(109, 19)
        Me.TB_Entry.TabIndex = 450
        Me.TB_Entry.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PB_Entry
        '
        Me.PB_Entry.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_Entry.Location = New System.Drawing.Point(5, 141)
        Me.PB_Entry.Name = "PB_Entry"
        Me.PB_Entry.Size = New System.Drawing.Size(20, 20)
        Me.PB_Entry.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_Entry.TabIndex = 457
        Me.PB_Entry.TabStop = False
        '
        'Q_speedratio
        '
        Me.Q_speedratio.BackgroundImage = CType(resources.GetObject("Q_speedratio.BackgroundImage"), System.Drawing.Image)
        Me.Q_speedratio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Q_speedratio.Location = New System.Drawing.Point(278, 115)
        Me.Q_speedratio.Name = "Q_speedratio"
        Me.Q_speedratio.Size = New System.Drawing.Size(17, 17)
        Me.Q_speedratio.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Q_speedratio.TabIndex = 449
        Me.Q_speedratio.TabStop = False
        '
        'Q_speedbottom
        '
        Me.Q_speedbottom.BackgroundImage = CType(resources.GetObject("Q_speedbottom.BackgroundImage"), System.Drawing.Image)
        Me.Q_speedbottom.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Q_speedbottom.Location = New System.Drawing.Point(278, 86)
        Me.Q_speedbottom.Name = "Q_speedbottom"
        Me.Q_speedbottom.Size = New System.Drawing.Size(17, 17)
        Me.Q_speedbottom.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Q_speedbottom.TabIndex = 448
        Me.Q_speedbottom.TabStop = False
        '
        'Q_speedUp
        '
        Me.Q_speedUp.BackgroundImage = CType(resources.GetObject("Q_speedUp.BackgroundImage"), System.Drawing.Image)
        Me.Q_speedUp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Q_speedUp.Location = New System.Drawing.Point(278, 57)
        Me.Q_speedUp.Name = "Q_speedUp"
        Me.Q_speedUp.Size = New System.Drawing.Size(17, 17)
        Me.Q_speedUp.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Q_speedUp.TabIndex = 447
        Me.Q_speedUp.TabStop = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label9.Location = New System.Drawing.Point(30, 115)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(74, 15)
        Me.Label9.TabIndex = 445
        Me.Label9.Text = "Speed ratio:"
        '
        'PB_speedratio
        '
        Me.PB_speedratio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_speedratio.Location = New System.Drawing.Point(5, 112)
        Me.PB_speedratio.Name = "PB_speedratio"
        Me.PB_speedratio.Size = New System.Drawing.Size(20, 20)
        Me.PB_speedratio.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_speedratio.TabIndex = 444
        Me.PB_speedratio.TabStop = False
        '
        'TB_speedratio
        '
        Me.TB_speedratio.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_speedratio.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_speedratio.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_speedratio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_speedratio.Location = New System.Drawing.Point(110, 114)
        Me.TB_speedratio.Name = "TB_speedratio"
        Me.TB_speedratio.Size = New System.Drawing.Size(164, 19)
        Me.TB_speedratio.TabIndex = 437
        Me.TB_speedratio.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(30, 86)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(143, 15)
        Me.Label5.TabIndex = 441
        Me.Label5.Text = "Lower Roll Speed (rpm):"
        '
        'PB_SpeedLower
        '
        Me.PB_SpeedLower.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_SpeedLower.Location = New System.Drawing.Point(5, 83)
        Me.PB_SpeedLower.Name = "PB_SpeedLower"
        Me.PB_SpeedLower.Size = New System.Drawing.Size(20, 20)
        Me.PB_SpeedLower.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_SpeedLower.TabIndex = 440
        Me.PB_SpeedLower.TabStop = False
        '
        'PB_SpeedUpper
        '
        Me.PB_SpeedUpper.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_SpeedUpper.Location = New System.Drawing.Point(5, 54)
        Me.PB_SpeedUpper.Name = "PB_SpeedUpper"
        Me.PB_SpeedUpper.Size = New System.Drawing.Size(20, 20)
        Me.PB_SpeedUpper.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_SpeedUpper.TabIndex = 439
        Me.PB_SpeedUpper.TabStop = False
        '
        'TB_Speed_Lower
        '
        Me.TB_Speed_Lower.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Speed_Lower.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_Speed_Lower.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Speed_Lower.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Speed_Lower.Location = New System.Drawing.Point(179, 85)
        Me.TB_Speed_Lower.Name = "TB_Speed_Lower"
        Me.TB_Speed_Lower.Size = New System.Drawing.Size(95, 19)
        Me.TB_Speed_Lower.TabIndex = 436
        Me.TB_Speed_Lower.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label3.Location = New System.Drawing.Point(30, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(143, 15)
        Me.Label3.TabIndex = 438
        Me.Label3.Text = "Upper Roll Speed (rpm):"
        '
        'TB_Speed_Upper
        '
        Me.TB_Speed_Upper.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Speed_Upper.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_Speed_Upper.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Speed_Upper.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Speed_Upper.Location = New System.Drawing.Point(179, 56)
        Me.TB_Speed_Upper.Name = "TB_Speed_Upper"
        Me.TB_Speed_Upper.Size = New System.Drawing.Size(95, 19)
        Me.TB_Speed_Upper.TabIndex = 435
        Me.TB_Speed_Upper.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.lbl_diam)
        Me.Panel10.Controls.Add(Me.lbl_exit)
        Me.Panel10.Controls.Add(Me.lbl_died)
        Me.Panel10.Controls.Add(Me.lbl_ent)
        Me.Panel10.Controls.Add(Me.lbl_vellow)
        Me.Panel10.Controls.Add(Me.lbl_velup)
        Me.Panel10.Controls.Add(Me.lbl_speedlow)
        Me.Panel10.Controls.Add(Me.lbl_speedup)
        Me.Panel10.Controls.Add(Me.PictureBox7)
        Me.Panel10.Location = New System.Drawing.Point(14, 418)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(290, 203)
        Me.Panel10.TabIndex = 499
        '
        'lbl_diam
        '
        Me.lbl_diam.AutoSize = True
        Me.lbl_diam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_diam.ForeColor = System.Drawing.Color.Bisque
        Me.lbl_diam.Location = New System.Drawing.Point(98, 33)
        Me.lbl_diam.Name = "lbl_diam"
        Me.lbl_diam.Size = New System.Drawing.Size(33, 13)
        Me.lbl_diam.TabIndex = 112
        Me.lbl_diam.Text = "- mm"
        '
        'lbl_exit
        '
        Me.lbl_exit.AutoSize = True
        Me.lbl_exit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_exit.ForeColor = System.Drawing.Color.Bisque
        Me.lbl_exit.Location = New System.Drawing.Point(218, 115)
        Me.lbl_exit.Name = "lbl_exit"
        Me.lbl_exit.Size = New System.Drawing.Size(33, 13)
        Me.lbl_exit.TabIndex = 111
        Me.lbl_exit.Text = "- mm"
        '
        'lbl_died
        '
        Me.lbl_died.AutoSize = True
        Me.lbl_died.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_died.ForeColor = System.Drawing.Color.Bisque
        Me.lbl_died.Location = New System.Drawing.Point(80, 137)
        Me.lbl_died.Name = "lbl_died"
        Me.lbl_died.Size = New System.Drawing.Size(33, 13)
        Me.lbl_died.TabIndex = 110
        Me.lbl_died.Text = "- mm"
        '
        'lbl_ent
        '
        Me.lbl_ent.AutoSize = True
        Me.lbl_ent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ent.ForeColor = System.Drawing.Color.Bisque
        Me.lbl_ent.Location = New System.Drawing.Point(19, 151)
        Me.lbl_ent.Name = "lbl_ent"
        Me.lbl_ent.Size = New System.Drawing.Size(33, 13)
        Me.lbl_ent.TabIndex = 109
        Me.lbl_ent.Text = "- mm"
        '
        'lbl_vellow
        '
        Me.lbl_vellow.AutoSize = True
        Me.lbl_vellow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_vellow.ForeColor = System.Drawing.Color.Bisque
        Me.lbl_vellow.Location = New System.Drawing.Point(214, 160)
        Me.lbl_vellow.Name = "lbl_vellow"
        Me.lbl_vellow.Size = New System.Drawing.Size(45, 13)
        Me.lbl_vellow.TabIndex = 108
        Me.lbl_vellow.Text = "- mm/s"
        '
        'lbl_velup
        '
        Me.lbl_velup.AutoSize = True
        Me.lbl_velup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_velup.ForeColor = System.Drawing.Color.Bisque
        Me.lbl_velup.Location = New System.Drawing.Point(214, 73)
        Me.lbl_velup.Name = "lbl_velup"
        Me.lbl_velup.Size = New System.Drawing.Size(45, 13)
        Me.lbl_velup.TabIndex = 107
        Me.lbl_velup.Text = "- mm/s"
        '
        'lbl_speedlow
        '
        Me.lbl_speedlow.AutoSize = True
        Me.lbl_speedlow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_speedlow.ForeColor = System.Drawing.Color.Bisque
        Me.lbl_speedlow.Location = New System.Drawing.Point(150, 182)
        Me.lbl_speedlow.Name = "lbl_speedlow"
        Me.lbl_speedlow.Size = New System.Drawing.Size(45, 13)
        Me.lbl_speedlow.TabIndex = 106
        Me.lbl_speedlow.Text = "- rad/s"
        '
        'lbl_speedup
        '
        Me.lbl_speedup.AutoSize = True
        Me.lbl_speedup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_speedup.ForeColor = System.Drawing.Color.Bisque
        Me.lbl_speedup.Location = New System.Drawing.Point(150, 47)
        Me.lbl_speedup.Name = "lbl_speedup"
        Me.lbl_speedup.Size = New System.Drawing.Size(45, 13)
        Me.lbl_speedup.TabIndex = 105
        Me.lbl_speedup.Text = "- rad/s"
        '
        'PictureBox7
        '
        Me.PictureBox7.BackgroundImage = My.Resources.Resources.ROLLWHITE
        Me.PictureBox7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox7.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(283, 199)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox7.TabIndex = 113
        Me.PictureBox7.TabStop = False
        '
        'Label_operations
        '
        Me.Label_operations.BackColor = System.Drawing.Color.DodgerBlue
        Me.Label_operations.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_operations.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_operations.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_operations.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label_operations.Location = New System.Drawing.Point(0, 0)
        Me.Label_operations.Name = "Label_operations"
        Me.Label_operations.Size = New System.Drawing.Size(1250, 38)
        Me.Label_operations.TabIndex = 42
        Me.Label_operations.Text = "Preview"
        Me.Label_operations.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel_areas
        '
        Me.Panel_areas.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_areas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_areas.Controls.Add(Me.CB_Sense)
        Me.Panel_areas.Controls.Add(Me.Lbl_AcqDwn)
        Me.Panel_areas.Controls.Add(Me.LbllAcqUp)
        Me.Panel_areas.Controls.Add(Me.Label101)
        Me.Panel_areas.Controls.Add(Me.Label100)
        Me.Panel_areas.Controls.Add(Me.Label29)
        Me.Panel_areas.Controls.Add(Me.TB_file)
        Me.Panel_areas.Controls.Add(Me.Chart_Forces)
        Me.Panel_areas.Controls.Add(Me.Q_speedbottom_Acq)
        Me.Panel_areas.Controls.Add(Me.Q_speedUp_Acq)
        Me.Panel_areas.Controls.Add(Me.Label26)
        Me.Panel_areas.Controls.Add(Me.PB_SpeedLower_Acq)
        Me.Panel_areas.Controls.Add(Me.PB_test_name)
        Me.Panel_areas.Controls.Add(Me.PB_SpeedUpper_Acq)
        Me.Panel_areas.Controls.Add(Me.TB_Speed_Lower_Acq)
        Me.Panel_areas.Controls.Add(Me.Label28)
        Me.Panel_areas.Controls.Add(Me.Label27)
        Me.Panel_areas.Controls.Add(Me.TB_testname)
        Me.Panel_areas.Controls.Add(Me.TB_Speed_Upper_Acq)
        Me.Panel_areas.Controls.Add(Me.Label_areas)
        Me.Panel_areas.Controls.Add(Me.btn_browse)
        Me.Panel_areas.Controls.Add(Me.btn_start_rolling)
        Me.Panel_areas.Location = New System.Drawing.Point(3, 650)
        Me.Panel_areas.Name = "Panel_areas"
        Me.Panel_areas.Size = New System.Drawing.Size(1252, 515)
        Me.Panel_areas.TabIndex = 410
        '
        'CB_Sense
        '
        Me.CB_Sense.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_Sense.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_Sense.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Sense.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_Sense.Items.AddRange(New Object() {"Clockwise", "CounterClockwise"})
        Me.CB_Sense.Location = New System.Drawing.Point(183, 150)
        Me.CB_Sense.Margin = New System.Windows.Forms.Padding(0)
        Me.CB_Sense.Name = "CB_Sense"
        Me.CB_Sense.Size = New System.Drawing.Size(96, 21)
        Me.CB_Sense.TabIndex = 511
        '
        'Lbl_AcqDwn
        '
        Me.Lbl_AcqDwn.AutoSize = True
        Me.Lbl_AcqDwn.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_AcqDwn.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_AcqDwn.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_AcqDwn.Location = New System.Drawing.Point(16, 402)
        Me.Lbl_AcqDwn.Name = "Lbl_AcqDwn"
        Me.Lbl_AcqDwn.Size = New System.Drawing.Size(89, 15)
        Me.Lbl_AcqDwn.TabIndex = 510
        Me.Lbl_AcqDwn.Text = "LabelAcqDown"
        '
        'LbllAcqUp
        '
        Me.LbllAcqUp.AutoSize = True
        Me.LbllAcqUp.BackColor = System.Drawing.Color.Transparent
        Me.LbllAcqUp.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LbllAcqUp.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LbllAcqUp.Location = New System.Drawing.Point(16, 369)
        Me.LbllAcqUp.Name = "LbllAcqUp"
        Me.LbllAcqUp.Size = New System.Drawing.Size(73, 15)
        Me.LbllAcqUp.TabIndex = 509
        Me.LbllAcqUp.Text = "LabelAcqUp"
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.BackColor = System.Drawing.Color.Transparent
        Me.Label101.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label101.Location = New System.Drawing.Point(16, 337)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(94, 15)
        Me.Label101.TabIndex = 508
        Me.Label101.Text = "Rotation Sense:"
        '
        'Label100
        '
        Me.Label100.AutoSize = True
        Me.Label100.BackColor = System.Drawing.Color.Transparent
        Me.Label100.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label100.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label100.Location = New System.Drawing.Point(16, 305)
        Me.Label100.Name = "Label100"
        Me.Label100.Size = New System.Drawing.Size(94, 15)
        Me.Label100.TabIndex = 507
        Me.Label100.Text = "Rotation Sense:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label29.Location = New System.Drawing.Point(35, 152)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(94, 15)
        Me.Label29.TabIndex = 505
        Me.Label29.Text = "Rotation Sense:"
        '
        'TB_file
        '
        Me.TB_file.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_file.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_file.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_file.ForeColor = System.Drawing.Color.Beige
        Me.TB_file.Location = New System.Drawing.Point(511, 53)
        Me.TB_file.Multiline = True
        Me.TB_file.Name = "TB_file"
        Me.TB_file.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.TB_file.Size = New System.Drawing.Size(714, 19)
        Me.TB_file.TabIndex = 504
        Me.TB_file.Text = "-"
        Me.TB_file.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Chart_Forces
        '
        Me.Chart_Forces.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Chart_Forces.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Chart_Forces.BorderlineColor = System.Drawing.Color.Transparent
        ChartArea1.AxisX.IsLabelAutoFit = False
        ChartArea1.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX.LabelStyle.ForeColor = System.Drawing.Color.DodgerBlue
        ChartArea1.AxisX.LineColor = System.Drawing.Color.White
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea1.AxisX.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea1.AxisX.Minimum = 0R
        ChartArea1.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.IsLabelAutoFit = False
        ChartArea1.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        ChartArea1.AxisY.LabelStyle.ForeColor = System.Drawing.Color.DodgerBlue
        ChartArea1.AxisY.LineColor = System.Drawing.Color.White
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea1.AxisY.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea1.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.TitleForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY2.TitleForeColor = System.Drawing.Color.OrangeRed
        ChartArea1.BackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        ChartArea1.BorderColor = System.Drawing.Color.White
        ChartArea1.Name = "ChartArea1"
        ChartArea1.ShadowColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Chart_Forces.ChartAreas.Add(ChartArea1)
        Me.Chart_Forces.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Chart_Forces.Location = New System.Drawing.Point(305, 87)
        Me.Chart_Forces.Name = "Chart_Forces"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series1.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Series1.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Series1.MarkerSize = 1
        Series1.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Diamond
        Series1.Name = "Series1"
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series2.MarkerBorderColor = System.Drawing.Color.Red
        Series2.MarkerColor = System.Drawing.Color.Red
        Series2.MarkerSize = 1
        Series2.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series2.Name = "Series2"
        Series3.ChartArea = "ChartArea1"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series3.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Series3.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Series3.MarkerSize = 1
        Series3.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series3.Name = "Series3"
        Series4.ChartArea = "ChartArea1"
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series4.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(0, Byte), Integer))
        Series4.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(0, Byte), Integer))
        Series4.MarkerSize = 1
        Series4.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series4.Name = "Series4"
        Series5.ChartArea = "ChartArea1"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series5.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(96, Byte), Integer))
        Series5.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(159, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(96, Byte), Integer))
        Series5.MarkerSize = 1
        Series5.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series5.Name = "Series5"
        Series6.ChartArea = "ChartArea1"
        Series6.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series6.Color = System.Drawing.Color.DeepPink
        Series6.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Series6.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(32, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(223, Byte), Integer))
        Series6.MarkerSize = 1
        Series6.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series6.Name = "Series6"
        Series7.ChartArea = "ChartArea1"
        Series7.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series7.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(255, Byte), Integer))
        Series7.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(175, Byte), Integer), CType(CType(255, Byte), Integer))
        Series7.MarkerSize = 1
        Series7.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series7.Name = "Series7"
        Series8.ChartArea = "ChartArea1"
        Series8.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series8.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(255, Byte), Integer))
        Series8.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(255, Byte), Integer))
        Series8.MarkerSize = 1
        Series8.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series8.Name = "Series8"
        Series9.ChartArea = "ChartArea1"
        Series9.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series9.MarkerBorderColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(191, Byte), Integer))
        Series9.MarkerColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(191, Byte), Integer))
        Series9.MarkerSize = 1
        Series9.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series9.Name = "Series9"
        Series10.ChartArea = "ChartArea1"
        Series10.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series10.MarkerBorderColor = System.Drawing.Color.Bisque
        Series10.MarkerColor = System.Drawing.Color.Bisque
        Series10.MarkerSize = 4
        Series10.Name = "Series10"
        Me.Chart_Forces.Series.Add(Series1)
        Me.Chart_Forces.Series.Add(Series2)
        Me.Chart_Forces.Series.Add(Series3)
        Me.Chart_Forces.Series.Add(Series4)
        Me.Chart_Forces.Series.Add(Series5)
        Me.Chart_Forces.Series.Add(Series6)
        Me.Chart_Forces.Series.Add(Series7)
        Me.Chart_Forces.Series.Add(Series8)
        Me.Chart_Forces.Series.Add(Series9)
        Me.Chart_Forces.Series.Add(Series10)
        Me.Chart_Forces.Size = New System.Drawing.Size(940, 410)
        Me.Chart_Forces.TabIndex = 491
        Me.Chart_Forces.Text = "Chart7"
        Title1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title1.ForeColor = System.Drawing.Color.Bisque
        Title1.Name = "Title1"
        Me.Chart_Forces.Titles.Add(Title1)
        '
        'Q_speedbottom_Acq
        '
        Me.Q_speedbottom_Acq.BackgroundImage = CType(resources.GetObject("Q_speedbottom_Acq.BackgroundImage"), System.Drawing.Image)
        Me.Q_speedbottom_Acq.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Q_speedbottom_Acq.Location = New System.Drawing.Point(282, 117)
        Me.Q_speedbottom_Acq.Name = "Q_speedbottom_Acq"
        Me.Q_speedbottom_Acq.Size = New System.Drawing.Size(17, 17)
        Me.Q_speedbottom_Acq.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Q_speedbottom_Acq.TabIndex = 499
        Me.Q_speedbottom_Acq.TabStop = False
        '
        'Q_speedUp_Acq
        '
        Me.Q_speedUp_Acq.BackgroundImage = CType(resources.GetObject("Q_speedUp_Acq.BackgroundImage"), System.Drawing.Image)
        Me.Q_speedUp_Acq.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Q_speedUp_Acq.Location = New System.Drawing.Point(282, 88)
        Me.Q_speedUp_Acq.Name = "Q_speedUp_Acq"
        Me.Q_speedUp_Acq.Size = New System.Drawing.Size(17, 17)
        Me.Q_speedUp_Acq.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Q_speedUp_Acq.TabIndex = 498
        Me.Q_speedUp_Acq.TabStop = False
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label26.Location = New System.Drawing.Point(34, 117)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(143, 15)
        Me.Label26.TabIndex = 497
        Me.Label26.Text = "Lower Roll Speed (rpm):"
        '
        'PB_SpeedLower_Acq
        '
        Me.PB_SpeedLower_Acq.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_SpeedLower_Acq.Location = New System.Drawing.Point(9, 114)
        Me.PB_SpeedLower_Acq.Name = "PB_SpeedLower_Acq"
        Me.PB_SpeedLower_Acq.Size = New System.Drawing.Size(20, 20)
        Me.PB_SpeedLower_Acq.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_SpeedLower_Acq.TabIndex = 496
        Me.PB_SpeedLower_Acq.TabStop = False
        '
        'PB_test_name
        '
        Me.PB_test_name.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_test_name.Location = New System.Drawing.Point(9, 50)
        Me.PB_test_name.Name = "PB_test_name"
        Me.PB_test_name.Size = New System.Drawing.Size(20, 20)
        Me.PB_test_name.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_test_name.TabIndex = 495
        Me.PB_test_name.TabStop = False
        '
        'PB_SpeedUpper_Acq
        '
        Me.PB_SpeedUpper_Acq.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PB_SpeedUpper_Acq.Location = New System.Drawing.Point(9, 85)
        Me.PB_SpeedUpper_Acq.Name = "PB_SpeedUpper_Acq"
        Me.PB_SpeedUpper_Acq.Size = New System.Drawing.Size(20, 20)
        Me.PB_SpeedUpper_Acq.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_SpeedUpper_Acq.TabIndex = 495
        Me.PB_SpeedUpper_Acq.TabStop = False
        '
        'TB_Speed_Lower_Acq
        '
        Me.TB_Speed_Lower_Acq.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Speed_Lower_Acq.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_Speed_Lower_Acq.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Speed_Lower_Acq.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Speed_Lower_Acq.Location = New System.Drawing.Point(183, 116)
        Me.TB_Speed_Lower_Acq.Name = "TB_Speed_Lower_Acq"
        Me.TB_Speed_Lower_Acq.Size = New System.Drawing.Size(95, 19)
        Me.TB_Speed_Lower_Acq.TabIndex = 493
        Me.TB_Speed_Lower_Acq.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label28.Location = New System.Drawing.Point(34, 53)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(67, 15)
        Me.Label28.TabIndex = 494
        Me.Label28.Text = "Test name:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label27.Location = New System.Drawing.Point(34, 88)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(143, 15)
        Me.Label27.TabIndex = 494
        Me.Label27.Text = "Upper Roll Speed (rpm):"
        '
        'TB_testname
        '
        Me.TB_testname.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_testname.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_testname.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_testname.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_testname.Location = New System.Drawing.Point(107, 51)
        Me.TB_testname.Name = "TB_testname"
        Me.TB_testname.Size = New System.Drawing.Size(192, 19)
        Me.TB_testname.TabIndex = 492
        Me.TB_testname.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Speed_Upper_Acq
        '
        Me.TB_Speed_Upper_Acq.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Speed_Upper_Acq.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_Speed_Upper_Acq.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Speed_Upper_Acq.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Speed_Upper_Acq.Location = New System.Drawing.Point(183, 87)
        Me.TB_Speed_Upper_Acq.Name = "TB_Speed_Upper_Acq"
        Me.TB_Speed_Upper_Acq.Size = New System.Drawing.Size(95, 19)
        Me.TB_Speed_Upper_Acq.TabIndex = 492
        Me.TB_Speed_Upper_Acq.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_areas
        '
        Me.Label_areas.BackColor = System.Drawing.Color.DodgerBlue
        Me.Label_areas.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_areas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_areas.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_areas.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label_areas.Location = New System.Drawing.Point(0, 0)
        Me.Label_areas.Name = "Label_areas"
        Me.Label_areas.Size = New System.Drawing.Size(1250, 38)
        Me.Label_areas.TabIndex = 42
        Me.Label_areas.Text = "Acquisition"
        Me.Label_areas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_browse
        '
        Me.btn_browse.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_browse.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_browse.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_browse.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_browse.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_browse.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_browse.Location = New System.Drawing.Point(305, 44)
        Me.btn_browse.Name = "btn_browse"
        Me.btn_browse.Size = New System.Drawing.Size(200, 33)
        Me.btn_browse.TabIndex = 436
        Me.btn_browse.Text = "Browse output directory"
        Me.btn_browse.UseVisualStyleBackColor = False
        '
        'btn_start_rolling
        '
        Me.btn_start_rolling.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_start_rolling.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_start_rolling.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_start_rolling.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_start_rolling.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_start_rolling.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_start_rolling.Location = New System.Drawing.Point(9, 183)
        Me.btn_start_rolling.Name = "btn_start_rolling"
        Me.btn_start_rolling.Size = New System.Drawing.Size(290, 103)
        Me.btn_start_rolling.TabIndex = 436
        Me.btn_start_rolling.Text = "Start Rolling"
        Me.btn_start_rolling.UseVisualStyleBackColor = False
        '
        'LoopTimer
        '
        Me.LoopTimer.Interval = 80
        '
        'AcqTimer
        '
        Me.AcqTimer.Interval = 1000
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.DOI_logo
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(1239, 10)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(20, 20)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 509
        Me.PictureBox1.TabStop = False
        '
        'Rolling
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1267, 749)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel7)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Rolling"
        Me.Text = "- Rolling"
        Me.Panel7.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.Panel_operations.ResumeLayout(False)
        Me.Panel_operations.PerformLayout()
        CType(Me.NUD_entrypos, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_nbincrem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        CType(Me.Chart4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel45.ResumeLayout(False)
        Me.Panel45.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        CType(Me.Q_exponent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Q_Yield, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Q_friction, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Q_largeur, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Q_longueur, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Q_reduction, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Q_Exit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Q_Entry, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Roll_Radius, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Q_Rolldiam, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_exponent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Sigma0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_frot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_LargeTole, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_LongTole, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_reduction, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Exit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_Entry, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Q_speedratio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Q_speedbottom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Q_speedUp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_speedratio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_SpeedLower, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_SpeedUpper, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_areas.ResumeLayout(False)
        Me.Panel_areas.PerformLayout()
        CType(Me.Chart_Forces, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Q_speedbottom_Acq, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Q_speedUp_Acq, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_SpeedLower_Acq, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_test_name, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_SpeedUpper_Acq, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
