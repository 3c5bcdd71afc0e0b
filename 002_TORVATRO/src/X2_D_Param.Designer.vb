Partial Class X2_D_Param
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(X2_D_Param))
        Me.Lbl_le_scan_marque = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.lbl_0 = New System.Windows.Forms.Label()
        Me.NUD_Dgamma_1 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Dbeta_1 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Dalpha_1 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Dc_1 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Db_1 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Da_1 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Dgamma_2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Dbeta_2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Dalpha_2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Dc_2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Db_2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Da_2 = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NUD_Dgamma_3 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Dbeta_3 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Dalpha_3 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Dc_3 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Db_3 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Da_3 = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NUD_Dgamma_4 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Dbeta_4 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Dalpha_4 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Dc_4 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Db_4 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Da_4 = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel81 = New System.Windows.Forms.Panel()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CB_same_phase_SF = New System.Windows.Forms.CheckBox()
        Me.CB_same_phase_gamma = New System.Windows.Forms.CheckBox()
        Me.CB_same_phase_beta = New System.Windows.Forms.CheckBox()
        Me.CB_same_phase_alpha = New System.Windows.Forms.CheckBox()
        Me.CB_same_phase_c = New System.Windows.Forms.CheckBox()
        Me.CB_same_phase_b = New System.Windows.Forms.CheckBox()
        Me.CB_same_phase_a = New System.Windows.Forms.CheckBox()
        Me.CB_all_the_same_phase = New System.Windows.Forms.CheckBox()
        Me.lbl_nbphase_adv = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Flow_prof_adv_ph_4 = New System.Windows.Forms.FlowLayoutPanel()
        Me.NUD_D_SF_4 = New System.Windows.Forms.NumericUpDown()
        Me.CB_same_phase_4 = New System.Windows.Forms.CheckBox()
        Me.Flow_prof_adv_ph_3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.NUD_D_SF_3 = New System.Windows.Forms.NumericUpDown()
        Me.CB_same_phase_3 = New System.Windows.Forms.CheckBox()
        Me.Flow_prof_adv_ph_2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.NUD_D_SF_2 = New System.Windows.Forms.NumericUpDown()
        Me.CB_same_phase_2 = New System.Windows.Forms.CheckBox()
        Me.Flow_prof_adv_ph_1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.NUD_D_SF_1 = New System.Windows.Forms.NumericUpDown()
        Me.CB_same_phase_1 = New System.Windows.Forms.CheckBox()
        Me.Label346 = New System.Windows.Forms.Label()
        Me.Btn_SAve_Param = New System.Windows.Forms.Button()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.NUD_Detecteur_PixSize_X = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Detecteur_PixSize_Y = New System.Windows.Forms.NumericUpDown()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.NUD_Detecteur_Centre_X = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Detecteur_Centre_Y = New System.Windows.Forms.NumericUpDown()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.NUD_Detecteur_NbpixY = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Param_Lambda = New System.Windows.Forms.NumericUpDown()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.NUD_Detecteur_Distance = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Detecteur_NBpixX = New System.Windows.Forms.NumericUpDown()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.CB_Gonio_Complement_Khi = New System.Windows.Forms.CheckBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.NUD_Gonio_Phi = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Gonio_Khi = New System.Windows.Forms.NumericUpDown()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.NUD_Gonio_Theta = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Gonio_2Theta = New System.Windows.Forms.NumericUpDown()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Panel15 = New System.Windows.Forms.Panel()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.NumericUpDown5 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown6 = New System.Windows.Forms.NumericUpDown()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.NumericUpDown7 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown8 = New System.Windows.Forms.NumericUpDown()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel4 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.NumericUpDown9 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown10 = New System.Windows.Forms.NumericUpDown()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel5 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.NumericUpDown11 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown12 = New System.Windows.Forms.NumericUpDown()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.FlowLayoutPanel6 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.NumericUpDown13 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown14 = New System.Windows.Forms.NumericUpDown()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel7 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.NumericUpDown15 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown16 = New System.Windows.Forms.NumericUpDown()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.FlowLayoutPanel8 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.NumericUpDown17 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown18 = New System.Windows.Forms.NumericUpDown()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel9 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.NumericUpDown19 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown20 = New System.Windows.Forms.NumericUpDown()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel10 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.NumericUpDown21 = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown22 = New System.Windows.Forms.NumericUpDown()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.lbl_Param_Nb_Cliches = New System.Windows.Forms.Label()
        Me.CB_all_the_same_peak = New System.Windows.Forms.CheckBox()
        Me.CB_same_2Theta = New System.Windows.Forms.CheckBox()
        Me.CB_same_Theta = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.CB_same_Khi = New System.Windows.Forms.CheckBox()
        Me.CB_same_Phi = New System.Windows.Forms.CheckBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Panel4.SuspendLayout()
        CType(Me.NUD_Dgamma_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Dbeta_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Dalpha_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Dc_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Db_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Da_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Dgamma_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Dbeta_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Dalpha_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Dc_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Db_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Da_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Dgamma_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Dbeta_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Dalpha_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Dc_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Db_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Da_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Dgamma_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Dbeta_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Dalpha_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Dc_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Db_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Da_4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel81.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel9.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Flow_prof_adv_ph_4.SuspendLayout()
        CType(Me.NUD_D_SF_4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Flow_prof_adv_ph_3.SuspendLayout()
        CType(Me.NUD_D_SF_3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Flow_prof_adv_ph_2.SuspendLayout()
        CType(Me.NUD_D_SF_2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Flow_prof_adv_ph_1.SuspendLayout()
        CType(Me.NUD_D_SF_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel11.SuspendLayout()
        CType(Me.NUD_Detecteur_PixSize_X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Detecteur_PixSize_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Detecteur_Centre_X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Detecteur_Centre_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Detecteur_NbpixY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Param_Lambda, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Detecteur_Distance, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Detecteur_NBpixX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel14.SuspendLayout()
        CType(Me.NUD_Gonio_Phi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Gonio_Khi, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Gonio_Theta, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Gonio_2Theta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel15.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel2.SuspendLayout()
        CType(Me.NumericUpDown5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel3.SuspendLayout()
        CType(Me.NumericUpDown7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel4.SuspendLayout()
        CType(Me.NumericUpDown9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel5.SuspendLayout()
        CType(Me.NumericUpDown11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown12, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel6.SuspendLayout()
        CType(Me.NumericUpDown13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel7.SuspendLayout()
        CType(Me.NumericUpDown15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown16, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel8.SuspendLayout()
        CType(Me.NumericUpDown17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown18, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel9.SuspendLayout()
        CType(Me.NumericUpDown19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown20, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel10.SuspendLayout()
        CType(Me.NumericUpDown21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown22, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel13.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Lbl_le_scan_marque
        '
        Me.Lbl_le_scan_marque.AutoSize = True
        Me.Lbl_le_scan_marque.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_le_scan_marque.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_le_scan_marque.Location = New System.Drawing.Point(12, 9)
        Me.Lbl_le_scan_marque.Name = "Lbl_le_scan_marque"
        Me.Lbl_le_scan_marque.Size = New System.Drawing.Size(242, 15)
        Me.Lbl_le_scan_marque.TabIndex = 478
        Me.Lbl_le_scan_marque.Text = "Scan #: 2300, khi = 25.5, phi = 180.0"
        Me.Lbl_le_scan_marque.Visible = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Controls.Add(Me.Panel3)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(861, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 638)
        Me.Panel4.TabIndex = 415
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 637)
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
        Me.Panel5.Size = New System.Drawing.Size(1, 638)
        Me.Panel5.TabIndex = 416
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(1, 637)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(860, 1)
        Me.Panel6.TabIndex = 417
        '
        'lbl_0
        '
        Me.lbl_0.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_0.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_0.Location = New System.Drawing.Point(3, 0)
        Me.lbl_0.Name = "lbl_0"
        Me.lbl_0.Size = New System.Drawing.Size(17, 15)
        Me.lbl_0.TabIndex = 419
        Me.lbl_0.Text = "1:"
        '
        'NUD_Dgamma_1
        '
        Me.NUD_Dgamma_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Dgamma_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Dgamma_1.DecimalPlaces = 1
        Me.NUD_Dgamma_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Dgamma_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Dgamma_1.Location = New System.Drawing.Point(331, 3)
        Me.NUD_Dgamma_1.Name = "NUD_Dgamma_1"
        Me.NUD_Dgamma_1.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Dgamma_1.TabIndex = 429
        Me.NUD_Dgamma_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Dgamma_1.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_Dbeta_1
        '
        Me.NUD_Dbeta_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Dbeta_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Dbeta_1.DecimalPlaces = 1
        Me.NUD_Dbeta_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Dbeta_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Dbeta_1.Location = New System.Drawing.Point(270, 3)
        Me.NUD_Dbeta_1.Name = "NUD_Dbeta_1"
        Me.NUD_Dbeta_1.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Dbeta_1.TabIndex = 427
        Me.NUD_Dbeta_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Dbeta_1.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_Dalpha_1
        '
        Me.NUD_Dalpha_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Dalpha_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Dalpha_1.DecimalPlaces = 1
        Me.NUD_Dalpha_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Dalpha_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Dalpha_1.Location = New System.Drawing.Point(209, 3)
        Me.NUD_Dalpha_1.Name = "NUD_Dalpha_1"
        Me.NUD_Dalpha_1.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Dalpha_1.TabIndex = 425
        Me.NUD_Dalpha_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Dalpha_1.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_Dc_1
        '
        Me.NUD_Dc_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Dc_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Dc_1.DecimalPlaces = 1
        Me.NUD_Dc_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Dc_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Dc_1.Location = New System.Drawing.Point(148, 3)
        Me.NUD_Dc_1.Name = "NUD_Dc_1"
        Me.NUD_Dc_1.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Dc_1.TabIndex = 423
        Me.NUD_Dc_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Dc_1.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_Db_1
        '
        Me.NUD_Db_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Db_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Db_1.DecimalPlaces = 1
        Me.NUD_Db_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Db_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Db_1.Location = New System.Drawing.Point(87, 3)
        Me.NUD_Db_1.Name = "NUD_Db_1"
        Me.NUD_Db_1.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Db_1.TabIndex = 421
        Me.NUD_Db_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Db_1.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_Da_1
        '
        Me.NUD_Da_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Da_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Da_1.DecimalPlaces = 1
        Me.NUD_Da_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Da_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Da_1.Location = New System.Drawing.Point(26, 3)
        Me.NUD_Da_1.Name = "NUD_Da_1"
        Me.NUD_Da_1.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Da_1.TabIndex = 418
        Me.NUD_Da_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Da_1.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_Dgamma_2
        '
        Me.NUD_Dgamma_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Dgamma_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Dgamma_2.DecimalPlaces = 1
        Me.NUD_Dgamma_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Dgamma_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Dgamma_2.Location = New System.Drawing.Point(331, 3)
        Me.NUD_Dgamma_2.Name = "NUD_Dgamma_2"
        Me.NUD_Dgamma_2.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Dgamma_2.TabIndex = 429
        Me.NUD_Dgamma_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Dgamma_2.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_Dbeta_2
        '
        Me.NUD_Dbeta_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Dbeta_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Dbeta_2.DecimalPlaces = 1
        Me.NUD_Dbeta_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Dbeta_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Dbeta_2.Location = New System.Drawing.Point(270, 3)
        Me.NUD_Dbeta_2.Name = "NUD_Dbeta_2"
        Me.NUD_Dbeta_2.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Dbeta_2.TabIndex = 427
        Me.NUD_Dbeta_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Dbeta_2.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_Dalpha_2
        '
        Me.NUD_Dalpha_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Dalpha_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Dalpha_2.DecimalPlaces = 1
        Me.NUD_Dalpha_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Dalpha_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Dalpha_2.Location = New System.Drawing.Point(209, 3)
        Me.NUD_Dalpha_2.Name = "NUD_Dalpha_2"
        Me.NUD_Dalpha_2.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Dalpha_2.TabIndex = 425
        Me.NUD_Dalpha_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Dalpha_2.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_Dc_2
        '
        Me.NUD_Dc_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Dc_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Dc_2.DecimalPlaces = 1
        Me.NUD_Dc_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Dc_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Dc_2.Location = New System.Drawing.Point(148, 3)
        Me.NUD_Dc_2.Name = "NUD_Dc_2"
        Me.NUD_Dc_2.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Dc_2.TabIndex = 423
        Me.NUD_Dc_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Dc_2.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_Db_2
        '
        Me.NUD_Db_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Db_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Db_2.DecimalPlaces = 1
        Me.NUD_Db_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Db_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Db_2.Location = New System.Drawing.Point(87, 3)
        Me.NUD_Db_2.Name = "NUD_Db_2"
        Me.NUD_Db_2.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Db_2.TabIndex = 421
        Me.NUD_Db_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Db_2.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_Da_2
        '
        Me.NUD_Da_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Da_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Da_2.DecimalPlaces = 1
        Me.NUD_Da_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Da_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Da_2.Location = New System.Drawing.Point(26, 3)
        Me.NUD_Da_2.Name = "NUD_Da_2"
        Me.NUD_Da_2.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Da_2.TabIndex = 418
        Me.NUD_Da_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Da_2.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(17, 15)
        Me.Label1.TabIndex = 419
        Me.Label1.Text = "2:"
        '
        'NUD_Dgamma_3
        '
        Me.NUD_Dgamma_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Dgamma_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Dgamma_3.DecimalPlaces = 1
        Me.NUD_Dgamma_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Dgamma_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Dgamma_3.Location = New System.Drawing.Point(331, 3)
        Me.NUD_Dgamma_3.Name = "NUD_Dgamma_3"
        Me.NUD_Dgamma_3.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Dgamma_3.TabIndex = 429
        Me.NUD_Dgamma_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Dgamma_3.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_Dbeta_3
        '
        Me.NUD_Dbeta_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Dbeta_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Dbeta_3.DecimalPlaces = 1
        Me.NUD_Dbeta_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Dbeta_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Dbeta_3.Location = New System.Drawing.Point(270, 3)
        Me.NUD_Dbeta_3.Name = "NUD_Dbeta_3"
        Me.NUD_Dbeta_3.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Dbeta_3.TabIndex = 427
        Me.NUD_Dbeta_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Dbeta_3.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_Dalpha_3
        '
        Me.NUD_Dalpha_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Dalpha_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Dalpha_3.DecimalPlaces = 1
        Me.NUD_Dalpha_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Dalpha_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Dalpha_3.Location = New System.Drawing.Point(209, 3)
        Me.NUD_Dalpha_3.Name = "NUD_Dalpha_3"
        Me.NUD_Dalpha_3.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Dalpha_3.TabIndex = 425
        Me.NUD_Dalpha_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Dalpha_3.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_Dc_3
        '
        Me.NUD_Dc_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Dc_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Dc_3.DecimalPlaces = 1
        Me.NUD_Dc_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Dc_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Dc_3.Location = New System.Drawing.Point(148, 3)
        Me.NUD_Dc_3.Name = "NUD_Dc_3"
        Me.NUD_Dc_3.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Dc_3.TabIndex = 423
        Me.NUD_Dc_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Dc_3.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_Db_3
        '
        Me.NUD_Db_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Db_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Db_3.DecimalPlaces = 1
        Me.NUD_Db_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Db_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Db_3.Location = New System.Drawing.Point(87, 3)
        Me.NUD_Db_3.Name = "NUD_Db_3"
        Me.NUD_Db_3.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Db_3.TabIndex = 421
        Me.NUD_Db_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Db_3.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_Da_3
        '
        Me.NUD_Da_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Da_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Da_3.DecimalPlaces = 1
        Me.NUD_Da_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Da_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Da_3.Location = New System.Drawing.Point(26, 3)
        Me.NUD_Da_3.Name = "NUD_Da_3"
        Me.NUD_Da_3.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Da_3.TabIndex = 418
        Me.NUD_Da_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Da_3.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(3, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 15)
        Me.Label2.TabIndex = 419
        Me.Label2.Text = "3:"
        '
        'NUD_Dgamma_4
        '
        Me.NUD_Dgamma_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Dgamma_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Dgamma_4.DecimalPlaces = 1
        Me.NUD_Dgamma_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Dgamma_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Dgamma_4.Location = New System.Drawing.Point(331, 3)
        Me.NUD_Dgamma_4.Name = "NUD_Dgamma_4"
        Me.NUD_Dgamma_4.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Dgamma_4.TabIndex = 429
        Me.NUD_Dgamma_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Dgamma_4.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_Dbeta_4
        '
        Me.NUD_Dbeta_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Dbeta_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Dbeta_4.DecimalPlaces = 1
        Me.NUD_Dbeta_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Dbeta_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Dbeta_4.Location = New System.Drawing.Point(270, 3)
        Me.NUD_Dbeta_4.Name = "NUD_Dbeta_4"
        Me.NUD_Dbeta_4.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Dbeta_4.TabIndex = 427
        Me.NUD_Dbeta_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Dbeta_4.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_Dalpha_4
        '
        Me.NUD_Dalpha_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Dalpha_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Dalpha_4.DecimalPlaces = 1
        Me.NUD_Dalpha_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Dalpha_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Dalpha_4.Location = New System.Drawing.Point(209, 3)
        Me.NUD_Dalpha_4.Name = "NUD_Dalpha_4"
        Me.NUD_Dalpha_4.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Dalpha_4.TabIndex = 425
        Me.NUD_Dalpha_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Dalpha_4.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_Dc_4
        '
        Me.NUD_Dc_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Dc_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Dc_4.DecimalPlaces = 1
        Me.NUD_Dc_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Dc_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Dc_4.Location = New System.Drawing.Point(148, 3)
        Me.NUD_Dc_4.Name = "NUD_Dc_4"
        Me.NUD_Dc_4.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Dc_4.TabIndex = 423
        Me.NUD_Dc_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Dc_4.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_Db_4
        '
        Me.NUD_Db_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Db_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Db_4.DecimalPlaces = 1
        Me.NUD_Db_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Db_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Db_4.Location = New System.Drawing.Point(87, 3)
        Me.NUD_Db_4.Name = "NUD_Db_4"
        Me.NUD_Db_4.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Db_4.TabIndex = 421
        Me.NUD_Db_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Db_4.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NUD_Da_4
        '
        Me.NUD_Da_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Da_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Da_4.DecimalPlaces = 1
        Me.NUD_Da_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Da_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Da_4.Location = New System.Drawing.Point(26, 3)
        Me.NUD_Da_4.Name = "NUD_Da_4"
        Me.NUD_Da_4.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Da_4.TabIndex = 418
        Me.NUD_Da_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Da_4.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(3, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(17, 15)
        Me.Label4.TabIndex = 419
        Me.Label4.Text = "4:"
        '
        'Panel81
        '
        Me.Panel81.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel81.Controls.Add(Me.Label12)
        Me.Panel81.Controls.Add(Me.CB_same_phase_SF)
        Me.Panel81.Controls.Add(Me.CB_same_phase_gamma)
        Me.Panel81.Controls.Add(Me.CB_same_phase_beta)
        Me.Panel81.Controls.Add(Me.CB_same_phase_alpha)
        Me.Panel81.Controls.Add(Me.CB_same_phase_c)
        Me.Panel81.Controls.Add(Me.CB_same_phase_b)
        Me.Panel81.Controls.Add(Me.CB_same_phase_a)
        Me.Panel81.Controls.Add(Me.CB_all_the_same_phase)
        Me.Panel81.Controls.Add(Me.lbl_nbphase_adv)
        Me.Panel81.Controls.Add(Me.Panel7)
        Me.Panel81.Controls.Add(Me.Flow_prof_adv_ph_4)
        Me.Panel81.Controls.Add(Me.Flow_prof_adv_ph_3)
        Me.Panel81.Controls.Add(Me.Flow_prof_adv_ph_2)
        Me.Panel81.Controls.Add(Me.Flow_prof_adv_ph_1)
        Me.Panel81.Controls.Add(Me.Label346)
        Me.Panel81.Location = New System.Drawing.Point(18, 350)
        Me.Panel81.Name = "Panel81"
        Me.Panel81.Size = New System.Drawing.Size(128, 73)
        Me.Panel81.TabIndex = 500
        Me.Panel81.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.Location = New System.Drawing.Point(5, 90)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(43, 15)
        Me.Label12.TabIndex = 480
        Me.Label12.Text = "Same:"
        '
        'CB_same_phase_SF
        '
        Me.CB_same_phase_SF.AutoSize = True
        Me.CB_same_phase_SF.BackColor = System.Drawing.Color.Transparent
        Me.CB_same_phase_SF.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_same_phase_SF.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_same_phase_SF.Location = New System.Drawing.Point(416, 92)
        Me.CB_same_phase_SF.Name = "CB_same_phase_SF"
        Me.CB_same_phase_SF.Size = New System.Drawing.Size(15, 14)
        Me.CB_same_phase_SF.TabIndex = 478
        Me.CB_same_phase_SF.UseVisualStyleBackColor = False
        '
        'CB_same_phase_gamma
        '
        Me.CB_same_phase_gamma.AutoSize = True
        Me.CB_same_phase_gamma.BackColor = System.Drawing.Color.Transparent
        Me.CB_same_phase_gamma.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_same_phase_gamma.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_same_phase_gamma.Location = New System.Drawing.Point(352, 92)
        Me.CB_same_phase_gamma.Name = "CB_same_phase_gamma"
        Me.CB_same_phase_gamma.Size = New System.Drawing.Size(15, 14)
        Me.CB_same_phase_gamma.TabIndex = 478
        Me.CB_same_phase_gamma.UseVisualStyleBackColor = False
        '
        'CB_same_phase_beta
        '
        Me.CB_same_phase_beta.AutoSize = True
        Me.CB_same_phase_beta.BackColor = System.Drawing.Color.Transparent
        Me.CB_same_phase_beta.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_same_phase_beta.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_same_phase_beta.Location = New System.Drawing.Point(294, 92)
        Me.CB_same_phase_beta.Name = "CB_same_phase_beta"
        Me.CB_same_phase_beta.Size = New System.Drawing.Size(15, 14)
        Me.CB_same_phase_beta.TabIndex = 478
        Me.CB_same_phase_beta.UseVisualStyleBackColor = False
        '
        'CB_same_phase_alpha
        '
        Me.CB_same_phase_alpha.AutoSize = True
        Me.CB_same_phase_alpha.BackColor = System.Drawing.Color.Transparent
        Me.CB_same_phase_alpha.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_same_phase_alpha.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_same_phase_alpha.Location = New System.Drawing.Point(235, 92)
        Me.CB_same_phase_alpha.Name = "CB_same_phase_alpha"
        Me.CB_same_phase_alpha.Size = New System.Drawing.Size(15, 14)
        Me.CB_same_phase_alpha.TabIndex = 478
        Me.CB_same_phase_alpha.UseVisualStyleBackColor = False
        '
        'CB_same_phase_c
        '
        Me.CB_same_phase_c.AutoSize = True
        Me.CB_same_phase_c.BackColor = System.Drawing.Color.Transparent
        Me.CB_same_phase_c.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_same_phase_c.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_same_phase_c.Location = New System.Drawing.Point(175, 92)
        Me.CB_same_phase_c.Name = "CB_same_phase_c"
        Me.CB_same_phase_c.Size = New System.Drawing.Size(15, 14)
        Me.CB_same_phase_c.TabIndex = 478
        Me.CB_same_phase_c.UseVisualStyleBackColor = False
        '
        'CB_same_phase_b
        '
        Me.CB_same_phase_b.AutoSize = True
        Me.CB_same_phase_b.BackColor = System.Drawing.Color.Transparent
        Me.CB_same_phase_b.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_same_phase_b.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_same_phase_b.Location = New System.Drawing.Point(110, 92)
        Me.CB_same_phase_b.Name = "CB_same_phase_b"
        Me.CB_same_phase_b.Size = New System.Drawing.Size(15, 14)
        Me.CB_same_phase_b.TabIndex = 478
        Me.CB_same_phase_b.UseVisualStyleBackColor = False
        '
        'CB_same_phase_a
        '
        Me.CB_same_phase_a.AutoSize = True
        Me.CB_same_phase_a.BackColor = System.Drawing.Color.Transparent
        Me.CB_same_phase_a.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_same_phase_a.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_same_phase_a.Location = New System.Drawing.Point(51, 92)
        Me.CB_same_phase_a.Name = "CB_same_phase_a"
        Me.CB_same_phase_a.Size = New System.Drawing.Size(15, 14)
        Me.CB_same_phase_a.TabIndex = 478
        Me.CB_same_phase_a.UseVisualStyleBackColor = False
        '
        'CB_all_the_same_phase
        '
        Me.CB_all_the_same_phase.AutoSize = True
        Me.CB_all_the_same_phase.BackColor = System.Drawing.Color.Transparent
        Me.CB_all_the_same_phase.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_all_the_same_phase.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_all_the_same_phase.Location = New System.Drawing.Point(133, 29)
        Me.CB_all_the_same_phase.Name = "CB_all_the_same_phase"
        Me.CB_all_the_same_phase.Size = New System.Drawing.Size(94, 19)
        Me.CB_all_the_same_phase.TabIndex = 478
        Me.CB_all_the_same_phase.Text = "All the same"
        Me.CB_all_the_same_phase.UseVisualStyleBackColor = False
        '
        'lbl_nbphase_adv
        '
        Me.lbl_nbphase_adv.AutoSize = True
        Me.lbl_nbphase_adv.BackColor = System.Drawing.Color.Transparent
        Me.lbl_nbphase_adv.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_nbphase_adv.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_nbphase_adv.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_nbphase_adv.Location = New System.Drawing.Point(18, 30)
        Me.lbl_nbphase_adv.Name = "lbl_nbphase_adv"
        Me.lbl_nbphase_adv.Size = New System.Drawing.Size(94, 15)
        Me.lbl_nbphase_adv.TabIndex = 477
        Me.lbl_nbphase_adv.Text = "Nb. Of Phases: 2"
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.Panel12)
        Me.Panel7.Controls.Add(Me.Panel10)
        Me.Panel7.Controls.Add(Me.Panel9)
        Me.Panel7.Controls.Add(Me.Panel8)
        Me.Panel7.Controls.Add(Me.Label11)
        Me.Panel7.Controls.Add(Me.Label10)
        Me.Panel7.Controls.Add(Me.Label9)
        Me.Panel7.Location = New System.Drawing.Point(23, 55)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(453, 31)
        Me.Panel7.TabIndex = 475
        '
        'Panel12
        '
        Me.Panel12.Controls.Add(Me.Label25)
        Me.Panel12.Controls.Add(Me.Label26)
        Me.Panel12.Location = New System.Drawing.Point(370, 3)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(69, 23)
        Me.Panel12.TabIndex = 475
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label25.Location = New System.Drawing.Point(17, 4)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(50, 15)
        Me.Label25.TabIndex = 470
        Me.Label25.Text = "SF (%)"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label26.Location = New System.Drawing.Point(5, 4)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(16, 16)
        Me.Label26.TabIndex = 467
        Me.Label26.Text = "D"
        '
        'Panel10
        '
        Me.Panel10.Controls.Add(Me.Label15)
        Me.Panel10.Controls.Add(Me.Label14)
        Me.Panel10.Location = New System.Drawing.Point(123, 3)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(59, 23)
        Me.Panel10.TabIndex = 473
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label15.Location = New System.Drawing.Point(17, 4)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(40, 15)
        Me.Label15.TabIndex = 470
        Me.Label15.Text = "c (%)"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label14.Location = New System.Drawing.Point(5, 4)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(16, 16)
        Me.Label14.TabIndex = 467
        Me.Label14.Text = "D"
        '
        'Panel9
        '
        Me.Panel9.Controls.Add(Me.Label16)
        Me.Panel9.Controls.Add(Me.Label18)
        Me.Panel9.Location = New System.Drawing.Point(70, 4)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(58, 21)
        Me.Panel9.TabIndex = 472
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label16.Location = New System.Drawing.Point(14, 1)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(41, 15)
        Me.Label16.TabIndex = 470
        Me.Label16.Text = "b (%)"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label18.Location = New System.Drawing.Point(2, 1)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(16, 16)
        Me.Label18.TabIndex = 467
        Me.Label18.Text = "D"
        '
        'Panel8
        '
        Me.Panel8.Controls.Add(Me.Label17)
        Me.Panel8.Controls.Add(Me.Label19)
        Me.Panel8.Location = New System.Drawing.Point(8, 4)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(62, 21)
        Me.Panel8.TabIndex = 471
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label17.Location = New System.Drawing.Point(15, 1)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(41, 15)
        Me.Label17.TabIndex = 470
        Me.Label17.Text = "a (%)"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label19.Location = New System.Drawing.Point(4, 1)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(16, 16)
        Me.Label19.TabIndex = 467
        Me.Label19.Text = "D"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label11.Location = New System.Drawing.Point(317, 6)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(48, 16)
        Me.Label11.TabIndex = 469
        Me.Label11.Text = "Dg (%)"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(254, 6)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(50, 16)
        Me.Label10.TabIndex = 468
        Me.Label10.Text = "Db (%)"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label9.Location = New System.Drawing.Point(193, 6)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(51, 16)
        Me.Label9.TabIndex = 467
        Me.Label9.Text = "Da (%)"
        '
        'Flow_prof_adv_ph_4
        '
        Me.Flow_prof_adv_ph_4.Controls.Add(Me.Label4)
        Me.Flow_prof_adv_ph_4.Controls.Add(Me.NUD_Da_4)
        Me.Flow_prof_adv_ph_4.Controls.Add(Me.NUD_Db_4)
        Me.Flow_prof_adv_ph_4.Controls.Add(Me.NUD_Dc_4)
        Me.Flow_prof_adv_ph_4.Controls.Add(Me.NUD_Dalpha_4)
        Me.Flow_prof_adv_ph_4.Controls.Add(Me.NUD_Dbeta_4)
        Me.Flow_prof_adv_ph_4.Controls.Add(Me.NUD_Dgamma_4)
        Me.Flow_prof_adv_ph_4.Controls.Add(Me.NUD_D_SF_4)
        Me.Flow_prof_adv_ph_4.Controls.Add(Me.CB_same_phase_4)
        Me.Flow_prof_adv_ph_4.Location = New System.Drawing.Point(6, 205)
        Me.Flow_prof_adv_ph_4.Name = "Flow_prof_adv_ph_4"
        Me.Flow_prof_adv_ph_4.Size = New System.Drawing.Size(480, 30)
        Me.Flow_prof_adv_ph_4.TabIndex = 474
        Me.Flow_prof_adv_ph_4.Visible = False
        '
        'NUD_D_SF_4
        '
        Me.NUD_D_SF_4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_D_SF_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_D_SF_4.DecimalPlaces = 2
        Me.NUD_D_SF_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_D_SF_4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_D_SF_4.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_D_SF_4.Location = New System.Drawing.Point(392, 3)
        Me.NUD_D_SF_4.Name = "NUD_D_SF_4"
        Me.NUD_D_SF_4.Size = New System.Drawing.Size(60, 20)
        Me.NUD_D_SF_4.TabIndex = 432
        Me.NUD_D_SF_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_D_SF_4.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CB_same_phase_4
        '
        Me.CB_same_phase_4.AutoSize = True
        Me.CB_same_phase_4.BackColor = System.Drawing.Color.Transparent
        Me.CB_same_phase_4.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_same_phase_4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_same_phase_4.Location = New System.Drawing.Point(458, 3)
        Me.CB_same_phase_4.Name = "CB_same_phase_4"
        Me.CB_same_phase_4.Size = New System.Drawing.Size(15, 14)
        Me.CB_same_phase_4.TabIndex = 479
        Me.CB_same_phase_4.UseVisualStyleBackColor = False
        '
        'Flow_prof_adv_ph_3
        '
        Me.Flow_prof_adv_ph_3.Controls.Add(Me.Label2)
        Me.Flow_prof_adv_ph_3.Controls.Add(Me.NUD_Da_3)
        Me.Flow_prof_adv_ph_3.Controls.Add(Me.NUD_Db_3)
        Me.Flow_prof_adv_ph_3.Controls.Add(Me.NUD_Dc_3)
        Me.Flow_prof_adv_ph_3.Controls.Add(Me.NUD_Dalpha_3)
        Me.Flow_prof_adv_ph_3.Controls.Add(Me.NUD_Dbeta_3)
        Me.Flow_prof_adv_ph_3.Controls.Add(Me.NUD_Dgamma_3)
        Me.Flow_prof_adv_ph_3.Controls.Add(Me.NUD_D_SF_3)
        Me.Flow_prof_adv_ph_3.Controls.Add(Me.CB_same_phase_3)
        Me.Flow_prof_adv_ph_3.Location = New System.Drawing.Point(6, 174)
        Me.Flow_prof_adv_ph_3.Name = "Flow_prof_adv_ph_3"
        Me.Flow_prof_adv_ph_3.Size = New System.Drawing.Size(480, 30)
        Me.Flow_prof_adv_ph_3.TabIndex = 473
        Me.Flow_prof_adv_ph_3.Visible = False
        '
        'NUD_D_SF_3
        '
        Me.NUD_D_SF_3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_D_SF_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_D_SF_3.DecimalPlaces = 2
        Me.NUD_D_SF_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_D_SF_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_D_SF_3.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_D_SF_3.Location = New System.Drawing.Point(392, 3)
        Me.NUD_D_SF_3.Name = "NUD_D_SF_3"
        Me.NUD_D_SF_3.Size = New System.Drawing.Size(60, 20)
        Me.NUD_D_SF_3.TabIndex = 432
        Me.NUD_D_SF_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_D_SF_3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CB_same_phase_3
        '
        Me.CB_same_phase_3.AutoSize = True
        Me.CB_same_phase_3.BackColor = System.Drawing.Color.Transparent
        Me.CB_same_phase_3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_same_phase_3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_same_phase_3.Location = New System.Drawing.Point(458, 3)
        Me.CB_same_phase_3.Name = "CB_same_phase_3"
        Me.CB_same_phase_3.Size = New System.Drawing.Size(15, 14)
        Me.CB_same_phase_3.TabIndex = 479
        Me.CB_same_phase_3.UseVisualStyleBackColor = False
        '
        'Flow_prof_adv_ph_2
        '
        Me.Flow_prof_adv_ph_2.Controls.Add(Me.Label1)
        Me.Flow_prof_adv_ph_2.Controls.Add(Me.NUD_Da_2)
        Me.Flow_prof_adv_ph_2.Controls.Add(Me.NUD_Db_2)
        Me.Flow_prof_adv_ph_2.Controls.Add(Me.NUD_Dc_2)
        Me.Flow_prof_adv_ph_2.Controls.Add(Me.NUD_Dalpha_2)
        Me.Flow_prof_adv_ph_2.Controls.Add(Me.NUD_Dbeta_2)
        Me.Flow_prof_adv_ph_2.Controls.Add(Me.NUD_Dgamma_2)
        Me.Flow_prof_adv_ph_2.Controls.Add(Me.NUD_D_SF_2)
        Me.Flow_prof_adv_ph_2.Controls.Add(Me.CB_same_phase_2)
        Me.Flow_prof_adv_ph_2.Location = New System.Drawing.Point(6, 143)
        Me.Flow_prof_adv_ph_2.Name = "Flow_prof_adv_ph_2"
        Me.Flow_prof_adv_ph_2.Size = New System.Drawing.Size(480, 30)
        Me.Flow_prof_adv_ph_2.TabIndex = 472
        Me.Flow_prof_adv_ph_2.Visible = False
        '
        'NUD_D_SF_2
        '
        Me.NUD_D_SF_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_D_SF_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_D_SF_2.DecimalPlaces = 2
        Me.NUD_D_SF_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_D_SF_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_D_SF_2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_D_SF_2.Location = New System.Drawing.Point(392, 3)
        Me.NUD_D_SF_2.Name = "NUD_D_SF_2"
        Me.NUD_D_SF_2.Size = New System.Drawing.Size(60, 20)
        Me.NUD_D_SF_2.TabIndex = 432
        Me.NUD_D_SF_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_D_SF_2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CB_same_phase_2
        '
        Me.CB_same_phase_2.AutoSize = True
        Me.CB_same_phase_2.BackColor = System.Drawing.Color.Transparent
        Me.CB_same_phase_2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_same_phase_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_same_phase_2.Location = New System.Drawing.Point(458, 3)
        Me.CB_same_phase_2.Name = "CB_same_phase_2"
        Me.CB_same_phase_2.Size = New System.Drawing.Size(15, 14)
        Me.CB_same_phase_2.TabIndex = 479
        Me.CB_same_phase_2.UseVisualStyleBackColor = False
        '
        'Flow_prof_adv_ph_1
        '
        Me.Flow_prof_adv_ph_1.Controls.Add(Me.lbl_0)
        Me.Flow_prof_adv_ph_1.Controls.Add(Me.NUD_Da_1)
        Me.Flow_prof_adv_ph_1.Controls.Add(Me.NUD_Db_1)
        Me.Flow_prof_adv_ph_1.Controls.Add(Me.NUD_Dc_1)
        Me.Flow_prof_adv_ph_1.Controls.Add(Me.NUD_Dalpha_1)
        Me.Flow_prof_adv_ph_1.Controls.Add(Me.NUD_Dbeta_1)
        Me.Flow_prof_adv_ph_1.Controls.Add(Me.NUD_Dgamma_1)
        Me.Flow_prof_adv_ph_1.Controls.Add(Me.NUD_D_SF_1)
        Me.Flow_prof_adv_ph_1.Controls.Add(Me.CB_same_phase_1)
        Me.Flow_prof_adv_ph_1.Location = New System.Drawing.Point(6, 112)
        Me.Flow_prof_adv_ph_1.Name = "Flow_prof_adv_ph_1"
        Me.Flow_prof_adv_ph_1.Size = New System.Drawing.Size(480, 30)
        Me.Flow_prof_adv_ph_1.TabIndex = 471
        '
        'NUD_D_SF_1
        '
        Me.NUD_D_SF_1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_D_SF_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_D_SF_1.DecimalPlaces = 2
        Me.NUD_D_SF_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_D_SF_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_D_SF_1.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_D_SF_1.Location = New System.Drawing.Point(392, 3)
        Me.NUD_D_SF_1.Name = "NUD_D_SF_1"
        Me.NUD_D_SF_1.Size = New System.Drawing.Size(60, 20)
        Me.NUD_D_SF_1.TabIndex = 432
        Me.NUD_D_SF_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_D_SF_1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CB_same_phase_1
        '
        Me.CB_same_phase_1.AutoSize = True
        Me.CB_same_phase_1.BackColor = System.Drawing.Color.Transparent
        Me.CB_same_phase_1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_same_phase_1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_same_phase_1.Location = New System.Drawing.Point(458, 3)
        Me.CB_same_phase_1.Name = "CB_same_phase_1"
        Me.CB_same_phase_1.Size = New System.Drawing.Size(15, 14)
        Me.CB_same_phase_1.TabIndex = 479
        Me.CB_same_phase_1.UseVisualStyleBackColor = False
        '
        'Label346
        '
        Me.Label346.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label346.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label346.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label346.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label346.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label346.Location = New System.Drawing.Point(0, 0)
        Me.Label346.Name = "Label346"
        Me.Label346.Size = New System.Drawing.Size(128, 19)
        Me.Label346.TabIndex = 42
        Me.Label346.Text = "Phases"
        Me.Label346.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_SAve_Param
        '
        Me.Btn_SAve_Param.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_SAve_Param.FlatAppearance.BorderSize = 0
        Me.Btn_SAve_Param.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_SAve_Param.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_SAve_Param.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_SAve_Param.Location = New System.Drawing.Point(7, 585)
        Me.Btn_SAve_Param.Name = "Btn_SAve_Param"
        Me.Btn_SAve_Param.Size = New System.Drawing.Size(846, 45)
        Me.Btn_SAve_Param.TabIndex = 469
        Me.Btn_SAve_Param.Text = "Save"
        Me.Btn_SAve_Param.UseVisualStyleBackColor = False
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel11.Controls.Add(Me.Label39)
        Me.Panel11.Controls.Add(Me.NUD_Detecteur_PixSize_X)
        Me.Panel11.Controls.Add(Me.NUD_Detecteur_PixSize_Y)
        Me.Panel11.Controls.Add(Me.Label40)
        Me.Panel11.Controls.Add(Me.Label38)
        Me.Panel11.Controls.Add(Me.NUD_Detecteur_Centre_X)
        Me.Panel11.Controls.Add(Me.NUD_Detecteur_Centre_Y)
        Me.Panel11.Controls.Add(Me.Label32)
        Me.Panel11.Controls.Add(Me.NUD_Detecteur_NbpixY)
        Me.Panel11.Controls.Add(Me.NUD_Param_Lambda)
        Me.Panel11.Controls.Add(Me.Label24)
        Me.Panel11.Controls.Add(Me.NUD_Detecteur_Distance)
        Me.Panel11.Controls.Add(Me.NUD_Detecteur_NBpixX)
        Me.Panel11.Controls.Add(Me.Label22)
        Me.Panel11.Controls.Add(Me.Label21)
        Me.Panel11.Controls.Add(Me.Label20)
        Me.Panel11.Controls.Add(Me.Label5)
        Me.Panel11.Location = New System.Drawing.Point(7, 38)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(288, 167)
        Me.Panel11.TabIndex = 501
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label39.Location = New System.Drawing.Point(187, 85)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(17, 15)
        Me.Label39.TabIndex = 488
        Me.Label39.Text = "Y:"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUD_Detecteur_PixSize_X
        '
        Me.NUD_Detecteur_PixSize_X.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Detecteur_PixSize_X.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Detecteur_PixSize_X.DecimalPlaces = 3
        Me.NUD_Detecteur_PixSize_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Detecteur_PixSize_X.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Detecteur_PixSize_X.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_Detecteur_PixSize_X.Location = New System.Drawing.Point(111, 83)
        Me.NUD_Detecteur_PixSize_X.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_Detecteur_PixSize_X.Name = "NUD_Detecteur_PixSize_X"
        Me.NUD_Detecteur_PixSize_X.Size = New System.Drawing.Size(70, 20)
        Me.NUD_Detecteur_PixSize_X.TabIndex = 487
        Me.NUD_Detecteur_PixSize_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Detecteur_PixSize_X.Value = New Decimal(New Integer() {15, 0, 0, 131072})
        '
        'NUD_Detecteur_PixSize_Y
        '
        Me.NUD_Detecteur_PixSize_Y.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Detecteur_PixSize_Y.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Detecteur_PixSize_Y.DecimalPlaces = 3
        Me.NUD_Detecteur_PixSize_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Detecteur_PixSize_Y.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Detecteur_PixSize_Y.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_Detecteur_PixSize_Y.Location = New System.Drawing.Point(206, 84)
        Me.NUD_Detecteur_PixSize_Y.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_Detecteur_PixSize_Y.Name = "NUD_Detecteur_PixSize_Y"
        Me.NUD_Detecteur_PixSize_Y.Size = New System.Drawing.Size(70, 20)
        Me.NUD_Detecteur_PixSize_Y.TabIndex = 486
        Me.NUD_Detecteur_PixSize_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Detecteur_PixSize_Y.Value = New Decimal(New Integer() {15, 0, 0, 131072})
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label40.Location = New System.Drawing.Point(7, 84)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(102, 15)
        Me.Label40.TabIndex = 485
        Me.Label40.Text = "Pix. size (mm)  X:"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label38.Location = New System.Drawing.Point(187, 58)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(17, 15)
        Me.Label38.TabIndex = 484
        Me.Label38.Text = "Y:"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUD_Detecteur_Centre_X
        '
        Me.NUD_Detecteur_Centre_X.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Detecteur_Centre_X.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Detecteur_Centre_X.DecimalPlaces = 2
        Me.NUD_Detecteur_Centre_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Detecteur_Centre_X.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Detecteur_Centre_X.Location = New System.Drawing.Point(111, 56)
        Me.NUD_Detecteur_Centre_X.Maximum = New Decimal(New Integer() {4500, 0, 0, 0})
        Me.NUD_Detecteur_Centre_X.Minimum = New Decimal(New Integer() {4500, 0, 0, -2147483648})
        Me.NUD_Detecteur_Centre_X.Name = "NUD_Detecteur_Centre_X"
        Me.NUD_Detecteur_Centre_X.Size = New System.Drawing.Size(70, 20)
        Me.NUD_Detecteur_Centre_X.TabIndex = 483
        Me.NUD_Detecteur_Centre_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Detecteur_Centre_X.Value = New Decimal(New Integer() {512, 0, 0, 0})
        '
        'NUD_Detecteur_Centre_Y
        '
        Me.NUD_Detecteur_Centre_Y.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Detecteur_Centre_Y.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Detecteur_Centre_Y.DecimalPlaces = 2
        Me.NUD_Detecteur_Centre_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Detecteur_Centre_Y.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Detecteur_Centre_Y.Location = New System.Drawing.Point(206, 57)
        Me.NUD_Detecteur_Centre_Y.Maximum = New Decimal(New Integer() {4500, 0, 0, 0})
        Me.NUD_Detecteur_Centre_Y.Minimum = New Decimal(New Integer() {4500, 0, 0, -2147483648})
        Me.NUD_Detecteur_Centre_Y.Name = "NUD_Detecteur_Centre_Y"
        Me.NUD_Detecteur_Centre_Y.Size = New System.Drawing.Size(70, 20)
        Me.NUD_Detecteur_Centre_Y.TabIndex = 482
        Me.NUD_Detecteur_Centre_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Detecteur_Centre_Y.Value = New Decimal(New Integer() {512, 0, 0, 0})
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label32.Location = New System.Drawing.Point(187, 32)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(17, 15)
        Me.Label32.TabIndex = 481
        Me.Label32.Text = "Y:"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUD_Detecteur_NbpixY
        '
        Me.NUD_Detecteur_NbpixY.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Detecteur_NbpixY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Detecteur_NbpixY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Detecteur_NbpixY.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Detecteur_NbpixY.Location = New System.Drawing.Point(206, 30)
        Me.NUD_Detecteur_NbpixY.Maximum = New Decimal(New Integer() {4500, 0, 0, 0})
        Me.NUD_Detecteur_NbpixY.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Detecteur_NbpixY.Name = "NUD_Detecteur_NbpixY"
        Me.NUD_Detecteur_NbpixY.Size = New System.Drawing.Size(70, 20)
        Me.NUD_Detecteur_NbpixY.TabIndex = 480
        Me.NUD_Detecteur_NbpixY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Detecteur_NbpixY.Value = New Decimal(New Integer() {512, 0, 0, 0})
        '
        'NUD_Param_Lambda
        '
        Me.NUD_Param_Lambda.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Param_Lambda.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Param_Lambda.DecimalPlaces = 6
        Me.NUD_Param_Lambda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Param_Lambda.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Param_Lambda.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_Param_Lambda.Location = New System.Drawing.Point(111, 139)
        Me.NUD_Param_Lambda.Minimum = New Decimal(New Integer() {1, 0, 0, 458752})
        Me.NUD_Param_Lambda.Name = "NUD_Param_Lambda"
        Me.NUD_Param_Lambda.Size = New System.Drawing.Size(82, 20)
        Me.NUD_Param_Lambda.TabIndex = 479
        Me.NUD_Param_Lambda.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Param_Lambda.Value = New Decimal(New Integer() {1, 0, 0, 393216})
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label24.Location = New System.Drawing.Point(24, 140)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(85, 15)
        Me.Label24.TabIndex = 478
        Me.Label24.Text = "Lambda (nm):"
        '
        'NUD_Detecteur_Distance
        '
        Me.NUD_Detecteur_Distance.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Detecteur_Distance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Detecteur_Distance.DecimalPlaces = 2
        Me.NUD_Detecteur_Distance.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Detecteur_Distance.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Detecteur_Distance.Location = New System.Drawing.Point(111, 110)
        Me.NUD_Detecteur_Distance.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_Detecteur_Distance.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Detecteur_Distance.Name = "NUD_Detecteur_Distance"
        Me.NUD_Detecteur_Distance.Size = New System.Drawing.Size(75, 20)
        Me.NUD_Detecteur_Distance.TabIndex = 475
        Me.NUD_Detecteur_Distance.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Detecteur_Distance.Value = New Decimal(New Integer() {163, 0, 0, 0})
        '
        'NUD_Detecteur_NBpixX
        '
        Me.NUD_Detecteur_NBpixX.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Detecteur_NBpixX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Detecteur_NBpixX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Detecteur_NBpixX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Detecteur_NBpixX.Location = New System.Drawing.Point(111, 30)
        Me.NUD_Detecteur_NBpixX.Maximum = New Decimal(New Integer() {4500, 0, 0, 0})
        Me.NUD_Detecteur_NBpixX.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Detecteur_NBpixX.Name = "NUD_Detecteur_NBpixX"
        Me.NUD_Detecteur_NBpixX.Size = New System.Drawing.Size(70, 20)
        Me.NUD_Detecteur_NBpixX.TabIndex = 474
        Me.NUD_Detecteur_NBpixX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Detecteur_NBpixX.Value = New Decimal(New Integer() {512, 0, 0, 0})
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label22.Location = New System.Drawing.Point(24, 111)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(85, 15)
        Me.Label22.TabIndex = 472
        Me.Label22.Text = "Distane (mm):"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label21.Location = New System.Drawing.Point(37, 32)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(72, 15)
        Me.Label21.TabIndex = 471
        Me.Label21.Text = "Nb pixels X:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label20.Location = New System.Drawing.Point(16, 57)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(93, 15)
        Me.Label20.TabIndex = 470
        Me.Label20.Text = "Center (mm)  X:"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label5.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(288, 19)
        Me.Label5.TabIndex = 42
        Me.Label5.Text = "2D Detector"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel14
        '
        Me.Panel14.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel14.Controls.Add(Me.CB_Gonio_Complement_Khi)
        Me.Panel14.Controls.Add(Me.Label30)
        Me.Panel14.Controls.Add(Me.NUD_Gonio_Phi)
        Me.Panel14.Controls.Add(Me.NUD_Gonio_Khi)
        Me.Panel14.Controls.Add(Me.Label37)
        Me.Panel14.Controls.Add(Me.Label35)
        Me.Panel14.Controls.Add(Me.NUD_Gonio_Theta)
        Me.Panel14.Controls.Add(Me.NUD_Gonio_2Theta)
        Me.Panel14.Controls.Add(Me.Label33)
        Me.Panel14.Controls.Add(Me.Label34)
        Me.Panel14.Location = New System.Drawing.Point(7, 213)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(287, 108)
        Me.Panel14.TabIndex = 503
        '
        'CB_Gonio_Complement_Khi
        '
        Me.CB_Gonio_Complement_Khi.AutoSize = True
        Me.CB_Gonio_Complement_Khi.BackColor = System.Drawing.Color.Transparent
        Me.CB_Gonio_Complement_Khi.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Gonio_Complement_Khi.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Gonio_Complement_Khi.Location = New System.Drawing.Point(64, 83)
        Me.CB_Gonio_Complement_Khi.Name = "CB_Gonio_Complement_Khi"
        Me.CB_Gonio_Complement_Khi.Size = New System.Drawing.Size(61, 19)
        Me.CB_Gonio_Complement_Khi.TabIndex = 485
        Me.CB_Gonio_Complement_Khi.Text = "Khi-90"
        Me.CB_Gonio_Complement_Khi.UseVisualStyleBackColor = False
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label30.Location = New System.Drawing.Point(155, 56)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(36, 16)
        Me.Label30.TabIndex = 484
        Me.Label30.Text = " j (°):"
        '
        'NUD_Gonio_Phi
        '
        Me.NUD_Gonio_Phi.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Gonio_Phi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Gonio_Phi.DecimalPlaces = 3
        Me.NUD_Gonio_Phi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Gonio_Phi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Gonio_Phi.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_Gonio_Phi.Location = New System.Drawing.Point(195, 56)
        Me.NUD_Gonio_Phi.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.NUD_Gonio_Phi.Name = "NUD_Gonio_Phi"
        Me.NUD_Gonio_Phi.Size = New System.Drawing.Size(75, 20)
        Me.NUD_Gonio_Phi.TabIndex = 483
        Me.NUD_Gonio_Phi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Gonio_Phi.Value = New Decimal(New Integer() {11773, 0, 0, 196608})
        '
        'NUD_Gonio_Khi
        '
        Me.NUD_Gonio_Khi.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Gonio_Khi.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Gonio_Khi.DecimalPlaces = 3
        Me.NUD_Gonio_Khi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Gonio_Khi.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Gonio_Khi.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_Gonio_Khi.Location = New System.Drawing.Point(195, 30)
        Me.NUD_Gonio_Khi.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.NUD_Gonio_Khi.Name = "NUD_Gonio_Khi"
        Me.NUD_Gonio_Khi.Size = New System.Drawing.Size(75, 20)
        Me.NUD_Gonio_Khi.TabIndex = 482
        Me.NUD_Gonio_Khi.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Gonio_Khi.Value = New Decimal(New Integer() {11773, 0, 0, 196608})
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label37.Location = New System.Drawing.Point(154, 33)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(38, 16)
        Me.Label37.TabIndex = 481
        Me.Label37.Text = " C (°):"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label35.Location = New System.Drawing.Point(21, 56)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(38, 16)
        Me.Label35.TabIndex = 480
        Me.Label35.Text = " Q (°):"
        '
        'NUD_Gonio_Theta
        '
        Me.NUD_Gonio_Theta.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Gonio_Theta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Gonio_Theta.DecimalPlaces = 3
        Me.NUD_Gonio_Theta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Gonio_Theta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Gonio_Theta.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_Gonio_Theta.Location = New System.Drawing.Point(64, 56)
        Me.NUD_Gonio_Theta.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.NUD_Gonio_Theta.Name = "NUD_Gonio_Theta"
        Me.NUD_Gonio_Theta.Size = New System.Drawing.Size(75, 20)
        Me.NUD_Gonio_Theta.TabIndex = 474
        Me.NUD_Gonio_Theta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Gonio_Theta.Value = New Decimal(New Integer() {11773, 0, 0, 196608})
        '
        'NUD_Gonio_2Theta
        '
        Me.NUD_Gonio_2Theta.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Gonio_2Theta.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Gonio_2Theta.DecimalPlaces = 3
        Me.NUD_Gonio_2Theta.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Gonio_2Theta.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Gonio_2Theta.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Gonio_2Theta.Location = New System.Drawing.Point(64, 30)
        Me.NUD_Gonio_2Theta.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_Gonio_2Theta.Name = "NUD_Gonio_2Theta"
        Me.NUD_Gonio_2Theta.Size = New System.Drawing.Size(75, 20)
        Me.NUD_Gonio_2Theta.TabIndex = 473
        Me.NUD_Gonio_2Theta.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Gonio_2Theta.Value = New Decimal(New Integer() {23546, 0, 0, 196608})
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Symbol", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label33.Location = New System.Drawing.Point(21, 31)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(42, 16)
        Me.Label33.TabIndex = 470
        Me.Label33.Text = "2Q (°):"
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label34.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label34.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label34.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label34.Location = New System.Drawing.Point(0, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(287, 19)
        Me.Label34.TabIndex = 42
        Me.Label34.Text = "Goniometer"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel15
        '
        Me.Panel15.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel15.Controls.Add(Me.Label23)
        Me.Panel15.Controls.Add(Me.Label28)
        Me.Panel15.Controls.Add(Me.Label29)
        Me.Panel15.Controls.Add(Me.Label41)
        Me.Panel15.Controls.Add(Me.FlowLayoutPanel1)
        Me.Panel15.Controls.Add(Me.FlowLayoutPanel2)
        Me.Panel15.Controls.Add(Me.FlowLayoutPanel3)
        Me.Panel15.Controls.Add(Me.FlowLayoutPanel4)
        Me.Panel15.Controls.Add(Me.FlowLayoutPanel5)
        Me.Panel15.Controls.Add(Me.CheckBox1)
        Me.Panel15.Controls.Add(Me.CheckBox2)
        Me.Panel15.Controls.Add(Me.FlowLayoutPanel6)
        Me.Panel15.Controls.Add(Me.FlowLayoutPanel7)
        Me.Panel15.Controls.Add(Me.CheckBox3)
        Me.Panel15.Controls.Add(Me.FlowLayoutPanel8)
        Me.Panel15.Controls.Add(Me.FlowLayoutPanel9)
        Me.Panel15.Controls.Add(Me.FlowLayoutPanel10)
        Me.Panel15.Controls.Add(Me.Label63)
        Me.Panel15.Controls.Add(Me.Label64)
        Me.Panel15.Location = New System.Drawing.Point(158, 350)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(120, 72)
        Me.Panel15.TabIndex = 504
        Me.Panel15.Visible = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label23.Location = New System.Drawing.Point(173, 62)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(58, 15)
        Me.Label23.TabIndex = 480
        Me.Label23.Text = "(hkl) _ ph"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label28.Location = New System.Drawing.Point(117, 60)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(45, 15)
        Me.Label28.TabIndex = 479
        Me.Label28.Text = "FWHM"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label29.Location = New System.Drawing.Point(28, 82)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(43, 15)
        Me.Label29.TabIndex = 479
        Me.Label29.Text = "Same:"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label41.Location = New System.Drawing.Point(57, 60)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(51, 15)
        Me.Label41.TabIndex = 479
        Me.Label41.Text = "Intensity"
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.Label42)
        Me.FlowLayoutPanel1.Controls.Add(Me.NumericUpDown1)
        Me.FlowLayoutPanel1.Controls.Add(Me.NumericUpDown2)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label43)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(24, 368)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(209, 27)
        Me.FlowLayoutPanel1.TabIndex = 418
        '
        'Label42
        '
        Me.Label42.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label42.Location = New System.Drawing.Point(3, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(22, 15)
        Me.Label42.TabIndex = 339
        Me.Label42.Text = "10:"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericUpDown1.DecimalPlaces = 1
        Me.NumericUpDown1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown1.Location = New System.Drawing.Point(31, 3)
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(53, 20)
        Me.NumericUpDown1.TabIndex = 432
        Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown1.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericUpDown2.DecimalPlaces = 1
        Me.NumericUpDown2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown2.Location = New System.Drawing.Point(90, 3)
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(53, 20)
        Me.NumericUpDown2.TabIndex = 433
        Me.NumericUpDown2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown2.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label43
        '
        Me.Label43.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label43.Location = New System.Drawing.Point(149, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(55, 17)
        Me.Label43.TabIndex = 434
        Me.Label43.Text = "hkl _ 1"
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Controls.Add(Me.Label44)
        Me.FlowLayoutPanel2.Controls.Add(Me.NumericUpDown5)
        Me.FlowLayoutPanel2.Controls.Add(Me.NumericUpDown6)
        Me.FlowLayoutPanel2.Controls.Add(Me.Label45)
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(24, 339)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(209, 27)
        Me.FlowLayoutPanel2.TabIndex = 419
        '
        'Label44
        '
        Me.Label44.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label44.Location = New System.Drawing.Point(3, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(22, 15)
        Me.Label44.TabIndex = 334
        Me.Label44.Text = "9:"
        '
        'NumericUpDown5
        '
        Me.NumericUpDown5.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericUpDown5.DecimalPlaces = 1
        Me.NumericUpDown5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown5.Location = New System.Drawing.Point(31, 3)
        Me.NumericUpDown5.Name = "NumericUpDown5"
        Me.NumericUpDown5.Size = New System.Drawing.Size(53, 20)
        Me.NumericUpDown5.TabIndex = 431
        Me.NumericUpDown5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown5.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NumericUpDown6
        '
        Me.NumericUpDown6.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericUpDown6.DecimalPlaces = 1
        Me.NumericUpDown6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown6.Location = New System.Drawing.Point(90, 3)
        Me.NumericUpDown6.Name = "NumericUpDown6"
        Me.NumericUpDown6.Size = New System.Drawing.Size(53, 20)
        Me.NumericUpDown6.TabIndex = 432
        Me.NumericUpDown6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown6.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label45
        '
        Me.Label45.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label45.Location = New System.Drawing.Point(149, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(55, 17)
        Me.Label45.TabIndex = 433
        Me.Label45.Text = "hkl _ 1"
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.Controls.Add(Me.Label46)
        Me.FlowLayoutPanel3.Controls.Add(Me.NumericUpDown7)
        Me.FlowLayoutPanel3.Controls.Add(Me.NumericUpDown8)
        Me.FlowLayoutPanel3.Controls.Add(Me.Label47)
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(24, 310)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(209, 27)
        Me.FlowLayoutPanel3.TabIndex = 420
        '
        'Label46
        '
        Me.Label46.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label46.Location = New System.Drawing.Point(3, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(22, 15)
        Me.Label46.TabIndex = 335
        Me.Label46.Text = "8:"
        '
        'NumericUpDown7
        '
        Me.NumericUpDown7.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericUpDown7.DecimalPlaces = 1
        Me.NumericUpDown7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown7.Location = New System.Drawing.Point(31, 3)
        Me.NumericUpDown7.Name = "NumericUpDown7"
        Me.NumericUpDown7.Size = New System.Drawing.Size(53, 20)
        Me.NumericUpDown7.TabIndex = 430
        Me.NumericUpDown7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown7.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NumericUpDown8
        '
        Me.NumericUpDown8.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericUpDown8.DecimalPlaces = 1
        Me.NumericUpDown8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown8.Location = New System.Drawing.Point(90, 3)
        Me.NumericUpDown8.Name = "NumericUpDown8"
        Me.NumericUpDown8.Size = New System.Drawing.Size(53, 20)
        Me.NumericUpDown8.TabIndex = 429
        Me.NumericUpDown8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown8.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label47
        '
        Me.Label47.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label47.Location = New System.Drawing.Point(149, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(55, 17)
        Me.Label47.TabIndex = 431
        Me.Label47.Text = "hkl _ 1"
        '
        'FlowLayoutPanel4
        '
        Me.FlowLayoutPanel4.Controls.Add(Me.Label48)
        Me.FlowLayoutPanel4.Controls.Add(Me.NumericUpDown9)
        Me.FlowLayoutPanel4.Controls.Add(Me.NumericUpDown10)
        Me.FlowLayoutPanel4.Controls.Add(Me.Label49)
        Me.FlowLayoutPanel4.Location = New System.Drawing.Point(24, 281)
        Me.FlowLayoutPanel4.Name = "FlowLayoutPanel4"
        Me.FlowLayoutPanel4.Size = New System.Drawing.Size(209, 27)
        Me.FlowLayoutPanel4.TabIndex = 415
        '
        'Label48
        '
        Me.Label48.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label48.Location = New System.Drawing.Point(3, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(22, 15)
        Me.Label48.TabIndex = 336
        Me.Label48.Text = "7:"
        '
        'NumericUpDown9
        '
        Me.NumericUpDown9.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericUpDown9.DecimalPlaces = 1
        Me.NumericUpDown9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown9.Location = New System.Drawing.Point(31, 3)
        Me.NumericUpDown9.Name = "NumericUpDown9"
        Me.NumericUpDown9.Size = New System.Drawing.Size(53, 20)
        Me.NumericUpDown9.TabIndex = 428
        Me.NumericUpDown9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown9.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NumericUpDown10
        '
        Me.NumericUpDown10.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericUpDown10.DecimalPlaces = 1
        Me.NumericUpDown10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown10.Location = New System.Drawing.Point(90, 3)
        Me.NumericUpDown10.Name = "NumericUpDown10"
        Me.NumericUpDown10.Size = New System.Drawing.Size(53, 20)
        Me.NumericUpDown10.TabIndex = 427
        Me.NumericUpDown10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown10.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label49
        '
        Me.Label49.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label49.Location = New System.Drawing.Point(149, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(55, 17)
        Me.Label49.TabIndex = 429
        Me.Label49.Text = "hkl _ 1"
        '
        'FlowLayoutPanel5
        '
        Me.FlowLayoutPanel5.Controls.Add(Me.Label50)
        Me.FlowLayoutPanel5.Controls.Add(Me.NumericUpDown11)
        Me.FlowLayoutPanel5.Controls.Add(Me.NumericUpDown12)
        Me.FlowLayoutPanel5.Controls.Add(Me.Label51)
        Me.FlowLayoutPanel5.Location = New System.Drawing.Point(24, 252)
        Me.FlowLayoutPanel5.Name = "FlowLayoutPanel5"
        Me.FlowLayoutPanel5.Size = New System.Drawing.Size(209, 27)
        Me.FlowLayoutPanel5.TabIndex = 424
        '
        'Label50
        '
        Me.Label50.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label50.Location = New System.Drawing.Point(3, 0)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(22, 15)
        Me.Label50.TabIndex = 338
        Me.Label50.Text = "6:"
        '
        'NumericUpDown11
        '
        Me.NumericUpDown11.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericUpDown11.DecimalPlaces = 1
        Me.NumericUpDown11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown11.Location = New System.Drawing.Point(31, 3)
        Me.NumericUpDown11.Name = "NumericUpDown11"
        Me.NumericUpDown11.Size = New System.Drawing.Size(53, 20)
        Me.NumericUpDown11.TabIndex = 426
        Me.NumericUpDown11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown11.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NumericUpDown12
        '
        Me.NumericUpDown12.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericUpDown12.DecimalPlaces = 1
        Me.NumericUpDown12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown12.Location = New System.Drawing.Point(90, 3)
        Me.NumericUpDown12.Name = "NumericUpDown12"
        Me.NumericUpDown12.Size = New System.Drawing.Size(53, 20)
        Me.NumericUpDown12.TabIndex = 427
        Me.NumericUpDown12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown12.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label51
        '
        Me.Label51.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label51.Location = New System.Drawing.Point(149, 0)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(55, 17)
        Me.Label51.TabIndex = 428
        Me.Label51.Text = "hkl _ 1"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CheckBox1.Location = New System.Drawing.Point(133, 84)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox1.TabIndex = 478
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CheckBox2.Location = New System.Drawing.Point(74, 84)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox2.TabIndex = 478
        Me.CheckBox2.UseVisualStyleBackColor = False
        '
        'FlowLayoutPanel6
        '
        Me.FlowLayoutPanel6.Controls.Add(Me.Label52)
        Me.FlowLayoutPanel6.Controls.Add(Me.NumericUpDown13)
        Me.FlowLayoutPanel6.Controls.Add(Me.NumericUpDown14)
        Me.FlowLayoutPanel6.Controls.Add(Me.Label53)
        Me.FlowLayoutPanel6.Location = New System.Drawing.Point(24, 107)
        Me.FlowLayoutPanel6.Name = "FlowLayoutPanel6"
        Me.FlowLayoutPanel6.Size = New System.Drawing.Size(209, 27)
        Me.FlowLayoutPanel6.TabIndex = 417
        '
        'Label52
        '
        Me.Label52.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label52.Location = New System.Drawing.Point(3, 0)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(22, 15)
        Me.Label52.TabIndex = 314
        Me.Label52.Text = "1:"
        '
        'NumericUpDown13
        '
        Me.NumericUpDown13.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericUpDown13.DecimalPlaces = 1
        Me.NumericUpDown13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown13.Location = New System.Drawing.Point(31, 3)
        Me.NumericUpDown13.Name = "NumericUpDown13"
        Me.NumericUpDown13.Size = New System.Drawing.Size(53, 20)
        Me.NumericUpDown13.TabIndex = 419
        Me.NumericUpDown13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown13.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NumericUpDown14
        '
        Me.NumericUpDown14.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericUpDown14.DecimalPlaces = 1
        Me.NumericUpDown14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown14.Location = New System.Drawing.Point(90, 3)
        Me.NumericUpDown14.Name = "NumericUpDown14"
        Me.NumericUpDown14.Size = New System.Drawing.Size(54, 20)
        Me.NumericUpDown14.TabIndex = 420
        Me.NumericUpDown14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown14.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label53
        '
        Me.Label53.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label53.Location = New System.Drawing.Point(150, 0)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(55, 17)
        Me.Label53.TabIndex = 421
        Me.Label53.Text = "hkl _ 1"
        '
        'FlowLayoutPanel7
        '
        Me.FlowLayoutPanel7.Controls.Add(Me.Label54)
        Me.FlowLayoutPanel7.Controls.Add(Me.NumericUpDown15)
        Me.FlowLayoutPanel7.Controls.Add(Me.NumericUpDown16)
        Me.FlowLayoutPanel7.Controls.Add(Me.Label55)
        Me.FlowLayoutPanel7.Controls.Add(Me.Label56)
        Me.FlowLayoutPanel7.Location = New System.Drawing.Point(24, 223)
        Me.FlowLayoutPanel7.Name = "FlowLayoutPanel7"
        Me.FlowLayoutPanel7.Size = New System.Drawing.Size(209, 27)
        Me.FlowLayoutPanel7.TabIndex = 423
        '
        'Label54
        '
        Me.Label54.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label54.Location = New System.Drawing.Point(3, 0)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(22, 15)
        Me.Label54.TabIndex = 337
        Me.Label54.Text = "5:"
        '
        'NumericUpDown15
        '
        Me.NumericUpDown15.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericUpDown15.DecimalPlaces = 1
        Me.NumericUpDown15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown15.Location = New System.Drawing.Point(31, 3)
        Me.NumericUpDown15.Name = "NumericUpDown15"
        Me.NumericUpDown15.Size = New System.Drawing.Size(53, 20)
        Me.NumericUpDown15.TabIndex = 425
        Me.NumericUpDown15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown15.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NumericUpDown16
        '
        Me.NumericUpDown16.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericUpDown16.DecimalPlaces = 1
        Me.NumericUpDown16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown16.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown16.Location = New System.Drawing.Point(90, 3)
        Me.NumericUpDown16.Name = "NumericUpDown16"
        Me.NumericUpDown16.Size = New System.Drawing.Size(53, 20)
        Me.NumericUpDown16.TabIndex = 424
        Me.NumericUpDown16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown16.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label55
        '
        Me.Label55.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label55.Location = New System.Drawing.Point(149, 0)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(55, 17)
        Me.Label55.TabIndex = 426
        Me.Label55.Text = "hkl _ 1"
        '
        'Label56
        '
        Me.Label56.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label56.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label56.Location = New System.Drawing.Point(3, 26)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(50, 17)
        Me.Label56.TabIndex = 422
        Me.Label56.Text = "hkl _ 1"
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CheckBox3.Location = New System.Drawing.Point(111, 33)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(94, 19)
        Me.CheckBox3.TabIndex = 478
        Me.CheckBox3.Text = "All the same"
        Me.CheckBox3.UseVisualStyleBackColor = False
        '
        'FlowLayoutPanel8
        '
        Me.FlowLayoutPanel8.Controls.Add(Me.Label57)
        Me.FlowLayoutPanel8.Controls.Add(Me.NumericUpDown17)
        Me.FlowLayoutPanel8.Controls.Add(Me.NumericUpDown18)
        Me.FlowLayoutPanel8.Controls.Add(Me.Label58)
        Me.FlowLayoutPanel8.Location = New System.Drawing.Point(24, 194)
        Me.FlowLayoutPanel8.Name = "FlowLayoutPanel8"
        Me.FlowLayoutPanel8.Size = New System.Drawing.Size(209, 27)
        Me.FlowLayoutPanel8.TabIndex = 422
        '
        'Label57
        '
        Me.Label57.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label57.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label57.Location = New System.Drawing.Point(3, 0)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(22, 15)
        Me.Label57.TabIndex = 331
        Me.Label57.Text = "4:"
        '
        'NumericUpDown17
        '
        Me.NumericUpDown17.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericUpDown17.DecimalPlaces = 1
        Me.NumericUpDown17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown17.Location = New System.Drawing.Point(31, 3)
        Me.NumericUpDown17.Name = "NumericUpDown17"
        Me.NumericUpDown17.Size = New System.Drawing.Size(53, 20)
        Me.NumericUpDown17.TabIndex = 423
        Me.NumericUpDown17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown17.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NumericUpDown18
        '
        Me.NumericUpDown18.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericUpDown18.DecimalPlaces = 1
        Me.NumericUpDown18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown18.Location = New System.Drawing.Point(90, 3)
        Me.NumericUpDown18.Name = "NumericUpDown18"
        Me.NumericUpDown18.Size = New System.Drawing.Size(53, 20)
        Me.NumericUpDown18.TabIndex = 424
        Me.NumericUpDown18.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown18.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label58
        '
        Me.Label58.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label58.Location = New System.Drawing.Point(149, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(55, 17)
        Me.Label58.TabIndex = 425
        Me.Label58.Text = "hkl _ 1"
        '
        'FlowLayoutPanel9
        '
        Me.FlowLayoutPanel9.Controls.Add(Me.Label59)
        Me.FlowLayoutPanel9.Controls.Add(Me.NumericUpDown19)
        Me.FlowLayoutPanel9.Controls.Add(Me.NumericUpDown20)
        Me.FlowLayoutPanel9.Controls.Add(Me.Label60)
        Me.FlowLayoutPanel9.Location = New System.Drawing.Point(24, 165)
        Me.FlowLayoutPanel9.Name = "FlowLayoutPanel9"
        Me.FlowLayoutPanel9.Size = New System.Drawing.Size(209, 27)
        Me.FlowLayoutPanel9.TabIndex = 421
        '
        'Label59
        '
        Me.Label59.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label59.Location = New System.Drawing.Point(3, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(22, 15)
        Me.Label59.TabIndex = 319
        Me.Label59.Text = "3:"
        '
        'NumericUpDown19
        '
        Me.NumericUpDown19.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericUpDown19.DecimalPlaces = 1
        Me.NumericUpDown19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown19.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown19.Location = New System.Drawing.Point(31, 3)
        Me.NumericUpDown19.Name = "NumericUpDown19"
        Me.NumericUpDown19.Size = New System.Drawing.Size(53, 20)
        Me.NumericUpDown19.TabIndex = 422
        Me.NumericUpDown19.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown19.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NumericUpDown20
        '
        Me.NumericUpDown20.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericUpDown20.DecimalPlaces = 1
        Me.NumericUpDown20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown20.Location = New System.Drawing.Point(90, 3)
        Me.NumericUpDown20.Name = "NumericUpDown20"
        Me.NumericUpDown20.Size = New System.Drawing.Size(53, 20)
        Me.NumericUpDown20.TabIndex = 421
        Me.NumericUpDown20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown20.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label60
        '
        Me.Label60.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label60.Location = New System.Drawing.Point(149, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(55, 17)
        Me.Label60.TabIndex = 423
        Me.Label60.Text = "hkl _ 1"
        '
        'FlowLayoutPanel10
        '
        Me.FlowLayoutPanel10.Controls.Add(Me.Label61)
        Me.FlowLayoutPanel10.Controls.Add(Me.NumericUpDown21)
        Me.FlowLayoutPanel10.Controls.Add(Me.NumericUpDown22)
        Me.FlowLayoutPanel10.Controls.Add(Me.Label62)
        Me.FlowLayoutPanel10.Location = New System.Drawing.Point(24, 136)
        Me.FlowLayoutPanel10.Name = "FlowLayoutPanel10"
        Me.FlowLayoutPanel10.Size = New System.Drawing.Size(209, 27)
        Me.FlowLayoutPanel10.TabIndex = 416
        '
        'Label61
        '
        Me.Label61.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label61.Location = New System.Drawing.Point(3, 0)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(22, 15)
        Me.Label61.TabIndex = 313
        Me.Label61.Text = "2:"
        '
        'NumericUpDown21
        '
        Me.NumericUpDown21.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericUpDown21.DecimalPlaces = 1
        Me.NumericUpDown21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown21.Location = New System.Drawing.Point(31, 3)
        Me.NumericUpDown21.Name = "NumericUpDown21"
        Me.NumericUpDown21.Size = New System.Drawing.Size(53, 20)
        Me.NumericUpDown21.TabIndex = 420
        Me.NumericUpDown21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown21.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'NumericUpDown22
        '
        Me.NumericUpDown22.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericUpDown22.DecimalPlaces = 1
        Me.NumericUpDown22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown22.Location = New System.Drawing.Point(90, 3)
        Me.NumericUpDown22.Name = "NumericUpDown22"
        Me.NumericUpDown22.Size = New System.Drawing.Size(53, 20)
        Me.NumericUpDown22.TabIndex = 421
        Me.NumericUpDown22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown22.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label62
        '
        Me.Label62.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label62.Location = New System.Drawing.Point(149, 0)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(55, 17)
        Me.Label62.TabIndex = 422
        Me.Label62.Text = "hkl _ 1"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label63.Location = New System.Drawing.Point(9, 34)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(89, 15)
        Me.Label63.TabIndex = 378
        Me.Label63.Text = "Nb. Of Peaks: 6"
        '
        'Label64
        '
        Me.Label64.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label64.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label64.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label64.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label64.Location = New System.Drawing.Point(0, 0)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(120, 19)
        Me.Label64.TabIndex = 42
        Me.Label64.Text = "Peaks"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label31.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label31.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label31.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label31.Location = New System.Drawing.Point(0, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(552, 19)
        Me.Label31.TabIndex = 42
        Me.Label31.Text = "Patterns"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Param_Nb_Cliches
        '
        Me.lbl_Param_Nb_Cliches.AutoSize = True
        Me.lbl_Param_Nb_Cliches.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Param_Nb_Cliches.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_Param_Nb_Cliches.Location = New System.Drawing.Point(297, 30)
        Me.lbl_Param_Nb_Cliches.Name = "lbl_Param_Nb_Cliches"
        Me.lbl_Param_Nb_Cliches.Size = New System.Drawing.Size(120, 15)
        Me.lbl_Param_Nb_Cliches.TabIndex = 378
        Me.lbl_Param_Nb_Cliches.Text = "Nb. Of Patterns : 452"
        '
        'CB_all_the_same_peak
        '
        Me.CB_all_the_same_peak.AutoSize = True
        Me.CB_all_the_same_peak.BackColor = System.Drawing.Color.Transparent
        Me.CB_all_the_same_peak.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_all_the_same_peak.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_all_the_same_peak.Location = New System.Drawing.Point(438, 30)
        Me.CB_all_the_same_peak.Name = "CB_all_the_same_peak"
        Me.CB_all_the_same_peak.Size = New System.Drawing.Size(94, 19)
        Me.CB_all_the_same_peak.TabIndex = 478
        Me.CB_all_the_same_peak.Text = "All the same"
        Me.CB_all_the_same_peak.UseVisualStyleBackColor = False
        '
        'CB_same_2Theta
        '
        Me.CB_same_2Theta.AutoSize = True
        Me.CB_same_2Theta.BackColor = System.Drawing.Color.Transparent
        Me.CB_same_2Theta.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_same_2Theta.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_same_2Theta.Location = New System.Drawing.Point(57, 53)
        Me.CB_same_2Theta.Name = "CB_same_2Theta"
        Me.CB_same_2Theta.Size = New System.Drawing.Size(15, 14)
        Me.CB_same_2Theta.TabIndex = 478
        Me.CB_same_2Theta.UseVisualStyleBackColor = False
        '
        'CB_same_Theta
        '
        Me.CB_same_Theta.AutoSize = True
        Me.CB_same_Theta.BackColor = System.Drawing.Color.Transparent
        Me.CB_same_Theta.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_same_Theta.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_same_Theta.Location = New System.Drawing.Point(106, 53)
        Me.CB_same_Theta.Name = "CB_same_Theta"
        Me.CB_same_Theta.Size = New System.Drawing.Size(15, 14)
        Me.CB_same_Theta.TabIndex = 478
        Me.CB_same_Theta.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(40, 29)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 15)
        Me.Label6.TabIndex = 479
        Me.Label6.Text = "2Theta"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Location = New System.Drawing.Point(11, 51)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(43, 15)
        Me.Label8.TabIndex = 479
        Me.Label8.Text = "Same:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Location = New System.Drawing.Point(92, 29)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 15)
        Me.Label7.TabIndex = 479
        Me.Label7.Text = "Theta"
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel13.Controls.Add(Me.CB_same_Khi)
        Me.Panel13.Controls.Add(Me.CB_same_Phi)
        Me.Panel13.Controls.Add(Me.Label27)
        Me.Panel13.Controls.Add(Me.Label13)
        Me.Panel13.Controls.Add(Me.DataGridView1)
        Me.Panel13.Controls.Add(Me.Label7)
        Me.Panel13.Controls.Add(Me.Label8)
        Me.Panel13.Controls.Add(Me.Label6)
        Me.Panel13.Controls.Add(Me.CB_same_Theta)
        Me.Panel13.Controls.Add(Me.CB_same_2Theta)
        Me.Panel13.Controls.Add(Me.CB_all_the_same_peak)
        Me.Panel13.Controls.Add(Me.lbl_Param_Nb_Cliches)
        Me.Panel13.Controls.Add(Me.Label31)
        Me.Panel13.Location = New System.Drawing.Point(301, 36)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(552, 534)
        Me.Panel13.TabIndex = 502
        '
        'CB_same_Khi
        '
        Me.CB_same_Khi.AutoSize = True
        Me.CB_same_Khi.BackColor = System.Drawing.Color.Transparent
        Me.CB_same_Khi.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_same_Khi.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_same_Khi.Location = New System.Drawing.Point(153, 53)
        Me.CB_same_Khi.Name = "CB_same_Khi"
        Me.CB_same_Khi.Size = New System.Drawing.Size(15, 14)
        Me.CB_same_Khi.TabIndex = 484
        Me.CB_same_Khi.UseVisualStyleBackColor = False
        '
        'CB_same_Phi
        '
        Me.CB_same_Phi.AutoSize = True
        Me.CB_same_Phi.BackColor = System.Drawing.Color.Transparent
        Me.CB_same_Phi.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_same_Phi.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_same_Phi.Location = New System.Drawing.Point(209, 53)
        Me.CB_same_Phi.Name = "CB_same_Phi"
        Me.CB_same_Phi.Size = New System.Drawing.Size(15, 14)
        Me.CB_same_Phi.TabIndex = 483
        Me.CB_same_Phi.UseVisualStyleBackColor = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label27.Location = New System.Drawing.Point(147, 29)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(25, 15)
        Me.Label27.TabIndex = 482
        Me.Label27.Text = "Khi"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label13.Location = New System.Drawing.Point(203, 29)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(25, 15)
        Me.Label13.TabIndex = 481
        Me.Label13.Text = "Phi"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowDrop = True
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView1.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView1.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridView1.EnableHeadersVisualStyles = False
        Me.DataGridView1.GridColor = System.Drawing.Color.White
        Me.DataGridView1.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.DataGridView1.Location = New System.Drawing.Point(14, 85)
        Me.DataGridView1.Name = "DataGridView1"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView1.Size = New System.Drawing.Size(520, 426)
        Me.DataGridView1.TabIndex = 480
        '
        'X2_D_Param
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(34, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(862, 638)
        Me.Controls.Add(Me.Lbl_le_scan_marque)
        Me.Controls.Add(Me.Panel15)
        Me.Controls.Add(Me.Panel14)
        Me.Controls.Add(Me.Panel13)
        Me.Controls.Add(Me.Panel11)
        Me.Controls.Add(Me.Panel81)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Btn_SAve_Param)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.Name = "X2_D_Param"
        Me.Text = "- Parameters edition"
        Me.Panel4.ResumeLayout(False)
        CType(Me.NUD_Dgamma_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Dbeta_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Dalpha_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Dc_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Db_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Da_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Dgamma_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Dbeta_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Dalpha_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Dc_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Db_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Da_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Dgamma_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Dbeta_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Dalpha_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Dc_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Db_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Da_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Dgamma_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Dbeta_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Dalpha_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Dc_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Db_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Da_4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel81.ResumeLayout(False)
        Me.Panel81.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Flow_prof_adv_ph_4.ResumeLayout(False)
        Me.Flow_prof_adv_ph_4.PerformLayout()
        CType(Me.NUD_D_SF_4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Flow_prof_adv_ph_3.ResumeLayout(False)
        Me.Flow_prof_adv_ph_3.PerformLayout()
        CType(Me.NUD_D_SF_3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Flow_prof_adv_ph_2.ResumeLayout(False)
        Me.Flow_prof_adv_ph_2.PerformLayout()
        CType(Me.NUD_D_SF_2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Flow_prof_adv_ph_1.ResumeLayout(False)
        Me.Flow_prof_adv_ph_1.PerformLayout()
        CType(Me.NUD_D_SF_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        CType(Me.NUD_Detecteur_PixSize_X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Detecteur_PixSize_Y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Detecteur_Centre_X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Detecteur_Centre_Y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Detecteur_NbpixY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Param_Lambda, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Detecteur_Distance, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Detecteur_NBpixX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        CType(Me.NUD_Gonio_Phi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Gonio_Khi, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Gonio_Theta, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Gonio_2Theta, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel15.ResumeLayout(False)
        Me.Panel15.PerformLayout()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        CType(Me.NumericUpDown5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel3.ResumeLayout(False)
        CType(Me.NumericUpDown7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel4.ResumeLayout(False)
        CType(Me.NumericUpDown9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel5.ResumeLayout(False)
        CType(Me.NumericUpDown11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown12, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel6.ResumeLayout(False)
        CType(Me.NumericUpDown13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel7.ResumeLayout(False)
        CType(Me.NumericUpDown15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown16, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel8.ResumeLayout(False)
        CType(Me.NumericUpDown17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown18, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel9.ResumeLayout(False)
        CType(Me.NumericUpDown19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown20, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel10.ResumeLayout(False)
        CType(Me.NumericUpDown21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown22, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
