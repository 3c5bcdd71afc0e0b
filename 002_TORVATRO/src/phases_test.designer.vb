Partial Class phases_test
    Inherits System.Windows.Forms.Form

    'REMARQUE : la conception de cette procédure est nécessaire pour Windows Form Designer
    'Elle peut être modifiée en utilisant Windows Form Designer.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(phases_test))
        Me.TreeView_Phases = New System.Windows.Forms.TreeView()
        Me.Panel68 = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.RB_atom_color_RASMOL = New System.Windows.Forms.RadioButton()
        Me.RB_atom_color_JMOL = New System.Windows.Forms.RadioButton()
        Me.LinkLabel_atomcolor = New System.Windows.Forms.LinkLabel()
        Me.TreeView_phase_atoms = New System.Windows.Forms.TreeView()
        Me.TB_source = New System.Windows.Forms.TextBox()
        Me.lbl_phase_formula = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TB_comments = New System.Windows.Forms.TextBox()
        Me.LinkLabel_link = New System.Windows.Forms.LinkLabel()
        Me.lbl_phase_ga = New System.Windows.Forms.Label()
        Me.lbl_phase_be = New System.Windows.Forms.Label()
        Me.lbl_phase_al = New System.Windows.Forms.Label()
        Me.lbl_phase_a = New System.Windows.Forms.Label()
        Me.lbl_phase_b = New System.Windows.Forms.Label()
        Me.lbl_phase_c = New System.Windows.Forms.Label()
        Me.lbl_phase_name = New System.Windows.Forms.Label()
        Me.lbl_GR_ponc2 = New System.Windows.Forms.Label()
        Me.lbl_GR_ponc1 = New System.Windows.Forms.Label()
        Me.lbl_motif = New System.Windows.Forms.Label()
        Me.lbl_temperature = New System.Windows.Forms.Label()
        Me.lbl_system = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lbl_phase_volume = New System.Windows.Forms.Label()
        Me.lbl_phase_spg = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Label306 = New System.Windows.Forms.Label()
        Me.Label324 = New System.Windows.Forms.Label()
        Me.Label307 = New System.Windows.Forms.Label()
        Me.Label308 = New System.Windows.Forms.Label()
        Me.Label309 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label311 = New System.Windows.Forms.Label()
        Me.Label310 = New System.Windows.Forms.Label()
        Me.CB_CAT_rares = New System.Windows.Forms.CheckBox()
        Me.CB_CAT_mineral = New System.Windows.Forms.CheckBox()
        Me.CB_CAT_metals = New System.Windows.Forms.CheckBox()
        Me.CB_CAT_oxides = New System.Windows.Forms.CheckBox()
        Me.CB_CAT_hybrides = New System.Windows.Forms.CheckBox()
        Me.CB_CAT_Steel = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.CB_formule_first = New System.Windows.Forms.CheckBox()
        Me.btn_download_more_phases = New System.Windows.Forms.Button()
        Me.btn_select_all = New System.Windows.Forms.Button()
        Me.btn_unselect_all = New System.Windows.Forms.Button()
        Me.CB_CAT_Nuclear = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.CB_filtre_atom3 = New System.Windows.Forms.CheckBox()
        Me.CB_filtre_atom2 = New System.Windows.Forms.CheckBox()
        Me.CB_filtre_atom1 = New System.Windows.Forms.CheckBox()
        Me.CB_atom_3 = New System.Windows.Forms.ComboBox()
        Me.CB_atom_2 = New System.Windows.Forms.ComboBox()
        Me.CB_sortby = New System.Windows.Forms.ComboBox()
        Me.CB_CAT_biomed = New System.Windows.Forms.CheckBox()
        Me.CB_atom_1 = New System.Windows.Forms.ComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Panel3D = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TrB_Zoom = New System.Windows.Forms.TrackBar()
        Me.TrB_Alpha = New System.Windows.Forms.TrackBar()
        Me.ElementHost1 = New System.Windows.Forms.Integration.ElementHost()
        Me.UserControl11 = New WpfControlLibrary3D.HostingWpfUserControlInWf.UserControl1()
        Me.lbl_HROT = New System.Windows.Forms.Label()
        Me.lbl_ZOOM = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TrB_Theta = New System.Windows.Forms.TrackBar()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbl_VROT = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel17 = New System.Windows.Forms.Panel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.CB_trans_Occupancy = New System.Windows.Forms.CheckBox()
        Me.RB_No_Occupancy = New System.Windows.Forms.RadioButton()
        Me.RB_Occupancy = New System.Windows.Forms.RadioButton()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btn_color_face_or1 = New System.Windows.Forms.Button()
        Me.NUD_faces_transparency = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.NUD_Atom_Transparency = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label80 = New System.Windows.Forms.Label()
        Me.CB_showarrete = New System.Windows.Forms.CheckBox()
        Me.CB_showface = New System.Windows.Forms.CheckBox()
        Me.CB_ShowAtoms = New System.Windows.Forms.CheckBox()
        Me.NUD_Taille_Atome = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CmB_Draw_Quality = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.NUD_Edges_Size = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Btn_SaveImage = New System.Windows.Forms.Button()
        Me.CB_Maille_Multiple = New System.Windows.Forms.CheckBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.SaveFileDialog_phases = New System.Windows.Forms.SaveFileDialog()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.btn_apply = New System.Windows.Forms.Button()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label_phase_list = New System.Windows.Forms.Label()
        Me.btn_cancel_exit = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel_ATOM = New System.Windows.Forms.FlowLayoutPanel()
        Me.btn_atom1 = New System.Windows.Forms.Button()
        Me.btn_atom2 = New System.Windows.Forms.Button()
        Me.btn_atom3 = New System.Windows.Forms.Button()
        Me.btn_atom4 = New System.Windows.Forms.Button()
        Me.btn_atom5 = New System.Windows.Forms.Button()
        Me.btn_atom6 = New System.Windows.Forms.Button()
        Me.btn_atom7 = New System.Windows.Forms.Button()
        Me.btn_atom8 = New System.Windows.Forms.Button()
        Me.btn_atom9 = New System.Windows.Forms.Button()
        Me.btn_atom10 = New System.Windows.Forms.Button()
        Me.btn_atom11 = New System.Windows.Forms.Button()
        Me.btn_atom12 = New System.Windows.Forms.Button()
        Me.btn_atom13 = New System.Windows.Forms.Button()
        Me.btn_atom14 = New System.Windows.Forms.Button()
        Me.btn_atom15 = New System.Windows.Forms.Button()
        Me.btn_atom16 = New System.Windows.Forms.Button()
        Me.btn_atom17 = New System.Windows.Forms.Button()
        Me.btn_atom18 = New System.Windows.Forms.Button()
        Me.btn_atom19 = New System.Windows.Forms.Button()
        Me.btn_atom20 = New System.Windows.Forms.Button()
        Me.btn_atom21 = New System.Windows.Forms.Button()
        Me.btn_atom22 = New System.Windows.Forms.Button()
        Me.btn_atom23 = New System.Windows.Forms.Button()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel_Hexa_Conv = New System.Windows.Forms.Panel()
        Me.btn_Y_A = New System.Windows.Forms.Button()
        Me.btn_X_A = New System.Windows.Forms.Button()
        Me.RB_y_in_a = New System.Windows.Forms.RadioButton()
        Me.RB_x_in_a = New System.Windows.Forms.RadioButton()
        Me.Label_Texture_Hexa_Conv = New System.Windows.Forms.Label()
        Me.Panel68.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel3D.SuspendLayout()
        CType(Me.TrB_Zoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrB_Alpha, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrB_Theta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel17.SuspendLayout()
        CType(Me.NUD_faces_transparency, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Atom_Transparency, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Taille_Atome, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Edges_Size, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.FlowLayoutPanel_ATOM.SuspendLayout()
        Me.Panel_Hexa_Conv.SuspendLayout()
        Me.SuspendLayout()
        '
        'TreeView_Phases
        '
        Me.TreeView_Phases.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TreeView_Phases.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.TreeView_Phases.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView_Phases.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView_Phases.ForeColor = System.Drawing.Color.DodgerBlue
        Me.TreeView_Phases.HotTracking = True
        Me.TreeView_Phases.Location = New System.Drawing.Point(6, 22)
        Me.TreeView_Phases.Name = "TreeView_Phases"
        Me.TreeView_Phases.ShowNodeToolTips = True
        Me.TreeView_Phases.Size = New System.Drawing.Size(355, 442)
        Me.TreeView_Phases.TabIndex = 610
        '
        'Panel68
        '
        Me.Panel68.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel68.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel68.Controls.Add(Me.Label16)
        Me.Panel68.Controls.Add(Me.RB_atom_color_RASMOL)
        Me.Panel68.Controls.Add(Me.RB_atom_color_JMOL)
        Me.Panel68.Controls.Add(Me.LinkLabel_atomcolor)
        Me.Panel68.Controls.Add(Me.TreeView_phase_atoms)
        Me.Panel68.Controls.Add(Me.TB_source)
        Me.Panel68.Controls.Add(Me.lbl_phase_formula)
        Me.Panel68.Controls.Add(Me.Label2)
        Me.Panel68.Controls.Add(Me.TB_comments)
        Me.Panel68.Controls.Add(Me.LinkLabel_link)
        Me.Panel68.Controls.Add(Me.lbl_phase_ga)
        Me.Panel68.Controls.Add(Me.lbl_phase_be)
        Me.Panel68.Controls.Add(Me.lbl_phase_al)
        Me.Panel68.Controls.Add(Me.lbl_phase_a)
        Me.Panel68.Controls.Add(Me.lbl_phase_b)
        Me.Panel68.Controls.Add(Me.lbl_phase_c)
        Me.Panel68.Controls.Add(Me.lbl_phase_name)
        Me.Panel68.Controls.Add(Me.lbl_GR_ponc2)
        Me.Panel68.Controls.Add(Me.lbl_GR_ponc1)
        Me.Panel68.Controls.Add(Me.lbl_motif)
        Me.Panel68.Controls.Add(Me.lbl_temperature)
        Me.Panel68.Controls.Add(Me.lbl_system)
        Me.Panel68.Controls.Add(Me.Label22)
        Me.Panel68.Controls.Add(Me.lbl_phase_volume)
        Me.Panel68.Controls.Add(Me.lbl_phase_spg)
        Me.Panel68.Controls.Add(Me.Label24)
        Me.Panel68.Controls.Add(Me.Label30)
        Me.Panel68.Controls.Add(Me.Label33)
        Me.Panel68.Controls.Add(Me.Label35)
        Me.Panel68.Controls.Add(Me.Label36)
        Me.Panel68.Controls.Add(Me.Label37)
        Me.Panel68.Controls.Add(Me.Label38)
        Me.Panel68.Controls.Add(Me.Label39)
        Me.Panel68.Controls.Add(Me.Label1)
        Me.Panel68.Controls.Add(Me.Label65)
        Me.Panel68.Controls.Add(Me.Label306)
        Me.Panel68.Controls.Add(Me.Label324)
        Me.Panel68.Controls.Add(Me.Label307)
        Me.Panel68.Controls.Add(Me.Label308)
        Me.Panel68.Controls.Add(Me.Label309)
        Me.Panel68.Controls.Add(Me.Label14)
        Me.Panel68.Controls.Add(Me.Label311)
        Me.Panel68.Controls.Add(Me.Label310)
        Me.Panel68.Location = New System.Drawing.Point(377, 10)
        Me.Panel68.Name = "Panel68"
        Me.Panel68.Size = New System.Drawing.Size(463, 687)
        Me.Panel68.TabIndex = 612
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Candara", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label16.Location = New System.Drawing.Point(11, 233)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(51, 17)
        Me.Label16.TabIndex = 604
        Me.Label16.Text = "Atoms:"
        '
        'RB_atom_color_RASMOL
        '
        Me.RB_atom_color_RASMOL.AutoSize = True
        Me.RB_atom_color_RASMOL.BackColor = System.Drawing.Color.Transparent
        Me.RB_atom_color_RASMOL.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_atom_color_RASMOL.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_atom_color_RASMOL.Location = New System.Drawing.Point(374, 231)
        Me.RB_atom_color_RASMOL.Name = "RB_atom_color_RASMOL"
        Me.RB_atom_color_RASMOL.Size = New System.Drawing.Size(64, 19)
        Me.RB_atom_color_RASMOL.TabIndex = 620
        Me.RB_atom_color_RASMOL.Text = "Rasmol"
        Me.RB_atom_color_RASMOL.UseVisualStyleBackColor = False
        '
        'RB_atom_color_JMOL
        '
        Me.RB_atom_color_JMOL.AutoSize = True
        Me.RB_atom_color_JMOL.BackColor = System.Drawing.Color.Transparent
        Me.RB_atom_color_JMOL.Checked = True
        Me.RB_atom_color_JMOL.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_atom_color_JMOL.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_atom_color_JMOL.Location = New System.Drawing.Point(320, 231)
        Me.RB_atom_color_JMOL.Name = "RB_atom_color_JMOL"
        Me.RB_atom_color_JMOL.Size = New System.Drawing.Size(50, 19)
        Me.RB_atom_color_JMOL.TabIndex = 619
        Me.RB_atom_color_JMOL.TabStop = True
        Me.RB_atom_color_JMOL.Text = "Jmol"
        Me.RB_atom_color_JMOL.UseVisualStyleBackColor = False
        '
        'LinkLabel_atomcolor
        '
        Me.LinkLabel_atomcolor.AutoSize = True
        Me.LinkLabel_atomcolor.DisabledLinkColor = System.Drawing.Color.GreenYellow
        Me.LinkLabel_atomcolor.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel_atomcolor.LinkColor = System.Drawing.Color.GreenYellow
        Me.LinkLabel_atomcolor.Location = New System.Drawing.Point(61, 234)
        Me.LinkLabel_atomcolor.Name = "LinkLabel_atomcolor"
        Me.LinkLabel_atomcolor.Size = New System.Drawing.Size(253, 13)
        Me.LinkLabel_atomcolor.TabIndex = 618
        Me.LinkLabel_atomcolor.TabStop = True
        Me.LinkLabel_atomcolor.Text = "Coloring: https://jmol.sourceforge.net/jscolors/ "
        Me.LinkLabel_atomcolor.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        '
        'TreeView_phase_atoms
        '
        Me.TreeView_phase_atoms.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TreeView_phase_atoms.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.TreeView_phase_atoms.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView_phase_atoms.CheckBoxes = True
        Me.TreeView_phase_atoms.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView_phase_atoms.ForeColor = System.Drawing.Color.GreenYellow
        Me.TreeView_phase_atoms.HotTracking = True
        Me.TreeView_phase_atoms.Location = New System.Drawing.Point(35, 258)
        Me.TreeView_phase_atoms.Name = "TreeView_phase_atoms"
        Me.TreeView_phase_atoms.ShowNodeToolTips = True
        Me.TreeView_phase_atoms.Size = New System.Drawing.Size(425, 378)
        Me.TreeView_phase_atoms.TabIndex = 613
        '
        'TB_source
        '
        Me.TB_source.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.TB_source.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_source.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.TB_source.ForeColor = System.Drawing.Color.GreenYellow
        Me.TB_source.Location = New System.Drawing.Point(62, 172)
        Me.TB_source.Multiline = True
        Me.TB_source.Name = "TB_source"
        Me.TB_source.Size = New System.Drawing.Size(389, 54)
        Me.TB_source.TabIndex = 609
        Me.TB_source.Text = resources.GetString("TB_source.Text")
        '
        'lbl_phase_formula
        '
        Me.lbl_phase_formula.AutoSize = True
        Me.lbl_phase_formula.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lbl_phase_formula.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_phase_formula.Location = New System.Drawing.Point(61, 49)
        Me.lbl_phase_formula.Name = "lbl_phase_formula"
        Me.lbl_phase_formula.Size = New System.Drawing.Size(33, 17)
        Me.lbl_phase_formula.TabIndex = 608
        Me.lbl_phase_formula.Text = "CO2"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(4, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 17)
        Me.Label2.TabIndex = 607
        Me.Label2.Text = "Formula:"
        '
        'TB_comments
        '
        Me.TB_comments.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.TB_comments.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_comments.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.TB_comments.ForeColor = System.Drawing.Color.GreenYellow
        Me.TB_comments.Location = New System.Drawing.Point(304, 39)
        Me.TB_comments.Multiline = True
        Me.TB_comments.Name = "TB_comments"
        Me.TB_comments.Size = New System.Drawing.Size(117, 27)
        Me.TB_comments.TabIndex = 606
        Me.TB_comments.Text = resources.GetString("TB_comments.Text")
        Me.TB_comments.Visible = False
        '
        'LinkLabel_link
        '
        Me.LinkLabel_link.AutoSize = True
        Me.LinkLabel_link.DisabledLinkColor = System.Drawing.Color.GreenYellow
        Me.LinkLabel_link.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.LinkLabel_link.LinkColor = System.Drawing.Color.GreenYellow
        Me.LinkLabel_link.Location = New System.Drawing.Point(242, 30)
        Me.LinkLabel_link.Name = "LinkLabel_link"
        Me.LinkLabel_link.Size = New System.Drawing.Size(85, 17)
        Me.LinkLabel_link.TabIndex = 605
        Me.LinkLabel_link.TabStop = True
        Me.LinkLabel_link.Text = "LinkLabel_link"
        Me.LinkLabel_link.Visible = False
        Me.LinkLabel_link.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        '
        'lbl_phase_ga
        '
        Me.lbl_phase_ga.AutoSize = True
        Me.lbl_phase_ga.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_phase_ga.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_phase_ga.Location = New System.Drawing.Point(259, 93)
        Me.lbl_phase_ga.Name = "lbl_phase_ga"
        Me.lbl_phase_ga.Size = New System.Drawing.Size(68, 17)
        Me.lbl_phase_ga.TabIndex = 520
        Me.lbl_phase_ga.Text = "229.229(4)"
        '
        'lbl_phase_be
        '
        Me.lbl_phase_be.AutoSize = True
        Me.lbl_phase_be.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_phase_be.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_phase_be.Location = New System.Drawing.Point(158, 93)
        Me.lbl_phase_be.Name = "lbl_phase_be"
        Me.lbl_phase_be.Size = New System.Drawing.Size(68, 17)
        Me.lbl_phase_be.TabIndex = 520
        Me.lbl_phase_be.Text = "229.229(4)"
        '
        'lbl_phase_al
        '
        Me.lbl_phase_al.AutoSize = True
        Me.lbl_phase_al.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_phase_al.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_phase_al.Location = New System.Drawing.Point(62, 93)
        Me.lbl_phase_al.Name = "lbl_phase_al"
        Me.lbl_phase_al.Size = New System.Drawing.Size(68, 17)
        Me.lbl_phase_al.TabIndex = 520
        Me.lbl_phase_al.Text = "229.229(4)"
        '
        'lbl_phase_a
        '
        Me.lbl_phase_a.AutoSize = True
        Me.lbl_phase_a.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_phase_a.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_phase_a.Location = New System.Drawing.Point(61, 72)
        Me.lbl_phase_a.Name = "lbl_phase_a"
        Me.lbl_phase_a.Size = New System.Drawing.Size(60, 17)
        Me.lbl_phase_a.TabIndex = 520
        Me.lbl_phase_a.Text = "0.404985"
        '
        'lbl_phase_b
        '
        Me.lbl_phase_b.AutoSize = True
        Me.lbl_phase_b.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_phase_b.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_phase_b.Location = New System.Drawing.Point(158, 72)
        Me.lbl_phase_b.Name = "lbl_phase_b"
        Me.lbl_phase_b.Size = New System.Drawing.Size(60, 17)
        Me.lbl_phase_b.TabIndex = 520
        Me.lbl_phase_b.Text = "0.404985"
        '
        'lbl_phase_c
        '
        Me.lbl_phase_c.AutoSize = True
        Me.lbl_phase_c.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_phase_c.ForeColor = System.Drawing.Color.Red
        Me.lbl_phase_c.Location = New System.Drawing.Point(259, 72)
        Me.lbl_phase_c.Name = "lbl_phase_c"
        Me.lbl_phase_c.Size = New System.Drawing.Size(60, 17)
        Me.lbl_phase_c.TabIndex = 520
        Me.lbl_phase_c.Text = "0.404985"
        '
        'lbl_phase_name
        '
        Me.lbl_phase_name.AutoSize = True
        Me.lbl_phase_name.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_phase_name.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_phase_name.Location = New System.Drawing.Point(60, 25)
        Me.lbl_phase_name.Name = "lbl_phase_name"
        Me.lbl_phase_name.Size = New System.Drawing.Size(84, 20)
        Me.lbl_phase_name.TabIndex = 520
        Me.lbl_phase_name.Text = "Aluminium"
        '
        'lbl_GR_ponc2
        '
        Me.lbl_GR_ponc2.AutoSize = True
        Me.lbl_GR_ponc2.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lbl_GR_ponc2.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_GR_ponc2.Location = New System.Drawing.Point(392, 145)
        Me.lbl_GR_ponc2.Name = "lbl_GR_ponc2"
        Me.lbl_GR_ponc2.Size = New System.Drawing.Size(53, 17)
        Me.lbl_GR_ponc2.TabIndex = 520
        Me.lbl_GR_ponc2.Text = "6/mmm"
        '
        'lbl_GR_ponc1
        '
        Me.lbl_GR_ponc1.AutoSize = True
        Me.lbl_GR_ponc1.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lbl_GR_ponc1.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_GR_ponc1.Location = New System.Drawing.Point(289, 145)
        Me.lbl_GR_ponc1.Name = "lbl_GR_ponc1"
        Me.lbl_GR_ponc1.Size = New System.Drawing.Size(29, 17)
        Me.lbl_GR_ponc1.TabIndex = 520
        Me.lbl_GR_ponc1.Text = "432"
        '
        'lbl_motif
        '
        Me.lbl_motif.AutoSize = True
        Me.lbl_motif.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lbl_motif.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_motif.Location = New System.Drawing.Point(204, 145)
        Me.lbl_motif.Name = "lbl_motif"
        Me.lbl_motif.Size = New System.Drawing.Size(15, 17)
        Me.lbl_motif.TabIndex = 520
        Me.lbl_motif.Text = "P"
        '
        'lbl_temperature
        '
        Me.lbl_temperature.AutoSize = True
        Me.lbl_temperature.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lbl_temperature.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_temperature.Location = New System.Drawing.Point(117, 119)
        Me.lbl_temperature.Name = "lbl_temperature"
        Me.lbl_temperature.Size = New System.Drawing.Size(29, 17)
        Me.lbl_temperature.TabIndex = 520
        Me.lbl_temperature.Text = "229"
        '
        'lbl_system
        '
        Me.lbl_system.AutoSize = True
        Me.lbl_system.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lbl_system.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_system.Location = New System.Drawing.Point(204, 119)
        Me.lbl_system.Name = "lbl_system"
        Me.lbl_system.Size = New System.Drawing.Size(90, 17)
        Me.lbl_system.TabIndex = 520
        Me.lbl_system.Text = "Orthorhombic"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label22.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label22.Location = New System.Drawing.Point(232, 39)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(73, 17)
        Me.Label22.TabIndex = 517
        Me.Label22.Text = "Comments:"
        Me.Label22.Visible = False
        '
        'lbl_phase_volume
        '
        Me.lbl_phase_volume.AutoSize = True
        Me.lbl_phase_volume.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lbl_phase_volume.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_phase_volume.Location = New System.Drawing.Point(369, 119)
        Me.lbl_phase_volume.Name = "lbl_phase_volume"
        Me.lbl_phase_volume.Size = New System.Drawing.Size(60, 17)
        Me.lbl_phase_volume.TabIndex = 520
        Me.lbl_phase_volume.Text = "2.29e001"
        '
        'lbl_phase_spg
        '
        Me.lbl_phase_spg.AutoSize = True
        Me.lbl_phase_spg.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lbl_phase_spg.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_phase_spg.Location = New System.Drawing.Point(117, 145)
        Me.lbl_phase_spg.Name = "lbl_phase_spg"
        Me.lbl_phase_spg.Size = New System.Drawing.Size(29, 17)
        Me.lbl_phase_spg.TabIndex = 520
        Me.lbl_phase_spg.Text = "229"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label24.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label24.Location = New System.Drawing.Point(210, 30)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(33, 17)
        Me.Label24.TabIndex = 517
        Me.Label24.Text = "Link:"
        Me.Label24.Visible = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label30.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label30.Location = New System.Drawing.Point(338, 145)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(54, 17)
        Me.Label30.TabIndex = 517
        Me.Label30.Text = "Pt Gr. 2:"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label33.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label33.Location = New System.Drawing.Point(12, 172)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(51, 17)
        Me.Label33.TabIndex = 517
        Me.Label33.Text = "Source:"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label35.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label35.Location = New System.Drawing.Point(237, 145)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(54, 17)
        Me.Label35.TabIndex = 517
        Me.Label35.Text = "Pt Gr. 1:"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label36.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label36.Location = New System.Drawing.Point(14, 119)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(105, 17)
        Me.Label36.TabIndex = 517
        Me.Label36.Text = "Temperature [K]:"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label37.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label37.Location = New System.Drawing.Point(163, 145)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(42, 17)
        Me.Label37.TabIndex = 517
        Me.Label37.Text = "Motif:"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label38.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label38.Location = New System.Drawing.Point(153, 119)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(52, 17)
        Me.Label38.TabIndex = 517
        Me.Label38.Text = "System:"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label39.Location = New System.Drawing.Point(16, 27)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(46, 17)
        Me.Label39.TabIndex = 519
        Me.Label39.Text = "Name:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(301, 119)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 17)
        Me.Label1.TabIndex = 517
        Me.Label1.Text = "Vol. [nm3]:"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label65.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label65.Location = New System.Drawing.Point(49, 145)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(70, 17)
        Me.Label65.TabIndex = 517
        Me.Label65.Text = "Sp. Group:"
        '
        'Label306
        '
        Me.Label306.AutoSize = True
        Me.Label306.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label306.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label306.Location = New System.Drawing.Point(241, 92)
        Me.Label306.Name = "Label306"
        Me.Label306.Size = New System.Drawing.Size(19, 19)
        Me.Label306.TabIndex = 337
        Me.Label306.Text = "g:"
        '
        'Label324
        '
        Me.Label324.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label324.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label324.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label324.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label324.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label324.Location = New System.Drawing.Point(0, 0)
        Me.Label324.Name = "Label324"
        Me.Label324.Size = New System.Drawing.Size(463, 19)
        Me.Label324.TabIndex = 42
        Me.Label324.Text = "Phase Details"
        Me.Label324.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label307
        '
        Me.Label307.AutoSize = True
        Me.Label307.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label307.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label307.Location = New System.Drawing.Point(139, 92)
        Me.Label307.Name = "Label307"
        Me.Label307.Size = New System.Drawing.Size(21, 19)
        Me.Label307.TabIndex = 337
        Me.Label307.Text = "b:"
        '
        'Label308
        '
        Me.Label308.AutoSize = True
        Me.Label308.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label308.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label308.Location = New System.Drawing.Point(40, 92)
        Me.Label308.Name = "Label308"
        Me.Label308.Size = New System.Drawing.Size(23, 19)
        Me.Label308.TabIndex = 337
        Me.Label308.Text = "a:"
        '
        'Label309
        '
        Me.Label309.AutoSize = True
        Me.Label309.Font = New System.Drawing.Font("Candara", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label309.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label309.Location = New System.Drawing.Point(242, 72)
        Me.Label309.Name = "Label309"
        Me.Label309.Size = New System.Drawing.Size(18, 17)
        Me.Label309.TabIndex = 337
        Me.Label309.Text = "c:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Candara", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label14.Location = New System.Drawing.Point(4, 72)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(37, 17)
        Me.Label14.TabIndex = 337
        Me.Label14.Text = "[nm]"
        '
        'Label311
        '
        Me.Label311.AutoSize = True
        Me.Label311.Font = New System.Drawing.Font("Candara", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label311.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label311.Location = New System.Drawing.Point(43, 72)
        Me.Label311.Name = "Label311"
        Me.Label311.Size = New System.Drawing.Size(19, 17)
        Me.Label311.TabIndex = 337
        Me.Label311.Text = "a:"
        '
        'Label310
        '
        Me.Label310.AutoSize = True
        Me.Label310.Font = New System.Drawing.Font("Candara", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label310.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label310.Location = New System.Drawing.Point(140, 72)
        Me.Label310.Name = "Label310"
        Me.Label310.Size = New System.Drawing.Size(20, 17)
        Me.Label310.TabIndex = 337
        Me.Label310.Text = "b:"
        '
        'CB_CAT_rares
        '
        Me.CB_CAT_rares.AutoSize = True
        Me.CB_CAT_rares.BackColor = System.Drawing.Color.Transparent
        Me.CB_CAT_rares.Checked = True
        Me.CB_CAT_rares.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_CAT_rares.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.CB_CAT_rares.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_CAT_rares.Location = New System.Drawing.Point(9, 88)
        Me.CB_CAT_rares.Name = "CB_CAT_rares"
        Me.CB_CAT_rares.Size = New System.Drawing.Size(121, 21)
        Me.CB_CAT_rares.TabIndex = 613
        Me.CB_CAT_rares.Text = "Rare Earth (999)"
        Me.CB_CAT_rares.UseVisualStyleBackColor = False
        '
        'CB_CAT_mineral
        '
        Me.CB_CAT_mineral.AutoSize = True
        Me.CB_CAT_mineral.BackColor = System.Drawing.Color.Transparent
        Me.CB_CAT_mineral.Checked = True
        Me.CB_CAT_mineral.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_CAT_mineral.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.CB_CAT_mineral.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_CAT_mineral.Location = New System.Drawing.Point(9, 46)
        Me.CB_CAT_mineral.Name = "CB_CAT_mineral"
        Me.CB_CAT_mineral.Size = New System.Drawing.Size(110, 21)
        Me.CB_CAT_mineral.TabIndex = 613
        Me.CB_CAT_mineral.Text = "Minerals (999)"
        Me.CB_CAT_mineral.UseVisualStyleBackColor = False
        '
        'CB_CAT_metals
        '
        Me.CB_CAT_metals.AutoSize = True
        Me.CB_CAT_metals.BackColor = System.Drawing.Color.Transparent
        Me.CB_CAT_metals.Checked = True
        Me.CB_CAT_metals.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_CAT_metals.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.CB_CAT_metals.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_CAT_metals.Location = New System.Drawing.Point(9, 25)
        Me.CB_CAT_metals.Name = "CB_CAT_metals"
        Me.CB_CAT_metals.Size = New System.Drawing.Size(99, 21)
        Me.CB_CAT_metals.TabIndex = 613
        Me.CB_CAT_metals.Text = "Metals (999)"
        Me.CB_CAT_metals.UseVisualStyleBackColor = False
        '
        'CB_CAT_oxides
        '
        Me.CB_CAT_oxides.AutoSize = True
        Me.CB_CAT_oxides.BackColor = System.Drawing.Color.Transparent
        Me.CB_CAT_oxides.Checked = True
        Me.CB_CAT_oxides.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_CAT_oxides.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.CB_CAT_oxides.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_CAT_oxides.Location = New System.Drawing.Point(9, 67)
        Me.CB_CAT_oxides.Name = "CB_CAT_oxides"
        Me.CB_CAT_oxides.Size = New System.Drawing.Size(100, 21)
        Me.CB_CAT_oxides.TabIndex = 613
        Me.CB_CAT_oxides.Text = "Oxides (999)"
        Me.CB_CAT_oxides.UseVisualStyleBackColor = False
        '
        'CB_CAT_hybrides
        '
        Me.CB_CAT_hybrides.AutoSize = True
        Me.CB_CAT_hybrides.BackColor = System.Drawing.Color.Transparent
        Me.CB_CAT_hybrides.Checked = True
        Me.CB_CAT_hybrides.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_CAT_hybrides.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.CB_CAT_hybrides.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_CAT_hybrides.Location = New System.Drawing.Point(129, 46)
        Me.CB_CAT_hybrides.Name = "CB_CAT_hybrides"
        Me.CB_CAT_hybrides.Size = New System.Drawing.Size(112, 21)
        Me.CB_CAT_hybrides.TabIndex = 613
        Me.CB_CAT_hybrides.Text = "Hydrides (999)"
        Me.CB_CAT_hybrides.UseVisualStyleBackColor = False
        '
        'CB_CAT_Steel
        '
        Me.CB_CAT_Steel.AutoSize = True
        Me.CB_CAT_Steel.BackColor = System.Drawing.Color.Transparent
        Me.CB_CAT_Steel.Checked = True
        Me.CB_CAT_Steel.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_CAT_Steel.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.CB_CAT_Steel.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_CAT_Steel.Location = New System.Drawing.Point(129, 25)
        Me.CB_CAT_Steel.Name = "CB_CAT_Steel"
        Me.CB_CAT_Steel.Size = New System.Drawing.Size(94, 21)
        Me.CB_CAT_Steel.TabIndex = 613
        Me.CB_CAT_Steel.Text = "Steels (999)"
        Me.CB_CAT_Steel.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel1.Controls.Add(Me.CB_formule_first)
        Me.Panel1.Controls.Add(Me.btn_download_more_phases)
        Me.Panel1.Controls.Add(Me.btn_select_all)
        Me.Panel1.Controls.Add(Me.btn_unselect_all)
        Me.Panel1.Controls.Add(Me.CB_CAT_Nuclear)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.CB_filtre_atom3)
        Me.Panel1.Controls.Add(Me.CB_filtre_atom2)
        Me.Panel1.Controls.Add(Me.CB_filtre_atom1)
        Me.Panel1.Controls.Add(Me.CB_atom_3)
        Me.Panel1.Controls.Add(Me.CB_atom_2)
        Me.Panel1.Controls.Add(Me.CB_sortby)
        Me.Panel1.Controls.Add(Me.CB_CAT_biomed)
        Me.Panel1.Controls.Add(Me.CB_CAT_rares)
        Me.Panel1.Controls.Add(Me.CB_atom_1)
        Me.Panel1.Controls.Add(Me.Label42)
        Me.Panel1.Controls.Add(Me.CB_CAT_Steel)
        Me.Panel1.Controls.Add(Me.CB_CAT_hybrides)
        Me.Panel1.Controls.Add(Me.CB_CAT_mineral)
        Me.Panel1.Controls.Add(Me.CB_CAT_oxides)
        Me.Panel1.Controls.Add(Me.CB_CAT_metals)
        Me.Panel1.Location = New System.Drawing.Point(6, 11)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(364, 168)
        Me.Panel1.TabIndex = 614
        '
        'CB_formule_first
        '
        Me.CB_formule_first.AutoSize = True
        Me.CB_formule_first.BackColor = System.Drawing.Color.Transparent
        Me.CB_formule_first.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.CB_formule_first.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_formule_first.Location = New System.Drawing.Point(9, 139)
        Me.CB_formule_first.Name = "CB_formule_first"
        Me.CB_formule_first.Size = New System.Drawing.Size(102, 21)
        Me.CB_formule_first.TabIndex = 622
        Me.CB_formule_first.Text = "Formula First"
        Me.CB_formule_first.UseVisualStyleBackColor = False
        '
        'btn_download_more_phases
        '
        Me.btn_download_more_phases.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_download_more_phases.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_download_more_phases.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_download_more_phases.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold)
        Me.btn_download_more_phases.ForeColor = System.Drawing.Color.White
        Me.btn_download_more_phases.Location = New System.Drawing.Point(256, 77)
        Me.btn_download_more_phases.Name = "btn_download_more_phases"
        Me.btn_download_more_phases.Size = New System.Drawing.Size(98, 22)
        Me.btn_download_more_phases.TabIndex = 621
        Me.btn_download_more_phases.Text = "More Phases..."
        Me.btn_download_more_phases.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_download_more_phases.UseVisualStyleBackColor = False
        '
        'btn_select_all
        '
        Me.btn_select_all.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_select_all.FlatAppearance.BorderSize = 0
        Me.btn_select_all.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_select_all.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_select_all.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_select_all.Location = New System.Drawing.Point(256, 25)
        Me.btn_select_all.Name = "btn_select_all"
        Me.btn_select_all.Size = New System.Drawing.Size(98, 22)
        Me.btn_select_all.TabIndex = 619
        Me.btn_select_all.Text = "Select all"
        Me.btn_select_all.UseVisualStyleBackColor = False
        '
        'btn_unselect_all
        '
        Me.btn_unselect_all.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_unselect_all.FlatAppearance.BorderSize = 0
        Me.btn_unselect_all.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_unselect_all.Font = New System.Drawing.Font("Segoe UI Semibold", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_unselect_all.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_unselect_all.Location = New System.Drawing.Point(256, 51)
        Me.btn_unselect_all.Name = "btn_unselect_all"
        Me.btn_unselect_all.Size = New System.Drawing.Size(98, 22)
        Me.btn_unselect_all.TabIndex = 618
        Me.btn_unselect_all.Text = "Unselect all"
        Me.btn_unselect_all.UseVisualStyleBackColor = False
        '
        'CB_CAT_Nuclear
        '
        Me.CB_CAT_Nuclear.AutoSize = True
        Me.CB_CAT_Nuclear.BackColor = System.Drawing.Color.Transparent
        Me.CB_CAT_Nuclear.Checked = True
        Me.CB_CAT_Nuclear.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_CAT_Nuclear.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.CB_CAT_Nuclear.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_CAT_Nuclear.Location = New System.Drawing.Point(129, 67)
        Me.CB_CAT_Nuclear.Name = "CB_CAT_Nuclear"
        Me.CB_CAT_Nuclear.Size = New System.Drawing.Size(105, 21)
        Me.CB_CAT_Nuclear.TabIndex = 617
        Me.CB_CAT_Nuclear.Text = "Nuclear (999)"
        Me.CB_CAT_Nuclear.UseVisualStyleBackColor = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label17.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label17.Location = New System.Drawing.Point(130, 140)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(72, 17)
        Me.Label17.TabIndex = 616
        Me.Label17.Text = "Classify by:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label13.Location = New System.Drawing.Point(9, 113)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(115, 17)
        Me.Label13.TabIndex = 616
        Me.Label13.Text = "Phases containing:"
        '
        'CB_filtre_atom3
        '
        Me.CB_filtre_atom3.AutoSize = True
        Me.CB_filtre_atom3.BackColor = System.Drawing.Color.Transparent
        Me.CB_filtre_atom3.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.CB_filtre_atom3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_filtre_atom3.Location = New System.Drawing.Point(288, 117)
        Me.CB_filtre_atom3.Name = "CB_filtre_atom3"
        Me.CB_filtre_atom3.Size = New System.Drawing.Size(15, 14)
        Me.CB_filtre_atom3.TabIndex = 615
        Me.CB_filtre_atom3.UseVisualStyleBackColor = False
        '
        'CB_filtre_atom2
        '
        Me.CB_filtre_atom2.AutoSize = True
        Me.CB_filtre_atom2.BackColor = System.Drawing.Color.Transparent
        Me.CB_filtre_atom2.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.CB_filtre_atom2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_filtre_atom2.Location = New System.Drawing.Point(209, 117)
        Me.CB_filtre_atom2.Name = "CB_filtre_atom2"
        Me.CB_filtre_atom2.Size = New System.Drawing.Size(15, 14)
        Me.CB_filtre_atom2.TabIndex = 615
        Me.CB_filtre_atom2.UseVisualStyleBackColor = False
        '
        'CB_filtre_atom1
        '
        Me.CB_filtre_atom1.AutoSize = True
        Me.CB_filtre_atom1.BackColor = System.Drawing.Color.Transparent
        Me.CB_filtre_atom1.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.CB_filtre_atom1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_filtre_atom1.Location = New System.Drawing.Point(129, 117)
        Me.CB_filtre_atom1.Name = "CB_filtre_atom1"
        Me.CB_filtre_atom1.Size = New System.Drawing.Size(15, 14)
        Me.CB_filtre_atom1.TabIndex = 615
        Me.CB_filtre_atom1.UseVisualStyleBackColor = False
        '
        'CB_atom_3
        '
        Me.CB_atom_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_atom_3.Enabled = False
        Me.CB_atom_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_atom_3.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_atom_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_atom_3.FormattingEnabled = True
        Me.CB_atom_3.Location = New System.Drawing.Point(309, 113)
        Me.CB_atom_3.Name = "CB_atom_3"
        Me.CB_atom_3.Size = New System.Drawing.Size(45, 21)
        Me.CB_atom_3.TabIndex = 614
        '
        'CB_atom_2
        '
        Me.CB_atom_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_atom_2.Enabled = False
        Me.CB_atom_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_atom_2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_atom_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_atom_2.FormattingEnabled = True
        Me.CB_atom_2.Location = New System.Drawing.Point(230, 113)
        Me.CB_atom_2.Name = "CB_atom_2"
        Me.CB_atom_2.Size = New System.Drawing.Size(45, 21)
        Me.CB_atom_2.TabIndex = 614
        '
        'CB_sortby
        '
        Me.CB_sortby.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_sortby.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_sortby.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_sortby.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_sortby.FormattingEnabled = True
        Me.CB_sortby.Items.AddRange(New Object() {"Symmetries", "Elements", "Space Groups", "Motif", "Point Group 1", "Point Group 2"})
        Me.CB_sortby.Location = New System.Drawing.Point(207, 140)
        Me.CB_sortby.Name = "CB_sortby"
        Me.CB_sortby.Size = New System.Drawing.Size(147, 21)
        Me.CB_sortby.TabIndex = 614
        '
        'CB_CAT_biomed
        '
        Me.CB_CAT_biomed.AutoSize = True
        Me.CB_CAT_biomed.BackColor = System.Drawing.Color.Transparent
        Me.CB_CAT_biomed.Checked = True
        Me.CB_CAT_biomed.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_CAT_biomed.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.CB_CAT_biomed.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_CAT_biomed.Location = New System.Drawing.Point(129, 88)
        Me.CB_CAT_biomed.Name = "CB_CAT_biomed"
        Me.CB_CAT_biomed.Size = New System.Drawing.Size(123, 21)
        Me.CB_CAT_biomed.TabIndex = 613
        Me.CB_CAT_biomed.Text = "Biomedical (999)"
        Me.CB_CAT_biomed.UseVisualStyleBackColor = False
        '
        'CB_atom_1
        '
        Me.CB_atom_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_atom_1.Enabled = False
        Me.CB_atom_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_atom_1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_atom_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_atom_1.FormattingEnabled = True
        Me.CB_atom_1.Location = New System.Drawing.Point(150, 113)
        Me.CB_atom_1.Name = "CB_atom_1"
        Me.CB_atom_1.Size = New System.Drawing.Size(45, 21)
        Me.CB_atom_1.TabIndex = 614
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label42.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label42.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label42.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label42.Location = New System.Drawing.Point(0, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(364, 19)
        Me.Label42.TabIndex = 42
        Me.Label42.Text = "Phase Filters"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel3D
        '
        Me.Panel3D.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3D.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel3D.Controls.Add(Me.Button1)
        Me.Panel3D.Controls.Add(Me.TrB_Zoom)
        Me.Panel3D.Controls.Add(Me.TrB_Alpha)
        Me.Panel3D.Controls.Add(Me.ElementHost1)
        Me.Panel3D.Controls.Add(Me.lbl_HROT)
        Me.Panel3D.Controls.Add(Me.lbl_ZOOM)
        Me.Panel3D.Controls.Add(Me.Label7)
        Me.Panel3D.Controls.Add(Me.TrB_Theta)
        Me.Panel3D.Controls.Add(Me.Label3)
        Me.Panel3D.Controls.Add(Me.lbl_VROT)
        Me.Panel3D.Controls.Add(Me.Label4)
        Me.Panel3D.Controls.Add(Me.Label5)
        Me.Panel3D.Location = New System.Drawing.Point(901, 6)
        Me.Panel3D.Name = "Panel3D"
        Me.Panel3D.Size = New System.Drawing.Size(652, 559)
        Me.Panel3D.TabIndex = 615
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.pause_bleu
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.ForeColor = System.Drawing.Color.Violet
        Me.Button1.Location = New System.Drawing.Point(600, 510)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(40, 40)
        Me.Button1.TabIndex = 586
        Me.Button1.Text = " "
        Me.Button1.UseVisualStyleBackColor = False
        '
        'TrB_Zoom
        '
        Me.TrB_Zoom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrB_Zoom.LargeChange = 25
        Me.TrB_Zoom.Location = New System.Drawing.Point(604, 64)
        Me.TrB_Zoom.Maximum = 100
        Me.TrB_Zoom.Name = "TrB_Zoom"
        Me.TrB_Zoom.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TrB_Zoom.Size = New System.Drawing.Size(45, 444)
        Me.TrB_Zoom.SmallChange = 10
        Me.TrB_Zoom.TabIndex = 580
        Me.TrB_Zoom.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrB_Zoom.Value = 50
        '
        'TrB_Alpha
        '
        Me.TrB_Alpha.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrB_Alpha.LargeChange = 10
        Me.TrB_Alpha.Location = New System.Drawing.Point(566, 49)
        Me.TrB_Alpha.Maximum = 89
        Me.TrB_Alpha.Minimum = -89
        Me.TrB_Alpha.Name = "TrB_Alpha"
        Me.TrB_Alpha.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TrB_Alpha.Size = New System.Drawing.Size(45, 470)
        Me.TrB_Alpha.SmallChange = 5
        Me.TrB_Alpha.TabIndex = 578
        Me.TrB_Alpha.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'ElementHost1
        '
        Me.ElementHost1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ElementHost1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.ElementHost1.Location = New System.Drawing.Point(3, 3)
        Me.ElementHost1.Name = "ElementHost1"
        Me.ElementHost1.Size = New System.Drawing.Size(549, 516)
        Me.ElementHost1.TabIndex = 574
        Me.ElementHost1.Text = "ElementHost1"
        Me.ElementHost1.Child = Me.UserControl11
        '
        'lbl_HROT
        '
        Me.lbl_HROT.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_HROT.AutoSize = True
        Me.lbl_HROT.BackColor = System.Drawing.Color.Transparent
        Me.lbl_HROT.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_HROT.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_HROT.Location = New System.Drawing.Point(556, 525)
        Me.lbl_HROT.Name = "lbl_HROT"
        Me.lbl_HROT.Size = New System.Drawing.Size(35, 18)
        Me.lbl_HROT.TabIndex = 585
        Me.lbl_HROT.Text = "360°"
        '
        'lbl_ZOOM
        '
        Me.lbl_ZOOM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_ZOOM.AutoSize = True
        Me.lbl_ZOOM.BackColor = System.Drawing.Color.Transparent
        Me.lbl_ZOOM.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ZOOM.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_ZOOM.Location = New System.Drawing.Point(609, 47)
        Me.lbl_ZOOM.Name = "lbl_ZOOM"
        Me.lbl_ZOOM.Size = New System.Drawing.Size(37, 18)
        Me.lbl_ZOOM.TabIndex = 584
        Me.lbl_ZOOM.Text = "100%"
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label7.Location = New System.Drawing.Point(608, 29)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(39, 15)
        Me.Label7.TabIndex = 581
        Me.Label7.Text = "Zoom"
        '
        'TrB_Theta
        '
        Me.TrB_Theta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrB_Theta.LargeChange = 10
        Me.TrB_Theta.Location = New System.Drawing.Point(3, 525)
        Me.TrB_Theta.Maximum = 360
        Me.TrB_Theta.Name = "TrB_Theta"
        Me.TrB_Theta.Size = New System.Drawing.Size(549, 45)
        Me.TrB_Theta.SmallChange = 5
        Me.TrB_Theta.TabIndex = 579
        Me.TrB_Theta.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrB_Theta.Value = 285
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(606, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(18, 20)
        Me.Label3.TabIndex = 576
        Me.Label3.Text = "c"
        '
        'lbl_VROT
        '
        Me.lbl_VROT.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_VROT.AutoSize = True
        Me.lbl_VROT.BackColor = System.Drawing.Color.Transparent
        Me.lbl_VROT.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_VROT.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_VROT.Location = New System.Drawing.Point(563, 31)
        Me.lbl_VROT.Name = "lbl_VROT"
        Me.lbl_VROT.Size = New System.Drawing.Size(35, 18)
        Me.lbl_VROT.TabIndex = 583
        Me.lbl_VROT.Text = "360°"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(581, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(19, 20)
        Me.Label4.TabIndex = 577
        Me.Label4.Text = "b"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label5.Location = New System.Drawing.Point(558, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(19, 20)
        Me.Label5.TabIndex = 575
        Me.Label5.Text = "a"
        '
        'Panel17
        '
        Me.Panel17.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel17.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel17.Controls.Add(Me.Button2)
        Me.Panel17.Controls.Add(Me.CB_trans_Occupancy)
        Me.Panel17.Controls.Add(Me.RB_No_Occupancy)
        Me.Panel17.Controls.Add(Me.RB_Occupancy)
        Me.Panel17.Controls.Add(Me.Label15)
        Me.Panel17.Controls.Add(Me.btn_color_face_or1)
        Me.Panel17.Controls.Add(Me.NUD_faces_transparency)
        Me.Panel17.Controls.Add(Me.Label6)
        Me.Panel17.Controls.Add(Me.NUD_Atom_Transparency)
        Me.Panel17.Controls.Add(Me.Label8)
        Me.Panel17.Controls.Add(Me.Label80)
        Me.Panel17.Controls.Add(Me.CB_showarrete)
        Me.Panel17.Controls.Add(Me.CB_showface)
        Me.Panel17.Controls.Add(Me.CB_ShowAtoms)
        Me.Panel17.Controls.Add(Me.NUD_Taille_Atome)
        Me.Panel17.Controls.Add(Me.Label9)
        Me.Panel17.Controls.Add(Me.CmB_Draw_Quality)
        Me.Panel17.Controls.Add(Me.Label10)
        Me.Panel17.Controls.Add(Me.NUD_Edges_Size)
        Me.Panel17.Controls.Add(Me.Label11)
        Me.Panel17.Controls.Add(Me.Btn_SaveImage)
        Me.Panel17.Controls.Add(Me.CB_Maille_Multiple)
        Me.Panel17.Controls.Add(Me.Label12)
        Me.Panel17.Location = New System.Drawing.Point(901, 571)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(652, 126)
        Me.Panel17.TabIndex = 616
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button2.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.GreenYellow
        Me.Button2.Location = New System.Drawing.Point(492, 91)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(157, 27)
        Me.Button2.TabIndex = 618
        Me.Button2.Text = "genere pahse"
        Me.Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button2.UseVisualStyleBackColor = False
        Me.Button2.Visible = False
        '
        'CB_trans_Occupancy
        '
        Me.CB_trans_Occupancy.AutoSize = True
        Me.CB_trans_Occupancy.BackColor = System.Drawing.Color.Transparent
        Me.CB_trans_Occupancy.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_trans_Occupancy.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_trans_Occupancy.Location = New System.Drawing.Point(235, 101)
        Me.CB_trans_Occupancy.Name = "CB_trans_Occupancy"
        Me.CB_trans_Occupancy.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_trans_Occupancy.Size = New System.Drawing.Size(312, 22)
        Me.CB_trans_Occupancy.TabIndex = 558
        Me.CB_trans_Occupancy.Text = "Atoms Transparency as function of Occupancy"
        Me.CB_trans_Occupancy.UseVisualStyleBackColor = False
        '
        'RB_No_Occupancy
        '
        Me.RB_No_Occupancy.AutoSize = True
        Me.RB_No_Occupancy.Checked = True
        Me.RB_No_Occupancy.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.RB_No_Occupancy.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_No_Occupancy.Location = New System.Drawing.Point(132, 101)
        Me.RB_No_Occupancy.Name = "RB_No_Occupancy"
        Me.RB_No_Occupancy.Size = New System.Drawing.Size(192, 21)
        Me.RB_No_Occupancy.TabIndex = 557
        Me.RB_No_Occupancy.TabStop = True
        Me.RB_No_Occupancy.Text = "Do not considere occupancy"
        Me.RB_No_Occupancy.UseVisualStyleBackColor = True
        Me.RB_No_Occupancy.Visible = False
        '
        'RB_Occupancy
        '
        Me.RB_Occupancy.AutoSize = True
        Me.RB_Occupancy.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.RB_Occupancy.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Occupancy.Location = New System.Drawing.Point(196, 100)
        Me.RB_Occupancy.Name = "RB_Occupancy"
        Me.RB_Occupancy.Size = New System.Drawing.Size(150, 21)
        Me.RB_Occupancy.TabIndex = 557
        Me.RB_Occupancy.Text = "Considere occupancy"
        Me.RB_Occupancy.UseVisualStyleBackColor = True
        Me.RB_Occupancy.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label15.Location = New System.Drawing.Point(141, 75)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(82, 18)
        Me.Label15.TabIndex = 556
        Me.Label15.Text = "Faces Color:"
        '
        'btn_color_face_or1
        '
        Me.btn_color_face_or1.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_color_face_or1.Location = New System.Drawing.Point(224, 73)
        Me.btn_color_face_or1.Name = "btn_color_face_or1"
        Me.btn_color_face_or1.Size = New System.Drawing.Size(84, 23)
        Me.btn_color_face_or1.TabIndex = 555
        Me.btn_color_face_or1.UseVisualStyleBackColor = False
        '
        'NUD_faces_transparency
        '
        Me.NUD_faces_transparency.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_faces_transparency.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_faces_transparency.DecimalPlaces = 2
        Me.NUD_faces_transparency.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_faces_transparency.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_faces_transparency.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_faces_transparency.Location = New System.Drawing.Point(465, 74)
        Me.NUD_faces_transparency.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_faces_transparency.Name = "NUD_faces_transparency"
        Me.NUD_faces_transparency.Size = New System.Drawing.Size(82, 20)
        Me.NUD_faces_transparency.TabIndex = 552
        Me.NUD_faces_transparency.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_faces_transparency.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(328, 75)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(133, 18)
        Me.Label6.TabIndex = 553
        Me.Label6.Text = "Faces Transparency:"
        '
        'NUD_Atom_Transparency
        '
        Me.NUD_Atom_Transparency.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Atom_Transparency.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Atom_Transparency.DecimalPlaces = 2
        Me.NUD_Atom_Transparency.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Atom_Transparency.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Atom_Transparency.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_Atom_Transparency.Location = New System.Drawing.Point(465, 50)
        Me.NUD_Atom_Transparency.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Atom_Transparency.Name = "NUD_Atom_Transparency"
        Me.NUD_Atom_Transparency.Size = New System.Drawing.Size(82, 20)
        Me.NUD_Atom_Transparency.TabIndex = 552
        Me.NUD_Atom_Transparency.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Location = New System.Drawing.Point(323, 51)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(138, 18)
        Me.Label8.TabIndex = 553
        Me.Label8.Text = "Atoms Transparency:"
        '
        'Label80
        '
        Me.Label80.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label80.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label80.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label80.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label80.Location = New System.Drawing.Point(0, 0)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(652, 19)
        Me.Label80.TabIndex = 42
        Me.Label80.Text = "Drawing Options"
        Me.Label80.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CB_showarrete
        '
        Me.CB_showarrete.AutoSize = True
        Me.CB_showarrete.BackColor = System.Drawing.Color.Transparent
        Me.CB_showarrete.Checked = True
        Me.CB_showarrete.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_showarrete.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_showarrete.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_showarrete.Location = New System.Drawing.Point(18, 25)
        Me.CB_showarrete.Name = "CB_showarrete"
        Me.CB_showarrete.Size = New System.Drawing.Size(103, 22)
        Me.CB_showarrete.TabIndex = 414
        Me.CB_showarrete.Text = "Show Edges"
        Me.CB_showarrete.UseVisualStyleBackColor = False
        '
        'CB_showface
        '
        Me.CB_showface.AutoSize = True
        Me.CB_showface.BackColor = System.Drawing.Color.Transparent
        Me.CB_showface.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_showface.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_showface.Location = New System.Drawing.Point(18, 73)
        Me.CB_showface.Name = "CB_showface"
        Me.CB_showface.Size = New System.Drawing.Size(100, 22)
        Me.CB_showface.TabIndex = 413
        Me.CB_showface.Text = "Show Faces"
        Me.CB_showface.UseVisualStyleBackColor = False
        '
        'CB_ShowAtoms
        '
        Me.CB_ShowAtoms.AutoSize = True
        Me.CB_ShowAtoms.BackColor = System.Drawing.Color.Transparent
        Me.CB_ShowAtoms.Checked = True
        Me.CB_ShowAtoms.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_ShowAtoms.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_ShowAtoms.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_ShowAtoms.Location = New System.Drawing.Point(18, 49)
        Me.CB_ShowAtoms.Name = "CB_ShowAtoms"
        Me.CB_ShowAtoms.Size = New System.Drawing.Size(105, 22)
        Me.CB_ShowAtoms.TabIndex = 530
        Me.CB_ShowAtoms.Text = "Show Atoms"
        Me.CB_ShowAtoms.UseVisualStyleBackColor = False
        '
        'NUD_Taille_Atome
        '
        Me.NUD_Taille_Atome.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Taille_Atome.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Taille_Atome.DecimalPlaces = 2
        Me.NUD_Taille_Atome.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Taille_Atome.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Taille_Atome.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Taille_Atome.Location = New System.Drawing.Point(225, 50)
        Me.NUD_Taille_Atome.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_Taille_Atome.Name = "NUD_Taille_Atome"
        Me.NUD_Taille_Atome.Size = New System.Drawing.Size(82, 20)
        Me.NUD_Taille_Atome.TabIndex = 523
        Me.NUD_Taille_Atome.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Taille_Atome.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label9.Location = New System.Drawing.Point(148, 51)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(73, 18)
        Me.Label9.TabIndex = 524
        Me.Label9.Text = "Atom size:"
        '
        'CmB_Draw_Quality
        '
        Me.CmB_Draw_Quality.BackColor = System.Drawing.Color.DodgerBlue
        Me.CmB_Draw_Quality.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmB_Draw_Quality.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmB_Draw_Quality.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CmB_Draw_Quality.FormattingEnabled = True
        Me.CmB_Draw_Quality.Items.AddRange(New Object() {"Low", "Medium", "High"})
        Me.CmB_Draw_Quality.Location = New System.Drawing.Point(465, 26)
        Me.CmB_Draw_Quality.Name = "CmB_Draw_Quality"
        Me.CmB_Draw_Quality.Size = New System.Drawing.Size(82, 21)
        Me.CmB_Draw_Quality.TabIndex = 525
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(372, 27)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(89, 18)
        Me.Label10.TabIndex = 526
        Me.Label10.Text = "Draw quality:"
        '
        'NUD_Edges_Size
        '
        Me.NUD_Edges_Size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Edges_Size.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Edges_Size.DecimalPlaces = 2
        Me.NUD_Edges_Size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Edges_Size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Edges_Size.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_Edges_Size.Location = New System.Drawing.Point(225, 26)
        Me.NUD_Edges_Size.Maximum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_Edges_Size.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_Edges_Size.Name = "NUD_Edges_Size"
        Me.NUD_Edges_Size.Size = New System.Drawing.Size(82, 20)
        Me.NUD_Edges_Size.TabIndex = 527
        Me.NUD_Edges_Size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Edges_Size.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label11.Location = New System.Drawing.Point(150, 27)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(71, 18)
        Me.Label11.TabIndex = 528
        Me.Label11.Text = "Edge size:"
        '
        'Btn_SaveImage
        '
        Me.Btn_SaveImage.BackColor = System.Drawing.Color.Transparent
        Me.Btn_SaveImage.BackgroundImage = My.Resources.Resources.camera2
        Me.Btn_SaveImage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_SaveImage.FlatAppearance.BorderSize = 0
        Me.Btn_SaveImage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_SaveImage.ForeColor = System.Drawing.Color.Violet
        Me.Btn_SaveImage.Location = New System.Drawing.Point(575, 26)
        Me.Btn_SaveImage.Name = "Btn_SaveImage"
        Me.Btn_SaveImage.Size = New System.Drawing.Size(57, 57)
        Me.Btn_SaveImage.TabIndex = 532
        Me.Btn_SaveImage.Text = " "
        Me.Btn_SaveImage.UseVisualStyleBackColor = False
        '
        'CB_Maille_Multiple
        '
        Me.CB_Maille_Multiple.AutoSize = True
        Me.CB_Maille_Multiple.BackColor = System.Drawing.Color.Transparent
        Me.CB_Maille_Multiple.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Maille_Multiple.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Maille_Multiple.Location = New System.Drawing.Point(18, 98)
        Me.CB_Maille_Multiple.Name = "CB_Maille_Multiple"
        Me.CB_Maille_Multiple.Size = New System.Drawing.Size(90, 22)
        Me.CB_Maille_Multiple.TabIndex = 529
        Me.CB_Maille_Multiple.Text = "Multi Cells"
        Me.CB_Maille_Multiple.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.Location = New System.Drawing.Point(572, 86)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(66, 18)
        Me.Label12.TabIndex = 533
        Me.Label12.Text = "Snapshot"
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'btn_apply
        '
        Me.btn_apply.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_apply.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_apply.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_apply.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_apply.ForeColor = System.Drawing.Color.GreenYellow
        Me.btn_apply.Location = New System.Drawing.Point(151, 655)
        Me.btn_apply.Name = "btn_apply"
        Me.btn_apply.Size = New System.Drawing.Size(220, 41)
        Me.btn_apply.TabIndex = 617
        Me.btn_apply.Text = "Select this phase"
        Me.btn_apply.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_apply.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel4.Controls.Add(Me.Label_phase_list)
        Me.Panel4.Controls.Add(Me.TreeView_Phases)
        Me.Panel4.Location = New System.Drawing.Point(6, 182)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(365, 467)
        Me.Panel4.TabIndex = 618
        '
        'Label_phase_list
        '
        Me.Label_phase_list.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_phase_list.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_phase_list.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_phase_list.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_phase_list.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_phase_list.Location = New System.Drawing.Point(0, 0)
        Me.Label_phase_list.Name = "Label_phase_list"
        Me.Label_phase_list.Size = New System.Drawing.Size(365, 19)
        Me.Label_phase_list.TabIndex = 42
        Me.Label_phase_list.Text = "List"
        Me.Label_phase_list.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_cancel_exit
        '
        Me.btn_cancel_exit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_cancel_exit.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_cancel_exit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_cancel_exit.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_cancel_exit.ForeColor = System.Drawing.Color.White
        Me.btn_cancel_exit.Location = New System.Drawing.Point(6, 655)
        Me.btn_cancel_exit.Name = "btn_cancel_exit"
        Me.btn_cancel_exit.Size = New System.Drawing.Size(139, 41)
        Me.btn_cancel_exit.TabIndex = 619
        Me.btn_cancel_exit.Text = "Cancel Exit"
        Me.btn_cancel_exit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_cancel_exit.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel3.Controls.Add(Me.FlowLayoutPanel_ATOM)
        Me.Panel3.Controls.Add(Me.Label57)
        Me.Panel3.Location = New System.Drawing.Point(846, 10)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(49, 687)
        Me.Panel3.TabIndex = 620
        '
        'FlowLayoutPanel_ATOM
        '
        Me.FlowLayoutPanel_ATOM.Controls.Add(Me.btn_atom1)
        Me.FlowLayoutPanel_ATOM.Controls.Add(Me.btn_atom2)
        Me.FlowLayoutPanel_ATOM.Controls.Add(Me.btn_atom3)
        Me.FlowLayoutPanel_ATOM.Controls.Add(Me.btn_atom4)
        Me.FlowLayoutPanel_ATOM.Controls.Add(Me.btn_atom5)
        Me.FlowLayoutPanel_ATOM.Controls.Add(Me.btn_atom6)
        Me.FlowLayoutPanel_ATOM.Controls.Add(Me.btn_atom7)
        Me.FlowLayoutPanel_ATOM.Controls.Add(Me.btn_atom8)
        Me.FlowLayoutPanel_ATOM.Controls.Add(Me.btn_atom9)
        Me.FlowLayoutPanel_ATOM.Controls.Add(Me.btn_atom10)
        Me.FlowLayoutPanel_ATOM.Controls.Add(Me.btn_atom11)
        Me.FlowLayoutPanel_ATOM.Controls.Add(Me.btn_atom12)
        Me.FlowLayoutPanel_ATOM.Controls.Add(Me.btn_atom13)
        Me.FlowLayoutPanel_ATOM.Controls.Add(Me.btn_atom14)
        Me.FlowLayoutPanel_ATOM.Controls.Add(Me.btn_atom15)
        Me.FlowLayoutPanel_ATOM.Controls.Add(Me.btn_atom16)
        Me.FlowLayoutPanel_ATOM.Controls.Add(Me.btn_atom17)
        Me.FlowLayoutPanel_ATOM.Controls.Add(Me.btn_atom18)
        Me.FlowLayoutPanel_ATOM.Controls.Add(Me.btn_atom19)
        Me.FlowLayoutPanel_ATOM.Controls.Add(Me.btn_atom20)
        Me.FlowLayoutPanel_ATOM.Controls.Add(Me.btn_atom21)
        Me.FlowLayoutPanel_ATOM.Controls.Add(Me.btn_atom22)
        Me.FlowLayoutPanel_ATOM.Controls.Add(Me.btn_atom23)
        Me.FlowLayoutPanel_ATOM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel_ATOM.Location = New System.Drawing.Point(0, 19)
        Me.FlowLayoutPanel_ATOM.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel_ATOM.Name = "FlowLayoutPanel_ATOM"
        Me.FlowLayoutPanel_ATOM.Size = New System.Drawing.Size(49, 668)
        Me.FlowLayoutPanel_ATOM.TabIndex = 43
        '
        'btn_atom1
        '
        Me.btn_atom1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_atom1.FlatAppearance.BorderSize = 0
        Me.btn_atom1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_atom1.Location = New System.Drawing.Point(2, 2)
        Me.btn_atom1.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_atom1.Name = "btn_atom1"
        Me.btn_atom1.Size = New System.Drawing.Size(43, 38)
        Me.btn_atom1.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.btn_atom1, "Show/Hide Atom")
        Me.btn_atom1.UseVisualStyleBackColor = True
        '
        'btn_atom2
        '
        Me.btn_atom2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_atom2.FlatAppearance.BorderSize = 0
        Me.btn_atom2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_atom2.Location = New System.Drawing.Point(2, 44)
        Me.btn_atom2.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_atom2.Name = "btn_atom2"
        Me.btn_atom2.Size = New System.Drawing.Size(43, 38)
        Me.btn_atom2.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.btn_atom2, "Show/Hide Atom")
        Me.btn_atom2.UseVisualStyleBackColor = True
        '
        'btn_atom3
        '
        Me.btn_atom3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_atom3.FlatAppearance.BorderSize = 0
        Me.btn_atom3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_atom3.Location = New System.Drawing.Point(2, 86)
        Me.btn_atom3.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_atom3.Name = "btn_atom3"
        Me.btn_atom3.Size = New System.Drawing.Size(43, 38)
        Me.btn_atom3.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.btn_atom3, "Show/Hide Atom")
        Me.btn_atom3.UseVisualStyleBackColor = True
        '
        'btn_atom4
        '
        Me.btn_atom4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_atom4.FlatAppearance.BorderSize = 0
        Me.btn_atom4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_atom4.Location = New System.Drawing.Point(2, 128)
        Me.btn_atom4.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_atom4.Name = "btn_atom4"
        Me.btn_atom4.Size = New System.Drawing.Size(43, 38)
        Me.btn_atom4.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.btn_atom4, "Show/Hide Atom")
        Me.btn_atom4.UseVisualStyleBackColor = True
        '
        'btn_atom5
        '
        Me.btn_atom5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_atom5.FlatAppearance.BorderSize = 0
        Me.btn_atom5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_atom5.Location = New System.Drawing.Point(2, 170)
        Me.btn_atom5.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_atom5.Name = "btn_atom5"
        Me.btn_atom5.Size = New System.Drawing.Size(43, 38)
        Me.btn_atom5.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.btn_atom5, "Show/Hide Atom")
        Me.btn_atom5.UseVisualStyleBackColor = True
        '
        'btn_atom6
        '
        Me.btn_atom6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_atom6.FlatAppearance.BorderSize = 0
        Me.btn_atom6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_atom6.Location = New System.Drawing.Point(2, 212)
        Me.btn_atom6.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_atom6.Name = "btn_atom6"
        Me.btn_atom6.Size = New System.Drawing.Size(43, 38)
        Me.btn_atom6.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.btn_atom6, "Show/Hide Atom")
        Me.btn_atom6.UseVisualStyleBackColor = True
        '
        'btn_atom7
        '
        Me.btn_atom7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_atom7.FlatAppearance.BorderSize = 0
        Me.btn_atom7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_atom7.Location = New System.Drawing.Point(2, 254)
        Me.btn_atom7.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_atom7.Name = "btn_atom7"
        Me.btn_atom7.Size = New System.Drawing.Size(43, 38)
        Me.btn_atom7.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.btn_atom7, "Show/Hide Atom")
        Me.btn_atom7.UseVisualStyleBackColor = True
        '
        'btn_atom8
        '
        Me.btn_atom8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_atom8.FlatAppearance.BorderSize = 0
        Me.btn_atom8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_atom8.Location = New System.Drawing.Point(2, 296)
        Me.btn_atom8.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_atom8.Name = "btn_atom8"
        Me.btn_atom8.Size = New System.Drawing.Size(43, 38)
        Me.btn_atom8.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.btn_atom8, "Show/Hide Atom")
        Me.btn_atom8.UseVisualStyleBackColor = True
        '
        'btn_atom9
        '
        Me.btn_atom9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_atom9.FlatAppearance.BorderSize = 0
        Me.btn_atom9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_atom9.Location = New System.Drawing.Point(2, 338)
        Me.btn_atom9.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_atom9.Name = "btn_atom9"
        Me.btn_atom9.Size = New System.Drawing.Size(43, 38)
        Me.btn_atom9.TabIndex = 8
        Me.ToolTip1.SetToolTip(Me.btn_atom9, "Show/Hide Atom")
        Me.btn_atom9.UseVisualStyleBackColor = True
        '
        'btn_atom10
        '
        Me.btn_atom10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_atom10.FlatAppearance.BorderSize = 0
        Me.btn_atom10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_atom10.Location = New System.Drawing.Point(2, 380)
        Me.btn_atom10.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_atom10.Name = "btn_atom10"
        Me.btn_atom10.Size = New System.Drawing.Size(43, 38)
        Me.btn_atom10.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.btn_atom10, "Show/Hide Atom")
        Me.btn_atom10.UseVisualStyleBackColor = True
        '
        'btn_atom11
        '
        Me.btn_atom11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_atom11.FlatAppearance.BorderSize = 0
        Me.btn_atom11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_atom11.Location = New System.Drawing.Point(2, 422)
        Me.btn_atom11.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_atom11.Name = "btn_atom11"
        Me.btn_atom11.Size = New System.Drawing.Size(43, 38)
        Me.btn_atom11.TabIndex = 10
        Me.ToolTip1.SetToolTip(Me.btn_atom11, "Show/Hide Atom")
        Me.btn_atom11.UseVisualStyleBackColor = True
        '
        'btn_atom12
        '
        Me.btn_atom12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_atom12.FlatAppearance.BorderSize = 0
        Me.btn_atom12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_atom12.Location = New System.Drawing.Point(2, 464)
        Me.btn_atom12.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_atom12.Name = "btn_atom12"
        Me.btn_atom12.Size = New System.Drawing.Size(43, 38)
        Me.btn_atom12.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.btn_atom12, "Show/Hide Atom")
        Me.btn_atom12.UseVisualStyleBackColor = True
        '
        'btn_atom13
        '
        Me.btn_atom13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_atom13.FlatAppearance.BorderSize = 0
        Me.btn_atom13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_atom13.Location = New System.Drawing.Point(2, 506)
        Me.btn_atom13.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_atom13.Name = "btn_atom13"
        Me.btn_atom13.Size = New System.Drawing.Size(43, 38)
        Me.btn_atom13.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.btn_atom13, "Show/Hide Atom")
        Me.btn_atom13.UseVisualStyleBackColor = True
        '
        'btn_atom14
        '
        Me.btn_atom14.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_atom14.FlatAppearance.BorderSize = 0
        Me.btn_atom14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_atom14.Location = New System.Drawing.Point(2, 548)
        Me.btn_atom14.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_atom14.Name = "btn_atom14"
        Me.btn_atom14.Size = New System.Drawing.Size(43, 38)
        Me.btn_atom14.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.btn_atom14, "Show/Hide Atom")
        Me.btn_atom14.UseVisualStyleBackColor = True
        '
        'btn_atom15
        '
        Me.btn_atom15.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_atom15.FlatAppearance.BorderSize = 0
        Me.btn_atom15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_atom15.Location = New System.Drawing.Point(2, 590)
        Me.btn_atom15.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_atom15.Name = "btn_atom15"
        Me.btn_atom15.Size = New System.Drawing.Size(43, 38)
        Me.btn_atom15.TabIndex = 14
        Me.ToolTip1.SetToolTip(Me.btn_atom15, "Show/Hide Atom")
        Me.btn_atom15.UseVisualStyleBackColor = True
        '
        'btn_atom16
        '
        Me.btn_atom16.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_atom16.FlatAppearance.BorderSize = 0
        Me.btn_atom16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_atom16.Location = New System.Drawing.Point(2, 632)
        Me.btn_atom16.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_atom16.Name = "btn_atom16"
        Me.btn_atom16.Size = New System.Drawing.Size(43, 38)
        Me.btn_atom16.TabIndex = 15
        Me.ToolTip1.SetToolTip(Me.btn_atom16, "Show/Hide Atom")
        Me.btn_atom16.UseVisualStyleBackColor = True
        '
        'btn_atom17
        '
        Me.btn_atom17.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_atom17.FlatAppearance.BorderSize = 0
        Me.btn_atom17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_atom17.Location = New System.Drawing.Point(2, 674)
        Me.btn_atom17.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_atom17.Name = "btn_atom17"
        Me.btn_atom17.Size = New System.Drawing.Size(43, 38)
        Me.btn_atom17.TabIndex = 16
        Me.ToolTip1.SetToolTip(Me.btn_atom17, "Show/Hide Atom")
        Me.btn_atom17.UseVisualStyleBackColor = True
        '
        'btn_atom18
        '
        Me.btn_atom18.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_atom18.FlatAppearance.BorderSize = 0
        Me.btn_atom18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_atom18.Location = New System.Drawing.Point(2, 716)
        Me.btn_atom18.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_atom18.Name = "btn_atom18"
        Me.btn_atom18.Size = New System.Drawing.Size(43, 38)
        Me.btn_atom18.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.btn_atom18, "Show/Hide Atom")
        Me.btn_atom18.UseVisualStyleBackColor = True
        '
        'btn_atom19
        '
        Me.btn_atom19.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_atom19.FlatAppearance.BorderSize = 0
        Me.btn_atom19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_atom19.Location = New System.Drawing.Point(2, 758)
        Me.btn_atom19.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_atom19.Name = "btn_atom19"
        Me.btn_atom19.Size = New System.Drawing.Size(43, 38)
        Me.btn_atom19.TabIndex = 18
        Me.ToolTip1.SetToolTip(Me.btn_atom19, "Show/Hide Atom")
        Me.btn_atom19.UseVisualStyleBackColor = True
        '
        'btn_atom20
        '
        Me.btn_atom20.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_atom20.FlatAppearance.BorderSize = 0
        Me.btn_atom20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_atom20.Location = New System.Drawing.Point(2, 800)
        Me.btn_atom20.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_atom20.Name = "btn_atom20"
        Me.btn_atom20.Size = New System.Drawing.Size(43, 38)
        Me.btn_atom20.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.btn_atom20, "Show/Hide Atom")
        Me.btn_atom20.UseVisualStyleBackColor = True
        '
        'btn_atom21
        '
        Me.btn_atom21.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_atom21.FlatAppearance.BorderSize = 0
        Me.btn_atom21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_atom21.Location = New System.Drawing.Point(2, 842)
        Me.btn_atom21.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_atom21.Name = "btn_atom21"
        Me.btn_atom21.Size = New System.Drawing.Size(43, 38)
        Me.btn_atom21.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.btn_atom21, "Show/Hide Atom")
        Me.btn_atom21.UseVisualStyleBackColor = True
        '
        'btn_atom22
        '
        Me.btn_atom22.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_atom22.FlatAppearance.BorderSize = 0
        Me.btn_atom22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_atom22.Location = New System.Drawing.Point(2, 884)
        Me.btn_atom22.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_atom22.Name = "btn_atom22"
        Me.btn_atom22.Size = New System.Drawing.Size(43, 38)
        Me.btn_atom22.TabIndex = 21
        Me.ToolTip1.SetToolTip(Me.btn_atom22, "Show/Hide Atom")
        Me.btn_atom22.UseVisualStyleBackColor = True
        '
        'btn_atom23
        '
        Me.btn_atom23.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_atom23.FlatAppearance.BorderSize = 0
        Me.btn_atom23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_atom23.Location = New System.Drawing.Point(2, 926)
        Me.btn_atom23.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_atom23.Name = "btn_atom23"
        Me.btn_atom23.Size = New System.Drawing.Size(43, 38)
        Me.btn_atom23.TabIndex = 22
        Me.ToolTip1.SetToolTip(Me.btn_atom23, "Show/Hide Atom")
        Me.btn_atom23.UseVisualStyleBackColor = True
        '
        'Label57
        '
        Me.Label57.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label57.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label57.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label57.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label57.Location = New System.Drawing.Point(0, 0)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(49, 19)
        Me.Label57.TabIndex = 42
        Me.Label57.Text = "Atoms"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_Hexa_Conv
        '
        Me.Panel_Hexa_Conv.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Hexa_Conv.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel_Hexa_Conv.Controls.Add(Me.btn_Y_A)
        Me.Panel_Hexa_Conv.Controls.Add(Me.btn_X_A)
        Me.Panel_Hexa_Conv.Controls.Add(Me.RB_y_in_a)
        Me.Panel_Hexa_Conv.Controls.Add(Me.RB_x_in_a)
        Me.Panel_Hexa_Conv.Controls.Add(Me.Label_Texture_Hexa_Conv)
        Me.Panel_Hexa_Conv.Location = New System.Drawing.Point(377, 651)
        Me.Panel_Hexa_Conv.Name = "Panel_Hexa_Conv"
        Me.Panel_Hexa_Conv.Size = New System.Drawing.Size(463, 45)
        Me.Panel_Hexa_Conv.TabIndex = 621
        Me.Panel_Hexa_Conv.Visible = False
        '
        'btn_Y_A
        '
        Me.btn_Y_A.BackColor = System.Drawing.Color.Transparent
        Me.btn_Y_A.BackgroundImage = My.Resources.Resources.X_A
        Me.btn_Y_A.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_Y_A.FlatAppearance.BorderSize = 0
        Me.btn_Y_A.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_Y_A.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_Y_A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Y_A.Location = New System.Drawing.Point(274, 2)
        Me.btn_Y_A.Name = "btn_Y_A"
        Me.btn_Y_A.Size = New System.Drawing.Size(40, 40)
        Me.btn_Y_A.TabIndex = 128
        Me.btn_Y_A.UseVisualStyleBackColor = False
        '
        'btn_X_A
        '
        Me.btn_X_A.BackColor = System.Drawing.Color.Transparent
        Me.btn_X_A.BackgroundImage = My.Resources.Resources.Y_A
        Me.btn_X_A.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_X_A.FlatAppearance.BorderSize = 0
        Me.btn_X_A.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_X_A.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_X_A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_X_A.Location = New System.Drawing.Point(202, 2)
        Me.btn_X_A.Name = "btn_X_A"
        Me.btn_X_A.Size = New System.Drawing.Size(40, 40)
        Me.btn_X_A.TabIndex = 128
        Me.btn_X_A.UseVisualStyleBackColor = False
        '
        'RB_y_in_a
        '
        Me.RB_y_in_a.AutoSize = True
        Me.RB_y_in_a.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_y_in_a.Location = New System.Drawing.Point(255, 16)
        Me.RB_y_in_a.Name = "RB_y_in_a"
        Me.RB_y_in_a.Size = New System.Drawing.Size(14, 13)
        Me.RB_y_in_a.TabIndex = 127
        Me.RB_y_in_a.UseVisualStyleBackColor = True
        '
        'RB_x_in_a
        '
        Me.RB_x_in_a.AutoSize = True
        Me.RB_x_in_a.Checked = True
        Me.RB_x_in_a.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_x_in_a.Location = New System.Drawing.Point(184, 16)
        Me.RB_x_in_a.Name = "RB_x_in_a"
        Me.RB_x_in_a.Size = New System.Drawing.Size(14, 13)
        Me.RB_x_in_a.TabIndex = 126
        Me.RB_x_in_a.TabStop = True
        Me.RB_x_in_a.UseVisualStyleBackColor = True
        '
        'Label_Texture_Hexa_Conv
        '
        Me.Label_Texture_Hexa_Conv.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Label_Texture_Hexa_Conv.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_Texture_Hexa_Conv.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Texture_Hexa_Conv.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_Texture_Hexa_Conv.Location = New System.Drawing.Point(10, 13)
        Me.Label_Texture_Hexa_Conv.Name = "Label_Texture_Hexa_Conv"
        Me.Label_Texture_Hexa_Conv.Size = New System.Drawing.Size(167, 19)
        Me.Label_Texture_Hexa_Conv.TabIndex = 42
        Me.Label_Texture_Hexa_Conv.Text = "Hexagonal Convention"
        '
        'phases_test
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1560, 702)
        Me.Controls.Add(Me.Panel_Hexa_Conv)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.btn_cancel_exit)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.btn_apply)
        Me.Controls.Add(Me.Panel17)
        Me.Controls.Add(Me.Panel3D)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel68)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1364, 741)
        Me.Name = "phases_test"
        Me.Text = " - A T E X - Phases"
        Me.Panel68.ResumeLayout(False)
        Me.Panel68.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel3D.ResumeLayout(False)
        Me.Panel3D.PerformLayout()
        CType(Me.TrB_Zoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrB_Alpha, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrB_Theta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel17.ResumeLayout(False)
        Me.Panel17.PerformLayout()
        CType(Me.NUD_faces_transparency, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Atom_Transparency, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Taille_Atome, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Edges_Size, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.FlowLayoutPanel_ATOM.ResumeLayout(False)
        Me.Panel_Hexa_Conv.ResumeLayout(False)
        Me.Panel_Hexa_Conv.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
