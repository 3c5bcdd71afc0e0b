Partial Class properties_ebsd
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(properties_ebsd))
        Me.TB_ML21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_ML02.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_ML02.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ML02.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_ML02.Location = New System.Drawing.Point(164, 55)
        Me.TB_ML02.Name = "TB_ML02"
        Me.TB_ML02.Size = New System.Drawing.Size(52, 20)
        Me.TB_ML02.TabIndex = 388
        Me.TB_ML02.Text = "0"
        Me.TB_ML02.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_ML20.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_ML20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ML20.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_ML20.Location = New System.Drawing.Point(58, 97)
        Me.TB_ML20.Name = "TB_ML20"
        Me.TB_ML20.Size = New System.Drawing.Size(52, 20)
        Me.TB_ML20.TabIndex = 385
        Me.TB_ML20.Text = "0"
        Me.TB_ML20.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_ML12.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_ML12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ML12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_ML12.Location = New System.Drawing.Point(164, 76)
        Me.TB_ML12.Name = "TB_ML12"
        Me.TB_ML12.Size = New System.Drawing.Size(52, 20)
        Me.TB_ML12.TabIndex = 389
        Me.TB_ML12.Text = "0"
        Me.TB_ML12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_ML22.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_ML22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ML22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_ML22.Location = New System.Drawing.Point(164, 97)
        Me.TB_ML22.Name = "TB_ML22"
        Me.TB_ML22.Size = New System.Drawing.Size(52, 20)
        Me.TB_ML22.TabIndex = 386
        Me.TB_ML22.Text = "1"
        Me.TB_ML22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_ML10.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_ML10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ML10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_ML10.Location = New System.Drawing.Point(58, 76)
        Me.TB_ML10.Name = "TB_ML10"
        Me.TB_ML10.Size = New System.Drawing.Size(52, 20)
        Me.TB_ML10.TabIndex = 384
        Me.TB_ML10.Text = "0"
        Me.TB_ML10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_ML00.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_ML00.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ML00.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_ML00.Location = New System.Drawing.Point(58, 55)
        Me.TB_ML00.Name = "TB_ML00"
        Me.TB_ML00.Size = New System.Drawing.Size(52, 20)
        Me.TB_ML00.TabIndex = 383
        Me.TB_ML00.Text = "1"
        Me.TB_ML00.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TB_ML11.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_ML11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_ML11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_ML11.Location = New System.Drawing.Point(111, 76)
        Me.TB_ML11.Name = "TB_ML11"
        Me.TB_ML11.Size = New System.Drawing.Size(52, 20)
        Me.TB_ML11.TabIndex = 391
        Me.TB_ML11.Text = "1"
        Me.TB_ML11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.CB_Material.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_Material.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_Material.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Material.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_Material.FormattingEnabled = True
        Me.CB_Material.Location = New System.Drawing.Point(11, 13)
        Me.CB_Material.Name = "CB_Material"
        Me.CB_Material.Size = New System.Drawing.Size(255, 21)
        Me.CB_Material.TabIndex = 455
        Me.CB_Material.Text = "Materials"
        Me.CB_GB_PROP.AutoSize = True
        Me.CB_GB_PROP.BackColor = System.Drawing.Color.Transparent
        Me.CB_GB_PROP.Checked = True
        Me.CB_GB_PROP.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_GB_PROP.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_GB_PROP.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_GB_PROP.Location = New System.Drawing.Point(422, 50)
        Me.CB_GB_PROP.Name = "CB_GB_PROP"
        Me.CB_GB_PROP.Size = New System.Drawing.Size(194, 19)
        Me.CB_GB_PROP.TabIndex = 457
        Me.CB_GB_PROP.Text = "Add Grain Boundaries on Maps"
        Me.CB_GB_PROP.UseVisualStyleBackColor = False
        Me.CB_GB_PROP.Visible = False
        Me.btn_edit.BackColor = System.Drawing.Color.Transparent
        Me.btn_edit.BackgroundImage = My.Resources.Resources.folder_plus_bleu
        Me.btn_edit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_edit.FlatAppearance.BorderSize = 0
        Me.btn_edit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_edit.ForeColor = System.Drawing.Color.White
        Me.btn_edit.Location = New System.Drawing.Point(731, 28)
        Me.btn_edit.Name = "btn_edit"
        Me.btn_edit.Size = New System.Drawing.Size(45, 45)
        Me.btn_edit.TabIndex = 461
        Me.btn_edit.UseVisualStyleBackColor = False
        Me.btn_colorbar_proertiesEBSD.Location = New System.Drawing.Point(76, 50)
        Me.btn_colorbar_proertiesEBSD.Name = "btn_colorbar_proertiesEBSD"
        Me.btn_colorbar_proertiesEBSD.Size = New System.Drawing.Size(340, 19)
        Me.btn_colorbar_proertiesEBSD.TabIndex = 464
        Me.btn_colorbar_proertiesEBSD.UseVisualStyleBackColor = True
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label24.Location = New System.Drawing.Point(14, 51)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(57, 15)
        Me.Label24.TabIndex = 463
        Me.Label24.Text = "Colorbar:"
        Me.FlowLayoutPanel10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Elastic)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Thermal)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Electrical)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Mechanical)
        Me.FlowLayoutPanel10.ForeColor = System.Drawing.Color.DimGray
        Me.FlowLayoutPanel10.Location = New System.Drawing.Point(0, 75)
        Me.FlowLayoutPanel10.Name = "FlowLayoutPanel10"
        Me.FlowLayoutPanel10.Size = New System.Drawing.Size(783, 40)
        Me.FlowLayoutPanel10.TabIndex = 548
        Me.Btn_menu_Elastic.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Elastic.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Elastic.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Elastic.ForeColor = System.Drawing.Color.GreenYellow
        Me.Btn_menu_Elastic.Location = New System.Drawing.Point(3, 3)
        Me.Btn_menu_Elastic.Name = "Btn_menu_Elastic"
        Me.Btn_menu_Elastic.Size = New System.Drawing.Size(155, 27)
        Me.Btn_menu_Elastic.TabIndex = 0
        Me.Btn_menu_Elastic.Text = "Elastic Stiffness"
        Me.Btn_menu_Elastic.UseVisualStyleBackColor = True
        Me.Btn_menu_Thermal.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Thermal.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Thermal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Thermal.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Btn_menu_Thermal.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Thermal.Location = New System.Drawing.Point(164, 3)
        Me.Btn_menu_Thermal.Name = "Btn_menu_Thermal"
        Me.Btn_menu_Thermal.Size = New System.Drawing.Size(126, 27)
        Me.Btn_menu_Thermal.TabIndex = 4
        Me.Btn_menu_Thermal.Text = "Thermal Properties"
        Me.Btn_menu_Thermal.UseVisualStyleBackColor = True
        Me.Btn_menu_Electrical.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Electrical.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Electrical.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Electrical.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Btn_menu_Electrical.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Electrical.Location = New System.Drawing.Point(296, 3)
        Me.Btn_menu_Electrical.Name = "Btn_menu_Electrical"
        Me.Btn_menu_Electrical.Size = New System.Drawing.Size(134, 27)
        Me.Btn_menu_Electrical.TabIndex = 5
        Me.Btn_menu_Electrical.Text = "Electrical Properties"
        Me.Btn_menu_Electrical.UseVisualStyleBackColor = True
        Me.Btn_menu_Mechanical.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Mechanical.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Mechanical.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Mechanical.Font = New System.Drawing.Font("Segoe UI Semibold", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Btn_menu_Mechanical.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Mechanical.Location = New System.Drawing.Point(436, 3)
        Me.Btn_menu_Mechanical.Name = "Btn_menu_Mechanical"
        Me.Btn_menu_Mechanical.Size = New System.Drawing.Size(138, 27)
        Me.Btn_menu_Mechanical.TabIndex = 6
        Me.Btn_menu_Mechanical.Text = "Mechanical Properties"
        Me.Btn_menu_Mechanical.UseVisualStyleBackColor = True
        Me.Panel_Texture_Hexa_Conv.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Texture_Hexa_Conv.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel_Texture_Hexa_Conv.Controls.Add(Me.CB_Prop_Map_Elastic_Matrix_Compo)
        Me.Panel_Texture_Hexa_Conv.Controls.Add(Me.CB_Prop_Map_Vickers_Hardness)
        Me.Panel_Texture_Hexa_Conv.Controls.Add(Me.RB_Hill)
        Me.Panel_Texture_Hexa_Conv.Controls.Add(Me.RB_Reuss)
        Me.Panel_Texture_Hexa_Conv.Controls.Add(Me.Label3)
        Me.Panel_Texture_Hexa_Conv.Controls.Add(Me.Btn_prop_CE)
        Me.Panel_Texture_Hexa_Conv.Controls.Add(Me.RB_Voigt)
        Me.Panel_Texture_Hexa_Conv.Controls.Add(Me.CB_Hill)
        Me.Panel_Texture_Hexa_Conv.Controls.Add(Me.CB_Reuss)
        Me.Panel_Texture_Hexa_Conv.Controls.Add(Me.CB_Voigt)
        Me.Panel_Texture_Hexa_Conv.Controls.Add(Me.CB_Prop_Map_Poisson_Ratio)
        Me.Panel_Texture_Hexa_Conv.Controls.Add(Me.CB_Prop_Map_Young_Modulus)
        Me.Panel_Texture_Hexa_Conv.Controls.Add(Me.CB_Prop_Map_Shear_Modulus)
        Me.Panel_Texture_Hexa_Conv.Controls.Add(Me.CB_Prop_Map_Bulk_Modulus)
        Me.Panel_Texture_Hexa_Conv.Controls.Add(Me.Label_Texture_Hexa_Conv)
        Me.Panel_Texture_Hexa_Conv.Controls.Add(Me.NUD_prop_2)
        Me.Panel_Texture_Hexa_Conv.Controls.Add(Me.NUD_prop_1)
        Me.Panel_Texture_Hexa_Conv.Location = New System.Drawing.Point(13, 368)
        Me.Panel_Texture_Hexa_Conv.Name = "Panel_Texture_Hexa_Conv"
        Me.Panel_Texture_Hexa_Conv.Size = New System.Drawing.Size(760, 113)
        Me.Panel_Texture_Hexa_Conv.TabIndex = 505
        Me.Label_Texture_Hexa_Conv.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_Texture_Hexa_Conv.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_Texture_Hexa_Conv.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_Texture_Hexa_Conv.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Texture_Hexa_Conv.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_Texture_Hexa_Conv.Location = New System.Drawing.Point(0, 0)
        Me.Label_Texture_Hexa_Conv.Name = "Label_Texture_Hexa_Conv"
        Me.Label_Texture_Hexa_Conv.Size = New System.Drawing.Size(760, 19)
        Me.Label_Texture_Hexa_Conv.TabIndex = 42
        Me.Label_Texture_Hexa_Conv.Text = "Output Maps"
        Me.CB_Prop_Map_Bulk_Modulus.AutoSize = True
        Me.CB_Prop_Map_Bulk_Modulus.BackColor = System.Drawing.Color.Transparent
        Me.CB_Prop_Map_Bulk_Modulus.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Prop_Map_Bulk_Modulus.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Prop_Map_Bulk_Modulus.Location = New System.Drawing.Point(43, 56)
        Me.CB_Prop_Map_Bulk_Modulus.Name = "CB_Prop_Map_Bulk_Modulus"
        Me.CB_Prop_Map_Bulk_Modulus.Size = New System.Drawing.Size(100, 19)
        Me.CB_Prop_Map_Bulk_Modulus.TabIndex = 505
        Me.CB_Prop_Map_Bulk_Modulus.Text = "Bulk Modulus"
        Me.CB_Prop_Map_Bulk_Modulus.UseVisualStyleBackColor = False
        Me.CB_Voigt.AutoSize = True
        Me.CB_Voigt.BackColor = System.Drawing.Color.Transparent
        Me.CB_Voigt.Checked = True
        Me.CB_Voigt.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Voigt.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Voigt.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Voigt.Location = New System.Drawing.Point(98, 28)
        Me.CB_Voigt.Name = "CB_Voigt"
        Me.CB_Voigt.Size = New System.Drawing.Size(55, 19)
        Me.CB_Voigt.TabIndex = 505
        Me.CB_Voigt.Text = "Voigt"
        Me.CB_Voigt.UseVisualStyleBackColor = False
        Me.CB_Reuss.AutoSize = True
        Me.CB_Reuss.BackColor = System.Drawing.Color.Transparent
        Me.CB_Reuss.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Reuss.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Reuss.Location = New System.Drawing.Point(154, 28)
        Me.CB_Reuss.Name = "CB_Reuss"
        Me.CB_Reuss.Size = New System.Drawing.Size(58, 19)
        Me.CB_Reuss.TabIndex = 505
        Me.CB_Reuss.Text = "Reuss"
        Me.CB_Reuss.UseVisualStyleBackColor = False
        Me.CB_Hill.AutoSize = True
        Me.CB_Hill.BackColor = System.Drawing.Color.Transparent
        Me.CB_Hill.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Hill.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Hill.Location = New System.Drawing.Point(211, 28)
        Me.CB_Hill.Name = "CB_Hill"
        Me.CB_Hill.Size = New System.Drawing.Size(43, 19)
        Me.CB_Hill.TabIndex = 505
        Me.CB_Hill.Text = "Hill"
        Me.CB_Hill.UseVisualStyleBackColor = False
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label3.Location = New System.Drawing.Point(12, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 15)
        Me.Label3.TabIndex = 506
        Me.Label3.Text = "Assumptions:"
        Me.CB_Prop_Map_Shear_Modulus.AutoSize = True
        Me.CB_Prop_Map_Shear_Modulus.BackColor = System.Drawing.Color.Transparent
        Me.CB_Prop_Map_Shear_Modulus.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Prop_Map_Shear_Modulus.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Prop_Map_Shear_Modulus.Location = New System.Drawing.Point(43, 81)
        Me.CB_Prop_Map_Shear_Modulus.Name = "CB_Prop_Map_Shear_Modulus"
        Me.CB_Prop_Map_Shear_Modulus.Size = New System.Drawing.Size(108, 19)
        Me.CB_Prop_Map_Shear_Modulus.TabIndex = 505
        Me.CB_Prop_Map_Shear_Modulus.Text = "Shear Modulus"
        Me.CB_Prop_Map_Shear_Modulus.UseVisualStyleBackColor = False
        Me.CB_Prop_Map_Young_Modulus.AutoSize = True
        Me.CB_Prop_Map_Young_Modulus.BackColor = System.Drawing.Color.Transparent
        Me.CB_Prop_Map_Young_Modulus.Checked = True
        Me.CB_Prop_Map_Young_Modulus.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Prop_Map_Young_Modulus.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Prop_Map_Young_Modulus.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Prop_Map_Young_Modulus.Location = New System.Drawing.Point(161, 56)
        Me.CB_Prop_Map_Young_Modulus.Name = "CB_Prop_Map_Young_Modulus"
        Me.CB_Prop_Map_Young_Modulus.Size = New System.Drawing.Size(111, 19)
        Me.CB_Prop_Map_Young_Modulus.TabIndex = 505
        Me.CB_Prop_Map_Young_Modulus.Text = "Young Modulus"
        Me.CB_Prop_Map_Young_Modulus.UseVisualStyleBackColor = False
        Me.CB_Prop_Map_Poisson_Ratio.AutoSize = True
        Me.CB_Prop_Map_Poisson_Ratio.BackColor = System.Drawing.Color.Transparent
        Me.CB_Prop_Map_Poisson_Ratio.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Prop_Map_Poisson_Ratio.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Prop_Map_Poisson_Ratio.Location = New System.Drawing.Point(161, 82)
        Me.CB_Prop_Map_Poisson_Ratio.Name = "CB_Prop_Map_Poisson_Ratio"
        Me.CB_Prop_Map_Poisson_Ratio.Size = New System.Drawing.Size(104, 19)
        Me.CB_Prop_Map_Poisson_Ratio.TabIndex = 505
        Me.CB_Prop_Map_Poisson_Ratio.Text = "Poisson’s ratio"
        Me.CB_Prop_Map_Poisson_Ratio.UseVisualStyleBackColor = False
        Me.CB_Prop_Map_Vickers_Hardness.AutoSize = True
        Me.CB_Prop_Map_Vickers_Hardness.BackColor = System.Drawing.Color.Transparent
        Me.CB_Prop_Map_Vickers_Hardness.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Prop_Map_Vickers_Hardness.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Prop_Map_Vickers_Hardness.Location = New System.Drawing.Point(284, 81)
        Me.CB_Prop_Map_Vickers_Hardness.Name = "CB_Prop_Map_Vickers_Hardness"
        Me.CB_Prop_Map_Vickers_Hardness.Size = New System.Drawing.Size(118, 19)
        Me.CB_Prop_Map_Vickers_Hardness.TabIndex = 507
        Me.CB_Prop_Map_Vickers_Hardness.Text = "Vickers Hardness"
        Me.CB_Prop_Map_Vickers_Hardness.UseVisualStyleBackColor = False
        Me.CB_Prop_Map_Elastic_Matrix_Compo.AutoSize = True
        Me.CB_Prop_Map_Elastic_Matrix_Compo.BackColor = System.Drawing.Color.Transparent
        Me.CB_Prop_Map_Elastic_Matrix_Compo.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Prop_Map_Elastic_Matrix_Compo.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Prop_Map_Elastic_Matrix_Compo.Location = New System.Drawing.Point(284, 56)
        Me.CB_Prop_Map_Elastic_Matrix_Compo.Name = "CB_Prop_Map_Elastic_Matrix_Compo"
        Me.CB_Prop_Map_Elastic_Matrix_Compo.Size = New System.Drawing.Size(172, 19)
        Me.CB_Prop_Map_Elastic_Matrix_Compo.TabIndex = 507
        Me.CB_Prop_Map_Elastic_Matrix_Compo.Text = "Elastic Matrix Component:"
        Me.CB_Prop_Map_Elastic_Matrix_Compo.UseVisualStyleBackColor = False
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(783, 617)
        Me.Controls.Add(Me.FlowLayoutPanel10)
        Me.Controls.Add(Me.btn_colorbar_proertiesEBSD)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.btn_refresh)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Tab_Control_EBSD_PROP)
        Me.Controls.Add(Me.btn_edit)
        Me.Controls.Add(Me.CB_Material)
        Me.Controls.Add(Me.CB_GB_PROP)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "properties_ebsd"
        Me.Text = "- Properties"
        Me.Tab_Control_EBSD_PROP.ResumeLayout(False)
        Me.TP_Elastic.ResumeLayout(False)
        Me.TP_Elastic.PerformLayout()
        Me.GroupBoxVoigt.ResumeLayout(False)
        Me.GroupBoxHill.ResumeLayout(False)
        Me.GroupBoxReuss.ResumeLayout(False)
        CType(Me.NUD_prop_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_prop_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TP_Thermal.ResumeLayout(False)
        Me.TP_Thermal.PerformLayout()
        CType(Me.NUD_prop_TC2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_prop_TC1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_prop_TE2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_prop_TE1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxTC.ResumeLayout(False)
        Me.GroupBoxAlpha.ResumeLayout(False)
        Me.TP_Electrical.ResumeLayout(False)
        Me.TP_Electrical.PerformLayout()
        CType(Me.NUD_prop_ER2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_prop_ER1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_prop_PE2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_prop_PE1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxPE.ResumeLayout(False)
        Me.GroupBoxER.ResumeLayout(False)
        Me.TP_Mechanical.ResumeLayout(False)
        Me.TP_Mechanical.PerformLayout()
        CType(Me.NUD_prop_ML2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_prop_ML1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxML.ResumeLayout(False)
        Me.FlowLayoutPanel10.ResumeLayout(False)
        Me.Panel_Texture_Hexa_Conv.ResumeLayout(False)
        Me.Panel_Texture_Hexa_Conv.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
