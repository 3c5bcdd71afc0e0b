Partial Class Module_Education
    Inherits System.Windows.Forms.Form

    ' PART 4
    'NOTA: the following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        NUD_Ml_2.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        NUD_Ml_2.Name = "NUD_Ml_2"
        NUD_Ml_2.Size = New System.Drawing.Size(90, 20)
        NUD_Ml_2.TabIndex = 153
        NUD_Ml_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_Mv_2.BackColor = System.Drawing.Color.DodgerBlue
        NUD_Mv_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        NUD_Mv_2.DecimalPlaces = 2
        NUD_Mv_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_Mv_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_Mv_2.Location = New System.Drawing.Point(180, 56)
        NUD_Mv_2.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        NUD_Mv_2.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        NUD_Mv_2.Name = "NUD_Mv_2"
        NUD_Mv_2.Size = New System.Drawing.Size(90, 20)
        NUD_Mv_2.TabIndex = 153
        NUD_Mv_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_Mu_2.BackColor = System.Drawing.Color.DodgerBlue
        NUD_Mu_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        NUD_Mu_2.DecimalPlaces = 2
        NUD_Mu_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_Mu_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_Mu_2.Location = New System.Drawing.Point(85, 56)
        NUD_Mu_2.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        NUD_Mu_2.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        NUD_Mu_2.Name = "NUD_Mu_2"
        NUD_Mu_2.Size = New System.Drawing.Size(90, 20)
        NUD_Mu_2.TabIndex = 152
        NUD_Mu_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_Mk_2.BackColor = System.Drawing.Color.DodgerBlue
        NUD_Mk_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        NUD_Mk_2.DecimalPlaces = 2
        NUD_Mk_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_Mk_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_Mk_2.Location = New System.Drawing.Point(180, 30)
        NUD_Mk_2.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        NUD_Mk_2.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        NUD_Mk_2.Name = "NUD_Mk_2"
        NUD_Mk_2.Size = New System.Drawing.Size(90, 20)
        NUD_Mk_2.TabIndex = 152
        NUD_Mk_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Panel_from_Euler_2.BackColor = System.Drawing.Color.IndianRed
        Panel_from_Euler_2.Controls.Add(Me.lbl_from_euler_2)
        Panel_from_Euler_2.Controls.Add(Me.NUD_phi2_2)
        Panel_from_Euler_2.Controls.Add(Me.NUD_phi0_2)
        Panel_from_Euler_2.Controls.Add(Me.NUD_phi1_2)
        Panel_from_Euler_2.Enabled = False
        Panel_from_Euler_2.Location = New System.Drawing.Point(4, 3)
        Panel_from_Euler_2.Name = "Panel_from_Euler_2"
        Panel_from_Euler_2.Size = New System.Drawing.Size(419, 53)
        Panel_from_Euler_2.TabIndex = 546
        lbl_from_euler_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        lbl_from_euler_2.Dock = System.Windows.Forms.DockStyle.Top
        lbl_from_euler_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        lbl_from_euler_2.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        lbl_from_euler_2.ForeColor = System.Drawing.Color.OrangeRed
        lbl_from_euler_2.Location = New System.Drawing.Point(0, 0)
        lbl_from_euler_2.Name = "lbl_from_euler_2"
        lbl_from_euler_2.Size = New System.Drawing.Size(419, 19)
        lbl_from_euler_2.TabIndex = 42
        lbl_from_euler_2.Text = "f1, f, f2:"
        lbl_from_euler_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        NUD_phi2_2.BackColor = System.Drawing.Color.DodgerBlue
        NUD_phi2_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        NUD_phi2_2.DecimalPlaces = 1
        NUD_phi2_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_phi2_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_phi2_2.Location = New System.Drawing.Point(199, 26)
        NUD_phi2_2.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        NUD_phi2_2.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        NUD_phi2_2.Name = "NUD_phi2_2"
        NUD_phi2_2.Size = New System.Drawing.Size(90, 20)
        NUD_phi2_2.TabIndex = 154
        NUD_phi2_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_phi0_2.BackColor = System.Drawing.Color.DodgerBlue
        NUD_phi0_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        NUD_phi0_2.DecimalPlaces = 1
        NUD_phi0_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_phi0_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_phi0_2.Location = New System.Drawing.Point(104, 26)
        NUD_phi0_2.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        NUD_phi0_2.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        NUD_phi0_2.Name = "NUD_phi0_2"
        NUD_phi0_2.Size = New System.Drawing.Size(90, 20)
        NUD_phi0_2.TabIndex = 153
        NUD_phi0_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_phi1_2.BackColor = System.Drawing.Color.DodgerBlue
        NUD_phi1_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        NUD_phi1_2.DecimalPlaces = 1
        NUD_phi1_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_phi1_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_phi1_2.Location = New System.Drawing.Point(9, 26)
        NUD_phi1_2.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        NUD_phi1_2.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        NUD_phi1_2.Name = "NUD_phi1_2"
        NUD_phi1_2.Size = New System.Drawing.Size(90, 20)
        NUD_phi1_2.TabIndex = 152
        NUD_phi1_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Panel_from_disor.Controls.Add(Me.Label31)
        Panel_from_disor.Controls.Add(Me.CB_equivalent)
        Panel_from_disor.Controls.Add(Me.NUD_rot_w)
        Panel_from_disor.Controls.Add(Me.NUD_rot_v)
        Panel_from_disor.Controls.Add(Me.NUD_rot_u)
        Panel_from_disor.Controls.Add(Me.NUD_rot_om)
        Panel_from_disor.Location = New System.Drawing.Point(8, 323)
        Panel_from_disor.Name = "Panel_from_disor"
        Panel_from_disor.Size = New System.Drawing.Size(412, 61)
        Panel_from_disor.TabIndex = 553
        Label31.AutoSize = True
        Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label31.ForeColor = System.Drawing.Color.DodgerBlue
        Label31.Location = New System.Drawing.Point(7, 11)
        Label31.Name = "Label31"
        Label31.Size = New System.Drawing.Size(105, 15)
        Label31.TabIndex = 524
        Label31.Text = "[u, v, w] , Angle (°):"
        CB_equivalent.AutoSize = True
        CB_equivalent.BackColor = System.Drawing.Color.Transparent
        CB_equivalent.Checked = True
        CB_equivalent.CheckState = System.Windows.Forms.CheckState.Checked
        CB_equivalent.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CB_equivalent.ForeColor = System.Drawing.Color.DodgerBlue
        CB_equivalent.Location = New System.Drawing.Point(117, 35)
        CB_equivalent.Name = "CB_equivalent"
        CB_equivalent.Size = New System.Drawing.Size(119, 19)
        CB_equivalent.TabIndex = 523
        CB_equivalent.Text = "With equivalents"
        CB_equivalent.UseVisualStyleBackColor = False
        NUD_rot_w.BackColor = System.Drawing.Color.DodgerBlue
        NUD_rot_w.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        NUD_rot_w.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_rot_w.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_rot_w.Location = New System.Drawing.Point(220, 9)
        NUD_rot_w.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        NUD_rot_w.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        NUD_rot_w.Name = "NUD_rot_w"
        NUD_rot_w.Size = New System.Drawing.Size(45, 20)
        NUD_rot_w.TabIndex = 522
        NUD_rot_w.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_rot_w.Value = New Decimal(New Integer() {1, 0, 0, 0})
        NUD_rot_v.BackColor = System.Drawing.Color.DodgerBlue
        NUD_rot_v.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        NUD_rot_v.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_rot_v.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_rot_v.Location = New System.Drawing.Point(169, 9)
        NUD_rot_v.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        NUD_rot_v.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        NUD_rot_v.Name = "NUD_rot_v"
        NUD_rot_v.Size = New System.Drawing.Size(45, 20)
        NUD_rot_v.TabIndex = 521
        NUD_rot_v.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_rot_v.Value = New Decimal(New Integer() {1, 0, 0, 0})
        NUD_rot_u.BackColor = System.Drawing.Color.DodgerBlue
        NUD_rot_u.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        NUD_rot_u.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_rot_u.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_rot_u.Location = New System.Drawing.Point(117, 9)
        NUD_rot_u.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        NUD_rot_u.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        NUD_rot_u.Name = "NUD_rot_u"
        NUD_rot_u.Size = New System.Drawing.Size(45, 20)
        NUD_rot_u.TabIndex = 520
        NUD_rot_u.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_rot_u.Value = New Decimal(New Integer() {1, 0, 0, 0})
        NUD_rot_om.BackColor = System.Drawing.Color.DodgerBlue
        NUD_rot_om.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        NUD_rot_om.DecimalPlaces = 1
        NUD_rot_om.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_rot_om.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_rot_om.Location = New System.Drawing.Point(271, 9)
        NUD_rot_om.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        NUD_rot_om.Minimum = New Decimal(New Integer() {3600, 0, 0, -2147483648})
        NUD_rot_om.Name = "NUD_rot_om"
        NUD_rot_om.Size = New System.Drawing.Size(71, 20)
        NUD_rot_om.TabIndex = 519
        NUD_rot_om.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_rot_om.Value = New Decimal(New Integer() {60, 0, 0, 0})
        CB_from_disor.AutoSize = True
        CB_from_disor.BackColor = System.Drawing.Color.Transparent
        CB_from_disor.Enabled = False
        CB_from_disor.Font = New System.Drawing.Font("Candara", 9.75!)
        CB_from_disor.ForeColor = System.Drawing.Color.DodgerBlue
        CB_from_disor.Location = New System.Drawing.Point(174, 299)
        CB_from_disor.Name = "CB_from_disor"
        CB_from_disor.RightToLeft = System.Windows.Forms.RightToLeft.No
        CB_from_disor.Size = New System.Drawing.Size(136, 19)
        CB_from_disor.TabIndex = 552
        CB_from_disor.Text = "From Disorientation"
        CB_from_disor.UseVisualStyleBackColor = False
        Label42.AutoSize = True
        Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label42.ForeColor = System.Drawing.Color.DodgerBlue
        Label42.Location = New System.Drawing.Point(6, 8)
        Label42.Name = "Label42"
        Label42.Size = New System.Drawing.Size(36, 15)
        Label42.TabIndex = 551
        Label42.Text = "From"
        CB_add_second_orientation.AutoSize = True
        CB_add_second_orientation.BackColor = System.Drawing.Color.Transparent
        CB_add_second_orientation.Font = New System.Drawing.Font("Candara", 9.75!)
        CB_add_second_orientation.ForeColor = System.Drawing.Color.DodgerBlue
        CB_add_second_orientation.Location = New System.Drawing.Point(9, 299)
        CB_add_second_orientation.Name = "CB_add_second_orientation"
        CB_add_second_orientation.RightToLeft = System.Windows.Forms.RightToLeft.No
        CB_add_second_orientation.Size = New System.Drawing.Size(159, 19)
        CB_add_second_orientation.TabIndex = 550
        CB_add_second_orientation.Text = "Add Second Orientation"
        CB_add_second_orientation.UseVisualStyleBackColor = False
        Panel_From_Miller.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Panel_From_Miller.Controls.Add(Me.lbl_uvw)
        Panel_From_Miller.Controls.Add(Me.lbl_from_miller)
        Panel_From_Miller.Controls.Add(Me.lbl_hkl)
        Panel_From_Miller.Controls.Add(Me.NUD_Mh)
        Panel_From_Miller.Controls.Add(Me.NUD_Mw)
        Panel_From_Miller.Controls.Add(Me.NUD_Ml)
        Panel_From_Miller.Controls.Add(Me.NUD_Mv)
        Panel_From_Miller.Controls.Add(Me.NUD_Mu)
        Panel_From_Miller.Controls.Add(Me.NUD_Mk)
        Panel_From_Miller.Location = New System.Drawing.Point(3, 90)
        Panel_From_Miller.Name = "Panel_From_Miller"
        Panel_From_Miller.Size = New System.Drawing.Size(419, 92)
        Panel_From_Miller.TabIndex = 545
        lbl_uvw.AutoSize = True
        lbl_uvw.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lbl_uvw.ForeColor = System.Drawing.Color.DodgerBlue
        lbl_uvw.Location = New System.Drawing.Point(15, 58)
        lbl_uvw.Name = "lbl_uvw"
        lbl_uvw.Size = New System.Drawing.Size(67, 15)
        lbl_uvw.TabIndex = 517
        lbl_uvw.Text = "[u, v, w] // x:"
        lbl_from_miller.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        lbl_from_miller.Dock = System.Windows.Forms.DockStyle.Top
        lbl_from_miller.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        lbl_from_miller.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lbl_from_miller.ForeColor = System.Drawing.Color.DodgerBlue
        lbl_from_miller.Location = New System.Drawing.Point(0, 0)
        lbl_from_miller.Name = "lbl_from_miller"
        lbl_from_miller.Size = New System.Drawing.Size(419, 19)
        lbl_from_miller.TabIndex = 42
        lbl_from_miller.Text = "n (h, k, l) // z and [u, v, w] // x"
        lbl_from_miller.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        lbl_hkl.AutoSize = True
        lbl_hkl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lbl_hkl.ForeColor = System.Drawing.Color.DodgerBlue
        lbl_hkl.Location = New System.Drawing.Point(8, 32)
        lbl_hkl.Name = "lbl_hkl"
        lbl_hkl.Size = New System.Drawing.Size(74, 15)
        lbl_hkl.TabIndex = 518
        lbl_hkl.Text = "n (h, k, l) // z:"
        NUD_Mh.BackColor = System.Drawing.Color.DodgerBlue
        NUD_Mh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        NUD_Mh.DecimalPlaces = 2
        NUD_Mh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_Mh.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_Mh.Location = New System.Drawing.Point(85, 30)
        NUD_Mh.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        NUD_Mh.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        NUD_Mh.Name = "NUD_Mh"
        NUD_Mh.Size = New System.Drawing.Size(90, 20)
        NUD_Mh.TabIndex = 154
        NUD_Mh.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_Mw.BackColor = System.Drawing.Color.DodgerBlue
        NUD_Mw.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        NUD_Mw.DecimalPlaces = 2
        NUD_Mw.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_Mw.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_Mw.Location = New System.Drawing.Point(275, 56)
        NUD_Mw.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        NUD_Mw.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        NUD_Mw.Name = "NUD_Mw"
        NUD_Mw.Size = New System.Drawing.Size(90, 20)
        NUD_Mw.TabIndex = 154
        NUD_Mw.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_Ml.BackColor = System.Drawing.Color.DodgerBlue
        NUD_Ml.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        NUD_Ml.DecimalPlaces = 2
        NUD_Ml.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_Ml.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_Ml.Location = New System.Drawing.Point(275, 30)
        NUD_Ml.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        NUD_Ml.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        NUD_Ml.Name = "NUD_Ml"
        NUD_Ml.Size = New System.Drawing.Size(90, 20)
        NUD_Ml.TabIndex = 153
        NUD_Ml.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_Mv.BackColor = System.Drawing.Color.DodgerBlue
        NUD_Mv.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        NUD_Mv.DecimalPlaces = 2
        NUD_Mv.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_Mv.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_Mv.Location = New System.Drawing.Point(180, 56)
        NUD_Mv.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        NUD_Mv.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        NUD_Mv.Name = "NUD_Mv"
        NUD_Mv.Size = New System.Drawing.Size(90, 20)
        NUD_Mv.TabIndex = 153
        NUD_Mv.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_Mu.BackColor = System.Drawing.Color.DodgerBlue
        NUD_Mu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        NUD_Mu.DecimalPlaces = 2
        NUD_Mu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_Mu.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_Mu.Location = New System.Drawing.Point(85, 56)
        NUD_Mu.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        NUD_Mu.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        NUD_Mu.Name = "NUD_Mu"
        NUD_Mu.Size = New System.Drawing.Size(90, 20)
        NUD_Mu.TabIndex = 152
        NUD_Mu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_Mk.BackColor = System.Drawing.Color.DodgerBlue
        NUD_Mk.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        NUD_Mk.DecimalPlaces = 2
        NUD_Mk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_Mk.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_Mk.Location = New System.Drawing.Point(180, 30)
        NUD_Mk.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        NUD_Mk.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        NUD_Mk.Name = "NUD_Mk"
        NUD_Mk.Size = New System.Drawing.Size(90, 20)
        NUD_Mk.TabIndex = 152
        NUD_Mk.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Panel_From_Quat.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Panel_From_Quat.Controls.Add(Me.lbl_from_quat)
        Panel_From_Quat.Controls.Add(Me.NUD_q4)
        Panel_From_Quat.Controls.Add(Me.NUD_q1)
        Panel_From_Quat.Controls.Add(Me.NUD_q3)
        Panel_From_Quat.Controls.Add(Me.NUD_q2)
        Panel_From_Quat.Location = New System.Drawing.Point(3, 184)
        Panel_From_Quat.Name = "Panel_From_Quat"
        Panel_From_Quat.Size = New System.Drawing.Size(419, 53)
        Panel_From_Quat.TabIndex = 544
        lbl_from_quat.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        lbl_from_quat.Dock = System.Windows.Forms.DockStyle.Top
        lbl_from_quat.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        lbl_from_quat.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lbl_from_quat.ForeColor = System.Drawing.Color.DodgerBlue
        lbl_from_quat.Location = New System.Drawing.Point(0, 0)
        lbl_from_quat.Name = "lbl_from_quat"
        lbl_from_quat.Size = New System.Drawing.Size(419, 19)
        lbl_from_quat.TabIndex = 42
        lbl_from_quat.Text = "q0, q1, q2, q3:"
        lbl_from_quat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        NUD_q4.BackColor = System.Drawing.Color.DodgerBlue
        NUD_q4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        NUD_q4.DecimalPlaces = 3
        NUD_q4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_q4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_q4.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        NUD_q4.Location = New System.Drawing.Point(294, 26)
        NUD_q4.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        NUD_q4.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        NUD_q4.Name = "NUD_q4"
        NUD_q4.Size = New System.Drawing.Size(90, 20)
        NUD_q4.TabIndex = 154
        NUD_q4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_q1.BackColor = System.Drawing.Color.DodgerBlue
        NUD_q1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        NUD_q1.DecimalPlaces = 3
        NUD_q1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_q1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_q1.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        NUD_q1.Location = New System.Drawing.Point(9, 26)
        NUD_q1.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        NUD_q1.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        NUD_q1.Name = "NUD_q1"
        NUD_q1.Size = New System.Drawing.Size(90, 20)
        NUD_q1.TabIndex = 152
        NUD_q1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_q3.BackColor = System.Drawing.Color.DodgerBlue
        NUD_q3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        NUD_q3.DecimalPlaces = 3
        NUD_q3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_q3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_q3.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        NUD_q3.Location = New System.Drawing.Point(199, 26)
        NUD_q3.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        NUD_q3.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        NUD_q3.Name = "NUD_q3"
        NUD_q3.Size = New System.Drawing.Size(90, 20)
        NUD_q3.TabIndex = 154
        NUD_q3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_q2.BackColor = System.Drawing.Color.DodgerBlue
        NUD_q2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        NUD_q2.DecimalPlaces = 3
        NUD_q2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_q2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_q2.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        NUD_q2.Location = New System.Drawing.Point(104, 26)
        NUD_q2.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        NUD_q2.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        NUD_q2.Name = "NUD_q2"
        NUD_q2.Size = New System.Drawing.Size(90, 20)
        NUD_q2.TabIndex = 153
        NUD_q2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Panel_from_axisangle.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Panel_from_axisangle.Controls.Add(Me.lbl_from_axisangle)
        Panel_from_axisangle.Controls.Add(Me.NUD_AA1)
        Panel_from_axisangle.Controls.Add(Me.NUD_AA3)
        Panel_from_axisangle.Controls.Add(Me.NUD_AA2)
        Panel_from_axisangle.Controls.Add(Me.NUD_AA4)
        Panel_from_axisangle.Location = New System.Drawing.Point(3, 240)
        Panel_from_axisangle.Name = "Panel_from_axisangle"
        Panel_from_axisangle.Size = New System.Drawing.Size(419, 53)
        Panel_from_axisangle.TabIndex = 543
        lbl_from_axisangle.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        lbl_from_axisangle.Dock = System.Windows.Forms.DockStyle.Top
        lbl_from_axisangle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        lbl_from_axisangle.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lbl_from_axisangle.ForeColor = System.Drawing.Color.DodgerBlue
        lbl_from_axisangle.Location = New System.Drawing.Point(0, 0)
        lbl_from_axisangle.Name = "lbl_from_axisangle"
        lbl_from_axisangle.Size = New System.Drawing.Size(419, 19)
        lbl_from_axisangle.TabIndex = 42
        lbl_from_axisangle.Text = "x, y, z, angle(°):"
        lbl_from_axisangle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        NUD_AA1.BackColor = System.Drawing.Color.DodgerBlue
        NUD_AA1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        NUD_AA1.DecimalPlaces = 3
        NUD_AA1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_AA1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_AA1.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        NUD_AA1.Location = New System.Drawing.Point(9, 26)
        NUD_AA1.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        NUD_AA1.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        NUD_AA1.Name = "NUD_AA1"
        NUD_AA1.Size = New System.Drawing.Size(90, 20)
        NUD_AA1.TabIndex = 154
        NUD_AA1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_AA3.BackColor = System.Drawing.Color.DodgerBlue
        NUD_AA3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        NUD_AA3.DecimalPlaces = 3
        NUD_AA3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_AA3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_AA3.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        NUD_AA3.Location = New System.Drawing.Point(199, 26)
        NUD_AA3.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        NUD_AA3.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        NUD_AA3.Name = "NUD_AA3"
        NUD_AA3.Size = New System.Drawing.Size(90, 20)
        NUD_AA3.TabIndex = 153
        NUD_AA3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_AA2.BackColor = System.Drawing.Color.DodgerBlue
        NUD_AA2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        NUD_AA2.DecimalPlaces = 3
        NUD_AA2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_AA2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_AA2.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        NUD_AA2.Location = New System.Drawing.Point(104, 26)
        NUD_AA2.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        NUD_AA2.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        NUD_AA2.Name = "NUD_AA2"
        NUD_AA2.Size = New System.Drawing.Size(90, 20)
        NUD_AA2.TabIndex = 152
        NUD_AA2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_AA4.BackColor = System.Drawing.Color.DodgerBlue
        NUD_AA4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        NUD_AA4.DecimalPlaces = 3
        NUD_AA4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_AA4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_AA4.Location = New System.Drawing.Point(294, 26)
        NUD_AA4.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        NUD_AA4.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        NUD_AA4.Name = "NUD_AA4"
        NUD_AA4.Size = New System.Drawing.Size(90, 20)
        NUD_AA4.TabIndex = 153
        NUD_AA4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Panel_from_Euler.BackColor = System.Drawing.Color.DarkSeaGreen
        Panel_from_Euler.Controls.Add(Me.lbl_from_euler)
        Panel_from_Euler.Controls.Add(Me.NUD_phi2)
        Panel_from_Euler.Controls.Add(Me.NUD_phi0)
        Panel_from_Euler.Controls.Add(Me.NUD_phi1)
        Panel_from_Euler.Location = New System.Drawing.Point(3, 34)
        Panel_from_Euler.Name = "Panel_from_Euler"
        Panel_from_Euler.Size = New System.Drawing.Size(419, 53)
        Panel_from_Euler.TabIndex = 542
        lbl_from_euler.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        lbl_from_euler.Dock = System.Windows.Forms.DockStyle.Top
        lbl_from_euler.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        lbl_from_euler.Font = New System.Drawing.Font("Symbol", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        lbl_from_euler.ForeColor = System.Drawing.Color.GreenYellow
        lbl_from_euler.Location = New System.Drawing.Point(0, 0)
        lbl_from_euler.Name = "lbl_from_euler"
        lbl_from_euler.Size = New System.Drawing.Size(419, 19)
        lbl_from_euler.TabIndex = 42
        lbl_from_euler.Text = "f1, f, f2:"
        lbl_from_euler.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        RB_FROM_AXISANGLE.AutoSize = True
        RB_FROM_AXISANGLE.Font = New System.Drawing.Font("Candara", 9.75!)
        RB_FROM_AXISANGLE.ForeColor = System.Drawing.Color.DodgerBlue
        RB_FROM_AXISANGLE.Location = New System.Drawing.Point(338, 7)
        RB_FROM_AXISANGLE.Name = "RB_FROM_AXISANGLE"
        RB_FROM_AXISANGLE.Size = New System.Drawing.Size(83, 19)
        RB_FROM_AXISANGLE.TabIndex = 536
        RB_FROM_AXISANGLE.Text = "Axis Angle"
        RB_FROM_AXISANGLE.UseVisualStyleBackColor = True
        RB_FROM_MILLER.AutoSize = True
        RB_FROM_MILLER.Font = New System.Drawing.Font("Candara", 9.75!)
        RB_FROM_MILLER.ForeColor = System.Drawing.Color.DodgerBlue
        RB_FROM_MILLER.Location = New System.Drawing.Point(145, 7)
        RB_FROM_MILLER.Name = "RB_FROM_MILLER"
        RB_FROM_MILLER.Size = New System.Drawing.Size(99, 19)
        RB_FROM_MILLER.TabIndex = 537
        RB_FROM_MILLER.Text = "Miller Indices"
        RB_FROM_MILLER.UseVisualStyleBackColor = True
        RB_FROM_EULER.AutoSize = True
        RB_FROM_EULER.Checked = True
        RB_FROM_EULER.Font = New System.Drawing.Font("Candara", 9.75!)
        RB_FROM_EULER.ForeColor = System.Drawing.Color.DodgerBlue
        RB_FROM_EULER.Location = New System.Drawing.Point(48, 7)
        RB_FROM_EULER.Name = "RB_FROM_EULER"
        RB_FROM_EULER.Size = New System.Drawing.Size(94, 19)
        RB_FROM_EULER.TabIndex = 534
        RB_FROM_EULER.TabStop = True
        RB_FROM_EULER.Text = "Euler Angles"
        RB_FROM_EULER.UseVisualStyleBackColor = True
        RB_FROM_QUAT.AutoSize = True
        RB_FROM_QUAT.Font = New System.Drawing.Font("Candara", 9.75!)
        RB_FROM_QUAT.ForeColor = System.Drawing.Color.DodgerBlue
        RB_FROM_QUAT.Location = New System.Drawing.Point(247, 7)
        RB_FROM_QUAT.Name = "RB_FROM_QUAT"
        RB_FROM_QUAT.Size = New System.Drawing.Size(88, 19)
        RB_FROM_QUAT.TabIndex = 535
        RB_FROM_QUAT.Text = "Quaternion"
        RB_FROM_QUAT.UseVisualStyleBackColor = True
        Tab_Phase.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Tab_Phase.Controls.Add(Me.DGW_Atom_Positions)
        Tab_Phase.Controls.Add(Me.Panel68)
        Tab_Phase.Controls.Add(Me.Panel_Texture_Hexa_Conv)
        Tab_Phase.Location = New System.Drawing.Point(4, 22)
        Tab_Phase.Name = "Tab_Phase"
        Tab_Phase.Size = New System.Drawing.Size(425, 566)
        Tab_Phase.TabIndex = 4
        Tab_Phase.Text = "Phasis"
        DGW_Atom_Positions.AllowUserToAddRows = False
        DGW_Atom_Positions.AllowUserToDeleteRows = False
        DGW_Atom_Positions.AllowUserToResizeColumns = False
        DGW_Atom_Positions.AllowUserToResizeRows = False
        DGW_Atom_Positions.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DGW_Atom_Positions.BorderStyle = System.Windows.Forms.BorderStyle.None
        DGW_Atom_Positions.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        DGW_Atom_Positions.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DGW_Atom_Positions.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        DGW_Atom_Positions.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DGW_Atom_Positions.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column5, Me.Column7, Me.Column6, Me.Column2, Me.Column3, Me.Column4, Me.Column8, Me.Column9})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        DGW_Atom_Positions.DefaultCellStyle = DataGridViewCellStyle5
        DGW_Atom_Positions.EnableHeadersVisualStyles = False
        DGW_Atom_Positions.GridColor = System.Drawing.Color.White
        DGW_Atom_Positions.ImeMode = System.Windows.Forms.ImeMode.Off
        DGW_Atom_Positions.Location = New System.Drawing.Point(5, 372)
        DGW_Atom_Positions.Margin = New System.Windows.Forms.Padding(0)
        DGW_Atom_Positions.Name = "DGW_Atom_Positions"
        DGW_Atom_Positions.RowHeadersVisible = False
        DGW_Atom_Positions.RowHeadersWidth = 28
        DGW_Atom_Positions.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DGW_Atom_Positions.Size = New System.Drawing.Size(514, 191)
        DGW_Atom_Positions.TabIndex = 550
        DGW_Atom_Positions.Visible = False
        Column1.HeaderText = "#"
        Column1.Name = "Column1"
        Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Column1.Width = 20
        Column5.HeaderText = "Element"
        Column5.Name = "Column5"
        Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Column5.Width = 55
        Column7.HeaderText = "Name"
        Column7.Name = "Column7"
        Column7.Width = 80
        Column6.HeaderText = "Wyckoff"
        Column6.Name = "Column6"
        Column6.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Column6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Column6.Width = 55
        Column2.HeaderText = "X"
        Column2.Name = "Column2"
        Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Column2.Width = 50
        Column3.HeaderText = "Y"
        Column3.Name = "Column3"
        Column3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Column3.Width = 50
        Column4.HeaderText = "Z"
        Column4.Name = "Column4"
        Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Column4.Width = 50
        Column8.HeaderText = "Occupancy"
        Column8.Name = "Column8"
        Column8.Width = 70
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.Color.Red
        Column9.DefaultCellStyle = DataGridViewCellStyle6
        Column9.HeaderText = "Color"
        Column9.Name = "Column9"
        Column9.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Column9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Column9.Width = 40
        Tab_FDP.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Tab_FDP.Controls.Add(Me.Panel4)
        Tab_FDP.Controls.Add(Me.Panel2)
        Tab_FDP.Controls.Add(Me.Panel1)
        Tab_FDP.Controls.Add(Me.Panel10)
        Tab_FDP.Location = New System.Drawing.Point(4, 22)
        Tab_FDP.Name = "Tab_FDP"
        Tab_FDP.Padding = New System.Windows.Forms.Padding(3)
        Tab_FDP.Size = New System.Drawing.Size(425, 566)
        Tab_FDP.TabIndex = 1
        Tab_FDP.Text = "Poles Figures"
        Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Panel4.Controls.Add(Me.Label14)
        Panel4.Controls.Add(Me.CB_draw_faces)
        Panel4.Controls.Add(Me.CB_show_lattice)
        Panel4.Controls.Add(Me.RB_Equal_Area)
        Panel4.Controls.Add(Me.RB_stereo)
        Panel4.Location = New System.Drawing.Point(3, 378)
        Panel4.Name = "Panel4"
        Panel4.Size = New System.Drawing.Size(419, 89)
        Panel4.TabIndex = 533
        Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Label14.Dock = System.Windows.Forms.DockStyle.Top
        Label14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label14.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label14.ForeColor = System.Drawing.Color.GreenYellow
        Label14.Location = New System.Drawing.Point(0, 0)
        Label14.Name = "Label14"
        Label14.Size = New System.Drawing.Size(419, 19)
        Label14.TabIndex = 42
        Label14.Text = "Lattice Options"
        Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Panel2.Controls.Add(Me.Label12)
        Panel2.Controls.Add(Me.NUD_PF3_L)
        Panel2.Controls.Add(Me.NUD_PF2_H)
        Panel2.Controls.Add(Me.Label6)
        Panel2.Controls.Add(Me.NUD_PF2_K)
        Panel2.Controls.Add(Me.NUD_PF1_L)
        Panel2.Controls.Add(Me.NUD_PF2_L)
        Panel2.Controls.Add(Me.NUD_PF1_K)
        Panel2.Controls.Add(Me.NUD_PF3_K)
        Panel2.Controls.Add(Me.Label8)
        Panel2.Controls.Add(Me.Label5)
        Panel2.Controls.Add(Me.NUD_PF1_H)
        Panel2.Controls.Add(Me.NUD_PF3_H)
        Panel2.Location = New System.Drawing.Point(3, 6)
        Panel2.Name = "Panel2"
        Panel2.Size = New System.Drawing.Size(419, 110)
        Panel2.TabIndex = 532
        Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Label12.Dock = System.Windows.Forms.DockStyle.Top
        Label12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label12.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label12.ForeColor = System.Drawing.Color.GreenYellow
        Label12.Location = New System.Drawing.Point(0, 0)
        Label12.Name = "Label12"
        Label12.Size = New System.Drawing.Size(419, 19)
        Label12.TabIndex = 42
        Label12.Text = "Pole Figures"
        Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Tab_IPF.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Tab_IPF.Controls.Add(Me.Panel9)
        Tab_IPF.Location = New System.Drawing.Point(4, 22)
        Tab_IPF.Name = "Tab_IPF"
        Tab_IPF.Size = New System.Drawing.Size(425, 566)
        Tab_IPF.TabIndex = 2
        Tab_IPF.Text = "Inverse Pole Figures"
        Panel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Panel9.Controls.Add(Me.Label25)
        Panel9.Controls.Add(Me.NUD_IPF_Z_3)
        Panel9.Controls.Add(Me.Label10)
        Panel9.Controls.Add(Me.NUD_IPF_Y_3)
        Panel9.Controls.Add(Me.NUD_IPF_X_2)
        Panel9.Controls.Add(Me.Label9)
        Panel9.Controls.Add(Me.Label11)
        Panel9.Controls.Add(Me.NUD_IPF_X_3)
        Panel9.Controls.Add(Me.NUD_IPF_Y_2)
        Panel9.Controls.Add(Me.NUD_IPF_X_1)
        Panel9.Controls.Add(Me.NUD_IPF_Z_1)
        Panel9.Controls.Add(Me.NUD_IPF_Z_2)
        Panel9.Controls.Add(Me.NUD_IPF_Y_1)
        Panel9.Location = New System.Drawing.Point(3, 6)
        Panel9.Name = "Panel9"
        Panel9.Size = New System.Drawing.Size(419, 110)
        Panel9.TabIndex = 543
        Label25.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Label25.Dock = System.Windows.Forms.DockStyle.Top
        Label25.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Label25.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label25.ForeColor = System.Drawing.Color.GreenYellow
        Label25.Location = New System.Drawing.Point(0, 0)
        Label25.Name = "Label25"
        Label25.Size = New System.Drawing.Size(419, 19)
        Label25.TabIndex = 42
        Label25.Text = "Inverse Pole Figures"
        Label25.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        NUD_IPF_Z_3.BackColor = System.Drawing.Color.DodgerBlue
        NUD_IPF_Z_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        NUD_IPF_Z_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_IPF_Z_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_IPF_Z_3.Location = New System.Drawing.Point(185, 81)
        NUD_IPF_Z_3.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        NUD_IPF_Z_3.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        NUD_IPF_Z_3.Name = "NUD_IPF_Z_3"
        NUD_IPF_Z_3.Size = New System.Drawing.Size(48, 20)
        NUD_IPF_Z_3.TabIndex = 540
        NUD_IPF_Z_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_IPF_Z_3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        Label10.AutoSize = True
        Label10.BackColor = System.Drawing.Color.Transparent
        Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Label10.Location = New System.Drawing.Point(9, 81)
        Label10.Name = "Label10"
        Label10.Size = New System.Drawing.Size(63, 15)
        Label10.TabIndex = 539
        Label10.Text = "XYZ IPF 3:"
        NUD_IPF_Y_3.BackColor = System.Drawing.Color.DodgerBlue
        NUD_IPF_Y_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        NUD_IPF_Y_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_IPF_Y_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_IPF_Y_3.Location = New System.Drawing.Point(131, 81)
        NUD_IPF_Y_3.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        NUD_IPF_Y_3.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        NUD_IPF_Y_3.Name = "NUD_IPF_Y_3"
        NUD_IPF_Y_3.Size = New System.Drawing.Size(48, 20)
        NUD_IPF_Y_3.TabIndex = 541
        NUD_IPF_Y_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_IPF_X_2.BackColor = System.Drawing.Color.DodgerBlue
        NUD_IPF_X_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        NUD_IPF_X_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_IPF_X_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_IPF_X_2.Location = New System.Drawing.Point(77, 55)
        NUD_IPF_X_2.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        NUD_IPF_X_2.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        NUD_IPF_X_2.Name = "NUD_IPF_X_2"
        NUD_IPF_X_2.Size = New System.Drawing.Size(48, 20)
        NUD_IPF_X_2.TabIndex = 538
        NUD_IPF_X_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Label9.AutoSize = True
        Label9.BackColor = System.Drawing.Color.Transparent
        Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label9.ForeColor = System.Drawing.Color.DodgerBlue
        Label9.Location = New System.Drawing.Point(9, 29)
        Label9.Name = "Label9"
        Label9.Size = New System.Drawing.Size(63, 15)
        Label9.TabIndex = 531
        Label9.Text = "XYZ IPF 1:"
        Label11.AutoSize = True
        Label11.BackColor = System.Drawing.Color.Transparent
        Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Label11.Location = New System.Drawing.Point(9, 55)
        Label11.Name = "Label11"
        Label11.Size = New System.Drawing.Size(63, 15)
        Label11.TabIndex = 535
        Label11.Text = "XYZ IPF 2:"
        NUD_IPF_X_3.BackColor = System.Drawing.Color.DodgerBlue
        NUD_IPF_X_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        NUD_IPF_X_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_IPF_X_3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_IPF_X_3.Location = New System.Drawing.Point(77, 81)
        NUD_IPF_X_3.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        NUD_IPF_X_3.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        NUD_IPF_X_3.Name = "NUD_IPF_X_3"
        NUD_IPF_X_3.Size = New System.Drawing.Size(48, 20)
        NUD_IPF_X_3.TabIndex = 542
        NUD_IPF_X_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_IPF_Y_2.BackColor = System.Drawing.Color.DodgerBlue
        NUD_IPF_Y_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        NUD_IPF_Y_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_IPF_Y_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_IPF_Y_2.Location = New System.Drawing.Point(131, 55)
        NUD_IPF_Y_2.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        NUD_IPF_Y_2.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        NUD_IPF_Y_2.Name = "NUD_IPF_Y_2"
        NUD_IPF_Y_2.Size = New System.Drawing.Size(48, 20)
        NUD_IPF_Y_2.TabIndex = 537
        NUD_IPF_Y_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_IPF_Y_2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        NUD_IPF_X_1.BackColor = System.Drawing.Color.DodgerBlue
        NUD_IPF_X_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        NUD_IPF_X_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_IPF_X_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_IPF_X_1.Location = New System.Drawing.Point(77, 29)
        NUD_IPF_X_1.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        NUD_IPF_X_1.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        NUD_IPF_X_1.Name = "NUD_IPF_X_1"
        NUD_IPF_X_1.Size = New System.Drawing.Size(48, 20)
        NUD_IPF_X_1.TabIndex = 534
        NUD_IPF_X_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_IPF_X_1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        NUD_IPF_Z_1.BackColor = System.Drawing.Color.DodgerBlue
        NUD_IPF_Z_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        NUD_IPF_Z_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_IPF_Z_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_IPF_Z_1.Location = New System.Drawing.Point(185, 29)
        NUD_IPF_Z_1.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        NUD_IPF_Z_1.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        NUD_IPF_Z_1.Name = "NUD_IPF_Z_1"
        NUD_IPF_Z_1.Size = New System.Drawing.Size(48, 20)
        NUD_IPF_Z_1.TabIndex = 532
        NUD_IPF_Z_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        NUD_IPF_Z_2.BackColor = System.Drawing.Color.DodgerBlue
        NUD_IPF_Z_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        NUD_IPF_Z_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        NUD_IPF_Z_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        NUD_IPF_Z_2.Location = New System.Drawing.Point(185, 55)
        NUD_IPF_Z_2.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        NUD_IPF_Z_2.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        NUD_IPF_Z_2.Name = "NUD_IPF_Z_2"
        NUD_IPF_Z_2.Size = New System.Drawing.Size(48, 20)
        NUD_IPF_Z_2.TabIndex = 536
    End Sub

End Class
