Partial Class Components_XIPF
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée
    'à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Components_XIPF))
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.CB_SampleSymIdeal = New System.Windows.Forms.ComboBox()
        Me.lbl_compo_sample_sym = New System.Windows.Forms.Label()
        Me.NUD_Spread = New System.Windows.Forms.NumericUpDown()
        Me.RB_single = New System.Windows.Forms.RadioButton()
        Me.RB_list = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NUDPhase = New System.Windows.Forms.NumericUpDown()
        Me.RotationAngle = New System.Windows.Forms.TextBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.TBRotAx1 = New System.Windows.Forms.TextBox()
        Me.RB_Miller = New System.Windows.Forms.RadioButton()
        Me.TBRotAx3 = New System.Windows.Forms.TextBox()
        Me.RB_Euler = New System.Windows.Forms.RadioButton()
        Me.TBRotAx2 = New System.Windows.Forms.TextBox()
        Me.CB_Ideal = New System.Windows.Forms.ComboBox()
        Me.CB_Components = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TB_P2max = New System.Windows.Forms.TextBox()
        Me.TB_P0max = New System.Windows.Forms.TextBox()
        Me.TB_P2 = New System.Windows.Forms.TextBox()
        Me.TB_P0 = New System.Windows.Forms.TextBox()
        Me.TB_Mw = New System.Windows.Forms.TextBox()
        Me.TB_Mv = New System.Windows.Forms.TextBox()
        Me.TB_Ml = New System.Windows.Forms.TextBox()
        Me.TB_Mk = New System.Windows.Forms.TextBox()
        Me.TB_NAME = New System.Windows.Forms.TextBox()
        Me.CB_Symbol = New System.Windows.Forms.ComboBox()
        Me.TB_P1max = New System.Windows.Forms.TextBox()
        Me.TB_P1 = New System.Windows.Forms.TextBox()
        Me.TB_Mu = New System.Windows.Forms.TextBox()
        Me.TB_Mh = New System.Windows.Forms.TextBox()
        Me.Btn_color = New System.Windows.Forms.Button()
        Me.NUD_rot_ECAE = New System.Windows.Forms.NumericUpDown()
        Me.lbl_ECAE_rot = New System.Windows.Forms.Label()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToClipboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddToReportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileDialog_components_xray = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog_components_xray = New System.Windows.Forms.SaveFileDialog()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CB_nearest = New System.Windows.Forms.CheckBox()
        Me.Panel_miller = New System.Windows.Forms.Panel()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.panel_euler = New System.Windows.Forms.Panel()
        Me.Panel_euler_fibre = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Panel_miller_fibre = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TB_SA_X = New System.Windows.Forms.TextBox()
        Me.TB_SA_Y = New System.Windows.Forms.TextBox()
        Me.TB_SA_Z = New System.Windows.Forms.TextBox()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.RB_perpendicular = New System.Windows.Forms.RadioButton()
        Me.RB_parallele = New System.Windows.Forms.RadioButton()
        Me.TB_hu_fibre = New System.Windows.Forms.TextBox()
        Me.lbl_hexa_conv = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Lbl_miller_fibre_indices = New System.Windows.Forms.Label()
        Me.TB_kv_fibre = New System.Windows.Forms.TextBox()
        Me.TB_lw_fibre = New System.Windows.Forms.TextBox()
        Me.RB_mil_fibre_direction = New System.Windows.Forms.RadioButton()
        Me.RB_mil_fibre_plane = New System.Windows.Forms.RadioButton()
        Me.CB_fibre = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.btn_Mode_ODF = New System.Windows.Forms.Button()
        Me.btn_Mode_EBSD = New System.Windows.Forms.Button()
        Me.CB_partition_files = New System.Windows.Forms.CheckBox()
        Me.Panel_EBSD = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.ComboBoxColoringBGideal = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CB_colorbartype = New System.Windows.Forms.ComboBox()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.TB_ref = New System.Windows.Forms.TextBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.Label137 = New System.Windows.Forms.Label()
        Me.Labelmod = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Btn_Compcolor = New System.Windows.Forms.Button()
        Me.btn_save = New System.Windows.Forms.Button()
        Me.Btn_Modify = New System.Windows.Forms.Button()
        Me.btn_EXE = New System.Windows.Forms.Button()
        Me.Btn_Rot = New System.Windows.Forms.Button()
        Me.btn_remove = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btn_Add = New System.Windows.Forms.Button()
        Me.btn_actu_res = New System.Windows.Forms.Button()
        Me.Label176 = New System.Windows.Forms.Label()
        Me.Panel_Export = New System.Windows.Forms.Panel()
        Me.lbl_fibre_beta = New System.Windows.Forms.Label()
        CType(Me.NUD_Spread, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDPhase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_rot_ECAE, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel_miller.SuspendLayout()
        Me.panel_euler.SuspendLayout()
        Me.Panel_euler_fibre.SuspendLayout()
        Me.Panel_miller_fibre.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel_EBSD.SuspendLayout()
        Me.Panel_Export.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(1223, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 733)
        Me.Panel4.TabIndex = 392
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 733)
        Me.Panel5.TabIndex = 393
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(1, 732)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1222, 1)
        Me.Panel3.TabIndex = 395
        '
        'CB_SampleSymIdeal
        '
        Me.CB_SampleSymIdeal.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_SampleSymIdeal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_SampleSymIdeal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_SampleSymIdeal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_SampleSymIdeal.FormattingEnabled = True
        Me.CB_SampleSymIdeal.Items.AddRange(New Object() {"Triclinic", "Monoclinic / X", "Monoclinic / Y", "Monoclinic / Z", "Orthorhombic"})
        Me.CB_SampleSymIdeal.Location = New System.Drawing.Point(269, 218)
        Me.CB_SampleSymIdeal.Name = "CB_SampleSymIdeal"
        Me.CB_SampleSymIdeal.Size = New System.Drawing.Size(122, 21)
        Me.CB_SampleSymIdeal.TabIndex = 253
        '
        'lbl_compo_sample_sym
        '
        Me.lbl_compo_sample_sym.AutoSize = True
        Me.lbl_compo_sample_sym.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.lbl_compo_sample_sym.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_compo_sample_sym.Location = New System.Drawing.Point(131, 220)
        Me.lbl_compo_sample_sym.Name = "lbl_compo_sample_sym"
        Me.lbl_compo_sample_sym.Size = New System.Drawing.Size(136, 15)
        Me.lbl_compo_sample_sym.TabIndex = 252
        Me.lbl_compo_sample_sym.Text = "Component Symmetry:"
        '
        'NUD_Spread
        '
        Me.NUD_Spread.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Spread.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Spread.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Spread.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Spread.Location = New System.Drawing.Point(66, 215)
        Me.NUD_Spread.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_Spread.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Spread.Name = "NUD_Spread"
        Me.NUD_Spread.Size = New System.Drawing.Size(41, 20)
        Me.NUD_Spread.TabIndex = 250
        Me.NUD_Spread.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Spread.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'RB_single
        '
        Me.RB_single.AutoSize = True
        Me.RB_single.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_single.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_single.Location = New System.Drawing.Point(106, 54)
        Me.RB_single.Name = "RB_single"
        Me.RB_single.Size = New System.Drawing.Size(68, 19)
        Me.RB_single.TabIndex = 248
        Me.RB_single.Text = "Defined"
        Me.RB_single.UseVisualStyleBackColor = True
        '
        'RB_list
        '
        Me.RB_list.AutoSize = True
        Me.RB_list.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_list.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_list.Location = New System.Drawing.Point(106, 26)
        Me.RB_list.Name = "RB_list"
        Me.RB_list.Size = New System.Drawing.Size(79, 19)
        Me.RB_list.TabIndex = 247
        Me.RB_list.Text = "From List:"
        Me.RB_list.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(6, 217)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(57, 15)
        Me.Label6.TabIndex = 245
        Me.Label6.Text = "Disor. (°):"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label50.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label50.Location = New System.Drawing.Point(20, 248)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(109, 15)
        Me.Label50.TabIndex = 245
        Me.Label50.Text = "Rotation Angle (°):"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(18, 117)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 15)
        Me.Label2.TabIndex = 238
        Me.Label2.Text = "Phase:"
        '
        'NUDPhase
        '
        Me.NUDPhase.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUDPhase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUDPhase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUDPhase.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUDPhase.Location = New System.Drawing.Point(66, 115)
        Me.NUDPhase.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDPhase.Name = "NUDPhase"
        Me.NUDPhase.Size = New System.Drawing.Size(41, 20)
        Me.NUDPhase.TabIndex = 239
        Me.NUDPhase.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDPhase.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'RotationAngle
        '
        Me.RotationAngle.BackColor = System.Drawing.Color.DodgerBlue
        Me.RotationAngle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RotationAngle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.RotationAngle.Location = New System.Drawing.Point(129, 247)
        Me.RotationAngle.Name = "RotationAngle"
        Me.RotationAngle.Size = New System.Drawing.Size(34, 20)
        Me.RotationAngle.TabIndex = 244
        Me.RotationAngle.Text = "0"
        Me.RotationAngle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label51.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label51.Location = New System.Drawing.Point(177, 249)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(128, 15)
        Me.Label51.TabIndex = 243
        Me.Label51.Text = "Sample Rotation Axis:"
        '
        'TBRotAx1
        '
        Me.TBRotAx1.BackColor = System.Drawing.Color.DodgerBlue
        Me.TBRotAx1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBRotAx1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TBRotAx1.Location = New System.Drawing.Point(307, 248)
        Me.TBRotAx1.Name = "TBRotAx1"
        Me.TBRotAx1.Size = New System.Drawing.Size(24, 20)
        Me.TBRotAx1.TabIndex = 242
        Me.TBRotAx1.Text = "0"
        Me.TBRotAx1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RB_Miller
        '
        Me.RB_Miller.AutoSize = True
        Me.RB_Miller.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_Miller.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Miller.Location = New System.Drawing.Point(11, 54)
        Me.RB_Miller.Name = "RB_Miller"
        Me.RB_Miller.Size = New System.Drawing.Size(89, 19)
        Me.RB_Miller.TabIndex = 235
        Me.RB_Miller.Text = "From Miller"
        Me.RB_Miller.UseVisualStyleBackColor = True
        '
        'TBRotAx3
        '
        Me.TBRotAx3.BackColor = System.Drawing.Color.DodgerBlue
        Me.TBRotAx3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBRotAx3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TBRotAx3.Location = New System.Drawing.Point(367, 248)
        Me.TBRotAx3.Name = "TBRotAx3"
        Me.TBRotAx3.Size = New System.Drawing.Size(24, 20)
        Me.TBRotAx3.TabIndex = 240
        Me.TBRotAx3.Text = "1"
        Me.TBRotAx3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RB_Euler
        '
        Me.RB_Euler.AutoSize = True
        Me.RB_Euler.Checked = True
        Me.RB_Euler.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_Euler.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Euler.Location = New System.Drawing.Point(11, 27)
        Me.RB_Euler.Name = "RB_Euler"
        Me.RB_Euler.Size = New System.Drawing.Size(86, 19)
        Me.RB_Euler.TabIndex = 235
        Me.RB_Euler.TabStop = True
        Me.RB_Euler.Text = "From Euler"
        Me.RB_Euler.UseVisualStyleBackColor = True
        '
        'TBRotAx2
        '
        Me.TBRotAx2.BackColor = System.Drawing.Color.DodgerBlue
        Me.TBRotAx2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBRotAx2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TBRotAx2.Location = New System.Drawing.Point(337, 248)
        Me.TBRotAx2.Name = "TBRotAx2"
        Me.TBRotAx2.Size = New System.Drawing.Size(24, 20)
        Me.TBRotAx2.TabIndex = 241
        Me.TBRotAx2.Text = "0"
        Me.TBRotAx2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CB_Ideal
        '
        Me.CB_Ideal.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_Ideal.Enabled = False
        Me.CB_Ideal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_Ideal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Ideal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_Ideal.FormattingEnabled = True
        Me.CB_Ideal.Items.AddRange(New Object() {"Alpha-fibre", "Beta-fibre", "Gamma-fibre", "Lambda-fibre", "Epsilon-fibre", "B-fibre", "P-fibre", "Y1-fibre", "Y2-fibre", "C1-fibre", "C2-fibre", "A1*", "A2*", "Abar", "A*", "C", "Bbar", "B", "D1", "D2", "E1", "E2", "F", "J1", "J2", "T", "Cube", "Goss", "Brass", "Copper", "S1", "S2", "S3", "Dillamore", "Alpha1", "Alpha2", "Alpha3", "Gamma1", "Gamma2", "Zeta", "RH1", "RH2", "S", "RotCube", "E", "R", "P", "Q", "Goss/Brass", "CopperTwin", "BR", "Goss/Brass_Twin", "RotGoss", "K", "M"})
        Me.CB_Ideal.Location = New System.Drawing.Point(188, 54)
        Me.CB_Ideal.Name = "CB_Ideal"
        Me.CB_Ideal.Size = New System.Drawing.Size(132, 21)
        Me.CB_Ideal.TabIndex = 230
        '
        'CB_Components
        '
        Me.CB_Components.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_Components.Enabled = False
        Me.CB_Components.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_Components.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Components.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_Components.FormattingEnabled = True
        Me.CB_Components.Items.AddRange(New Object() {"Sheared fcc", "Sheared bcc", "Sheared hcp", "Rolled fcc I", "Rolled fcc II", "Rolled bcc", "Rolled hcp", "ECAE fcc", "ECAE bcc", "ECAE hcp", "-- others lists ---", "Rolled/Asym.Roll fcc", "HEA fcc", "Sheet anisotropy", "User Defined"})
        Me.CB_Components.Location = New System.Drawing.Point(188, 27)
        Me.CB_Components.Name = "CB_Components"
        Me.CB_Components.Size = New System.Drawing.Size(132, 21)
        Me.CB_Components.TabIndex = 230
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(19, 142)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 15)
        Me.Label5.TabIndex = 229
        Me.Label5.Text = "Name:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(24, 193)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(39, 15)
        Me.Label4.TabIndex = 140
        Me.Label4.Text = "Color:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(12, 168)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 15)
        Me.Label1.TabIndex = 139
        Me.Label1.Text = "Symbol:"
        '
        'TB_P2max
        '
        Me.TB_P2max.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_P2max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_P2max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_P2max.Location = New System.Drawing.Point(159, 5)
        Me.TB_P2max.Name = "TB_P2max"
        Me.TB_P2max.Size = New System.Drawing.Size(50, 20)
        Me.TB_P2max.TabIndex = 138
        Me.TB_P2max.Text = "0"
        Me.TB_P2max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_P0max
        '
        Me.TB_P0max.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_P0max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_P0max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_P0max.Location = New System.Drawing.Point(103, 5)
        Me.TB_P0max.Name = "TB_P0max"
        Me.TB_P0max.Size = New System.Drawing.Size(50, 20)
        Me.TB_P0max.TabIndex = 137
        Me.TB_P0max.Text = "0"
        Me.TB_P0max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_P2
        '
        Me.TB_P2.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_P2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_P2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_P2.Location = New System.Drawing.Point(164, 25)
        Me.TB_P2.Name = "TB_P2"
        Me.TB_P2.Size = New System.Drawing.Size(50, 20)
        Me.TB_P2.TabIndex = 138
        Me.TB_P2.Text = "0"
        Me.TB_P2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_P0
        '
        Me.TB_P0.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_P0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_P0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_P0.Location = New System.Drawing.Point(108, 25)
        Me.TB_P0.Name = "TB_P0"
        Me.TB_P0.Size = New System.Drawing.Size(50, 20)
        Me.TB_P0.TabIndex = 137
        Me.TB_P0.Text = "0"
        Me.TB_P0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Mw
        '
        Me.TB_Mw.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Mw.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Mw.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Mw.Location = New System.Drawing.Point(164, 50)
        Me.TB_Mw.Name = "TB_Mw"
        Me.TB_Mw.Size = New System.Drawing.Size(50, 20)
        Me.TB_Mw.TabIndex = 138
        Me.TB_Mw.Text = "1"
        Me.TB_Mw.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Mv
        '
        Me.TB_Mv.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Mv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Mv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Mv.Location = New System.Drawing.Point(108, 50)
        Me.TB_Mv.Name = "TB_Mv"
        Me.TB_Mv.Size = New System.Drawing.Size(50, 20)
        Me.TB_Mv.TabIndex = 137
        Me.TB_Mv.Text = "1"
        Me.TB_Mv.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Ml
        '
        Me.TB_Ml.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Ml.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Ml.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Ml.Location = New System.Drawing.Point(164, 23)
        Me.TB_Ml.Name = "TB_Ml"
        Me.TB_Ml.Size = New System.Drawing.Size(50, 20)
        Me.TB_Ml.TabIndex = 138
        Me.TB_Ml.Text = "0"
        Me.TB_Ml.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Mk
        '
        Me.TB_Mk.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Mk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Mk.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Mk.Location = New System.Drawing.Point(108, 23)
        Me.TB_Mk.Name = "TB_Mk"
        Me.TB_Mk.Size = New System.Drawing.Size(50, 20)
        Me.TB_Mk.TabIndex = 137
        Me.TB_Mk.Text = "0"
        Me.TB_Mk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_NAME
        '
        Me.TB_NAME.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_NAME.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_NAME.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_NAME.Location = New System.Drawing.Point(66, 141)
        Me.TB_NAME.Name = "TB_NAME"
        Me.TB_NAME.Size = New System.Drawing.Size(41, 20)
        Me.TB_NAME.TabIndex = 136
        Me.TB_NAME.Text = "ID"
        Me.TB_NAME.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CB_Symbol
        '
        Me.CB_Symbol.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_Symbol.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_Symbol.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Symbol.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_Symbol.FormattingEnabled = True
        Me.CB_Symbol.Location = New System.Drawing.Point(66, 167)
        Me.CB_Symbol.Name = "CB_Symbol"
        Me.CB_Symbol.Size = New System.Drawing.Size(41, 21)
        Me.CB_Symbol.TabIndex = 104
        '
        'TB_P1max
        '
        Me.TB_P1max.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_P1max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_P1max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_P1max.Location = New System.Drawing.Point(47, 5)
        Me.TB_P1max.Name = "TB_P1max"
        Me.TB_P1max.Size = New System.Drawing.Size(50, 20)
        Me.TB_P1max.TabIndex = 90
        Me.TB_P1max.Text = "0"
        Me.TB_P1max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_P1
        '
        Me.TB_P1.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_P1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_P1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_P1.Location = New System.Drawing.Point(52, 25)
        Me.TB_P1.Name = "TB_P1"
        Me.TB_P1.Size = New System.Drawing.Size(50, 20)
        Me.TB_P1.TabIndex = 90
        Me.TB_P1.Text = "0"
        Me.TB_P1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Mu
        '
        Me.TB_Mu.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Mu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Mu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Mu.Location = New System.Drawing.Point(52, 50)
        Me.TB_Mu.Name = "TB_Mu"
        Me.TB_Mu.Size = New System.Drawing.Size(50, 20)
        Me.TB_Mu.TabIndex = 90
        Me.TB_Mu.Text = "1"
        Me.TB_Mu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Mh
        '
        Me.TB_Mh.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Mh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Mh.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Mh.Location = New System.Drawing.Point(52, 23)
        Me.TB_Mh.Name = "TB_Mh"
        Me.TB_Mh.Size = New System.Drawing.Size(50, 20)
        Me.TB_Mh.TabIndex = 90
        Me.TB_Mh.Text = "1"
        Me.TB_Mh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Btn_color
        '
        Me.Btn_color.BackColor = System.Drawing.Color.Honeydew
        Me.Btn_color.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Btn_color.FlatAppearance.BorderSize = 0
        Me.Btn_color.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_color.Location = New System.Drawing.Point(66, 195)
        Me.Btn_color.Name = "Btn_color"
        Me.Btn_color.Size = New System.Drawing.Size(41, 13)
        Me.Btn_color.TabIndex = 119
        Me.Btn_color.UseVisualStyleBackColor = False
        '
        'NUD_rot_ECAE
        '
        Me.NUD_rot_ECAE.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_rot_ECAE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_rot_ECAE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_rot_ECAE.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_rot_ECAE.Location = New System.Drawing.Point(336, 53)
        Me.NUD_rot_ECAE.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_rot_ECAE.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NUD_rot_ECAE.Name = "NUD_rot_ECAE"
        Me.NUD_rot_ECAE.Size = New System.Drawing.Size(56, 20)
        Me.NUD_rot_ECAE.TabIndex = 260
        Me.NUD_rot_ECAE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_rot_ECAE.Value = New Decimal(New Integer() {45, 0, 0, 0})
        Me.NUD_rot_ECAE.Visible = False
        '
        'lbl_ECAE_rot
        '
        Me.lbl_ECAE_rot.AutoSize = True
        Me.lbl_ECAE_rot.BackColor = System.Drawing.Color.Transparent
        Me.lbl_ECAE_rot.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ECAE_rot.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_ECAE_rot.Location = New System.Drawing.Point(333, 29)
        Me.lbl_ECAE_rot.Name = "lbl_ECAE_rot"
        Me.lbl_ECAE_rot.Size = New System.Drawing.Size(78, 15)
        Me.lbl_ECAE_rot.TabIndex = 259
        Me.lbl_ECAE_rot.Text = "ECAE Rot (°):"
        Me.lbl_ECAE_rot.Visible = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.GhostWhite
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.EnableHeadersVisualStyles = False
        Me.DataGridView1.GridColor = System.Drawing.Color.White
        Me.DataGridView1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.DataGridView1.Location = New System.Drawing.Point(435, 631)
        Me.DataGridView1.Name = "DataGridView1"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView1.Size = New System.Drawing.Size(777, 92)
        Me.DataGridView1.TabIndex = 404
        '
        'Chart1
        '
        Me.Chart1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        ChartArea2.AxisX.IsLabelAutoFit = False
        ChartArea2.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisX.LabelStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea2.AxisX.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea2.AxisX.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea2.AxisX.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea2.AxisX.MajorTickMark.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea2.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisX.TitleForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea2.AxisX2.LineColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(202, Byte), Integer))
        ChartArea2.AxisY.IsLabelAutoFit = False
        ChartArea2.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisY.LabelStyle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea2.AxisY.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea2.AxisY.MajorGrid.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea2.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea2.AxisY.MajorTickMark.LineColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea2.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold)
        ChartArea2.AxisY.TitleForeColor = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(239, Byte), Integer))
        ChartArea2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        ChartArea2.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea2)
        Me.Chart1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Chart1.Location = New System.Drawing.Point(439, 5)
        Me.Chart1.Name = "Chart1"
        Series2.ChartArea = "ChartArea1"
        Series2.Name = "Series1"
        Me.Chart1.Series.Add(Series2)
        Me.Chart1.Size = New System.Drawing.Size(779, 609)
        Me.Chart1.TabIndex = 403
        Me.Chart1.Text = "Chart1"
        Me.Chart1.Visible = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.CopyToClipboardToolStripMenuItem, Me.AddToReportToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(184, 70)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(183, 22)
        Me.ToolStripMenuItem1.Text = "Save Graph as Image"
        '
        'CopyToClipboardToolStripMenuItem
        '
        Me.CopyToClipboardToolStripMenuItem.Name = "CopyToClipboardToolStripMenuItem"
        Me.CopyToClipboardToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.CopyToClipboardToolStripMenuItem.Text = "Copy to clipboard"
        '
        'AddToReportToolStripMenuItem
        '
        Me.AddToReportToolStripMenuItem.Name = "AddToReportToolStripMenuItem"
        Me.AddToReportToolStripMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.AddToReportToolStripMenuItem.Text = "Add to Report"
        '
        'OpenFileDialog_components_xray
        '
        Me.OpenFileDialog_components_xray.FileName = "OpenFileDialog1"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel1.Controls.Add(Me.CB_nearest)
        Me.Panel1.Controls.Add(Me.Panel_miller)
        Me.Panel1.Controls.Add(Me.panel_euler)
        Me.Panel1.Controls.Add(Me.Panel_miller_fibre)
        Me.Panel1.Controls.Add(Me.CB_SampleSymIdeal)
        Me.Panel1.Controls.Add(Me.CB_fibre)
        Me.Panel1.Controls.Add(Me.lbl_compo_sample_sym)
        Me.Panel1.Controls.Add(Me.NUD_rot_ECAE)
        Me.Panel1.Controls.Add(Me.Label16)
        Me.Panel1.Controls.Add(Me.NUD_Spread)
        Me.Panel1.Controls.Add(Me.TB_NAME)
        Me.Panel1.Controls.Add(Me.lbl_ECAE_rot)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.RB_single)
        Me.Panel1.Controls.Add(Me.Btn_color)
        Me.Panel1.Controls.Add(Me.CB_Components)
        Me.Panel1.Controls.Add(Me.Label50)
        Me.Panel1.Controls.Add(Me.CB_Ideal)
        Me.Panel1.Controls.Add(Me.RB_Euler)
        Me.Panel1.Controls.Add(Me.RB_Miller)
        Me.Panel1.Controls.Add(Me.RB_list)
        Me.Panel1.Controls.Add(Me.RotationAngle)
        Me.Panel1.Controls.Add(Me.CB_Symbol)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label51)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.NUDPhase)
        Me.Panel1.Controls.Add(Me.TBRotAx2)
        Me.Panel1.Controls.Add(Me.TBRotAx1)
        Me.Panel1.Controls.Add(Me.TBRotAx3)
        Me.Panel1.Location = New System.Drawing.Point(5, 37)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(420, 277)
        Me.Panel1.TabIndex = 405
        '
        'CB_nearest
        '
        Me.CB_nearest.AutoSize = True
        Me.CB_nearest.BackColor = System.Drawing.Color.Transparent
        Me.CB_nearest.Checked = True
        Me.CB_nearest.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_nearest.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_nearest.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_nearest.Location = New System.Drawing.Point(132, 197)
        Me.CB_nearest.Name = "CB_nearest"
        Me.CB_nearest.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_nearest.Size = New System.Drawing.Size(144, 19)
        Me.CB_nearest.TabIndex = 266
        Me.CB_nearest.Text = "Consider the nearest "
        Me.CB_nearest.UseVisualStyleBackColor = False
        '
        'Panel_miller
        '
        Me.Panel_miller.Controls.Add(Me.Label20)
        Me.Panel_miller.Controls.Add(Me.TB_Mu)
        Me.Panel_miller.Controls.Add(Me.TB_Mh)
        Me.Panel_miller.Controls.Add(Me.Label21)
        Me.Panel_miller.Controls.Add(Me.Label22)
        Me.Panel_miller.Controls.Add(Me.Label23)
        Me.Panel_miller.Controls.Add(Me.TB_Ml)
        Me.Panel_miller.Controls.Add(Me.TB_Mk)
        Me.Panel_miller.Controls.Add(Me.TB_Mw)
        Me.Panel_miller.Controls.Add(Me.TB_Mv)
        Me.Panel_miller.Location = New System.Drawing.Point(396, 134)
        Me.Panel_miller.Name = "Panel_miller"
        Me.Panel_miller.Size = New System.Drawing.Size(243, 80)
        Me.Panel_miller.TabIndex = 264
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label20.Location = New System.Drawing.Point(221, 51)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(19, 15)
        Me.Label20.TabIndex = 139
        Me.Label20.Text = "//x"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label21.Location = New System.Drawing.Point(220, 25)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(19, 15)
        Me.Label21.TabIndex = 139
        Me.Label21.Text = "//z"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label22.Location = New System.Drawing.Point(9, 25)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(35, 15)
        Me.Label22.TabIndex = 139
        Me.Label22.Text = "h, k, l"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label23.Location = New System.Drawing.Point(9, 51)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(40, 15)
        Me.Label23.TabIndex = 93
        Me.Label23.Text = "u, v, w"
        '
        'panel_euler
        '
        Me.panel_euler.Controls.Add(Me.Panel_euler_fibre)
        Me.panel_euler.Controls.Add(Me.Label18)
        Me.panel_euler.Controls.Add(Me.Label19)
        Me.panel_euler.Controls.Add(Me.TB_P1)
        Me.panel_euler.Controls.Add(Me.TB_P0)
        Me.panel_euler.Controls.Add(Me.TB_P2)
        Me.panel_euler.Location = New System.Drawing.Point(396, 31)
        Me.panel_euler.Name = "panel_euler"
        Me.panel_euler.Size = New System.Drawing.Size(243, 80)
        Me.panel_euler.TabIndex = 263
        '
        'Panel_euler_fibre
        '
        Me.Panel_euler_fibre.Controls.Add(Me.Label17)
        Me.Panel_euler_fibre.Controls.Add(Me.TB_P1max)
        Me.Panel_euler_fibre.Controls.Add(Me.TB_P2max)
        Me.Panel_euler_fibre.Controls.Add(Me.TB_P0max)
        Me.Panel_euler_fibre.Location = New System.Drawing.Point(5, 46)
        Me.Panel_euler_fibre.Name = "Panel_euler_fibre"
        Me.Panel_euler_fibre.Size = New System.Drawing.Size(221, 34)
        Me.Panel_euler_fibre.TabIndex = 143
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label17.Location = New System.Drawing.Point(11, 5)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(32, 15)
        Me.Label17.TabIndex = 140
        Me.Label17.Text = "End:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label18.Location = New System.Drawing.Point(15, 27)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(35, 15)
        Me.Label18.TabIndex = 140
        Me.Label18.Text = "Start:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Symbol", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label19.Location = New System.Drawing.Point(69, 7)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(130, 15)
        Me.Label19.TabIndex = 93
        Me.Label19.Text = "f1                f                f2"
        '
        'Panel_miller_fibre
        '
        Me.Panel_miller_fibre.Controls.Add(Me.Label9)
        Me.Panel_miller_fibre.Controls.Add(Me.TB_SA_X)
        Me.Panel_miller_fibre.Controls.Add(Me.TB_SA_Y)
        Me.Panel_miller_fibre.Controls.Add(Me.TB_SA_Z)
        Me.Panel_miller_fibre.Controls.Add(Me.Panel7)
        Me.Panel_miller_fibre.Controls.Add(Me.TB_hu_fibre)
        Me.Panel_miller_fibre.Controls.Add(Me.lbl_hexa_conv)
        Me.Panel_miller_fibre.Controls.Add(Me.Label3)
        Me.Panel_miller_fibre.Controls.Add(Me.Lbl_miller_fibre_indices)
        Me.Panel_miller_fibre.Controls.Add(Me.TB_kv_fibre)
        Me.Panel_miller_fibre.Controls.Add(Me.TB_lw_fibre)
        Me.Panel_miller_fibre.Controls.Add(Me.RB_mil_fibre_direction)
        Me.Panel_miller_fibre.Controls.Add(Me.RB_mil_fibre_plane)
        Me.Panel_miller_fibre.Location = New System.Drawing.Point(112, 77)
        Me.Panel_miller_fibre.Name = "Panel_miller_fibre"
        Me.Panel_miller_fibre.Size = New System.Drawing.Size(274, 114)
        Me.Panel_miller_fibre.TabIndex = 262
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label9.Location = New System.Drawing.Point(7, 50)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(144, 15)
        Me.Label9.TabIndex = 248
        Me.Label9.Text = "Parallele to sample axis :"
        '
        'TB_SA_X
        '
        Me.TB_SA_X.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_SA_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_SA_X.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_SA_X.Location = New System.Drawing.Point(88, 71)
        Me.TB_SA_X.Name = "TB_SA_X"
        Me.TB_SA_X.Size = New System.Drawing.Size(50, 20)
        Me.TB_SA_X.TabIndex = 244
        Me.TB_SA_X.Text = "0"
        Me.TB_SA_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_SA_Y
        '
        Me.TB_SA_Y.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_SA_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_SA_Y.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_SA_Y.Location = New System.Drawing.Point(144, 71)
        Me.TB_SA_Y.Name = "TB_SA_Y"
        Me.TB_SA_Y.Size = New System.Drawing.Size(50, 20)
        Me.TB_SA_Y.TabIndex = 246
        Me.TB_SA_Y.Text = "0"
        Me.TB_SA_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_SA_Z
        '
        Me.TB_SA_Z.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_SA_Z.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_SA_Z.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_SA_Z.Location = New System.Drawing.Point(200, 71)
        Me.TB_SA_Z.Name = "TB_SA_Z"
        Me.TB_SA_Z.Size = New System.Drawing.Size(50, 20)
        Me.TB_SA_Z.TabIndex = 247
        Me.TB_SA_Z.Text = "1"
        Me.TB_SA_Z.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.RB_perpendicular)
        Me.Panel7.Controls.Add(Me.RB_parallele)
        Me.Panel7.Location = New System.Drawing.Point(200, 97)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(229, 23)
        Me.Panel7.TabIndex = 243
        Me.Panel7.Visible = False
        '
        'RB_perpendicular
        '
        Me.RB_perpendicular.AutoSize = True
        Me.RB_perpendicular.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_perpendicular.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_perpendicular.Location = New System.Drawing.Point(93, 0)
        Me.RB_perpendicular.Name = "RB_perpendicular"
        Me.RB_perpendicular.Size = New System.Drawing.Size(117, 19)
        Me.RB_perpendicular.TabIndex = 237
        Me.RB_perpendicular.Text = "Perpendicular to"
        Me.RB_perpendicular.UseVisualStyleBackColor = True
        '
        'RB_parallele
        '
        Me.RB_parallele.AutoSize = True
        Me.RB_parallele.Checked = True
        Me.RB_parallele.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_parallele.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_parallele.Location = New System.Drawing.Point(4, 0)
        Me.RB_parallele.Name = "RB_parallele"
        Me.RB_parallele.Size = New System.Drawing.Size(87, 19)
        Me.RB_parallele.TabIndex = 237
        Me.RB_parallele.TabStop = True
        Me.RB_parallele.Text = "Parallele to"
        Me.RB_parallele.UseVisualStyleBackColor = True
        '
        'TB_hu_fibre
        '
        Me.TB_hu_fibre.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_hu_fibre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_hu_fibre.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_hu_fibre.Location = New System.Drawing.Point(88, 26)
        Me.TB_hu_fibre.Name = "TB_hu_fibre"
        Me.TB_hu_fibre.Size = New System.Drawing.Size(50, 20)
        Me.TB_hu_fibre.TabIndex = 238
        Me.TB_hu_fibre.Text = "1"
        Me.TB_hu_fibre.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_hexa_conv
        '
        Me.lbl_hexa_conv.AutoSize = True
        Me.lbl_hexa_conv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_hexa_conv.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_hexa_conv.Location = New System.Drawing.Point(7, 95)
        Me.lbl_hexa_conv.Name = "lbl_hexa_conv"
        Me.lbl_hexa_conv.Size = New System.Drawing.Size(181, 13)
        Me.lbl_hexa_conv.TabIndex = 239
        Me.lbl_hexa_conv.Text = "For hexagonal check the convention"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label3.Location = New System.Drawing.Point(45, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 15)
        Me.Label3.TabIndex = 239
        Me.Label3.Text = "x, y, z"
        '
        'Lbl_miller_fibre_indices
        '
        Me.Lbl_miller_fibre_indices.AutoSize = True
        Me.Lbl_miller_fibre_indices.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_miller_fibre_indices.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_miller_fibre_indices.Location = New System.Drawing.Point(42, 28)
        Me.Lbl_miller_fibre_indices.Name = "Lbl_miller_fibre_indices"
        Me.Lbl_miller_fibre_indices.Size = New System.Drawing.Size(40, 15)
        Me.Lbl_miller_fibre_indices.TabIndex = 239
        Me.Lbl_miller_fibre_indices.Text = "u, v, w"
        '
        'TB_kv_fibre
        '
        Me.TB_kv_fibre.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_kv_fibre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_kv_fibre.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_kv_fibre.Location = New System.Drawing.Point(144, 26)
        Me.TB_kv_fibre.Name = "TB_kv_fibre"
        Me.TB_kv_fibre.Size = New System.Drawing.Size(50, 20)
        Me.TB_kv_fibre.TabIndex = 241
        Me.TB_kv_fibre.Text = "0"
        Me.TB_kv_fibre.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_lw_fibre
        '
        Me.TB_lw_fibre.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_lw_fibre.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_lw_fibre.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_lw_fibre.Location = New System.Drawing.Point(200, 26)
        Me.TB_lw_fibre.Name = "TB_lw_fibre"
        Me.TB_lw_fibre.Size = New System.Drawing.Size(50, 20)
        Me.TB_lw_fibre.TabIndex = 242
        Me.TB_lw_fibre.Text = "0"
        Me.TB_lw_fibre.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RB_mil_fibre_direction
        '
        Me.RB_mil_fibre_direction.AutoSize = True
        Me.RB_mil_fibre_direction.Checked = True
        Me.RB_mil_fibre_direction.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_mil_fibre_direction.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_mil_fibre_direction.Location = New System.Drawing.Point(7, 4)
        Me.RB_mil_fibre_direction.Name = "RB_mil_fibre_direction"
        Me.RB_mil_fibre_direction.Size = New System.Drawing.Size(76, 19)
        Me.RB_mil_fibre_direction.TabIndex = 237
        Me.RB_mil_fibre_direction.TabStop = True
        Me.RB_mil_fibre_direction.Text = "Direction"
        Me.RB_mil_fibre_direction.UseVisualStyleBackColor = True
        '
        'RB_mil_fibre_plane
        '
        Me.RB_mil_fibre_plane.AutoSize = True
        Me.RB_mil_fibre_plane.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_mil_fibre_plane.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_mil_fibre_plane.Location = New System.Drawing.Point(86, 4)
        Me.RB_mil_fibre_plane.Name = "RB_mil_fibre_plane"
        Me.RB_mil_fibre_plane.Size = New System.Drawing.Size(97, 19)
        Me.RB_mil_fibre_plane.TabIndex = 236
        Me.RB_mil_fibre_plane.Text = "Plane normal"
        Me.RB_mil_fibre_plane.UseVisualStyleBackColor = True
        '
        'CB_fibre
        '
        Me.CB_fibre.AutoSize = True
        Me.CB_fibre.BackColor = System.Drawing.Color.Transparent
        Me.CB_fibre.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_fibre.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_fibre.Location = New System.Drawing.Point(11, 82)
        Me.CB_fibre.Name = "CB_fibre"
        Me.CB_fibre.Size = New System.Drawing.Size(54, 19)
        Me.CB_fibre.TabIndex = 261
        Me.CB_fibre.Text = "Fibre"
        Me.CB_fibre.UseVisualStyleBackColor = False
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label16.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label16.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label16.Location = New System.Drawing.Point(0, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(420, 19)
        Me.Label16.TabIndex = 42
        Me.Label16.Text = "Select From"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_Mode_ODF
        '
        Me.btn_Mode_ODF.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Mode_ODF.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_Mode_ODF.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_Mode_ODF.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_Mode_ODF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Mode_ODF.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Mode_ODF.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_Mode_ODF.Location = New System.Drawing.Point(214, 5)
        Me.btn_Mode_ODF.Name = "btn_Mode_ODF"
        Me.btn_Mode_ODF.Size = New System.Drawing.Size(211, 30)
        Me.btn_Mode_ODF.TabIndex = 420
        Me.btn_Mode_ODF.Text = "From ODF"
        Me.btn_Mode_ODF.UseVisualStyleBackColor = False
        '
        'btn_Mode_EBSD
        '
        Me.btn_Mode_EBSD.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Mode_EBSD.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_Mode_EBSD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_Mode_EBSD.FlatAppearance.BorderColor = System.Drawing.Color.GreenYellow
        Me.btn_Mode_EBSD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Mode_EBSD.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Mode_EBSD.ForeColor = System.Drawing.Color.GreenYellow
        Me.btn_Mode_EBSD.Location = New System.Drawing.Point(5, 5)
        Me.btn_Mode_EBSD.Name = "btn_Mode_EBSD"
        Me.btn_Mode_EBSD.Size = New System.Drawing.Size(207, 30)
        Me.btn_Mode_EBSD.TabIndex = 419
        Me.btn_Mode_EBSD.Text = "From Discrete Orientations"
        Me.btn_Mode_EBSD.UseVisualStyleBackColor = False
        '
        'CB_partition_files
        '
        Me.CB_partition_files.AutoSize = True
        Me.CB_partition_files.BackColor = System.Drawing.Color.Transparent
        Me.CB_partition_files.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_partition_files.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_partition_files.Location = New System.Drawing.Point(11, 55)
        Me.CB_partition_files.Name = "CB_partition_files"
        Me.CB_partition_files.Size = New System.Drawing.Size(231, 19)
        Me.CB_partition_files.TabIndex = 265
        Me.CB_partition_files.Text = "Generate an TORVATRO file for each comp."
        Me.CB_partition_files.UseVisualStyleBackColor = False
        '
        'Panel_EBSD
        '
        Me.Panel_EBSD.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_EBSD.Controls.Add(Me.CB_partition_files)
        Me.Panel_EBSD.Controls.Add(Me.Label7)
        Me.Panel_EBSD.Controls.Add(Me.Label34)
        Me.Panel_EBSD.Controls.Add(Me.ComboBoxColoringBGideal)
        Me.Panel_EBSD.Controls.Add(Me.Label8)
        Me.Panel_EBSD.Controls.Add(Me.CB_colorbartype)
        Me.Panel_EBSD.Location = New System.Drawing.Point(5, 651)
        Me.Panel_EBSD.Name = "Panel_EBSD"
        Me.Panel_EBSD.Size = New System.Drawing.Size(420, 80)
        Me.Panel_EBSD.TabIndex = 421
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label7.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label7.Location = New System.Drawing.Point(0, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(420, 19)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Other Options"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label34.Location = New System.Drawing.Point(13, 28)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(80, 15)
        Me.Label34.TabIndex = 254
        Me.Label34.Text = "Bgd coloring:"
        '
        'ComboBoxColoringBGideal
        '
        Me.ComboBoxColoringBGideal.BackColor = System.Drawing.Color.DodgerBlue
        Me.ComboBoxColoringBGideal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBoxColoringBGideal.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBoxColoringBGideal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ComboBoxColoringBGideal.FormattingEnabled = True
        Me.ComboBoxColoringBGideal.Items.AddRange(New Object() {"Band Contrast", "Band Slope", "M. A. D."})
        Me.ComboBoxColoringBGideal.Location = New System.Drawing.Point(96, 26)
        Me.ComboBoxColoringBGideal.Name = "ComboBoxColoringBGideal"
        Me.ComboBoxColoringBGideal.Size = New System.Drawing.Size(108, 21)
        Me.ComboBoxColoringBGideal.TabIndex = 255
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Location = New System.Drawing.Point(227, 28)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(57, 15)
        Me.Label8.TabIndex = 252
        Me.Label8.Text = "Colorbar:"
        '
        'CB_colorbartype
        '
        Me.CB_colorbartype.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_colorbartype.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_colorbartype.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_colorbartype.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_colorbartype.FormattingEnabled = True
        Me.CB_colorbartype.Items.AddRange(New Object() {"From White", "From Black", "Transparent", "No Variation"})
        Me.CB_colorbartype.Location = New System.Drawing.Point(287, 26)
        Me.CB_colorbartype.Name = "CB_colorbartype"
        Me.CB_colorbartype.Size = New System.Drawing.Size(122, 21)
        Me.CB_colorbartype.TabIndex = 253
        '
        'ListView1
        '
        Me.ListView1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListView1.CheckBoxes = True
        Me.ListView1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView1.ForeColor = System.Drawing.Color.GhostWhite
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(3, 48)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(414, 143)
        Me.ListView1.TabIndex = 234
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.List
        '
        'TB_ref
        '
        Me.TB_ref.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.TB_ref.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_ref.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ref.ForeColor = System.Drawing.Color.DodgerBlue
        Me.TB_ref.Location = New System.Drawing.Point(45, 305)
        Me.TB_ref.Name = "TB_ref"
        Me.TB_ref.Size = New System.Drawing.Size(370, 14)
        Me.TB_ref.TabIndex = 237
        Me.TB_ref.Text = "REF"
        Me.TB_ref.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TB_ref.Visible = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.LinkColor = System.Drawing.Color.GhostWhite
        Me.LinkLabel1.Location = New System.Drawing.Point(6, 272)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(52, 15)
        Me.LinkLabel1.TabIndex = 227
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "vvvvvvvvv"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkLabel1.Visible = False
        Me.LinkLabel1.VisitedLinkColor = System.Drawing.Color.GhostWhite
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.Location = New System.Drawing.Point(3, 307)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(59, 13)
        Me.LinkLabel2.TabIndex = 400
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "LinkLabel2"
        Me.LinkLabel2.Visible = False
        '
        'Label137
        '
        Me.Label137.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label137.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label137.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label137.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label137.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label137.Location = New System.Drawing.Point(0, 0)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(420, 19)
        Me.Label137.TabIndex = 8
        Me.Label137.Text = "Orientations"
        Me.Label137.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Labelmod
        '
        Me.Labelmod.AutoSize = True
        Me.Labelmod.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelmod.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Labelmod.Location = New System.Drawing.Point(71, 253)
        Me.Labelmod.Name = "Labelmod"
        Me.Labelmod.Size = New System.Drawing.Size(45, 15)
        Me.Labelmod.TabIndex = 407
        Me.Labelmod.Text = "Modify"
        Me.Labelmod.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label15.Location = New System.Drawing.Point(359, 253)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(54, 15)
        Me.Label15.TabIndex = 405
        Me.Label15.Text = "Evaluate"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label14.Location = New System.Drawing.Point(129, 253)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(45, 15)
        Me.Label14.TabIndex = 406
        Me.Label14.Text = "Rotate"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.Location = New System.Drawing.Point(183, 253)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(53, 15)
        Me.Label12.TabIndex = 404
        Me.Label12.Text = "Remove"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label13.Location = New System.Drawing.Point(17, 253)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(36, 15)
        Me.Label13.TabIndex = 402
        Me.Label13.Text = "Color"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label11.Location = New System.Drawing.Point(253, 253)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(29, 15)
        Me.Label11.TabIndex = 403
        Me.Label11.Text = "Add"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Btn_Compcolor
        '
        Me.Btn_Compcolor.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Compcolor.BackgroundImage = My.Resources.Resources.paint_forma_bleut
        Me.Btn_Compcolor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Compcolor.FlatAppearance.BorderSize = 0
        Me.Btn_Compcolor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Compcolor.ForeColor = System.Drawing.Color.White
        Me.Btn_Compcolor.Location = New System.Drawing.Point(8, 195)
        Me.Btn_Compcolor.Name = "Btn_Compcolor"
        Me.Btn_Compcolor.Size = New System.Drawing.Size(55, 55)
        Me.Btn_Compcolor.TabIndex = 413
        Me.Btn_Compcolor.UseVisualStyleBackColor = False
        '
        'btn_save
        '
        Me.btn_save.BackColor = System.Drawing.Color.Transparent
        Me.btn_save.BackgroundImage = My.Resources.Resources.box_add_bleu
        Me.btn_save.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_save.FlatAppearance.BorderSize = 0
        Me.btn_save.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_save.ForeColor = System.Drawing.Color.White
        Me.btn_save.Location = New System.Drawing.Point(298, 195)
        Me.btn_save.Name = "btn_save"
        Me.btn_save.Size = New System.Drawing.Size(55, 55)
        Me.btn_save.TabIndex = 401
        Me.btn_save.UseVisualStyleBackColor = False
        '
        'Btn_Modify
        '
        Me.Btn_Modify.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Modify.BackgroundImage = My.Resources.Resources.power_bleu
        Me.Btn_Modify.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Modify.FlatAppearance.BorderSize = 0
        Me.Btn_Modify.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Modify.ForeColor = System.Drawing.Color.White
        Me.Btn_Modify.Location = New System.Drawing.Point(66, 195)
        Me.Btn_Modify.Name = "Btn_Modify"
        Me.Btn_Modify.Size = New System.Drawing.Size(55, 55)
        Me.Btn_Modify.TabIndex = 412
        Me.Btn_Modify.UseVisualStyleBackColor = False
        '
        'btn_EXE
        '
        Me.btn_EXE.BackColor = System.Drawing.Color.Transparent
        Me.btn_EXE.BackgroundImage = My.Resources.Resources.play3_bleu
        Me.btn_EXE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_EXE.FlatAppearance.BorderSize = 0
        Me.btn_EXE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_EXE.ForeColor = System.Drawing.Color.White
        Me.btn_EXE.Location = New System.Drawing.Point(356, 195)
        Me.btn_EXE.Name = "btn_EXE"
        Me.btn_EXE.Size = New System.Drawing.Size(55, 55)
        Me.btn_EXE.TabIndex = 414
        Me.btn_EXE.UseVisualStyleBackColor = False
        '
        'Btn_Rot
        '
        Me.Btn_Rot.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Rot.BackgroundImage = My.Resources.Resources.spinner10_bleu
        Me.Btn_Rot.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_Rot.FlatAppearance.BorderSize = 0
        Me.Btn_Rot.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Rot.ForeColor = System.Drawing.Color.White
        Me.Btn_Rot.Location = New System.Drawing.Point(124, 195)
        Me.Btn_Rot.Name = "Btn_Rot"
        Me.Btn_Rot.Size = New System.Drawing.Size(55, 55)
        Me.Btn_Rot.TabIndex = 411
        Me.Btn_Rot.UseVisualStyleBackColor = False
        '
        'btn_remove
        '
        Me.btn_remove.BackColor = System.Drawing.Color.Transparent
        Me.btn_remove.BackgroundImage = My.Resources.Resources.bin_bleu
        Me.btn_remove.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_remove.FlatAppearance.BorderSize = 0
        Me.btn_remove.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_remove.ForeColor = System.Drawing.Color.White
        Me.btn_remove.Location = New System.Drawing.Point(182, 195)
        Me.btn_remove.Name = "btn_remove"
        Me.btn_remove.Size = New System.Drawing.Size(55, 55)
        Me.btn_remove.TabIndex = 410
        Me.btn_remove.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(309, 253)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(33, 15)
        Me.Label10.TabIndex = 408
        Me.Label10.Text = "Save"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_Add
        '
        Me.btn_Add.BackColor = System.Drawing.Color.Transparent
        Me.btn_Add.BackgroundImage = My.Resources.Resources.plus_bleu
        Me.btn_Add.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_Add.FlatAppearance.BorderSize = 0
        Me.btn_Add.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Add.ForeColor = System.Drawing.Color.White
        Me.btn_Add.Location = New System.Drawing.Point(240, 195)
        Me.btn_Add.Name = "btn_Add"
        Me.btn_Add.Size = New System.Drawing.Size(55, 55)
        Me.btn_Add.TabIndex = 409
        Me.btn_Add.UseVisualStyleBackColor = False
        '
        'btn_actu_res
        '
        Me.btn_actu_res.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_actu_res.BackColor = System.Drawing.Color.Transparent
        Me.btn_actu_res.BackgroundImage = CType(resources.GetObject("btn_actu_res.BackgroundImage"), System.Drawing.Image)
        Me.btn_actu_res.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_actu_res.FlatAppearance.BorderSize = 0
        Me.btn_actu_res.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_actu_res.Location = New System.Drawing.Point(393, 24)
        Me.btn_actu_res.Name = "btn_actu_res"
        Me.btn_actu_res.Size = New System.Drawing.Size(20, 20)
        Me.btn_actu_res.TabIndex = 415
        Me.btn_actu_res.UseVisualStyleBackColor = False
        '
        'Label176
        '
        Me.Label176.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label176.AutoSize = True
        Me.Label176.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label176.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label176.Location = New System.Drawing.Point(337, 27)
        Me.Label176.Name = "Label176"
        Me.Label176.Size = New System.Drawing.Size(50, 15)
        Me.Label176.TabIndex = 416
        Me.Label176.Text = "Refresh"
        Me.Label176.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel_Export
        '
        Me.Panel_Export.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Export.Controls.Add(Me.Label176)
        Me.Panel_Export.Controls.Add(Me.btn_actu_res)
        Me.Panel_Export.Controls.Add(Me.btn_Add)
        Me.Panel_Export.Controls.Add(Me.Label10)
        Me.Panel_Export.Controls.Add(Me.btn_remove)
        Me.Panel_Export.Controls.Add(Me.Btn_Rot)
        Me.Panel_Export.Controls.Add(Me.btn_EXE)
        Me.Panel_Export.Controls.Add(Me.Btn_Modify)
        Me.Panel_Export.Controls.Add(Me.btn_save)
        Me.Panel_Export.Controls.Add(Me.Btn_Compcolor)
        Me.Panel_Export.Controls.Add(Me.Label11)
        Me.Panel_Export.Controls.Add(Me.Label13)
        Me.Panel_Export.Controls.Add(Me.Label12)
        Me.Panel_Export.Controls.Add(Me.Label14)
        Me.Panel_Export.Controls.Add(Me.Label15)
        Me.Panel_Export.Controls.Add(Me.Labelmod)
        Me.Panel_Export.Controls.Add(Me.Label137)
        Me.Panel_Export.Controls.Add(Me.LinkLabel2)
        Me.Panel_Export.Controls.Add(Me.LinkLabel1)
        Me.Panel_Export.Controls.Add(Me.TB_ref)
        Me.Panel_Export.Controls.Add(Me.ListView1)
        Me.Panel_Export.Location = New System.Drawing.Point(5, 320)
        Me.Panel_Export.Name = "Panel_Export"
        Me.Panel_Export.Size = New System.Drawing.Size(420, 330)
        Me.Panel_Export.TabIndex = 401
        '
        'lbl_fibre_beta
        '
        Me.lbl_fibre_beta.AutoSize = True
        Me.lbl_fibre_beta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_fibre_beta.ForeColor = System.Drawing.Color.OrangeRed
        Me.lbl_fibre_beta.Location = New System.Drawing.Point(445, 608)
        Me.lbl_fibre_beta.Name = "lbl_fibre_beta"
        Me.lbl_fibre_beta.Size = New System.Drawing.Size(736, 13)
        Me.lbl_fibre_beta.TabIndex = 422
        Me.lbl_fibre_beta.Text = "The Beta-fibre is discretized into 18 single orientations, make the sum of all of" &
    " them (""Bf"") to get the volume fraction of the fibre."
        Me.lbl_fibre_beta.Visible = False
        '
        'Components_XIPF
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1224, 733)
        Me.Controls.Add(Me.lbl_fibre_beta)
        Me.Controls.Add(Me.Panel_EBSD)
        Me.Controls.Add(Me.btn_Mode_ODF)
        Me.Controls.Add(Me.btn_Mode_EBSD)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Panel_Export)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Chart1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Components_XIPF"
        Me.Text = "- Texture Components"
        CType(Me.NUD_Spread, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDPhase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_rot_ECAE, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel_miller.ResumeLayout(False)
        Me.Panel_miller.PerformLayout()
        Me.panel_euler.ResumeLayout(False)
        Me.panel_euler.PerformLayout()
        Me.Panel_euler_fibre.ResumeLayout(False)
        Me.Panel_euler_fibre.PerformLayout()
        Me.Panel_miller_fibre.ResumeLayout(False)
        Me.Panel_miller_fibre.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel_EBSD.ResumeLayout(False)
        Me.Panel_EBSD.PerformLayout()
        Me.Panel_Export.ResumeLayout(False)
        Me.Panel_Export.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
