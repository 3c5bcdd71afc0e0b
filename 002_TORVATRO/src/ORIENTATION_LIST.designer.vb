Partial Class ORIENTATION_LIST
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ORIENTATION_LIST))
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel_ORLI = New System.Windows.Forms.Panel()
        Me.DataGridView_orli = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.lbl_orli_phase = New System.Windows.Forms.Label()
        Me.lbl_orli_nbpoint = New System.Windows.Forms.Label()
        Me.lbl_title = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.ToolTip_OrLi = New System.Windows.Forms.ToolTip(Me.components)
        Me.Btn_Export_ODF = New System.Windows.Forms.Button()
        Me.btn_rot_data = New System.Windows.Forms.Button()
        Me.NUD_CLMN_Rot_Axe_Z_ebsd = New System.Windows.Forms.NumericUpDown()
        Me.NUD_CLMN_Rot_Axe_Y_ebsd = New System.Windows.Forms.NumericUpDown()
        Me.NUD_CLMN_Rot_Axe_X_ebsd = New System.Windows.Forms.NumericUpDown()
        Me.NUD_rot_w = New System.Windows.Forms.NumericUpDown()
        Me.NUD_rot_v = New System.Windows.Forms.NumericUpDown()
        Me.NUD_rot_u = New System.Windows.Forms.NumericUpDown()
        Me.btn_rot_crystal = New System.Windows.Forms.Button()
        Me.btn_Y_A = New System.Windows.Forms.Button()
        Me.btn_X_A = New System.Windows.Forms.Button()
        Me.RB_y_in_a = New System.Windows.Forms.RadioButton()
        Me.RB_x_in_a = New System.Windows.Forms.RadioButton()
        Me.btn_Sections = New System.Windows.Forms.Button()
        Me.btn_IPFs = New System.Windows.Forms.Button()
        Me.btn_PolFig = New System.Windows.Forms.Button()
        Me.btn_compo = New System.Windows.Forms.Button()
        Me.NUD_Isotropic_part_texture = New System.Windows.Forms.NumericUpDown()
        Me.NUD_phase_tex_ebsd = New System.Windows.Forms.NumericUpDown()
        Me.CB_Sample_Sym_Texture = New System.Windows.Forms.ComboBox()
        Me.NUD_gauss_texture = New System.Windows.Forms.NumericUpDown()
        Me.NUD_box_texture = New System.Windows.Forms.NumericUpDown()
        Me.NUD_rang_pair_texture = New System.Windows.Forms.NumericUpDown()
        Me.CB_Method_texture = New System.Windows.Forms.ComboBox()
        Me.NUD_rang_impair_texture = New System.Windows.Forms.NumericUpDown()
        Me.Panel33 = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.PictureBox_Rotation = New System.Windows.Forms.PictureBox()
        Me.Lbl_Z_Phi2_ebsd = New System.Windows.Forms.Label()
        Me.Rb_Axis_Angle_ebsd = New System.Windows.Forms.RadioButton()
        Me.Lbl_Y_Phi0_ebsd = New System.Windows.Forms.Label()
        Me.Rb_Euler_Angle_ebsd = New System.Windows.Forms.RadioButton()
        Me.Lbl_X_Phi1_ebsd = New System.Windows.Forms.Label()
        Me.Lbl_Rot_Axis_Angle_ebsd = New System.Windows.Forms.Label()
        Me.NUD_CLMN_Rot_Angle_ebsd = New System.Windows.Forms.NumericUpDown()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.CB_equivalent = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.NUD_rot_om = New System.Windows.Forms.NumericUpDown()
        Me.Label136 = New System.Windows.Forms.Label()
        Me.CB_create_atmROT = New System.Windows.Forms.CheckBox()
        Me.Panel67 = New System.Windows.Forms.Panel()
        Me.Label304 = New System.Windows.Forms.Label()
        Me.Panel_Textures = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label242 = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.Label236 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.PictureBox_torvatro = New System.Windows.Forms.PictureBox()
        Me.Btn_Export_Txt = New System.Windows.Forms.Button()
        Me.SaveFileDialog_ORLI = New System.Windows.Forms.SaveFileDialog()
        Me.btn_vpsc_export_txt = New System.Windows.Forms.Button()
        Me.Panel4.SuspendLayout()
        Me.Panel_ORLI.SuspendLayout()
        CType(Me.DataGridView_orli, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_CLMN_Rot_Axe_Z_ebsd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_CLMN_Rot_Axe_Y_ebsd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_CLMN_Rot_Axe_X_ebsd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_rot_w, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_rot_v, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_rot_u, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Isotropic_part_texture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_phase_tex_ebsd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_gauss_texture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_box_texture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_rang_pair_texture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_rang_impair_texture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel33.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.PictureBox_Rotation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_CLMN_Rot_Angle_ebsd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.NUD_rot_om, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel67.SuspendLayout()
        Me.Panel_Textures.SuspendLayout()
        Me.Panel11.SuspendLayout()
        CType(Me.PictureBox_torvatro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        'Panel4
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Controls.Add(Me.Panel7)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(1071, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 841)
        Me.Panel4.TabIndex = 408
        'Panel7
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel7.Location = New System.Drawing.Point(0, 840)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1, 1)
        Me.Panel7.TabIndex = 391
        'Panel5
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 841)
        Me.Panel5.TabIndex = 421
        'Panel3
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(1, 840)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1070, 1)
        Me.Panel3.TabIndex = 422
        'Panel_ORLI
        Me.Panel_ORLI.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_ORLI.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Panel_ORLI.Controls.Add(Me.DataGridView_orli)
        Me.Panel_ORLI.Controls.Add(Me.lbl_orli_phase)
        Me.Panel_ORLI.Controls.Add(Me.lbl_orli_nbpoint)
        Me.Panel_ORLI.Location = New System.Drawing.Point(288, 58)
        Me.Panel_ORLI.Name = "Panel_ORLI"
        Me.Panel_ORLI.Size = New System.Drawing.Size(776, 777)
        Me.Panel_ORLI.TabIndex = 426
        'DataGridView_orli
        Me.DataGridView_orli.AllowUserToAddRows = False
        Me.DataGridView_orli.AllowUserToDeleteRows = False
        Me.DataGridView_orli.AllowUserToResizeColumns = False
        Me.DataGridView_orli.AllowUserToResizeRows = False
        Me.DataGridView_orli.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView_orli.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.DataGridView_orli.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView_orli.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView_orli.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_orli.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView_orli.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_orli.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.Column6, Me.Column7, Me.Column8, Me.DataGridViewTextBoxColumn2})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView_orli.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView_orli.EnableHeadersVisualStyles = False
        Me.DataGridView_orli.GridColor = System.Drawing.Color.White
        Me.DataGridView_orli.Location = New System.Drawing.Point(11, 86)
        Me.DataGridView_orli.Name = "DataGridView_orli"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_orli.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView_orli.RowHeadersVisible = False
        Me.DataGridView_orli.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.DataGridView_orli.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView_orli.Size = New System.Drawing.Size(762, 687)
        Me.DataGridView_orli.TabIndex = 397
        'DataGridViewTextBoxColumn1
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn1.HeaderText = "#1"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 50
        'Column6
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column6.HeaderText = "Column6"
        Me.Column6.Name = "Column6"
        'Column7
        Me.Column7.HeaderText = "Column7"
        Me.Column7.Name = "Column7"
        'Column8
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column8.DefaultCellStyle = DataGridViewCellStyle7
        Me.Column8.HeaderText = "Column8"
        Me.Column8.Name = "Column8"
        'DataGridViewTextBoxColumn2
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.ForeColor = System.Drawing.Color.GreenYellow
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn2.HeaderText = "#2"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 50
        'lbl_orli_phase
        Me.lbl_orli_phase.AutoSize = True
        Me.lbl_orli_phase.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lbl_orli_phase.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_orli_phase.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_orli_phase.Location = New System.Drawing.Point(11, 50)
        Me.lbl_orli_phase.Name = "lbl_orli_phase"
        Me.lbl_orli_phase.Size = New System.Drawing.Size(123, 23)
        Me.lbl_orli_phase.TabIndex = 1
        Me.lbl_orli_phase.Text = "lbl_orli_phase"
        'lbl_orli_nbpoint
        Me.lbl_orli_nbpoint.AutoSize = True
        Me.lbl_orli_nbpoint.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lbl_orli_nbpoint.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_orli_nbpoint.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_orli_nbpoint.Location = New System.Drawing.Point(11, 16)
        Me.lbl_orli_nbpoint.Name = "lbl_orli_nbpoint"
        Me.lbl_orli_nbpoint.Size = New System.Drawing.Size(139, 23)
        Me.lbl_orli_nbpoint.TabIndex = 1
        Me.lbl_orli_nbpoint.Text = "lbl_orli_nbpoint"
        'lbl_title
        Me.lbl_title.AutoSize = True
        Me.lbl_title.BackColor = System.Drawing.Color.Transparent
        Me.lbl_title.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_title.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_title.Location = New System.Drawing.Point(283, 29)
        Me.lbl_title.Name = "lbl_title"
        Me.lbl_title.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_title.Size = New System.Drawing.Size(105, 26)
        Me.lbl_title.TabIndex = 427
        Me.lbl_title.Text = "Label Title"
        Me.lbl_title.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Panel6
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(1, 839)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1070, 1)
        Me.Panel6.TabIndex = 428
        'Btn_Export_ODF
        Me.Btn_Export_ODF.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Export_ODF.FlatAppearance.BorderSize = 0
        Me.Btn_Export_ODF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Export_ODF.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Export_ODF.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Export_ODF.Location = New System.Drawing.Point(9, 784)
        Me.Btn_Export_ODF.Name = "Btn_Export_ODF"
        Me.Btn_Export_ODF.Size = New System.Drawing.Size(121, 27)
        Me.Btn_Export_ODF.TabIndex = 468
        Me.Btn_Export_ODF.Text = "Export ODF"
        Me.ToolTip_OrLi.SetToolTip(Me.Btn_Export_ODF, "Start the ODF calculation and store it in a *.codf.torvatro file")
        Me.Btn_Export_ODF.UseVisualStyleBackColor = False
        'btn_rot_data
        Me.btn_rot_data.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_rot_data.BackgroundImage = CType(resources.GetObject("btn_rot_data.BackgroundImage"), System.Drawing.Image)
        Me.btn_rot_data.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_rot_data.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_rot_data.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_rot_data.FlatAppearance.BorderSize = 0
        Me.btn_rot_data.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_rot_data.Location = New System.Drawing.Point(229, 3)
        Me.btn_rot_data.Name = "btn_rot_data"
        Me.btn_rot_data.Size = New System.Drawing.Size(24, 287)
        Me.btn_rot_data.TabIndex = 122
        Me.ToolTip_OrLi.SetToolTip(Me.btn_rot_data, "Apply the rotation to the Sample reference system.")
        Me.btn_rot_data.UseVisualStyleBackColor = False
        'NUD_CLMN_Rot_Axe_Z_ebsd
        Me.NUD_CLMN_Rot_Axe_Z_ebsd.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_CLMN_Rot_Axe_Z_ebsd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_CLMN_Rot_Axe_Z_ebsd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_CLMN_Rot_Axe_Z_ebsd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_CLMN_Rot_Axe_Z_ebsd.Location = New System.Drawing.Point(141, 86)
        Me.NUD_CLMN_Rot_Axe_Z_ebsd.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_CLMN_Rot_Axe_Z_ebsd.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_CLMN_Rot_Axe_Z_ebsd.Name = "NUD_CLMN_Rot_Axe_Z_ebsd"
        Me.NUD_CLMN_Rot_Axe_Z_ebsd.Size = New System.Drawing.Size(65, 20)
        Me.NUD_CLMN_Rot_Axe_Z_ebsd.TabIndex = 148
        Me.NUD_CLMN_Rot_Axe_Z_ebsd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_OrLi.SetToolTip(Me.NUD_CLMN_Rot_Axe_Z_ebsd, "parameter 3 of the rotation")
        Me.NUD_CLMN_Rot_Axe_Z_ebsd.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'NUD_CLMN_Rot_Axe_Y_ebsd
        Me.NUD_CLMN_Rot_Axe_Y_ebsd.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_CLMN_Rot_Axe_Y_ebsd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_CLMN_Rot_Axe_Y_ebsd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_CLMN_Rot_Axe_Y_ebsd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_CLMN_Rot_Axe_Y_ebsd.Location = New System.Drawing.Point(141, 61)
        Me.NUD_CLMN_Rot_Axe_Y_ebsd.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_CLMN_Rot_Axe_Y_ebsd.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_CLMN_Rot_Axe_Y_ebsd.Name = "NUD_CLMN_Rot_Axe_Y_ebsd"
        Me.NUD_CLMN_Rot_Axe_Y_ebsd.Size = New System.Drawing.Size(65, 20)
        Me.NUD_CLMN_Rot_Axe_Y_ebsd.TabIndex = 147
        Me.NUD_CLMN_Rot_Axe_Y_ebsd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_OrLi.SetToolTip(Me.NUD_CLMN_Rot_Axe_Y_ebsd, "parameter 2 of the rotation")
        'NUD_CLMN_Rot_Axe_X_ebsd
        Me.NUD_CLMN_Rot_Axe_X_ebsd.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_CLMN_Rot_Axe_X_ebsd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_CLMN_Rot_Axe_X_ebsd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_CLMN_Rot_Axe_X_ebsd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_CLMN_Rot_Axe_X_ebsd.Location = New System.Drawing.Point(141, 35)
        Me.NUD_CLMN_Rot_Axe_X_ebsd.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_CLMN_Rot_Axe_X_ebsd.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_CLMN_Rot_Axe_X_ebsd.Name = "NUD_CLMN_Rot_Axe_X_ebsd"
        Me.NUD_CLMN_Rot_Axe_X_ebsd.Size = New System.Drawing.Size(65, 20)
        Me.NUD_CLMN_Rot_Axe_X_ebsd.TabIndex = 146
        Me.NUD_CLMN_Rot_Axe_X_ebsd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_OrLi.SetToolTip(Me.NUD_CLMN_Rot_Axe_X_ebsd, "Parameter 1 of the rotation.")
        'NUD_rot_w
        Me.NUD_rot_w.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_rot_w.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_rot_w.DecimalPlaces = 3
        Me.NUD_rot_w.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_rot_w.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_rot_w.Location = New System.Drawing.Point(122, 73)
        Me.NUD_rot_w.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_rot_w.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_rot_w.Name = "NUD_rot_w"
        Me.NUD_rot_w.Size = New System.Drawing.Size(89, 20)
        Me.NUD_rot_w.TabIndex = 158
        Me.NUD_rot_w.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_OrLi.SetToolTip(Me.NUD_rot_w, "parameter 3 of the rotation")
        Me.NUD_rot_w.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'NUD_rot_v
        Me.NUD_rot_v.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_rot_v.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_rot_v.DecimalPlaces = 3
        Me.NUD_rot_v.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_rot_v.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_rot_v.Location = New System.Drawing.Point(122, 48)
        Me.NUD_rot_v.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_rot_v.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_rot_v.Name = "NUD_rot_v"
        Me.NUD_rot_v.Size = New System.Drawing.Size(89, 20)
        Me.NUD_rot_v.TabIndex = 157
        Me.NUD_rot_v.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_OrLi.SetToolTip(Me.NUD_rot_v, "parameter 2 of the rotation")
        Me.NUD_rot_v.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'NUD_rot_u
        Me.NUD_rot_u.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_rot_u.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_rot_u.DecimalPlaces = 3
        Me.NUD_rot_u.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_rot_u.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_rot_u.Location = New System.Drawing.Point(122, 22)
        Me.NUD_rot_u.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_rot_u.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NUD_rot_u.Name = "NUD_rot_u"
        Me.NUD_rot_u.Size = New System.Drawing.Size(89, 20)
        Me.NUD_rot_u.TabIndex = 156
        Me.NUD_rot_u.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_OrLi.SetToolTip(Me.NUD_rot_u, "Parameter 1 of the rotation.")
        Me.NUD_rot_u.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'btn_rot_crystal
        Me.btn_rot_crystal.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_rot_crystal.BackgroundImage = CType(resources.GetObject("btn_rot_crystal.BackgroundImage"), System.Drawing.Image)
        Me.btn_rot_crystal.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_rot_crystal.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_rot_crystal.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_rot_crystal.FlatAppearance.BorderSize = 0
        Me.btn_rot_crystal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_rot_crystal.Location = New System.Drawing.Point(229, 3)
        Me.btn_rot_crystal.Name = "btn_rot_crystal"
        Me.btn_rot_crystal.Size = New System.Drawing.Size(24, 287)
        Me.btn_rot_crystal.TabIndex = 123
        Me.ToolTip_OrLi.SetToolTip(Me.btn_rot_crystal, "Apply the rotation to the Sample reference system.")
        Me.btn_rot_crystal.UseVisualStyleBackColor = False
        'btn_Y_A
        Me.btn_Y_A.BackgroundImage = My.Resources.Resources.X_A
        Me.btn_Y_A.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_Y_A.FlatAppearance.BorderSize = 0
        Me.btn_Y_A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Y_A.Location = New System.Drawing.Point(158, 21)
        Me.btn_Y_A.Name = "btn_Y_A"
        Me.btn_Y_A.Size = New System.Drawing.Size(60, 60)
        Me.btn_Y_A.TabIndex = 128
        Me.ToolTip_OrLi.SetToolTip(Me.btn_Y_A, "For the hexagonal crystals only: uses the a//y convention")
        Me.btn_Y_A.UseVisualStyleBackColor = True
        'btn_X_A
        Me.btn_X_A.BackgroundImage = My.Resources.Resources.Y_A
        Me.btn_X_A.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_X_A.FlatAppearance.BorderSize = 0
        Me.btn_X_A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_X_A.Location = New System.Drawing.Point(54, 21)
        Me.btn_X_A.Name = "btn_X_A"
        Me.btn_X_A.Size = New System.Drawing.Size(60, 60)
        Me.btn_X_A.TabIndex = 128
        Me.ToolTip_OrLi.SetToolTip(Me.btn_X_A, "For the hexagonal crystals only: uses the a//x convention")
        Me.btn_X_A.UseVisualStyleBackColor = True
        'RB_y_in_a
        Me.RB_y_in_a.AutoSize = True
        Me.RB_y_in_a.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_y_in_a.Location = New System.Drawing.Point(138, 45)
        Me.RB_y_in_a.Name = "RB_y_in_a"
        Me.RB_y_in_a.Size = New System.Drawing.Size(14, 13)
        Me.RB_y_in_a.TabIndex = 127
        Me.ToolTip_OrLi.SetToolTip(Me.RB_y_in_a, "For the hexagonal crystals only: uses the a//y convention")
        Me.RB_y_in_a.UseVisualStyleBackColor = True
        'RB_x_in_a
        Me.RB_x_in_a.AutoSize = True
        Me.RB_x_in_a.Checked = True
        Me.RB_x_in_a.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_x_in_a.Location = New System.Drawing.Point(34, 45)
        Me.RB_x_in_a.Name = "RB_x_in_a"
        Me.RB_x_in_a.Size = New System.Drawing.Size(14, 13)
        Me.RB_x_in_a.TabIndex = 126
        Me.RB_x_in_a.TabStop = True
        Me.ToolTip_OrLi.SetToolTip(Me.RB_x_in_a, "For the hexagonal crystals only: uses the a//x convention")
        Me.RB_x_in_a.UseVisualStyleBackColor = True
        'btn_Sections
        Me.btn_Sections.BackColor = System.Drawing.Color.Transparent
        Me.btn_Sections.BackgroundImage = CType(resources.GetObject("btn_Sections.BackgroundImage"), System.Drawing.Image)
        Me.btn_Sections.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_Sections.FlatAppearance.BorderSize = 0
        Me.btn_Sections.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_Sections.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_Sections.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Sections.Location = New System.Drawing.Point(144, 21)
        Me.btn_Sections.Name = "btn_Sections"
        Me.btn_Sections.Size = New System.Drawing.Size(50, 50)
        Me.btn_Sections.TabIndex = 29
        Me.ToolTip_OrLi.SetToolTip(Me.btn_Sections, "Start the ODF calculation and the Euler sections plotting.")
        Me.btn_Sections.UseVisualStyleBackColor = False
        'btn_IPFs
        Me.btn_IPFs.BackColor = System.Drawing.Color.Transparent
        Me.btn_IPFs.BackgroundImage = CType(resources.GetObject("btn_IPFs.BackgroundImage"), System.Drawing.Image)
        Me.btn_IPFs.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_IPFs.FlatAppearance.BorderSize = 0
        Me.btn_IPFs.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_IPFs.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_IPFs.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_IPFs.Location = New System.Drawing.Point(77, 21)
        Me.btn_IPFs.Name = "btn_IPFs"
        Me.btn_IPFs.Size = New System.Drawing.Size(50, 50)
        Me.btn_IPFs.TabIndex = 25
        Me.ToolTip_OrLi.SetToolTip(Me.btn_IPFs, "Start the ODF calculation and the Inverse Pole Figures plotting.")
        Me.btn_IPFs.UseVisualStyleBackColor = False
        'btn_PolFig
        Me.btn_PolFig.BackColor = System.Drawing.Color.Transparent
        Me.btn_PolFig.BackgroundImage = CType(resources.GetObject("btn_PolFig.BackgroundImage"), System.Drawing.Image)
        Me.btn_PolFig.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_PolFig.FlatAppearance.BorderSize = 0
        Me.btn_PolFig.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_PolFig.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_PolFig.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_PolFig.Location = New System.Drawing.Point(10, 21)
        Me.btn_PolFig.Name = "btn_PolFig"
        Me.btn_PolFig.Size = New System.Drawing.Size(50, 50)
        Me.btn_PolFig.TabIndex = 27
        Me.ToolTip_OrLi.SetToolTip(Me.btn_PolFig, "Start the ODF calculation and the Pole Figures plotting.")
        Me.btn_PolFig.UseVisualStyleBackColor = False
        'btn_compo
        Me.btn_compo.BackColor = System.Drawing.Color.Transparent
        Me.btn_compo.BackgroundImage = CType(resources.GetObject("btn_compo.BackgroundImage"), System.Drawing.Image)
        Me.btn_compo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_compo.FlatAppearance.BorderSize = 0
        Me.btn_compo.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_compo.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_compo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_compo.Location = New System.Drawing.Point(211, 21)
        Me.btn_compo.Name = "btn_compo"
        Me.btn_compo.Size = New System.Drawing.Size(50, 50)
        Me.btn_compo.TabIndex = 26
        Me.ToolTip_OrLi.SetToolTip(Me.btn_compo, "Start the ODF calculation and theComponents volume fraction calculation.")
        Me.btn_compo.UseVisualStyleBackColor = False
        'NUD_Isotropic_part_texture
        Me.NUD_Isotropic_part_texture.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Isotropic_part_texture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Isotropic_part_texture.DecimalPlaces = 2
        Me.NUD_Isotropic_part_texture.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Isotropic_part_texture.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Isotropic_part_texture.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_Isotropic_part_texture.Location = New System.Drawing.Point(129, 181)
        Me.NUD_Isotropic_part_texture.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Isotropic_part_texture.Name = "NUD_Isotropic_part_texture"
        Me.NUD_Isotropic_part_texture.Size = New System.Drawing.Size(53, 20)
        Me.NUD_Isotropic_part_texture.TabIndex = 141
        Me.NUD_Isotropic_part_texture.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_OrLi.SetToolTip(Me.NUD_Isotropic_part_texture, "Isotropic part of the ODF if known or guessed.")
        'NUD_phase_tex_ebsd
        Me.NUD_phase_tex_ebsd.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_phase_tex_ebsd.Enabled = False
        Me.NUD_phase_tex_ebsd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_phase_tex_ebsd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_phase_tex_ebsd.Location = New System.Drawing.Point(129, 29)
        Me.NUD_phase_tex_ebsd.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_phase_tex_ebsd.Name = "NUD_phase_tex_ebsd"
        Me.NUD_phase_tex_ebsd.Size = New System.Drawing.Size(53, 20)
        Me.NUD_phase_tex_ebsd.TabIndex = 89
        Me.NUD_phase_tex_ebsd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_OrLi.SetToolTip(Me.NUD_phase_tex_ebsd, "Select the crystallographic phase")
        Me.NUD_phase_tex_ebsd.Value = New Decimal(New Integer() {1, 0, 0, 0})
        'CB_Sample_Sym_Texture
        Me.CB_Sample_Sym_Texture.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_Sample_Sym_Texture.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_Sample_Sym_Texture.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Sample_Sym_Texture.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_Sample_Sym_Texture.FormattingEnabled = True
        Me.CB_Sample_Sym_Texture.Items.AddRange(New Object() {"Triclinic", "Monoclinic / X", "Monoclinic / Y", "Monoclinic / Z", "Orthorhombic", "Axisymmetric / Z"})
        Me.CB_Sample_Sym_Texture.Location = New System.Drawing.Point(129, 54)
        Me.CB_Sample_Sym_Texture.Name = "CB_Sample_Sym_Texture"
        Me.CB_Sample_Sym_Texture.Size = New System.Drawing.Size(132, 21)
        Me.CB_Sample_Sym_Texture.TabIndex = 136
        Me.ToolTip_OrLi.SetToolTip(Me.CB_Sample_Sym_Texture, "Select the sample symmetry induced by the process.")
        'NUD_gauss_texture
        Me.NUD_gauss_texture.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_gauss_texture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_gauss_texture.DecimalPlaces = 1
        Me.NUD_gauss_texture.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_gauss_texture.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_gauss_texture.Location = New System.Drawing.Point(129, 156)
        Me.NUD_gauss_texture.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_gauss_texture.Name = "NUD_gauss_texture"
        Me.NUD_gauss_texture.Size = New System.Drawing.Size(53, 20)
        Me.NUD_gauss_texture.TabIndex = 133
        Me.NUD_gauss_texture.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_OrLi.SetToolTip(Me.NUD_gauss_texture, "Gaussian width (degree) applied to each orientation.")
        Me.NUD_gauss_texture.Value = New Decimal(New Integer() {8, 0, 0, 0})
        'NUD_box_texture
        Me.NUD_box_texture.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_box_texture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_box_texture.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_box_texture.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_box_texture.Location = New System.Drawing.Point(129, 106)
        Me.NUD_box_texture.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_box_texture.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_box_texture.Name = "NUD_box_texture"
        Me.NUD_box_texture.Size = New System.Drawing.Size(53, 20)
        Me.NUD_box_texture.TabIndex = 132
        Me.NUD_box_texture.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_OrLi.SetToolTip(Me.NUD_box_texture, "Step Size in the Euler sections (degree).")
        Me.NUD_box_texture.Value = New Decimal(New Integer() {5, 0, 0, 0})
        'NUD_rang_pair_texture
        Me.NUD_rang_pair_texture.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_rang_pair_texture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_rang_pair_texture.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_rang_pair_texture.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_rang_pair_texture.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_rang_pair_texture.Location = New System.Drawing.Point(129, 131)
        Me.NUD_rang_pair_texture.Maximum = New Decimal(New Integer() {46, 0, 0, 0})
        Me.NUD_rang_pair_texture.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NUD_rang_pair_texture.Name = "NUD_rang_pair_texture"
        Me.NUD_rang_pair_texture.Size = New System.Drawing.Size(53, 20)
        Me.NUD_rang_pair_texture.TabIndex = 135
        Me.NUD_rang_pair_texture.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_OrLi.SetToolTip(Me.NUD_rang_pair_texture, "Maximum even rang of the series expansion for the ODF calculation.")
        Me.NUD_rang_pair_texture.Value = New Decimal(New Integer() {22, 0, 0, 0})
        'CB_Method_texture
        Me.CB_Method_texture.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_Method_texture.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_Method_texture.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Method_texture.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_Method_texture.FormattingEnabled = True
        Me.CB_Method_texture.Items.AddRange(New Object() {"Boxing + C-coefficients", "C-coefficients", "Direct Method"})
        Me.CB_Method_texture.Location = New System.Drawing.Point(129, 80)
        Me.CB_Method_texture.Name = "CB_Method_texture"
        Me.CB_Method_texture.Size = New System.Drawing.Size(132, 21)
        Me.CB_Method_texture.TabIndex = 137
        Me.ToolTip_OrLi.SetToolTip(Me.CB_Method_texture, "Select the calculation method.")
        'NUD_rang_impair_texture
        Me.NUD_rang_impair_texture.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_rang_impair_texture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_rang_impair_texture.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_rang_impair_texture.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_rang_impair_texture.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_rang_impair_texture.Location = New System.Drawing.Point(188, 131)
        Me.NUD_rang_impair_texture.Maximum = New Decimal(New Integer() {45, 0, 0, 0})
        Me.NUD_rang_impair_texture.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_rang_impair_texture.Name = "NUD_rang_impair_texture"
        Me.NUD_rang_impair_texture.Size = New System.Drawing.Size(53, 20)
        Me.NUD_rang_impair_texture.TabIndex = 131
        Me.NUD_rang_impair_texture.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_OrLi.SetToolTip(Me.NUD_rang_impair_texture, "Maximum odd rang of the series expansion for the ODF calculation.")
        Me.NUD_rang_impair_texture.Value = New Decimal(New Integer() {21, 0, 0, 0})
        'Panel33
        Me.Panel33.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel33.Controls.Add(Me.TabControl1)
        Me.Panel33.Controls.Add(Me.Label136)
        Me.Panel33.Controls.Add(Me.CB_create_atmROT)
        Me.Panel33.Location = New System.Drawing.Point(6, 405)
        Me.Panel33.Name = "Panel33"
        Me.Panel33.Size = New System.Drawing.Size(270, 376)
        Me.Panel33.TabIndex = 383
        'TabControl1
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(3, 22)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(264, 321)
        Me.TabControl1.TabIndex = 334
        'TabPage1
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.PictureBox_Rotation)
        Me.TabPage1.Controls.Add(Me.btn_rot_data)
        Me.TabPage1.Controls.Add(Me.Lbl_Z_Phi2_ebsd)
        Me.TabPage1.Controls.Add(Me.Rb_Axis_Angle_ebsd)
        Me.TabPage1.Controls.Add(Me.Lbl_Y_Phi0_ebsd)
        Me.TabPage1.Controls.Add(Me.Rb_Euler_Angle_ebsd)
        Me.TabPage1.Controls.Add(Me.NUD_CLMN_Rot_Axe_Z_ebsd)
        Me.TabPage1.Controls.Add(Me.Lbl_X_Phi1_ebsd)
        Me.TabPage1.Controls.Add(Me.NUD_CLMN_Rot_Axe_Y_ebsd)
        Me.TabPage1.Controls.Add(Me.Lbl_Rot_Axis_Angle_ebsd)
        Me.TabPage1.Controls.Add(Me.NUD_CLMN_Rot_Axe_X_ebsd)
        Me.TabPage1.Controls.Add(Me.NUD_CLMN_Rot_Angle_ebsd)
        Me.TabPage1.Font = New System.Drawing.Font("Candara Light", 9.75!)
        Me.TabPage1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.TabPage1.Location = New System.Drawing.Point(4, 24)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(256, 293)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Sample Frame"
        'PictureBox_Rotation
        Me.PictureBox_Rotation.Location = New System.Drawing.Point(5, 140)
        Me.PictureBox_Rotation.Name = "PictureBox_Rotation"
        Me.PictureBox_Rotation.Size = New System.Drawing.Size(215, 151)
        Me.PictureBox_Rotation.TabIndex = 333
        Me.PictureBox_Rotation.TabStop = False
        'Lbl_Z_Phi2_ebsd
        Me.Lbl_Z_Phi2_ebsd.AutoSize = True
        Me.Lbl_Z_Phi2_ebsd.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Z_Phi2_ebsd.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Z_Phi2_ebsd.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Z_Phi2_ebsd.Location = New System.Drawing.Point(16, 87)
        Me.Lbl_Z_Phi2_ebsd.Name = "Lbl_Z_Phi2_ebsd"
        Me.Lbl_Z_Phi2_ebsd.Size = New System.Drawing.Size(113, 15)
        Me.Lbl_Z_Phi2_ebsd.TabIndex = 150
        Me.Lbl_Z_Phi2_ebsd.Text = "Sample Rot. Axis Z:"
        Me.Lbl_Z_Phi2_ebsd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Rb_Axis_Angle_ebsd
        Me.Rb_Axis_Angle_ebsd.AutoSize = True
        Me.Rb_Axis_Angle_ebsd.Checked = True
        Me.Rb_Axis_Angle_ebsd.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rb_Axis_Angle_ebsd.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Rb_Axis_Angle_ebsd.Location = New System.Drawing.Point(16, 8)
        Me.Rb_Axis_Angle_ebsd.Name = "Rb_Axis_Angle_ebsd"
        Me.Rb_Axis_Angle_ebsd.Size = New System.Drawing.Size(89, 19)
        Me.Rb_Axis_Angle_ebsd.TabIndex = 141
        Me.Rb_Axis_Angle_ebsd.TabStop = True
        Me.Rb_Axis_Angle_ebsd.Text = "Axis - Angle"
        Me.Rb_Axis_Angle_ebsd.UseVisualStyleBackColor = True
        'Lbl_Y_Phi0_ebsd
        Me.Lbl_Y_Phi0_ebsd.AutoSize = True
        Me.Lbl_Y_Phi0_ebsd.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Y_Phi0_ebsd.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Y_Phi0_ebsd.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Y_Phi0_ebsd.Location = New System.Drawing.Point(17, 62)
        Me.Lbl_Y_Phi0_ebsd.Name = "Lbl_Y_Phi0_ebsd"
        Me.Lbl_Y_Phi0_ebsd.Size = New System.Drawing.Size(113, 15)
        Me.Lbl_Y_Phi0_ebsd.TabIndex = 149
        Me.Lbl_Y_Phi0_ebsd.Text = "Sample Rot. Axis Y:"
        Me.Lbl_Y_Phi0_ebsd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Rb_Euler_Angle_ebsd
        Me.Rb_Euler_Angle_ebsd.AutoSize = True
        Me.Rb_Euler_Angle_ebsd.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Rb_Euler_Angle_ebsd.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Rb_Euler_Angle_ebsd.Location = New System.Drawing.Point(122, 8)
        Me.Rb_Euler_Angle_ebsd.Name = "Rb_Euler_Angle_ebsd"
        Me.Rb_Euler_Angle_ebsd.Size = New System.Drawing.Size(92, 19)
        Me.Rb_Euler_Angle_ebsd.TabIndex = 142
        Me.Rb_Euler_Angle_ebsd.Text = "Euler angles"
        Me.Rb_Euler_Angle_ebsd.UseVisualStyleBackColor = True
        'Lbl_X_Phi1_ebsd
        Me.Lbl_X_Phi1_ebsd.AutoSize = True
        Me.Lbl_X_Phi1_ebsd.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_X_Phi1_ebsd.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_X_Phi1_ebsd.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_X_Phi1_ebsd.Location = New System.Drawing.Point(17, 36)
        Me.Lbl_X_Phi1_ebsd.Name = "Lbl_X_Phi1_ebsd"
        Me.Lbl_X_Phi1_ebsd.Size = New System.Drawing.Size(113, 15)
        Me.Lbl_X_Phi1_ebsd.TabIndex = 143
        Me.Lbl_X_Phi1_ebsd.Text = "Sample Rot. Axis X:"
        Me.Lbl_X_Phi1_ebsd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Lbl_Rot_Axis_Angle_ebsd
        Me.Lbl_Rot_Axis_Angle_ebsd.AutoSize = True
        Me.Lbl_Rot_Axis_Angle_ebsd.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Rot_Axis_Angle_ebsd.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rot_Axis_Angle_ebsd.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Rot_Axis_Angle_ebsd.Location = New System.Drawing.Point(21, 112)
        Me.Lbl_Rot_Axis_Angle_ebsd.Name = "Lbl_Rot_Axis_Angle_ebsd"
        Me.Lbl_Rot_Axis_Angle_ebsd.Size = New System.Drawing.Size(109, 15)
        Me.Lbl_Rot_Axis_Angle_ebsd.TabIndex = 144
        Me.Lbl_Rot_Axis_Angle_ebsd.Text = "Rotation Angle (°):"
        Me.Lbl_Rot_Axis_Angle_ebsd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'NUD_CLMN_Rot_Angle_ebsd
        Me.NUD_CLMN_Rot_Angle_ebsd.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_CLMN_Rot_Angle_ebsd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_CLMN_Rot_Angle_ebsd.DecimalPlaces = 1
        Me.NUD_CLMN_Rot_Angle_ebsd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_CLMN_Rot_Angle_ebsd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_CLMN_Rot_Angle_ebsd.Location = New System.Drawing.Point(141, 112)
        Me.NUD_CLMN_Rot_Angle_ebsd.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        Me.NUD_CLMN_Rot_Angle_ebsd.Minimum = New Decimal(New Integer() {3600, 0, 0, -2147483648})
        Me.NUD_CLMN_Rot_Angle_ebsd.Name = "NUD_CLMN_Rot_Angle_ebsd"
        Me.NUD_CLMN_Rot_Angle_ebsd.Size = New System.Drawing.Size(65, 20)
        Me.NUD_CLMN_Rot_Angle_ebsd.TabIndex = 145
        Me.NUD_CLMN_Rot_Angle_ebsd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'TabPage2
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.CB_equivalent)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.NUD_rot_w)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.NUD_rot_v)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.NUD_rot_u)
        Me.TabPage2.Controls.Add(Me.NUD_rot_om)
        Me.TabPage2.Controls.Add(Me.btn_rot_crystal)
        Me.TabPage2.Font = New System.Drawing.Font("Candara Light", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabPage2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.TabPage2.Location = New System.Drawing.Point(4, 24)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(256, 293)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Crystal Frame"
        'Label9
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label9.Location = New System.Drawing.Point(22, 160)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(151, 39)
        Me.Label9.TabIndex = 162
        Me.Label9.Text = "For hexagonal symmetry, < u v w > is < u v t w >"
        'CB_equivalent
        Me.CB_equivalent.AutoSize = True
        Me.CB_equivalent.BackColor = System.Drawing.Color.Transparent
        Me.CB_equivalent.Checked = True
        Me.CB_equivalent.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_equivalent.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_equivalent.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_equivalent.Location = New System.Drawing.Point(27, 130)
        Me.CB_equivalent.Name = "CB_equivalent"
        Me.CB_equivalent.Size = New System.Drawing.Size(119, 19)
        Me.CB_equivalent.TabIndex = 161
        Me.CB_equivalent.Text = "With equivalents"
        Me.CB_equivalent.UseVisualStyleBackColor = False
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(96, 76)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 15)
        Me.Label1.TabIndex = 160
        Me.Label1.Text = "w:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label3.Location = New System.Drawing.Point(100, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(16, 15)
        Me.Label3.TabIndex = 159
        Me.Label3.Text = "v:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Location = New System.Drawing.Point(99, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(17, 15)
        Me.Label7.TabIndex = 153
        Me.Label7.Text = "u:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Location = New System.Drawing.Point(7, 102)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(109, 15)
        Me.Label8.TabIndex = 154
        Me.Label8.Text = "Rotation Angle (°):"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'NUD_rot_om
        Me.NUD_rot_om.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_rot_om.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_rot_om.DecimalPlaces = 1
        Me.NUD_rot_om.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_rot_om.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_rot_om.Location = New System.Drawing.Point(122, 99)
        Me.NUD_rot_om.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        Me.NUD_rot_om.Minimum = New Decimal(New Integer() {3600, 0, 0, -2147483648})
        Me.NUD_rot_om.Name = "NUD_rot_om"
        Me.NUD_rot_om.Size = New System.Drawing.Size(89, 20)
        Me.NUD_rot_om.TabIndex = 155
        Me.NUD_rot_om.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_rot_om.Value = New Decimal(New Integer() {60, 0, 0, 0})
        'Label136
        Me.Label136.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label136.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label136.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label136.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label136.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label136.Location = New System.Drawing.Point(0, 0)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(270, 19)
        Me.Label136.TabIndex = 42
        Me.Label136.Text = "Rotate Data"
        Me.Label136.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'CB_create_atmROT
        Me.CB_create_atmROT.AutoSize = True
        Me.CB_create_atmROT.BackColor = System.Drawing.Color.Transparent
        Me.CB_create_atmROT.Checked = True
        Me.CB_create_atmROT.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_create_atmROT.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_create_atmROT.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_create_atmROT.Location = New System.Drawing.Point(4, 350)
        Me.CB_create_atmROT.Name = "CB_create_atmROT"
        Me.CB_create_atmROT.Size = New System.Drawing.Size(151, 19)
        Me.CB_create_atmROT.TabIndex = 123
        Me.CB_create_atmROT.Text = "Create a new TORVATRO file"
        Me.CB_create_atmROT.UseVisualStyleBackColor = False
        'Panel67
        Me.Panel67.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel67.Controls.Add(Me.btn_Y_A)
        Me.Panel67.Controls.Add(Me.btn_X_A)
        Me.Panel67.Controls.Add(Me.RB_y_in_a)
        Me.Panel67.Controls.Add(Me.RB_x_in_a)
        Me.Panel67.Controls.Add(Me.Label304)
        Me.Panel67.Location = New System.Drawing.Point(6, 218)
        Me.Panel67.Name = "Panel67"
        Me.Panel67.Size = New System.Drawing.Size(270, 86)
        Me.Panel67.TabIndex = 384
        'Label304
        Me.Label304.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label304.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label304.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label304.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label304.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label304.Location = New System.Drawing.Point(0, 0)
        Me.Label304.Name = "Label304"
        Me.Label304.Size = New System.Drawing.Size(270, 19)
        Me.Label304.TabIndex = 42
        Me.Label304.Text = "Hexagonal Convention"
        Me.Label304.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Panel_Textures
        Me.Panel_Textures.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Textures.Controls.Add(Me.Label6)
        Me.Panel_Textures.Controls.Add(Me.Label2)
        Me.Panel_Textures.Controls.Add(Me.Label4)
        Me.Panel_Textures.Controls.Add(Me.Label5)
        Me.Panel_Textures.Controls.Add(Me.Label242)
        Me.Panel_Textures.Controls.Add(Me.btn_Sections)
        Me.Panel_Textures.Controls.Add(Me.btn_IPFs)
        Me.Panel_Textures.Controls.Add(Me.btn_PolFig)
        Me.Panel_Textures.Controls.Add(Me.btn_compo)
        Me.Panel_Textures.Location = New System.Drawing.Point(6, 308)
        Me.Panel_Textures.Name = "Panel_Textures"
        Me.Panel_Textures.Size = New System.Drawing.Size(270, 94)
        Me.Panel_Textures.TabIndex = 401
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(218, 68)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 15)
        Me.Label6.TabIndex = 46
        Me.Label6.Text = "Comp."
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(87, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 15)
        Me.Label2.TabIndex = 44
        Me.Label2.Text = "I. P. F."
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(10, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 15)
        Me.Label4.TabIndex = 45
        Me.Label4.Text = "Pole Fig."
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(145, 68)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(54, 15)
        Me.Label5.TabIndex = 43
        Me.Label5.Text = "Sections"
        'Label242
        Me.Label242.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label242.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label242.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label242.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label242.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label242.Location = New System.Drawing.Point(0, 0)
        Me.Label242.Name = "Label242"
        Me.Label242.Size = New System.Drawing.Size(270, 19)
        Me.Label242.TabIndex = 42
        Me.Label242.Text = "Textures"
        Me.Label242.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Panel11
        Me.Panel11.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel11.Controls.Add(Me.NUD_Isotropic_part_texture)
        Me.Panel11.Controls.Add(Me.NUD_phase_tex_ebsd)
        Me.Panel11.Controls.Add(Me.CB_Sample_Sym_Texture)
        Me.Panel11.Controls.Add(Me.Label52)
        Me.Panel11.Controls.Add(Me.Label50)
        Me.Panel11.Controls.Add(Me.NUD_gauss_texture)
        Me.Panel11.Controls.Add(Me.NUD_box_texture)
        Me.Panel11.Controls.Add(Me.NUD_rang_pair_texture)
        Me.Panel11.Controls.Add(Me.Label54)
        Me.Panel11.Controls.Add(Me.Label55)
        Me.Panel11.Controls.Add(Me.CB_Method_texture)
        Me.Panel11.Controls.Add(Me.Label62)
        Me.Panel11.Controls.Add(Me.Label63)
        Me.Panel11.Controls.Add(Me.Label69)
        Me.Panel11.Controls.Add(Me.NUD_rang_impair_texture)
        Me.Panel11.Controls.Add(Me.Label236)
        Me.Panel11.Location = New System.Drawing.Point(6, 6)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(270, 209)
        Me.Panel11.TabIndex = 400
        'Label52
        Me.Label52.AutoSize = True
        Me.Label52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label52.Location = New System.Drawing.Point(17, 56)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(108, 15)
        Me.Label52.TabIndex = 123
        Me.Label52.Text = "Sample symmetry:"
        'Label50
        Me.Label50.AutoSize = True
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Enabled = False
        Me.Label50.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label50.Location = New System.Drawing.Point(83, 31)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(42, 15)
        Me.Label50.TabIndex = 90
        Me.Label50.Text = "Phase:"
        'Label54
        Me.Label54.AutoSize = True
        Me.Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label54.Location = New System.Drawing.Point(19, 131)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(105, 15)
        Me.Label54.TabIndex = 126
        Me.Label54.Text = "Dev. EVEN / ODD:"
        'Label55
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label55.Location = New System.Drawing.Point(9, 81)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(116, 15)
        Me.Label55.TabIndex = 125
        Me.Label55.Text = "Calculation Method:"
        'Label62
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label62.Location = New System.Drawing.Point(15, 156)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(110, 15)
        Me.Label62.TabIndex = 127
        Me.Label62.Text = "Gaussian width (°):"
        'Label63
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label63.Location = New System.Drawing.Point(9, 106)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(116, 15)
        Me.Label63.TabIndex = 124
        Me.Label63.Text = "Boxes size (1 - 15°):"
        'Label69
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label69.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label69.Location = New System.Drawing.Point(44, 181)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(81, 15)
        Me.Label69.TabIndex = 129
        Me.Label69.Text = "Isotropic Part:"
        'Label236
        Me.Label236.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label236.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label236.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label236.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label236.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label236.Location = New System.Drawing.Point(0, 0)
        Me.Label236.Name = "Label236"
        Me.Label236.Size = New System.Drawing.Size(270, 19)
        Me.Label236.TabIndex = 42
        Me.Label236.Text = "Textures Options"
        Me.Label236.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label36
        Me.Label36.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label36.Location = New System.Drawing.Point(734, 6)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(230, 25)
        Me.Label36.TabIndex = 558
        Me.Label36.Text = "Module for List of Orientattions"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'PictureBox_torvatro
        Me.PictureBox_torvatro.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox_torvatro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox_torvatro.Image = My.Resources.Resources.TORVATRO_LOGO_1
        Me.PictureBox_torvatro.Location = New System.Drawing.Point(967, 5)
        Me.PictureBox_torvatro.Name = "PictureBox_torvatro"
        Me.PictureBox_torvatro.Size = New System.Drawing.Size(97, 29)
        Me.PictureBox_torvatro.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_torvatro.TabIndex = 557
        Me.PictureBox_torvatro.TabStop = False
        'Btn_Export_Txt
        Me.Btn_Export_Txt.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Export_Txt.FlatAppearance.BorderSize = 0
        Me.Btn_Export_Txt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Export_Txt.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Export_Txt.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Export_Txt.Location = New System.Drawing.Point(139, 784)
        Me.Btn_Export_Txt.Name = "Btn_Export_Txt"
        Me.Btn_Export_Txt.Size = New System.Drawing.Size(137, 27)
        Me.Btn_Export_Txt.TabIndex = 468
        Me.Btn_Export_Txt.Text = "Export TXT"
        Me.Btn_Export_Txt.UseVisualStyleBackColor = False
        'btn_vpsc_export_txt
        Me.btn_vpsc_export_txt.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_vpsc_export_txt.FlatAppearance.BorderSize = 0
        Me.btn_vpsc_export_txt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_vpsc_export_txt.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_vpsc_export_txt.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_vpsc_export_txt.Location = New System.Drawing.Point(9, 815)
        Me.btn_vpsc_export_txt.Name = "btn_vpsc_export_txt"
        Me.btn_vpsc_export_txt.Size = New System.Drawing.Size(267, 22)
        Me.btn_vpsc_export_txt.TabIndex = 559
        Me.btn_vpsc_export_txt.Text = "Export each increment to txt"
        Me.btn_vpsc_export_txt.UseVisualStyleBackColor = False
        Me.btn_vpsc_export_txt.Visible = False
        'ORIENTATION_LIST
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1072, 841)
        Me.Controls.Add(Me.btn_vpsc_export_txt)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.PictureBox_torvatro)
        Me.Controls.Add(Me.Btn_Export_Txt)
        Me.Controls.Add(Me.Btn_Export_ODF)
        Me.Controls.Add(Me.Panel33)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel67)
        Me.Controls.Add(Me.lbl_title)
        Me.Controls.Add(Me.Panel_Textures)
        Me.Controls.Add(Me.Panel_ORLI)
        Me.Controls.Add(Me.Panel11)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ORIENTATION_LIST"
        Me.Text = "- Orientation List"
        Me.Panel4.ResumeLayout(False)
        Me.Panel_ORLI.ResumeLayout(False)
        Me.Panel_ORLI.PerformLayout()
        CType(Me.DataGridView_orli, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_CLMN_Rot_Axe_Z_ebsd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_CLMN_Rot_Axe_Y_ebsd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_CLMN_Rot_Axe_X_ebsd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_rot_w, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_rot_v, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_rot_u, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Isotropic_part_texture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_phase_tex_ebsd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_gauss_texture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_box_texture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_rang_pair_texture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_rang_impair_texture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel33.ResumeLayout(False)
        Me.Panel33.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.PictureBox_Rotation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_CLMN_Rot_Angle_ebsd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.NUD_rot_om, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel67.ResumeLayout(False)
        Me.Panel67.PerformLayout()
        Me.Panel_Textures.ResumeLayout(False)
        Me.Panel_Textures.PerformLayout()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        CType(Me.PictureBox_torvatro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
