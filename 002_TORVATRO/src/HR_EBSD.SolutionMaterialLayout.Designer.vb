Partial Class HR_EBSD
    Inherits System.Windows.Forms.Form

    'NOTE: L'éditeur de Windows Form est requis par le Concepteur Windows Form
    'Il peut être modifié à l'aide du Concepteur Windows Form.  
    'Ne le modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart10()

        Panel_TAB_Sol_SolCmp.Controls.Add(Me.RB_TAB_Sol_Cmp_Infinitesimal)
        Panel_TAB_Sol_SolCmp.Controls.Add(Me.RB_TAB_Sol_Cmp_FiniteRot)
        Panel_TAB_Sol_SolCmp.Controls.Add(Me.Lbl_Panel_TAB_Sol_Computation)
        Me.Panel_TAB_Sol_SolCmp.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Panel_TAB_Sol_SolCmp.Location = New System.Drawing.Point(3, 3)
        Me.Panel_TAB_Sol_SolCmp.Name = "Panel_TAB_Sol_SolCmp"
        Me.Panel_TAB_Sol_SolCmp.Size = New System.Drawing.Size(360, 75)
        Me.Panel_TAB_Sol_SolCmp.TabIndex = 563
        '
        'RB_TAB_Sol_Cmp_Infinitesimal
        '
        Me.RB_TAB_Sol_Cmp_Infinitesimal.AutoSize = True
        Me.RB_TAB_Sol_Cmp_Infinitesimal.BackColor = System.Drawing.Color.Transparent
        Me.RB_TAB_Sol_Cmp_Infinitesimal.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_TAB_Sol_Cmp_Infinitesimal.ForeColor = System.Drawing.Color.GhostWhite
        Me.RB_TAB_Sol_Cmp_Infinitesimal.Location = New System.Drawing.Point(12, 49)
        Me.RB_TAB_Sol_Cmp_Infinitesimal.Name = "RB_TAB_Sol_Cmp_Infinitesimal"
        Me.RB_TAB_Sol_Cmp_Infinitesimal.Size = New System.Drawing.Size(204, 19)
        Me.RB_TAB_Sol_Cmp_Infinitesimal.TabIndex = 547
        Me.RB_TAB_Sol_Cmp_Infinitesimal.Text = "Small Strain Theory:   F = I + e + w"
        Me.RB_TAB_Sol_Cmp_Infinitesimal.UseVisualStyleBackColor = False
        '
        'RB_TAB_Sol_Cmp_FiniteRot
        '
        Me.RB_TAB_Sol_Cmp_FiniteRot.AutoSize = True
        Me.RB_TAB_Sol_Cmp_FiniteRot.BackColor = System.Drawing.Color.Transparent
        Me.RB_TAB_Sol_Cmp_FiniteRot.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_TAB_Sol_Cmp_FiniteRot.ForeColor = System.Drawing.Color.GhostWhite
        Me.RB_TAB_Sol_Cmp_FiniteRot.Location = New System.Drawing.Point(12, 24)
        Me.RB_TAB_Sol_Cmp_FiniteRot.Name = "RB_TAB_Sol_Cmp_FiniteRot"
        Me.RB_TAB_Sol_Cmp_FiniteRot.Size = New System.Drawing.Size(261, 19)
        Me.RB_TAB_Sol_Cmp_FiniteRot.TabIndex = 546
        Me.RB_TAB_Sol_Cmp_FiniteRot.Text = "Small Strain – Finite Rotation:   F = ( I + e ) . R"
        Me.RB_TAB_Sol_Cmp_FiniteRot.UseVisualStyleBackColor = False
        '
        'Lbl_Panel_TAB_Sol_Computation
        '
        Me.Lbl_Panel_TAB_Sol_Computation.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_Panel_TAB_Sol_Computation.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_Panel_TAB_Sol_Computation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Panel_TAB_Sol_Computation.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Panel_TAB_Sol_Computation.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Panel_TAB_Sol_Computation.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_Panel_TAB_Sol_Computation.Name = "Lbl_Panel_TAB_Sol_Computation"
        Me.Lbl_Panel_TAB_Sol_Computation.Size = New System.Drawing.Size(360, 19)
        Me.Lbl_Panel_TAB_Sol_Computation.TabIndex = 42
        Me.Lbl_Panel_TAB_Sol_Computation.Text = "Framework"
        Me.Lbl_Panel_TAB_Sol_Computation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_TAB_Sol_ProbeDisp
        '
        Me.Panel_TAB_Sol_ProbeDisp.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_TAB_Sol_ProbeDisp.Controls.Add(Me.Lbl_TAB_Sol_ProbeDsp)
        Me.Panel_TAB_Sol_ProbeDisp.Controls.Add(Me.FlowPnl_TAB_Sol_ProbeDisp)
        Me.Panel_TAB_Sol_ProbeDisp.Controls.Add(Me.Button7)
        Me.Panel_TAB_Sol_ProbeDisp.Controls.Add(Me.RB_TAB_Sol_ProjGeo_Fixed)
        Me.Panel_TAB_Sol_ProbeDisp.Controls.Add(Me.Lbl_TAB_Sol_ProbeDisp)
        Me.Panel_TAB_Sol_ProbeDisp.Controls.Add(Me.RB_TAB_Sol_ProjGeo_Varying)
        Me.Panel_TAB_Sol_ProbeDisp.Location = New System.Drawing.Point(3, 84)
        Me.Panel_TAB_Sol_ProbeDisp.Name = "Panel_TAB_Sol_ProbeDisp"
        Me.Panel_TAB_Sol_ProbeDisp.Size = New System.Drawing.Size(360, 125)
        Me.Panel_TAB_Sol_ProbeDisp.TabIndex = 600
        '
        'Lbl_TAB_Sol_ProbeDsp
        '
        Me.Lbl_TAB_Sol_ProbeDsp.AutoSize = True
        Me.Lbl_TAB_Sol_ProbeDsp.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Sol_ProbeDsp.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Sol_ProbeDsp.ForeColor = System.Drawing.Color.GhostWhite
        Me.Lbl_TAB_Sol_ProbeDsp.Location = New System.Drawing.Point(128, 25)
        Me.Lbl_TAB_Sol_ProbeDsp.Name = "Lbl_TAB_Sol_ProbeDsp"
        Me.Lbl_TAB_Sol_ProbeDsp.Size = New System.Drawing.Size(116, 15)
        Me.Lbl_TAB_Sol_ProbeDsp.TabIndex = 551
        Me.Lbl_TAB_Sol_ProbeDsp.Text = "Projection Geometry"
        Me.Lbl_TAB_Sol_ProbeDsp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FlowPnl_TAB_Sol_ProbeDisp
        '
        Me.FlowPnl_TAB_Sol_ProbeDisp.Controls.Add(Me.Pnl_TAB_Sol_FixedGeom)
        Me.FlowPnl_TAB_Sol_ProbeDisp.Controls.Add(Me.Panel_TAB_Sol_VaryingGeom)
        Me.FlowPnl_TAB_Sol_ProbeDisp.Location = New System.Drawing.Point(2, 43)
        Me.FlowPnl_TAB_Sol_ProbeDisp.Name = "FlowPnl_TAB_Sol_ProbeDisp"
        Me.FlowPnl_TAB_Sol_ProbeDisp.Size = New System.Drawing.Size(353, 81)
        Me.FlowPnl_TAB_Sol_ProbeDisp.TabIndex = 488
        '
        'Pnl_TAB_Sol_FixedGeom
        '
        Me.Pnl_TAB_Sol_FixedGeom.Controls.Add(Me.Lbl_TAB_Config_FixedGeom)
        Me.Pnl_TAB_Sol_FixedGeom.Location = New System.Drawing.Point(3, 3)
        Me.Pnl_TAB_Sol_FixedGeom.Name = "Pnl_TAB_Sol_FixedGeom"
        Me.Pnl_TAB_Sol_FixedGeom.Size = New System.Drawing.Size(345, 21)
        Me.Pnl_TAB_Sol_FixedGeom.TabIndex = 487
        '
        'Lbl_TAB_Config_FixedGeom
        '
        Me.Lbl_TAB_Config_FixedGeom.AutoSize = True
        Me.Lbl_TAB_Config_FixedGeom.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Config_FixedGeom.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Config_FixedGeom.ForeColor = System.Drawing.Color.OrangeRed
        Me.Lbl_TAB_Config_FixedGeom.Location = New System.Drawing.Point(14, 2)
        Me.Lbl_TAB_Config_FixedGeom.Name = "Lbl_TAB_Config_FixedGeom"
        Me.Lbl_TAB_Config_FixedGeom.Size = New System.Drawing.Size(330, 15)
        Me.Lbl_TAB_Config_FixedGeom.TabIndex = 278
        Me.Lbl_TAB_Config_FixedGeom.Text = "Not recommanded, especially for large areas (>100 ×100μm²)"
        Me.Lbl_TAB_Config_FixedGeom.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel_TAB_Sol_VaryingGeom
        '
        Me.Panel_TAB_Sol_VaryingGeom.Controls.Add(Me.Btn_TAB_Sol_LoadCali)
        Me.Panel_TAB_Sol_VaryingGeom.Controls.Add(Me.Lbl_TAB_Sol_LoadCali)
        Me.Panel_TAB_Sol_VaryingGeom.Location = New System.Drawing.Point(3, 30)
        Me.Panel_TAB_Sol_VaryingGeom.Name = "Panel_TAB_Sol_VaryingGeom"
        Me.Panel_TAB_Sol_VaryingGeom.Size = New System.Drawing.Size(345, 47)
        Me.Panel_TAB_Sol_VaryingGeom.TabIndex = 486
        '
        'Btn_TAB_Sol_LoadCali
        '
        Me.Btn_TAB_Sol_LoadCali.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_TAB_Sol_LoadCali.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_TAB_Sol_LoadCali.FlatAppearance.BorderSize = 0
        Me.Btn_TAB_Sol_LoadCali.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_Sol_LoadCali.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_TAB_Sol_LoadCali.ForeColor = System.Drawing.Color.White
        Me.Btn_TAB_Sol_LoadCali.Location = New System.Drawing.Point(17, 3)
        Me.Btn_TAB_Sol_LoadCali.Name = "Btn_TAB_Sol_LoadCali"
        Me.Btn_TAB_Sol_LoadCali.Size = New System.Drawing.Size(132, 41)
        Me.Btn_TAB_Sol_LoadCali.TabIndex = 274
        Me.Btn_TAB_Sol_LoadCali.Text = " Load calibration file (.cali.torvatro)"
        Me.Btn_TAB_Sol_LoadCali.UseVisualStyleBackColor = False
        '
        'Lbl_TAB_Sol_LoadCali
        '
        Me.Lbl_TAB_Sol_LoadCali.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Sol_LoadCali.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Sol_LoadCali.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_TAB_Sol_LoadCali.Location = New System.Drawing.Point(170, 5)
        Me.Lbl_TAB_Sol_LoadCali.Name = "Lbl_TAB_Sol_LoadCali"
        Me.Lbl_TAB_Sol_LoadCali.Size = New System.Drawing.Size(141, 36)
        Me.Lbl_TAB_Sol_LoadCali.TabIndex = 485
        Me.Lbl_TAB_Sol_LoadCali.Text = "File loaded from previsous analysis"
        Me.Lbl_TAB_Sol_LoadCali.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button7
        '
        Me.Button7.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button7.BackColor = System.Drawing.Color.Transparent
        Me.Button7.BackgroundImage = My.Resources.Resources.help_21439
        Me.Button7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button7.FlatAppearance.BorderSize = 0
        Me.Button7.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button7.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Location = New System.Drawing.Point(335, 2)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(17, 17)
        Me.Button7.TabIndex = 280
        Me.Button7.UseVisualStyleBackColor = False
        Me.Button7.Visible = False
        '
        'RB_TAB_Sol_ProjGeo_Fixed
        '
        Me.RB_TAB_Sol_ProjGeo_Fixed.AutoSize = True
        Me.RB_TAB_Sol_ProjGeo_Fixed.BackColor = System.Drawing.Color.Transparent
        Me.RB_TAB_Sol_ProjGeo_Fixed.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_TAB_Sol_ProjGeo_Fixed.ForeColor = System.Drawing.Color.GhostWhite
        Me.RB_TAB_Sol_ProjGeo_Fixed.Location = New System.Drawing.Point(78, 23)
        Me.RB_TAB_Sol_ProjGeo_Fixed.Name = "RB_TAB_Sol_ProjGeo_Fixed"
        Me.RB_TAB_Sol_ProjGeo_Fixed.Size = New System.Drawing.Size(53, 19)
        Me.RB_TAB_Sol_ProjGeo_Fixed.TabIndex = 277
        Me.RB_TAB_Sol_ProjGeo_Fixed.Text = "Fixed"
        Me.RB_TAB_Sol_ProjGeo_Fixed.UseVisualStyleBackColor = False
        '
        'Lbl_TAB_Sol_ProbeDisp
        '
        Me.Lbl_TAB_Sol_ProbeDisp.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_TAB_Sol_ProbeDisp.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_TAB_Sol_ProbeDisp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_TAB_Sol_ProbeDisp.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_TAB_Sol_ProbeDisp.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_TAB_Sol_ProbeDisp.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_TAB_Sol_ProbeDisp.Margin = New System.Windows.Forms.Padding(0)
        Me.Lbl_TAB_Sol_ProbeDisp.Name = "Lbl_TAB_Sol_ProbeDisp"
        Me.Lbl_TAB_Sol_ProbeDisp.Size = New System.Drawing.Size(360, 20)
        Me.Lbl_TAB_Sol_ProbeDisp.TabIndex = 42
        Me.Lbl_TAB_Sol_ProbeDisp.Text = "Accounting for Probe Displacement"
        Me.Lbl_TAB_Sol_ProbeDisp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RB_TAB_Sol_ProjGeo_Varying
        '
        Me.RB_TAB_Sol_ProjGeo_Varying.AutoSize = True
        Me.RB_TAB_Sol_ProjGeo_Varying.BackColor = System.Drawing.Color.Transparent
        Me.RB_TAB_Sol_ProjGeo_Varying.Checked = True
        Me.RB_TAB_Sol_ProjGeo_Varying.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_TAB_Sol_ProjGeo_Varying.ForeColor = System.Drawing.Color.GhostWhite
        Me.RB_TAB_Sol_ProjGeo_Varying.Location = New System.Drawing.Point(12, 23)
        Me.RB_TAB_Sol_ProjGeo_Varying.Name = "RB_TAB_Sol_ProjGeo_Varying"
        Me.RB_TAB_Sol_ProjGeo_Varying.Size = New System.Drawing.Size(64, 19)
        Me.RB_TAB_Sol_ProjGeo_Varying.TabIndex = 276
        Me.RB_TAB_Sol_ProjGeo_Varying.TabStop = True
        Me.RB_TAB_Sol_ProjGeo_Varying.Text = "Varying"
        Me.RB_TAB_Sol_ProjGeo_Varying.UseVisualStyleBackColor = False
        '
        'Panel_TAB_Sol_Material
        '
        Me.Panel_TAB_Sol_Material.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_TAB_Sol_Material.Controls.Add(Me.Panel_TAB_Sol_Material_Opt)
        Me.Panel_TAB_Sol_Material.Controls.Add(Me.CB_TAB_Sol_Material_TractionFree)
        Me.Panel_TAB_Sol_Material.Controls.Add(Me.Lbl_Panel_TAB_Sol_Material)
        Me.Panel_TAB_Sol_Material.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Panel_TAB_Sol_Material.Location = New System.Drawing.Point(3, 215)
        Me.Panel_TAB_Sol_Material.Name = "Panel_TAB_Sol_Material"
        Me.Panel_TAB_Sol_Material.Size = New System.Drawing.Size(360, 327)
        Me.Panel_TAB_Sol_Material.TabIndex = 580
        '
        'Panel_TAB_Sol_Material_Opt
        '
        Me.Panel_TAB_Sol_Material_Opt.BackColor = System.Drawing.Color.Transparent
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.Label9)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.Label177)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.Lbl_TAB_Sol_Material_PhaseName)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.Label157)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.NUD_TAB_Sol_Material_PhaseID)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.Btn_TAB_Sol_Material_Edit)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.TB_Cijkl_32)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.Btn_TAB_Sol_Material_RefreshList)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.TB_Cijkl_30)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.TB_Cijkl_33)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.CBox_TAB_Sol_Material_Name)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.TB_Cijkl_31)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.TB_Cijkl_04)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.TB_Cijkl_23)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.TB_Cijkl_14)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.TB_Cijkl_03)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.TB_Cijkl_24)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.TB_Cijkl_11)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.TB_Cijkl_34)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.Label55)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.TB_Cijkl_00)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.TB_Cijkl_05)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.Label57)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.TB_Cijkl_10)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.Label58)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.TB_Cijkl_15)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.TB_Cijkl_22)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.Label60)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.TB_Cijkl_25)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.Lbl__TAB_Sol_Material_Edit)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.TB_Cijkl_12)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.Label62)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.TB_Cijkl_35)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.TB_Cijkl_20)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.Label63)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.TB_Cijkl_41)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.TB_Cijkl_55)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.TB_Cijkl_02)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.Label65)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.TB_Cijkl_40)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.TB_Cijkl_54)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.TB_Cijkl_21)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.Label66)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.TB_Cijkl_42)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.TB_Cijkl_53)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.TB_Cijkl_01)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.Label67)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.TB_Cijkl_43)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.TB_Cijkl_52)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.TB_Cijkl_13)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.Label68)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.TB_Cijkl_44)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.TB_Cijkl_50)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.Label71)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.Label69)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.TB_Cijkl_45)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.TB_Cijkl_51)
        Me.Panel_TAB_Sol_Material_Opt.Controls.Add(Me.Label70)
        Me.Panel_TAB_Sol_Material_Opt.Location = New System.Drawing.Point(4, 49)
        Me.Panel_TAB_Sol_Material_Opt.Name = "Panel_TAB_Sol_Material_Opt"
        Me.Panel_TAB_Sol_Material_Opt.Size = New System.Drawing.Size(352, 273)
        Me.Panel_TAB_Sol_Material_Opt.TabIndex = 565
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label9.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label9.Location = New System.Drawing.Point(115, 9)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(42, 15)
        Me.Label9.TabIndex = 568
        Me.Label9.Text = "Name:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label177
        '
        Me.Label177.AutoSize = True
        Me.Label177.BackColor = System.Drawing.Color.Transparent
        Me.Label177.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label177.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label177.Location = New System.Drawing.Point(6, 40)
        Me.Label177.Name = "Label177"
        Me.Label177.Size = New System.Drawing.Size(50, 15)
        Me.Label177.TabIndex = 567
        Me.Label177.Text = "Material"
        Me.Label177.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_TAB_Sol_Material_PhaseName
        '
        Me.Lbl_TAB_Sol_Material_PhaseName.AutoSize = True
        Me.Lbl_TAB_Sol_Material_PhaseName.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Sol_Material_PhaseName.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Sol_Material_PhaseName.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Sol_Material_PhaseName.Location = New System.Drawing.Point(157, 9)
        Me.Lbl_TAB_Sol_Material_PhaseName.Name = "Lbl_TAB_Sol_Material_PhaseName"
        Me.Lbl_TAB_Sol_Material_PhaseName.Size = New System.Drawing.Size(136, 15)
        Me.Lbl_TAB_Sol_Material_PhaseName.TabIndex = 566
        Me.Lbl_TAB_Sol_Material_PhaseName.Text = "CODE[phase name here]"
        Me.Lbl_TAB_Sol_Material_PhaseName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label157
        '
        Me.Label157.AutoSize = True
        Me.Label157.BackColor = System.Drawing.Color.Transparent
        Me.Label157.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label157.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label157.Location = New System.Drawing.Point(5, 9)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(48, 15)
        Me.Label157.TabIndex = 565
        Me.Label157.Text = "Phase #"
        Me.Label157.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUD_TAB_Sol_Material_PhaseID
        '
        Me.NUD_TAB_Sol_Material_PhaseID.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Sol_Material_PhaseID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Sol_Material_PhaseID.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Sol_Material_PhaseID.Location = New System.Drawing.Point(59, 8)
        Me.NUD_TAB_Sol_Material_PhaseID.Maximum = New Decimal(New Integer() {128, 0, 0, 0})
        Me.NUD_TAB_Sol_Material_PhaseID.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_TAB_Sol_Material_PhaseID.Name = "NUD_TAB_Sol_Material_PhaseID"
        Me.NUD_TAB_Sol_Material_PhaseID.Size = New System.Drawing.Size(45, 20)
        Me.NUD_TAB_Sol_Material_PhaseID.TabIndex = 564
        Me.NUD_TAB_Sol_Material_PhaseID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Sol_Material_PhaseID.Value = New Decimal(New Integer() {32, 0, 0, 0})
        '
        'Btn_TAB_Sol_Material_Edit
        '
        Me.Btn_TAB_Sol_Material_Edit.AutoSize = True
        Me.Btn_TAB_Sol_Material_Edit.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_TAB_Sol_Material_Edit.BackgroundImage = My.Resources.Resources.folder_open_bleu
        Me.Btn_TAB_Sol_Material_Edit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_TAB_Sol_Material_Edit.FlatAppearance.BorderSize = 0
        Me.Btn_TAB_Sol_Material_Edit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_Sol_Material_Edit.ForeColor = System.Drawing.Color.White
        Me.Btn_TAB_Sol_Material_Edit.Location = New System.Drawing.Point(160, 66)
        Me.Btn_TAB_Sol_Material_Edit.Name = "Btn_TAB_Sol_Material_Edit"
        Me.Btn_TAB_Sol_Material_Edit.Size = New System.Drawing.Size(24, 27)
        Me.Btn_TAB_Sol_Material_Edit.TabIndex = 512
        Me.Btn_TAB_Sol_Material_Edit.UseVisualStyleBackColor = False
        '
        'TB_Cijkl_32
        '
        Me.TB_Cijkl_32.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Cijkl_32.Enabled = False
        Me.TB_Cijkl_32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Cijkl_32.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Cijkl_32.Location = New System.Drawing.Point(132, 201)
        Me.TB_Cijkl_32.Name = "TB_Cijkl_32"
        Me.TB_Cijkl_32.Size = New System.Drawing.Size(52, 20)
        Me.TB_Cijkl_32.TabIndex = 527
        Me.TB_Cijkl_32.Text = "0"
        Me.TB_Cijkl_32.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Btn_TAB_Sol_Material_RefreshList
        '
        Me.Btn_TAB_Sol_Material_RefreshList.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_TAB_Sol_Material_RefreshList.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_TAB_Sol_Material_RefreshList.FlatAppearance.BorderSize = 0
        Me.Btn_TAB_Sol_Material_RefreshList.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_Sol_Material_RefreshList.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_TAB_Sol_Material_RefreshList.ForeColor = System.Drawing.Color.White
        Me.Btn_TAB_Sol_Material_RefreshList.Location = New System.Drawing.Point(59, 66)
        Me.Btn_TAB_Sol_Material_RefreshList.Name = "Btn_TAB_Sol_Material_RefreshList"
        Me.Btn_TAB_Sol_Material_RefreshList.Size = New System.Drawing.Size(85, 23)
        Me.Btn_TAB_Sol_Material_RefreshList.TabIndex = 563
        Me.Btn_TAB_Sol_Material_RefreshList.Text = "Refresh List"
        Me.Btn_TAB_Sol_Material_RefreshList.UseVisualStyleBackColor = False
        '
        'TB_Cijkl_30
        '
        Me.TB_Cijkl_30.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Cijkl_30.Enabled = False
        Me.TB_Cijkl_30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Cijkl_30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Cijkl_30.Location = New System.Drawing.Point(26, 201)
        Me.TB_Cijkl_30.Name = "TB_Cijkl_30"
        Me.TB_Cijkl_30.Size = New System.Drawing.Size(52, 20)
        Me.TB_Cijkl_30.TabIndex = 526
        Me.TB_Cijkl_30.Text = "0"
        Me.TB_Cijkl_30.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Cijkl_33
        '
        Me.TB_Cijkl_33.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Cijkl_33.Enabled = False
        Me.TB_Cijkl_33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Cijkl_33.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Cijkl_33.Location = New System.Drawing.Point(185, 201)
        Me.TB_Cijkl_33.Name = "TB_Cijkl_33"
        Me.TB_Cijkl_33.Size = New System.Drawing.Size(52, 20)
        Me.TB_Cijkl_33.TabIndex = 529
        Me.TB_Cijkl_33.Text = "75.11"
        Me.TB_Cijkl_33.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CBox_TAB_Sol_Material_Name
        '
        Me.CBox_TAB_Sol_Material_Name.BackColor = System.Drawing.Color.DodgerBlue
        Me.CBox_TAB_Sol_Material_Name.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CBox_TAB_Sol_Material_Name.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBox_TAB_Sol_Material_Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBox_TAB_Sol_Material_Name.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CBox_TAB_Sol_Material_Name.FormattingEnabled = True
        Me.CBox_TAB_Sol_Material_Name.Location = New System.Drawing.Point(59, 37)
        Me.CBox_TAB_Sol_Material_Name.Name = "CBox_TAB_Sol_Material_Name"
        Me.CBox_TAB_Sol_Material_Name.Size = New System.Drawing.Size(284, 21)
        Me.CBox_TAB_Sol_Material_Name.TabIndex = 509
        '
        'TB_Cijkl_31
        '
        Me.TB_Cijkl_31.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Cijkl_31.Enabled = False
        Me.TB_Cijkl_31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Cijkl_31.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Cijkl_31.Location = New System.Drawing.Point(79, 201)
        Me.TB_Cijkl_31.Name = "TB_Cijkl_31"
        Me.TB_Cijkl_31.Size = New System.Drawing.Size(52, 20)
        Me.TB_Cijkl_31.TabIndex = 528
        Me.TB_Cijkl_31.Text = "0"
        Me.TB_Cijkl_31.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Cijkl_04
        '
        Me.TB_Cijkl_04.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Cijkl_04.Enabled = False
        Me.TB_Cijkl_04.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Cijkl_04.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Cijkl_04.Location = New System.Drawing.Point(238, 138)
        Me.TB_Cijkl_04.Name = "TB_Cijkl_04"
        Me.TB_Cijkl_04.Size = New System.Drawing.Size(52, 20)
        Me.TB_Cijkl_04.TabIndex = 531
        Me.TB_Cijkl_04.Text = "0"
        Me.TB_Cijkl_04.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Cijkl_23
        '
        Me.TB_Cijkl_23.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Cijkl_23.Enabled = False
        Me.TB_Cijkl_23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Cijkl_23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Cijkl_23.Location = New System.Drawing.Point(185, 180)
        Me.TB_Cijkl_23.Name = "TB_Cijkl_23"
        Me.TB_Cijkl_23.Size = New System.Drawing.Size(52, 20)
        Me.TB_Cijkl_23.TabIndex = 523
        Me.TB_Cijkl_23.Text = "0"
        Me.TB_Cijkl_23.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Cijkl_14
        '
        Me.TB_Cijkl_14.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Cijkl_14.Enabled = False
        Me.TB_Cijkl_14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Cijkl_14.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Cijkl_14.Location = New System.Drawing.Point(238, 159)
        Me.TB_Cijkl_14.Name = "TB_Cijkl_14"
        Me.TB_Cijkl_14.Size = New System.Drawing.Size(52, 20)
        Me.TB_Cijkl_14.TabIndex = 532
        Me.TB_Cijkl_14.Text = "0"
        Me.TB_Cijkl_14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Cijkl_03
        '
        Me.TB_Cijkl_03.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Cijkl_03.Enabled = False
        Me.TB_Cijkl_03.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Cijkl_03.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Cijkl_03.Location = New System.Drawing.Point(185, 138)
        Me.TB_Cijkl_03.Name = "TB_Cijkl_03"
        Me.TB_Cijkl_03.Size = New System.Drawing.Size(52, 20)
        Me.TB_Cijkl_03.TabIndex = 524
        Me.TB_Cijkl_03.Text = "0"
        Me.TB_Cijkl_03.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Cijkl_24
        '
        Me.TB_Cijkl_24.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Cijkl_24.Enabled = False
        Me.TB_Cijkl_24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Cijkl_24.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Cijkl_24.Location = New System.Drawing.Point(238, 180)
        Me.TB_Cijkl_24.Name = "TB_Cijkl_24"
        Me.TB_Cijkl_24.Size = New System.Drawing.Size(52, 20)
        Me.TB_Cijkl_24.TabIndex = 530
        Me.TB_Cijkl_24.Text = "0"
        Me.TB_Cijkl_24.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Cijkl_11
        '
        Me.TB_Cijkl_11.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Cijkl_11.Enabled = False
        Me.TB_Cijkl_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Cijkl_11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Cijkl_11.Location = New System.Drawing.Point(79, 159)
        Me.TB_Cijkl_11.Name = "TB_Cijkl_11"
        Me.TB_Cijkl_11.Size = New System.Drawing.Size(52, 20)
        Me.TB_Cijkl_11.TabIndex = 522
        Me.TB_Cijkl_11.Text = "168.09"
        Me.TB_Cijkl_11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Cijkl_34
        '
        Me.TB_Cijkl_34.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Cijkl_34.Enabled = False
        Me.TB_Cijkl_34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Cijkl_34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Cijkl_34.Location = New System.Drawing.Point(238, 201)
        Me.TB_Cijkl_34.Name = "TB_Cijkl_34"
        Me.TB_Cijkl_34.Size = New System.Drawing.Size(52, 20)
        Me.TB_Cijkl_34.TabIndex = 533
        Me.TB_Cijkl_34.Text = "0"
        Me.TB_Cijkl_34.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label55.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label55.Location = New System.Drawing.Point(308, 120)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(19, 15)
        Me.Label55.TabIndex = 562
        Me.Label55.Text = "12"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TB_Cijkl_00
        '
        Me.TB_Cijkl_00.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Cijkl_00.Enabled = False
        Me.TB_Cijkl_00.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Cijkl_00.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Cijkl_00.Location = New System.Drawing.Point(26, 138)
        Me.TB_Cijkl_00.Name = "TB_Cijkl_00"
        Me.TB_Cijkl_00.Size = New System.Drawing.Size(52, 20)
        Me.TB_Cijkl_00.TabIndex = 514
        Me.TB_Cijkl_00.Text = "168.09"
        Me.TB_Cijkl_00.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Cijkl_05
        '
        Me.TB_Cijkl_05.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Cijkl_05.Enabled = False
        Me.TB_Cijkl_05.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Cijkl_05.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Cijkl_05.Location = New System.Drawing.Point(291, 138)
        Me.TB_Cijkl_05.Name = "TB_Cijkl_05"
        Me.TB_Cijkl_05.Size = New System.Drawing.Size(52, 20)
        Me.TB_Cijkl_05.TabIndex = 535
        Me.TB_Cijkl_05.Text = "0"
        Me.TB_Cijkl_05.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label57.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label57.Location = New System.Drawing.Point(255, 120)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(19, 15)
        Me.Label57.TabIndex = 561
        Me.Label57.Text = "13"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TB_Cijkl_10
        '
        Me.TB_Cijkl_10.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Cijkl_10.Enabled = False
        Me.TB_Cijkl_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Cijkl_10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Cijkl_10.Location = New System.Drawing.Point(26, 159)
        Me.TB_Cijkl_10.Name = "TB_Cijkl_10"
        Me.TB_Cijkl_10.Size = New System.Drawing.Size(52, 20)
        Me.TB_Cijkl_10.TabIndex = 515
        Me.TB_Cijkl_10.Text = "121.45"
        Me.TB_Cijkl_10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label58.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label58.Location = New System.Drawing.Point(202, 120)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(19, 15)
        Me.Label58.TabIndex = 560
        Me.Label58.Text = "23"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TB_Cijkl_15
        '
        Me.TB_Cijkl_15.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Cijkl_15.Enabled = False
        Me.TB_Cijkl_15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Cijkl_15.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Cijkl_15.Location = New System.Drawing.Point(291, 159)
        Me.TB_Cijkl_15.Name = "TB_Cijkl_15"
        Me.TB_Cijkl_15.Size = New System.Drawing.Size(52, 20)
        Me.TB_Cijkl_15.TabIndex = 536
        Me.TB_Cijkl_15.Text = "0"
        Me.TB_Cijkl_15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Cijkl_22
        '
        Me.TB_Cijkl_22.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Cijkl_22.Enabled = False
        Me.TB_Cijkl_22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Cijkl_22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Cijkl_22.Location = New System.Drawing.Point(132, 180)
        Me.TB_Cijkl_22.Name = "TB_Cijkl_22"
        Me.TB_Cijkl_22.Size = New System.Drawing.Size(52, 20)
        Me.TB_Cijkl_22.TabIndex = 517
        Me.TB_Cijkl_22.Text = "168.09"
        Me.TB_Cijkl_22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label60.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label60.Location = New System.Drawing.Point(149, 120)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(19, 15)
        Me.Label60.TabIndex = 559
        Me.Label60.Text = "33"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TB_Cijkl_25
        '
        Me.TB_Cijkl_25.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Cijkl_25.Enabled = False
        Me.TB_Cijkl_25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Cijkl_25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Cijkl_25.Location = New System.Drawing.Point(291, 180)
        Me.TB_Cijkl_25.Name = "TB_Cijkl_25"
        Me.TB_Cijkl_25.Size = New System.Drawing.Size(52, 20)
        Me.TB_Cijkl_25.TabIndex = 534
        Me.TB_Cijkl_25.Text = "0"
        Me.TB_Cijkl_25.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Lbl__TAB_Sol_Material_Edit
        '
        Me.Lbl__TAB_Sol_Material_Edit.AutoSize = True
        Me.Lbl__TAB_Sol_Material_Edit.BackColor = System.Drawing.Color.Transparent
        Me.Lbl__TAB_Sol_Material_Edit.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl__TAB_Sol_Material_Edit.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl__TAB_Sol_Material_Edit.Location = New System.Drawing.Point(186, 72)
        Me.Lbl__TAB_Sol_Material_Edit.Name = "Lbl__TAB_Sol_Material_Edit"
        Me.Lbl__TAB_Sol_Material_Edit.Size = New System.Drawing.Size(100, 15)
        Me.Lbl__TAB_Sol_Material_Edit.TabIndex = 511
        Me.Lbl__TAB_Sol_Material_Edit.Text = "Edit or create files"
        '
        'TB_Cijkl_12
        '
        Me.TB_Cijkl_12.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Cijkl_12.Enabled = False
        Me.TB_Cijkl_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Cijkl_12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Cijkl_12.Location = New System.Drawing.Point(132, 159)
        Me.TB_Cijkl_12.Name = "TB_Cijkl_12"
        Me.TB_Cijkl_12.Size = New System.Drawing.Size(52, 20)
        Me.TB_Cijkl_12.TabIndex = 520
        Me.TB_Cijkl_12.Text = "121.45"
        Me.TB_Cijkl_12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label62.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label62.Location = New System.Drawing.Point(96, 120)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(19, 15)
        Me.Label62.TabIndex = 558
        Me.Label62.Text = "22"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TB_Cijkl_35
        '
        Me.TB_Cijkl_35.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Cijkl_35.Enabled = False
        Me.TB_Cijkl_35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Cijkl_35.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Cijkl_35.Location = New System.Drawing.Point(291, 201)
        Me.TB_Cijkl_35.Name = "TB_Cijkl_35"
        Me.TB_Cijkl_35.Size = New System.Drawing.Size(52, 20)
        Me.TB_Cijkl_35.TabIndex = 537
        Me.TB_Cijkl_35.Text = "0"
        Me.TB_Cijkl_35.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Cijkl_20
        '
        Me.TB_Cijkl_20.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Cijkl_20.Enabled = False
        Me.TB_Cijkl_20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Cijkl_20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Cijkl_20.Location = New System.Drawing.Point(26, 180)
        Me.TB_Cijkl_20.Name = "TB_Cijkl_20"
        Me.TB_Cijkl_20.Size = New System.Drawing.Size(52, 20)
        Me.TB_Cijkl_20.TabIndex = 516
        Me.TB_Cijkl_20.Text = "121.45"
        Me.TB_Cijkl_20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label63.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label63.Location = New System.Drawing.Point(42, 120)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(19, 15)
        Me.Label63.TabIndex = 557
        Me.Label63.Text = "11"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TB_Cijkl_41
        '
        Me.TB_Cijkl_41.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Cijkl_41.Enabled = False
        Me.TB_Cijkl_41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Cijkl_41.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Cijkl_41.Location = New System.Drawing.Point(79, 222)
        Me.TB_Cijkl_41.Name = "TB_Cijkl_41"
        Me.TB_Cijkl_41.Size = New System.Drawing.Size(52, 20)
        Me.TB_Cijkl_41.TabIndex = 540
        Me.TB_Cijkl_41.Text = "0"
        Me.TB_Cijkl_41.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Cijkl_55
        '
        Me.TB_Cijkl_55.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Cijkl_55.Enabled = False
        Me.TB_Cijkl_55.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Cijkl_55.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Cijkl_55.Location = New System.Drawing.Point(291, 243)
        Me.TB_Cijkl_55.Name = "TB_Cijkl_55"
        Me.TB_Cijkl_55.Size = New System.Drawing.Size(52, 20)
        Me.TB_Cijkl_55.TabIndex = 549
        Me.TB_Cijkl_55.Text = "75.11"
        Me.TB_Cijkl_55.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Cijkl_02
        '
        Me.TB_Cijkl_02.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Cijkl_02.Enabled = False
        Me.TB_Cijkl_02.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Cijkl_02.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Cijkl_02.Location = New System.Drawing.Point(132, 138)
        Me.TB_Cijkl_02.Name = "TB_Cijkl_02"
        Me.TB_Cijkl_02.Size = New System.Drawing.Size(52, 20)
        Me.TB_Cijkl_02.TabIndex = 519
        Me.TB_Cijkl_02.Text = "121.45"
        Me.TB_Cijkl_02.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label65.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label65.Location = New System.Drawing.Point(2, 246)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(19, 15)
        Me.Label65.TabIndex = 556
        Me.Label65.Text = "12"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TB_Cijkl_40
        '
        Me.TB_Cijkl_40.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Cijkl_40.Enabled = False
        Me.TB_Cijkl_40.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Cijkl_40.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Cijkl_40.Location = New System.Drawing.Point(26, 222)
        Me.TB_Cijkl_40.Name = "TB_Cijkl_40"
        Me.TB_Cijkl_40.Size = New System.Drawing.Size(52, 20)
        Me.TB_Cijkl_40.TabIndex = 538
        Me.TB_Cijkl_40.Text = "0"
        Me.TB_Cijkl_40.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Cijkl_54
        '
        Me.TB_Cijkl_54.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Cijkl_54.Enabled = False
        Me.TB_Cijkl_54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Cijkl_54.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Cijkl_54.Location = New System.Drawing.Point(238, 243)
        Me.TB_Cijkl_54.Name = "TB_Cijkl_54"
        Me.TB_Cijkl_54.Size = New System.Drawing.Size(52, 20)
        Me.TB_Cijkl_54.TabIndex = 548
        Me.TB_Cijkl_54.Text = "0"
        Me.TB_Cijkl_54.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Cijkl_21
        '
        Me.TB_Cijkl_21.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Cijkl_21.Enabled = False
        Me.TB_Cijkl_21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Cijkl_21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Cijkl_21.Location = New System.Drawing.Point(79, 180)
        Me.TB_Cijkl_21.Name = "TB_Cijkl_21"
        Me.TB_Cijkl_21.Size = New System.Drawing.Size(52, 20)
        Me.TB_Cijkl_21.TabIndex = 518
        Me.TB_Cijkl_21.Text = "121.45"
        Me.TB_Cijkl_21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label66.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label66.Location = New System.Drawing.Point(2, 225)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(19, 15)
        Me.Label66.TabIndex = 555
        Me.Label66.Text = "13"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TB_Cijkl_42
        '
        Me.TB_Cijkl_42.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Cijkl_42.Enabled = False
        Me.TB_Cijkl_42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Cijkl_42.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Cijkl_42.Location = New System.Drawing.Point(132, 222)
        Me.TB_Cijkl_42.Name = "TB_Cijkl_42"
        Me.TB_Cijkl_42.Size = New System.Drawing.Size(52, 20)
        Me.TB_Cijkl_42.TabIndex = 539
        Me.TB_Cijkl_42.Text = "0"
        Me.TB_Cijkl_42.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Cijkl_53
        '
        Me.TB_Cijkl_53.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Cijkl_53.Enabled = False
        Me.TB_Cijkl_53.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Cijkl_53.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Cijkl_53.Location = New System.Drawing.Point(185, 243)
        Me.TB_Cijkl_53.Name = "TB_Cijkl_53"
        Me.TB_Cijkl_53.Size = New System.Drawing.Size(52, 20)
        Me.TB_Cijkl_53.TabIndex = 547
        Me.TB_Cijkl_53.Text = "0"
        Me.TB_Cijkl_53.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Cijkl_01
        '
        Me.TB_Cijkl_01.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Cijkl_01.Enabled = False
        Me.TB_Cijkl_01.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Cijkl_01.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Cijkl_01.Location = New System.Drawing.Point(79, 138)
        Me.TB_Cijkl_01.Name = "TB_Cijkl_01"
        Me.TB_Cijkl_01.Size = New System.Drawing.Size(52, 20)
        Me.TB_Cijkl_01.TabIndex = 521
        Me.TB_Cijkl_01.Text = "121.45"
        Me.TB_Cijkl_01.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label67.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label67.Location = New System.Drawing.Point(2, 204)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(19, 15)
        Me.Label67.TabIndex = 554
        Me.Label67.Text = "23"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TB_Cijkl_43
        '
        Me.TB_Cijkl_43.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Cijkl_43.Enabled = False
        Me.TB_Cijkl_43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Cijkl_43.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Cijkl_43.Location = New System.Drawing.Point(185, 222)
        Me.TB_Cijkl_43.Name = "TB_Cijkl_43"
        Me.TB_Cijkl_43.Size = New System.Drawing.Size(52, 20)
        Me.TB_Cijkl_43.TabIndex = 541
        Me.TB_Cijkl_43.Text = "0"
        Me.TB_Cijkl_43.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Cijkl_52
        '
        Me.TB_Cijkl_52.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Cijkl_52.Enabled = False
        Me.TB_Cijkl_52.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Cijkl_52.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Cijkl_52.Location = New System.Drawing.Point(132, 243)
        Me.TB_Cijkl_52.Name = "TB_Cijkl_52"
        Me.TB_Cijkl_52.Size = New System.Drawing.Size(52, 20)
        Me.TB_Cijkl_52.TabIndex = 545
        Me.TB_Cijkl_52.Text = "0"
        Me.TB_Cijkl_52.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Cijkl_13
        '
        Me.TB_Cijkl_13.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Cijkl_13.Enabled = False
        Me.TB_Cijkl_13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Cijkl_13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Cijkl_13.Location = New System.Drawing.Point(185, 159)
        Me.TB_Cijkl_13.Name = "TB_Cijkl_13"
        Me.TB_Cijkl_13.Size = New System.Drawing.Size(52, 20)
        Me.TB_Cijkl_13.TabIndex = 525
        Me.TB_Cijkl_13.Text = "0"
        Me.TB_Cijkl_13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label68.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label68.Location = New System.Drawing.Point(2, 183)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(19, 15)
        Me.Label68.TabIndex = 553
        Me.Label68.Text = "33"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TB_Cijkl_44
        '
        Me.TB_Cijkl_44.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Cijkl_44.Enabled = False
        Me.TB_Cijkl_44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub

End Class
