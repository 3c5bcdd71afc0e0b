<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class report_EBSD
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(report_EBSD))
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.btn_do_report = New System.Windows.Forms.Button()
        Me.CB_rep_corr_unindex = New System.Windows.Forms.CheckBox()
        Me.CB_rep_orient_ipfx = New System.Windows.Forms.CheckBox()
        Me.CB_rep_orient_ipfy = New System.Windows.Forms.CheckBox()
        Me.CB_rep_orient_ipfz = New System.Windows.Forms.CheckBox()
        Me.CB_rep_orient_tex_comp = New System.Windows.Forms.CheckBox()
        Me.CB_rep_bound_all = New System.Windows.Forms.CheckBox()
        Me.CB_rep_bound_part = New System.Windows.Forms.CheckBox()
        Me.CB_rep_bound_cust = New System.Windows.Forms.CheckBox()
        Me.CB_rep_bound_CSL = New System.Windows.Forms.CheckBox()
        Me.CB_rep_grain_detect = New System.Windows.Forms.CheckBox()
        Me.CB_rep_twin_detect = New System.Windows.Forms.CheckBox()
        Me.CB_rep_Grain_int = New System.Windows.Forms.CheckBox()
        Me.CB_rep_gnd_norm = New System.Windows.Forms.CheckBox()
        Me.CB_rep_prop_elas = New System.Windows.Forms.CheckBox()
        Me.CB_rep_distrib_grain_size = New System.Windows.Forms.CheckBox()
        Me.CB_rep_distrib_grain_to_grain = New System.Windows.Forms.CheckBox()
        Me.CB_rep_distrib_pix_to_pix = New System.Windows.Forms.CheckBox()
        Me.CB_rep_texture_PF = New System.Windows.Forms.CheckBox()
        Me.CB_rep_texture_IPF = New System.Windows.Forms.CheckBox()
        Me.CB_rep_texture_Euler = New System.Windows.Forms.CheckBox()
        Me.Panel_Corrections = New System.Windows.Forms.Panel()
        Me.Label_Corrections = New System.Windows.Forms.Label()
        Me.CB_rep_corr_spikes = New System.Windows.Forms.CheckBox()
        Me.Panel_Distribution = New System.Windows.Forms.Panel()
        Me.Label_Distribution = New System.Windows.Forms.Label()
        Me.Panel_Orientations = New System.Windows.Forms.Panel()
        Me.Label_Orientations = New System.Windows.Forms.Label()
        Me.Panel_Boundaries = New System.Windows.Forms.Panel()
        Me.Label_Boundaries = New System.Windows.Forms.Label()
        Me.Panel_Detections = New System.Windows.Forms.Panel()
        Me.Label_Detections = New System.Windows.Forms.Label()
        Me.Panel_grainINT = New System.Windows.Forms.Panel()
        Me.Label_grainINT = New System.Windows.Forms.Label()
        Me.Panel_Texture = New System.Windows.Forms.Panel()
        Me.Label_Texture = New System.Windows.Forms.Label()
        Me.Panel_GND = New System.Windows.Forms.Panel()
        Me.Label_GND = New System.Windows.Forms.Label()
        Me.Panel_Properties = New System.Windows.Forms.Panel()
        Me.Label_Properties = New System.Windows.Forms.Label()
        Me.CB_rep_prop_th_exp = New System.Windows.Forms.CheckBox()
        Me.CB_rep_prop_ther_cond = New System.Windows.Forms.CheckBox()
        Me.CB_rep_prop_elec_res = New System.Windows.Forms.CheckBox()
        Me.CB_rep_prop_mech_loss = New System.Windows.Forms.CheckBox()
        Me.TB_listfile = New System.Windows.Forms.TextBox()
        Me.lbl_data1 = New System.Windows.Forms.Label()
        Me.btn_data1 = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.btn_do_report_batching = New System.Windows.Forms.Button()
        Me.label_progress = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CB_phase = New System.Windows.Forms.CheckBox()
        Me.CB_Euler = New System.Windows.Forms.CheckBox()
        Me.CB_Band_slope = New System.Windows.Forms.CheckBox()
        Me.CB_MAD = New System.Windows.Forms.CheckBox()
        Me.CB_band_Contrast = New System.Windows.Forms.CheckBox()
        Me.CB_File_report = New System.Windows.Forms.CheckBox()
        Me.CB_word_doc = New System.Windows.Forms.CheckBox()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel_Corrections.SuspendLayout()
        Me.Panel_Distribution.SuspendLayout()
        Me.Panel_Orientations.SuspendLayout()
        Me.Panel_Boundaries.SuspendLayout()
        Me.Panel_Detections.SuspendLayout()
        Me.Panel_grainINT.SuspendLayout()
        Me.Panel_Texture.SuspendLayout()
        Me.Panel_GND.SuspendLayout()
        Me.Panel_Properties.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 563)
        Me.Panel5.TabIndex = 394
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(880, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 563)
        Me.Panel4.TabIndex = 396
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 563)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(881, 1)
        Me.Panel3.TabIndex = 397
        '
        'btn_do_report
        '
        Me.btn_do_report.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_do_report.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_do_report.FlatAppearance.BorderSize = 0
        Me.btn_do_report.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_do_report.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_do_report.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_do_report.Location = New System.Drawing.Point(803, 9)
        Me.btn_do_report.Name = "btn_do_report"
        Me.btn_do_report.Size = New System.Drawing.Size(65, 316)
        Me.btn_do_report.TabIndex = 478
        Me.btn_do_report.Text = "Make Report"
        Me.btn_do_report.UseVisualStyleBackColor = False
        '
        'CB_rep_corr_unindex
        '
        Me.CB_rep_corr_unindex.AutoSize = True
        Me.CB_rep_corr_unindex.BackColor = System.Drawing.Color.Transparent
        Me.CB_rep_corr_unindex.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_rep_corr_unindex.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_rep_corr_unindex.Location = New System.Drawing.Point(14, 26)
        Me.CB_rep_corr_unindex.Name = "CB_rep_corr_unindex"
        Me.CB_rep_corr_unindex.Size = New System.Drawing.Size(87, 19)
        Me.CB_rep_corr_unindex.TabIndex = 479
        Me.CB_rep_corr_unindex.Text = "Unindexed"
        Me.CB_rep_corr_unindex.UseVisualStyleBackColor = False
        '
        'CB_rep_orient_ipfx
        '
        Me.CB_rep_orient_ipfx.AutoSize = True
        Me.CB_rep_orient_ipfx.BackColor = System.Drawing.Color.Transparent
        Me.CB_rep_orient_ipfx.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_rep_orient_ipfx.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_rep_orient_ipfx.Location = New System.Drawing.Point(13, 27)
        Me.CB_rep_orient_ipfx.Name = "CB_rep_orient_ipfx"
        Me.CB_rep_orient_ipfx.Size = New System.Drawing.Size(94, 19)
        Me.CB_rep_orient_ipfx.TabIndex = 479
        Me.CB_rep_orient_ipfx.Text = "I.P.F. maps X"
        Me.CB_rep_orient_ipfx.UseVisualStyleBackColor = False
        '
        'CB_rep_orient_ipfy
        '
        Me.CB_rep_orient_ipfy.AutoSize = True
        Me.CB_rep_orient_ipfy.BackColor = System.Drawing.Color.Transparent
        Me.CB_rep_orient_ipfy.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_rep_orient_ipfy.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_rep_orient_ipfy.Location = New System.Drawing.Point(13, 48)
        Me.CB_rep_orient_ipfy.Name = "CB_rep_orient_ipfy"
        Me.CB_rep_orient_ipfy.Size = New System.Drawing.Size(94, 19)
        Me.CB_rep_orient_ipfy.TabIndex = 479
        Me.CB_rep_orient_ipfy.Text = "I.P.F. maps Y"
        Me.CB_rep_orient_ipfy.UseVisualStyleBackColor = False
        '
        'CB_rep_orient_ipfz
        '
        Me.CB_rep_orient_ipfz.AutoSize = True
        Me.CB_rep_orient_ipfz.BackColor = System.Drawing.Color.Transparent
        Me.CB_rep_orient_ipfz.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_rep_orient_ipfz.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_rep_orient_ipfz.Location = New System.Drawing.Point(13, 69)
        Me.CB_rep_orient_ipfz.Name = "CB_rep_orient_ipfz"
        Me.CB_rep_orient_ipfz.Size = New System.Drawing.Size(94, 19)
        Me.CB_rep_orient_ipfz.TabIndex = 479
        Me.CB_rep_orient_ipfz.Text = "I.P.F. maps Z"
        Me.CB_rep_orient_ipfz.UseVisualStyleBackColor = False
        '
        'CB_rep_orient_tex_comp
        '
        Me.CB_rep_orient_tex_comp.AutoSize = True
        Me.CB_rep_orient_tex_comp.BackColor = System.Drawing.Color.Transparent
        Me.CB_rep_orient_tex_comp.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_rep_orient_tex_comp.ForeColor = System.Drawing.Color.Khaki
        Me.CB_rep_orient_tex_comp.Location = New System.Drawing.Point(13, 90)
        Me.CB_rep_orient_tex_comp.Name = "CB_rep_orient_tex_comp"
        Me.CB_rep_orient_tex_comp.Size = New System.Drawing.Size(143, 19)
        Me.CB_rep_orient_tex_comp.TabIndex = 479
        Me.CB_rep_orient_tex_comp.Text = "Texture Components"
        Me.CB_rep_orient_tex_comp.UseVisualStyleBackColor = False
        '
        'CB_rep_bound_all
        '
        Me.CB_rep_bound_all.AutoSize = True
        Me.CB_rep_bound_all.BackColor = System.Drawing.Color.Transparent
        Me.CB_rep_bound_all.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_rep_bound_all.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_rep_bound_all.Location = New System.Drawing.Point(14, 28)
        Me.CB_rep_bound_all.Name = "CB_rep_bound_all"
        Me.CB_rep_bound_all.Size = New System.Drawing.Size(132, 19)
        Me.CB_rep_bound_all.TabIndex = 479
        Me.CB_rep_bound_all.Text = "All Boundaries Map"
        Me.CB_rep_bound_all.UseVisualStyleBackColor = False
        '
        'CB_rep_bound_part
        '
        Me.CB_rep_bound_part.AutoSize = True
        Me.CB_rep_bound_part.BackColor = System.Drawing.Color.Transparent
        Me.CB_rep_bound_part.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_rep_bound_part.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_rep_bound_part.Location = New System.Drawing.Point(14, 49)
        Me.CB_rep_bound_part.Name = "CB_rep_bound_part"
        Me.CB_rep_bound_part.Size = New System.Drawing.Size(171, 19)
        Me.CB_rep_bound_part.TabIndex = 479
        Me.CB_rep_bound_part.Text = "Particular Boundaries Map"
        Me.CB_rep_bound_part.UseVisualStyleBackColor = False
        '
        'CB_rep_bound_cust
        '
        Me.CB_rep_bound_cust.AutoSize = True
        Me.CB_rep_bound_cust.BackColor = System.Drawing.Color.Transparent
        Me.CB_rep_bound_cust.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_rep_bound_cust.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_rep_bound_cust.Location = New System.Drawing.Point(14, 70)
        Me.CB_rep_bound_cust.Name = "CB_rep_bound_cust"
        Me.CB_rep_bound_cust.Size = New System.Drawing.Size(160, 19)
        Me.CB_rep_bound_cust.TabIndex = 479
        Me.CB_rep_bound_cust.Text = "Custom Boundaries Map"
        Me.CB_rep_bound_cust.UseVisualStyleBackColor = False
        '
        'CB_rep_bound_CSL
        '
        Me.CB_rep_bound_CSL.AutoSize = True
        Me.CB_rep_bound_CSL.BackColor = System.Drawing.Color.Transparent
        Me.CB_rep_bound_CSL.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_rep_bound_CSL.ForeColor = System.Drawing.Color.Khaki
        Me.CB_rep_bound_CSL.Location = New System.Drawing.Point(14, 91)
        Me.CB_rep_bound_CSL.Name = "CB_rep_bound_CSL"
        Me.CB_rep_bound_CSL.Size = New System.Drawing.Size(104, 19)
        Me.CB_rep_bound_CSL.TabIndex = 479
        Me.CB_rep_bound_CSL.Text = "CSL Detection"
        Me.CB_rep_bound_CSL.UseVisualStyleBackColor = False
        '
        'CB_rep_grain_detect
        '
        Me.CB_rep_grain_detect.AutoSize = True
        Me.CB_rep_grain_detect.BackColor = System.Drawing.Color.Transparent
        Me.CB_rep_grain_detect.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_rep_grain_detect.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_rep_grain_detect.Location = New System.Drawing.Point(14, 27)
        Me.CB_rep_grain_detect.Name = "CB_rep_grain_detect"
        Me.CB_rep_grain_detect.Size = New System.Drawing.Size(113, 19)
        Me.CB_rep_grain_detect.TabIndex = 479
        Me.CB_rep_grain_detect.Text = "Grain Detection"
        Me.CB_rep_grain_detect.UseVisualStyleBackColor = False
        '
        'CB_rep_twin_detect
        '
        Me.CB_rep_twin_detect.AutoSize = True
        Me.CB_rep_twin_detect.BackColor = System.Drawing.Color.Transparent
        Me.CB_rep_twin_detect.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_rep_twin_detect.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_rep_twin_detect.Location = New System.Drawing.Point(133, 27)
        Me.CB_rep_twin_detect.Name = "CB_rep_twin_detect"
        Me.CB_rep_twin_detect.Size = New System.Drawing.Size(110, 19)
        Me.CB_rep_twin_detect.TabIndex = 479
        Me.CB_rep_twin_detect.Text = "Twin Detection"
        Me.CB_rep_twin_detect.UseVisualStyleBackColor = False
        '
        'CB_rep_Grain_int
        '
        Me.CB_rep_Grain_int.AutoSize = True
        Me.CB_rep_Grain_int.BackColor = System.Drawing.Color.Transparent
        Me.CB_rep_Grain_int.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_rep_Grain_int.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_rep_Grain_int.Location = New System.Drawing.Point(21, 27)
        Me.CB_rep_Grain_int.Name = "CB_rep_Grain_int"
        Me.CB_rep_Grain_int.Size = New System.Drawing.Size(185, 19)
        Me.CB_rep_Grain_int.TabIndex = 479
        Me.CB_rep_Grain_int.Text = "Intragranular Disorientations"
        Me.CB_rep_Grain_int.UseVisualStyleBackColor = False
        '
        'CB_rep_gnd_norm
        '
        Me.CB_rep_gnd_norm.AutoSize = True
        Me.CB_rep_gnd_norm.BackColor = System.Drawing.Color.Transparent
        Me.CB_rep_gnd_norm.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_rep_gnd_norm.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_rep_gnd_norm.Location = New System.Drawing.Point(15, 27)
        Me.CB_rep_gnd_norm.Name = "CB_rep_gnd_norm"
        Me.CB_rep_gnd_norm.Size = New System.Drawing.Size(51, 19)
        Me.CB_rep_gnd_norm.TabIndex = 479
        Me.CB_rep_gnd_norm.Text = "GND"
        Me.CB_rep_gnd_norm.UseVisualStyleBackColor = False
        '
        'CB_rep_prop_elas
        '
        Me.CB_rep_prop_elas.AutoSize = True
        Me.CB_rep_prop_elas.BackColor = System.Drawing.Color.Transparent
        Me.CB_rep_prop_elas.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_rep_prop_elas.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_rep_prop_elas.Location = New System.Drawing.Point(21, 25)
        Me.CB_rep_prop_elas.Name = "CB_rep_prop_elas"
        Me.CB_rep_prop_elas.Size = New System.Drawing.Size(111, 19)
        Me.CB_rep_prop_elas.TabIndex = 479
        Me.CB_rep_prop_elas.Text = "Elastic Stiffness"
        Me.CB_rep_prop_elas.UseVisualStyleBackColor = False
        '
        'CB_rep_distrib_grain_size
        '
        Me.CB_rep_distrib_grain_size.AutoSize = True
        Me.CB_rep_distrib_grain_size.BackColor = System.Drawing.Color.Transparent
        Me.CB_rep_distrib_grain_size.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_rep_distrib_grain_size.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_rep_distrib_grain_size.Location = New System.Drawing.Point(13, 27)
        Me.CB_rep_distrib_grain_size.Name = "CB_rep_distrib_grain_size"
        Me.CB_rep_distrib_grain_size.Size = New System.Drawing.Size(149, 19)
        Me.CB_rep_distrib_grain_size.TabIndex = 479
        Me.CB_rep_distrib_grain_size.Text = "Grain Size Distribution"
        Me.CB_rep_distrib_grain_size.UseVisualStyleBackColor = False
        '
        'CB_rep_distrib_grain_to_grain
        '
        Me.CB_rep_distrib_grain_to_grain.AutoSize = True
        Me.CB_rep_distrib_grain_to_grain.BackColor = System.Drawing.Color.Transparent
        Me.CB_rep_distrib_grain_to_grain.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_rep_distrib_grain_to_grain.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_rep_distrib_grain_to_grain.Location = New System.Drawing.Point(13, 48)
        Me.CB_rep_distrib_grain_to_grain.Name = "CB_rep_distrib_grain_to_grain"
        Me.CB_rep_distrib_grain_to_grain.Size = New System.Drawing.Size(102, 19)
        Me.CB_rep_distrib_grain_to_grain.TabIndex = 479
        Me.CB_rep_distrib_grain_to_grain.Text = "Grain-to-Grain"
        Me.CB_rep_distrib_grain_to_grain.UseVisualStyleBackColor = False
        '
        'CB_rep_distrib_pix_to_pix
        '
        Me.CB_rep_distrib_pix_to_pix.AutoSize = True
        Me.CB_rep_distrib_pix_to_pix.BackColor = System.Drawing.Color.Transparent
        Me.CB_rep_distrib_pix_to_pix.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_rep_distrib_pix_to_pix.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_rep_distrib_pix_to_pix.Location = New System.Drawing.Point(13, 69)
        Me.CB_rep_distrib_pix_to_pix.Name = "CB_rep_distrib_pix_to_pix"
        Me.CB_rep_distrib_pix_to_pix.Size = New System.Drawing.Size(181, 19)
        Me.CB_rep_distrib_pix_to_pix.TabIndex = 479
        Me.CB_rep_distrib_pix_to_pix.Text = "Pixel-to-Pixel disorientation "
        Me.CB_rep_distrib_pix_to_pix.UseVisualStyleBackColor = False
        '
        'CB_rep_texture_PF
        '
        Me.CB_rep_texture_PF.AutoSize = True
        Me.CB_rep_texture_PF.BackColor = System.Drawing.Color.Transparent
        Me.CB_rep_texture_PF.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_rep_texture_PF.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_rep_texture_PF.Location = New System.Drawing.Point(13, 26)
        Me.CB_rep_texture_PF.Name = "CB_rep_texture_PF"
        Me.CB_rep_texture_PF.Size = New System.Drawing.Size(93, 19)
        Me.CB_rep_texture_PF.TabIndex = 479
        Me.CB_rep_texture_PF.Text = "Pole Figures"
        Me.CB_rep_texture_PF.UseVisualStyleBackColor = False
        '
        'CB_rep_texture_IPF
        '
        Me.CB_rep_texture_IPF.AutoSize = True
        Me.CB_rep_texture_IPF.BackColor = System.Drawing.Color.Transparent
        Me.CB_rep_texture_IPF.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_rep_texture_IPF.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_rep_texture_IPF.Location = New System.Drawing.Point(13, 48)
        Me.CB_rep_texture_IPF.Name = "CB_rep_texture_IPF"
        Me.CB_rep_texture_IPF.Size = New System.Drawing.Size(137, 19)
        Me.CB_rep_texture_IPF.TabIndex = 479
        Me.CB_rep_texture_IPF.Text = "Inverse Pole Figures"
        Me.CB_rep_texture_IPF.UseVisualStyleBackColor = False
        '
        'CB_rep_texture_Euler
        '
        Me.CB_rep_texture_Euler.AutoSize = True
        Me.CB_rep_texture_Euler.BackColor = System.Drawing.Color.Transparent
        Me.CB_rep_texture_Euler.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_rep_texture_Euler.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_rep_texture_Euler.Location = New System.Drawing.Point(13, 70)
        Me.CB_rep_texture_Euler.Name = "CB_rep_texture_Euler"
        Me.CB_rep_texture_Euler.Size = New System.Drawing.Size(108, 19)
        Me.CB_rep_texture_Euler.TabIndex = 479
        Me.CB_rep_texture_Euler.Text = "Euler Sections "
        Me.CB_rep_texture_Euler.UseVisualStyleBackColor = False
        '
        'Panel_Corrections
        '
        Me.Panel_Corrections.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Corrections.Controls.Add(Me.Label_Corrections)
        Me.Panel_Corrections.Controls.Add(Me.CB_rep_corr_unindex)
        Me.Panel_Corrections.Controls.Add(Me.CB_rep_corr_spikes)
        Me.Panel_Corrections.Location = New System.Drawing.Point(6, 9)
        Me.Panel_Corrections.Name = "Panel_Corrections"
        Me.Panel_Corrections.Size = New System.Drawing.Size(256, 55)
        Me.Panel_Corrections.TabIndex = 480
        '
        'Label_Corrections
        '
        Me.Label_Corrections.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_Corrections.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_Corrections.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_Corrections.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Corrections.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_Corrections.Location = New System.Drawing.Point(0, 0)
        Me.Label_Corrections.Name = "Label_Corrections"
        Me.Label_Corrections.Size = New System.Drawing.Size(256, 19)
        Me.Label_Corrections.TabIndex = 42
        Me.Label_Corrections.Text = "Corrections"
        Me.Label_Corrections.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CB_rep_corr_spikes
        '
        Me.CB_rep_corr_spikes.AutoSize = True
        Me.CB_rep_corr_spikes.BackColor = System.Drawing.Color.Transparent
        Me.CB_rep_corr_spikes.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_rep_corr_spikes.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_rep_corr_spikes.Location = New System.Drawing.Point(107, 26)
        Me.CB_rep_corr_spikes.Name = "CB_rep_corr_spikes"
        Me.CB_rep_corr_spikes.Size = New System.Drawing.Size(61, 19)
        Me.CB_rep_corr_spikes.TabIndex = 479
        Me.CB_rep_corr_spikes.Text = "Spikes"
        Me.CB_rep_corr_spikes.UseVisualStyleBackColor = False
        '
        'Panel_Distribution
        '
        Me.Panel_Distribution.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Distribution.Controls.Add(Me.Label_Distribution)
        Me.Panel_Distribution.Controls.Add(Me.CB_rep_distrib_grain_size)
        Me.Panel_Distribution.Controls.Add(Me.CB_rep_distrib_grain_to_grain)
        Me.Panel_Distribution.Controls.Add(Me.CB_rep_distrib_pix_to_pix)
        Me.Panel_Distribution.Location = New System.Drawing.Point(270, 129)
        Me.Panel_Distribution.Name = "Panel_Distribution"
        Me.Panel_Distribution.Size = New System.Drawing.Size(256, 95)
        Me.Panel_Distribution.TabIndex = 480
        '
        'Label_Distribution
        '
        Me.Label_Distribution.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_Distribution.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_Distribution.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_Distribution.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Distribution.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_Distribution.Location = New System.Drawing.Point(0, 0)
        Me.Label_Distribution.Name = "Label_Distribution"
        Me.Label_Distribution.Size = New System.Drawing.Size(256, 19)
        Me.Label_Distribution.TabIndex = 42
        Me.Label_Distribution.Text = "Distributions"
        Me.Label_Distribution.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_Orientations
        '
        Me.Panel_Orientations.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Orientations.Controls.Add(Me.Label_Orientations)
        Me.Panel_Orientations.Controls.Add(Me.CB_rep_orient_tex_comp)
        Me.Panel_Orientations.Controls.Add(Me.CB_rep_orient_ipfy)
        Me.Panel_Orientations.Controls.Add(Me.CB_rep_orient_ipfz)
        Me.Panel_Orientations.Controls.Add(Me.CB_rep_orient_ipfx)
        Me.Panel_Orientations.Location = New System.Drawing.Point(270, 9)
        Me.Panel_Orientations.Name = "Panel_Orientations"
        Me.Panel_Orientations.Size = New System.Drawing.Size(256, 115)
        Me.Panel_Orientations.TabIndex = 481
        '
        'Label_Orientations
        '
        Me.Label_Orientations.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_Orientations.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_Orientations.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_Orientations.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Orientations.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_Orientations.Location = New System.Drawing.Point(0, 0)
        Me.Label_Orientations.Name = "Label_Orientations"
        Me.Label_Orientations.Size = New System.Drawing.Size(256, 19)
        Me.Label_Orientations.TabIndex = 42
        Me.Label_Orientations.Text = "Orientations"
        Me.Label_Orientations.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_Boundaries
        '
        Me.Panel_Boundaries.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Boundaries.Controls.Add(Me.Label_Boundaries)
        Me.Panel_Boundaries.Controls.Add(Me.CB_rep_bound_CSL)
        Me.Panel_Boundaries.Controls.Add(Me.CB_rep_bound_all)
        Me.Panel_Boundaries.Controls.Add(Me.CB_rep_bound_cust)
        Me.Panel_Boundaries.Controls.Add(Me.CB_rep_bound_part)
        Me.Panel_Boundaries.Location = New System.Drawing.Point(6, 130)
        Me.Panel_Boundaries.Name = "Panel_Boundaries"
        Me.Panel_Boundaries.Size = New System.Drawing.Size(256, 115)
        Me.Panel_Boundaries.TabIndex = 482
        '
        'Label_Boundaries
        '
        Me.Label_Boundaries.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_Boundaries.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_Boundaries.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_Boundaries.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Boundaries.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_Boundaries.Location = New System.Drawing.Point(0, 0)
        Me.Label_Boundaries.Name = "Label_Boundaries"
        Me.Label_Boundaries.Size = New System.Drawing.Size(256, 19)
        Me.Label_Boundaries.TabIndex = 42
        Me.Label_Boundaries.Text = "Boundaries"
        Me.Label_Boundaries.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_Detections
        '
        Me.Panel_Detections.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Detections.Controls.Add(Me.Label_Detections)
        Me.Panel_Detections.Controls.Add(Me.CB_rep_grain_detect)
        Me.Panel_Detections.Controls.Add(Me.CB_rep_twin_detect)
        Me.Panel_Detections.Location = New System.Drawing.Point(6, 68)
        Me.Panel_Detections.Name = "Panel_Detections"
        Me.Panel_Detections.Size = New System.Drawing.Size(256, 55)
        Me.Panel_Detections.TabIndex = 483
        '
        'Label_Detections
        '
        Me.Label_Detections.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_Detections.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_Detections.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_Detections.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Detections.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_Detections.Location = New System.Drawing.Point(0, 0)
        Me.Label_Detections.Name = "Label_Detections"
        Me.Label_Detections.Size = New System.Drawing.Size(256, 19)
        Me.Label_Detections.TabIndex = 42
        Me.Label_Detections.Text = "Grains / Twins Detection"
        Me.Label_Detections.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_grainINT
        '
        Me.Panel_grainINT.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_grainINT.Controls.Add(Me.Label_grainINT)
        Me.Panel_grainINT.Controls.Add(Me.CB_rep_Grain_int)
        Me.Panel_grainINT.Location = New System.Drawing.Point(534, 9)
        Me.Panel_grainINT.Name = "Panel_grainINT"
        Me.Panel_grainINT.Size = New System.Drawing.Size(256, 55)
        Me.Panel_grainINT.TabIndex = 484
        '
        'Label_grainINT
        '
        Me.Label_grainINT.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_grainINT.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_grainINT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_grainINT.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_grainINT.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_grainINT.Location = New System.Drawing.Point(0, 0)
        Me.Label_grainINT.Name = "Label_grainINT"
        Me.Label_grainINT.Size = New System.Drawing.Size(256, 19)
        Me.Label_grainINT.TabIndex = 42
        Me.Label_grainINT.Text = "Grains Interior"
        Me.Label_grainINT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_Texture
        '
        Me.Panel_Texture.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Texture.Controls.Add(Me.Label_Texture)
        Me.Panel_Texture.Controls.Add(Me.CB_rep_texture_PF)
        Me.Panel_Texture.Controls.Add(Me.CB_rep_texture_IPF)
        Me.Panel_Texture.Controls.Add(Me.CB_rep_texture_Euler)
        Me.Panel_Texture.Location = New System.Drawing.Point(270, 230)
        Me.Panel_Texture.Name = "Panel_Texture"
        Me.Panel_Texture.Size = New System.Drawing.Size(256, 95)
        Me.Panel_Texture.TabIndex = 485
        '
        'Label_Texture
        '
        Me.Label_Texture.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_Texture.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_Texture.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_Texture.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Texture.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_Texture.Location = New System.Drawing.Point(0, 0)
        Me.Label_Texture.Name = "Label_Texture"
        Me.Label_Texture.Size = New System.Drawing.Size(256, 19)
        Me.Label_Texture.TabIndex = 42
        Me.Label_Texture.Text = "Texture"
        Me.Label_Texture.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_GND
        '
        Me.Panel_GND.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_GND.Controls.Add(Me.Label_GND)
        Me.Panel_GND.Controls.Add(Me.CB_rep_gnd_norm)
        Me.Panel_GND.Location = New System.Drawing.Point(6, 251)
        Me.Panel_GND.Name = "Panel_GND"
        Me.Panel_GND.Size = New System.Drawing.Size(256, 55)
        Me.Panel_GND.TabIndex = 486
        '
        'Label_GND
        '
        Me.Label_GND.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_GND.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_GND.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_GND.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_GND.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_GND.Location = New System.Drawing.Point(0, 0)
        Me.Label_GND.Name = "Label_GND"
        Me.Label_GND.Size = New System.Drawing.Size(256, 19)
        Me.Label_GND.TabIndex = 42
        Me.Label_GND.Text = "G. N. D."
        Me.Label_GND.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_Properties
        '
        Me.Panel_Properties.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Properties.Controls.Add(Me.Label_Properties)
        Me.Panel_Properties.Controls.Add(Me.CB_rep_prop_elas)
        Me.Panel_Properties.Controls.Add(Me.CB_rep_prop_th_exp)
        Me.Panel_Properties.Controls.Add(Me.CB_rep_prop_ther_cond)
        Me.Panel_Properties.Controls.Add(Me.CB_rep_prop_elec_res)
        Me.Panel_Properties.Controls.Add(Me.CB_rep_prop_mech_loss)
        Me.Panel_Properties.Location = New System.Drawing.Point(534, 70)
        Me.Panel_Properties.Name = "Panel_Properties"
        Me.Panel_Properties.Size = New System.Drawing.Size(256, 145)
        Me.Panel_Properties.TabIndex = 487
        '
        'Label_Properties
        '
        Me.Label_Properties.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_Properties.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_Properties.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_Properties.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Properties.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_Properties.Location = New System.Drawing.Point(0, 0)
        Me.Label_Properties.Name = "Label_Properties"
        Me.Label_Properties.Size = New System.Drawing.Size(256, 19)
        Me.Label_Properties.TabIndex = 42
        Me.Label_Properties.Text = "Properties"
        Me.Label_Properties.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CB_rep_prop_th_exp
        '
        Me.CB_rep_prop_th_exp.AutoSize = True
        Me.CB_rep_prop_th_exp.BackColor = System.Drawing.Color.Transparent
        Me.CB_rep_prop_th_exp.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_rep_prop_th_exp.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_rep_prop_th_exp.Location = New System.Drawing.Point(21, 49)
        Me.CB_rep_prop_th_exp.Name = "CB_rep_prop_th_exp"
        Me.CB_rep_prop_th_exp.Size = New System.Drawing.Size(197, 19)
        Me.CB_rep_prop_th_exp.TabIndex = 479
        Me.CB_rep_prop_th_exp.Text = "Thermal Expansion Coefficient "
        Me.CB_rep_prop_th_exp.UseVisualStyleBackColor = False
        '
        'CB_rep_prop_ther_cond
        '
        Me.CB_rep_prop_ther_cond.AutoSize = True
        Me.CB_rep_prop_ther_cond.BackColor = System.Drawing.Color.Transparent
        Me.CB_rep_prop_ther_cond.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_rep_prop_ther_cond.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_rep_prop_ther_cond.Location = New System.Drawing.Point(21, 73)
        Me.CB_rep_prop_ther_cond.Name = "CB_rep_prop_ther_cond"
        Me.CB_rep_prop_ther_cond.Size = New System.Drawing.Size(144, 19)
        Me.CB_rep_prop_ther_cond.TabIndex = 479
        Me.CB_rep_prop_ther_cond.Text = "Thermal Conductivity"
        Me.CB_rep_prop_ther_cond.UseVisualStyleBackColor = False
        '
        'CB_rep_prop_elec_res
        '
        Me.CB_rep_prop_elec_res.AutoSize = True
        Me.CB_rep_prop_elec_res.BackColor = System.Drawing.Color.Transparent
        Me.CB_rep_prop_elec_res.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_rep_prop_elec_res.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_rep_prop_elec_res.Location = New System.Drawing.Point(21, 97)
        Me.CB_rep_prop_elec_res.Name = "CB_rep_prop_elec_res"
        Me.CB_rep_prop_elec_res.Size = New System.Drawing.Size(136, 19)
        Me.CB_rep_prop_elec_res.TabIndex = 479
        Me.CB_rep_prop_elec_res.Text = "Electrical Resistivity"
        Me.CB_rep_prop_elec_res.UseVisualStyleBackColor = False
        '
        'CB_rep_prop_mech_loss
        '
        Me.CB_rep_prop_mech_loss.AutoSize = True
        Me.CB_rep_prop_mech_loss.BackColor = System.Drawing.Color.Transparent
        Me.CB_rep_prop_mech_loss.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_rep_prop_mech_loss.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_rep_prop_mech_loss.Location = New System.Drawing.Point(21, 121)
        Me.CB_rep_prop_mech_loss.Name = "CB_rep_prop_mech_loss"
        Me.CB_rep_prop_mech_loss.Size = New System.Drawing.Size(182, 19)
        Me.CB_rep_prop_mech_loss.TabIndex = 479
        Me.CB_rep_prop_mech_loss.Text = "Mechanical Loss Coefficients"
        Me.CB_rep_prop_mech_loss.UseVisualStyleBackColor = False
        '
        'TB_listfile
        '
        Me.TB_listfile.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_listfile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_listfile.ForeColor = System.Drawing.Color.GhostWhite
        Me.TB_listfile.Location = New System.Drawing.Point(11, 417)
        Me.TB_listfile.Multiline = True
        Me.TB_listfile.Name = "TB_listfile"
        Me.TB_listfile.Size = New System.Drawing.Size(779, 139)
        Me.TB_listfile.TabIndex = 488
        '
        'lbl_data1
        '
        Me.lbl_data1.BackColor = System.Drawing.Color.Transparent
        Me.lbl_data1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_data1.ForeColor = System.Drawing.Color.Khaki
        Me.lbl_data1.Location = New System.Drawing.Point(20, 332)
        Me.lbl_data1.Name = "lbl_data1"
        Me.lbl_data1.Size = New System.Drawing.Size(780, 39)
        Me.lbl_data1.TabIndex = 506
        Me.lbl_data1.Text = resources.GetString("lbl_data1.Text")
        '
        'btn_data1
        '
        Me.btn_data1.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_data1.FlatAppearance.BorderSize = 0
        Me.btn_data1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_data1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_data1.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_data1.Location = New System.Drawing.Point(11, 387)
        Me.btn_data1.Name = "btn_data1"
        Me.btn_data1.Size = New System.Drawing.Size(159, 24)
        Me.btn_data1.TabIndex = 505
        Me.btn_data1.Text = "Load file for batching"
        Me.btn_data1.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'btn_do_report_batching
        '
        Me.btn_do_report_batching.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_do_report_batching.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_do_report_batching.FlatAppearance.BorderSize = 0
        Me.btn_do_report_batching.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_do_report_batching.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_do_report_batching.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_do_report_batching.Location = New System.Drawing.Point(803, 417)
        Me.btn_do_report_batching.Name = "btn_do_report_batching"
        Me.btn_do_report_batching.Size = New System.Drawing.Size(65, 139)
        Me.btn_do_report_batching.TabIndex = 507
        Me.btn_do_report_batching.Text = "Make Batch of Reports"
        Me.btn_do_report_batching.UseVisualStyleBackColor = False
        '
        'label_progress
        '
        Me.label_progress.BackColor = System.Drawing.Color.Transparent
        Me.label_progress.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label_progress.ForeColor = System.Drawing.Color.GreenYellow
        Me.label_progress.Location = New System.Drawing.Point(176, 389)
        Me.label_progress.Name = "label_progress"
        Me.label_progress.Size = New System.Drawing.Size(242, 24)
        Me.label_progress.TabIndex = 506
        Me.label_progress.Text = "12 data files loaded"
        Me.label_progress.Visible = False
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel6.Controls.Add(Me.Label1)
        Me.Panel6.Controls.Add(Me.CB_phase)
        Me.Panel6.Controls.Add(Me.CB_Euler)
        Me.Panel6.Controls.Add(Me.CB_Band_slope)
        Me.Panel6.Controls.Add(Me.CB_MAD)
        Me.Panel6.Controls.Add(Me.CB_band_Contrast)
        Me.Panel6.Location = New System.Drawing.Point(534, 222)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(256, 103)
        Me.Panel6.TabIndex = 509
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label1.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(256, 19)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "Others"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CB_phase
        '
        Me.CB_phase.AutoSize = True
        Me.CB_phase.BackColor = System.Drawing.Color.Transparent
        Me.CB_phase.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_phase.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_phase.Location = New System.Drawing.Point(140, 29)
        Me.CB_phase.Name = "CB_phase"
        Me.CB_phase.Size = New System.Drawing.Size(63, 19)
        Me.CB_phase.TabIndex = 479
        Me.CB_phase.Text = "Phases"
        Me.CB_phase.UseVisualStyleBackColor = False
        '
        'CB_Euler
        '
        Me.CB_Euler.AutoSize = True
        Me.CB_Euler.BackColor = System.Drawing.Color.Transparent
        Me.CB_Euler.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Euler.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Euler.Location = New System.Drawing.Point(21, 73)
        Me.CB_Euler.Name = "CB_Euler"
        Me.CB_Euler.Size = New System.Drawing.Size(72, 19)
        Me.CB_Euler.TabIndex = 479
        Me.CB_Euler.Text = "All Euler"
        Me.CB_Euler.UseVisualStyleBackColor = False
        '
        'CB_Band_slope
        '
        Me.CB_Band_slope.AutoSize = True
        Me.CB_Band_slope.BackColor = System.Drawing.Color.Transparent
        Me.CB_Band_slope.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Band_slope.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Band_slope.Location = New System.Drawing.Point(21, 50)
        Me.CB_Band_slope.Name = "CB_Band_slope"
        Me.CB_Band_slope.Size = New System.Drawing.Size(88, 19)
        Me.CB_Band_slope.TabIndex = 479
        Me.CB_Band_slope.Text = "Band Slope"
        Me.CB_Band_slope.UseVisualStyleBackColor = False
        '
        'CB_MAD
        '
        Me.CB_MAD.AutoSize = True
        Me.CB_MAD.BackColor = System.Drawing.Color.Transparent
        Me.CB_MAD.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_MAD.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_MAD.Location = New System.Drawing.Point(140, 50)
        Me.CB_MAD.Name = "CB_MAD"
        Me.CB_MAD.Size = New System.Drawing.Size(62, 19)
        Me.CB_MAD.TabIndex = 479
        Me.CB_MAD.Text = "M.A.D."
        Me.CB_MAD.UseVisualStyleBackColor = False
        '
        'CB_band_Contrast
        '
        Me.CB_band_Contrast.AutoSize = True
        Me.CB_band_Contrast.BackColor = System.Drawing.Color.Transparent
        Me.CB_band_Contrast.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_band_Contrast.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_band_Contrast.Location = New System.Drawing.Point(21, 29)
        Me.CB_band_Contrast.Name = "CB_band_Contrast"
        Me.CB_band_Contrast.Size = New System.Drawing.Size(104, 19)
        Me.CB_band_Contrast.TabIndex = 479
        Me.CB_band_Contrast.Text = "Band Contrast"
        Me.CB_band_Contrast.UseVisualStyleBackColor = False
        '
        'CB_File_report
        '
        Me.CB_File_report.AutoSize = True
        Me.CB_File_report.BackColor = System.Drawing.Color.Transparent
        Me.CB_File_report.Checked = True
        Me.CB_File_report.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_File_report.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_File_report.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_File_report.Location = New System.Drawing.Point(452, 387)
        Me.CB_File_report.Name = "CB_File_report"
        Me.CB_File_report.Size = New System.Drawing.Size(240, 19)
        Me.CB_File_report.TabIndex = 510
        Me.CB_File_report.Text = "Save All images / data in my data folder"
        Me.CB_File_report.UseVisualStyleBackColor = False
        '
        'CB_word_doc
        '
        Me.CB_word_doc.AutoSize = True
        Me.CB_word_doc.BackColor = System.Drawing.Color.Transparent
        Me.CB_word_doc.Checked = True
        Me.CB_word_doc.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_word_doc.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_word_doc.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_word_doc.Location = New System.Drawing.Point(702, 387)
        Me.CB_word_doc.Name = "CB_word_doc"
        Me.CB_word_doc.Size = New System.Drawing.Size(166, 19)
        Me.CB_word_doc.TabIndex = 511
        Me.CB_word_doc.Text = "Create a Word document"
        Me.CB_word_doc.UseVisualStyleBackColor = False
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(784, 348)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 512
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'report_EBSD
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(881, 564)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.CB_word_doc)
        Me.Controls.Add(Me.CB_File_report)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.btn_do_report)
        Me.Controls.Add(Me.Panel_Corrections)
        Me.Controls.Add(Me.Panel_Distribution)
        Me.Controls.Add(Me.Panel_Orientations)
        Me.Controls.Add(Me.Panel_Boundaries)
        Me.Controls.Add(Me.Panel_Detections)
        Me.Controls.Add(Me.Panel_grainINT)
        Me.Controls.Add(Me.Panel_Texture)
        Me.Controls.Add(Me.Panel_GND)
        Me.Controls.Add(Me.Panel_Properties)
        Me.Controls.Add(Me.TB_listfile)
        Me.Controls.Add(Me.lbl_data1)
        Me.Controls.Add(Me.btn_data1)
        Me.Controls.Add(Me.btn_do_report_batching)
        Me.Controls.Add(Me.label_progress)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "report_EBSD"
        Me.Text = "- Report EBSD"
        Me.Panel_Corrections.ResumeLayout(False)
        Me.Panel_Corrections.PerformLayout()
        Me.Panel_Distribution.ResumeLayout(False)
        Me.Panel_Distribution.PerformLayout()
        Me.Panel_Orientations.ResumeLayout(False)
        Me.Panel_Orientations.PerformLayout()
        Me.Panel_Boundaries.ResumeLayout(False)
        Me.Panel_Boundaries.PerformLayout()
        Me.Panel_Detections.ResumeLayout(False)
        Me.Panel_Detections.PerformLayout()
        Me.Panel_grainINT.ResumeLayout(False)
        Me.Panel_grainINT.PerformLayout()
        Me.Panel_Texture.ResumeLayout(False)
        Me.Panel_Texture.PerformLayout()
        Me.Panel_GND.ResumeLayout(False)
        Me.Panel_GND.PerformLayout()
        Me.Panel_Properties.ResumeLayout(False)
        Me.Panel_Properties.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btn_do_report As System.Windows.Forms.Button
    Friend WithEvents CB_rep_corr_unindex As System.Windows.Forms.CheckBox
    Friend WithEvents CB_rep_orient_ipfx As System.Windows.Forms.CheckBox
    Friend WithEvents CB_rep_orient_ipfy As System.Windows.Forms.CheckBox
    Friend WithEvents CB_rep_orient_ipfz As System.Windows.Forms.CheckBox
    Friend WithEvents CB_rep_orient_tex_comp As System.Windows.Forms.CheckBox
    Friend WithEvents CB_rep_bound_all As System.Windows.Forms.CheckBox
    Friend WithEvents CB_rep_bound_part As System.Windows.Forms.CheckBox
    Friend WithEvents CB_rep_bound_cust As System.Windows.Forms.CheckBox
    Friend WithEvents CB_rep_bound_CSL As System.Windows.Forms.CheckBox
    Friend WithEvents CB_rep_grain_detect As System.Windows.Forms.CheckBox
    Friend WithEvents CB_rep_twin_detect As System.Windows.Forms.CheckBox
    Friend WithEvents CB_rep_Grain_int As System.Windows.Forms.CheckBox
    Friend WithEvents CB_rep_gnd_norm As System.Windows.Forms.CheckBox
    Friend WithEvents CB_rep_prop_elas As System.Windows.Forms.CheckBox
    Friend WithEvents CB_rep_distrib_grain_size As System.Windows.Forms.CheckBox
    Friend WithEvents CB_rep_distrib_grain_to_grain As System.Windows.Forms.CheckBox
    Friend WithEvents CB_rep_distrib_pix_to_pix As System.Windows.Forms.CheckBox
    Friend WithEvents CB_rep_texture_PF As System.Windows.Forms.CheckBox
    Friend WithEvents CB_rep_texture_IPF As System.Windows.Forms.CheckBox
    Friend WithEvents CB_rep_texture_Euler As System.Windows.Forms.CheckBox
    Friend WithEvents Panel_Corrections As System.Windows.Forms.Panel
    Friend WithEvents Label_Corrections As System.Windows.Forms.Label
    Friend WithEvents Panel_Distribution As System.Windows.Forms.Panel
    Friend WithEvents Label_Distribution As System.Windows.Forms.Label
    Friend WithEvents Panel_Orientations As System.Windows.Forms.Panel
    Friend WithEvents Label_Orientations As System.Windows.Forms.Label
    Friend WithEvents Panel_Boundaries As System.Windows.Forms.Panel
    Friend WithEvents Label_Boundaries As System.Windows.Forms.Label
    Friend WithEvents Panel_Detections As System.Windows.Forms.Panel
    Friend WithEvents Label_Detections As System.Windows.Forms.Label
    Friend WithEvents Panel_grainINT As System.Windows.Forms.Panel
    Friend WithEvents Label_grainINT As System.Windows.Forms.Label
    Friend WithEvents Panel_Texture As System.Windows.Forms.Panel
    Friend WithEvents Label_Texture As System.Windows.Forms.Label
    Friend WithEvents Panel_GND As System.Windows.Forms.Panel
    Friend WithEvents Label_GND As System.Windows.Forms.Label
    Friend WithEvents Panel_Properties As System.Windows.Forms.Panel
    Friend WithEvents Label_Properties As System.Windows.Forms.Label
    Friend WithEvents CB_rep_prop_ther_cond As System.Windows.Forms.CheckBox
    Friend WithEvents CB_rep_prop_elec_res As System.Windows.Forms.CheckBox
    Friend WithEvents CB_rep_prop_th_exp As System.Windows.Forms.CheckBox
    Friend WithEvents CB_rep_prop_mech_loss As System.Windows.Forms.CheckBox
    Friend WithEvents CB_rep_corr_spikes As System.Windows.Forms.CheckBox
    Friend WithEvents TB_listfile As System.Windows.Forms.TextBox
    Friend WithEvents lbl_data1 As System.Windows.Forms.Label
    Friend WithEvents btn_data1 As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btn_do_report_batching As System.Windows.Forms.Button
    Friend WithEvents label_progress As System.Windows.Forms.Label
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CB_Euler As System.Windows.Forms.CheckBox
    Friend WithEvents CB_Band_slope As System.Windows.Forms.CheckBox
    Friend WithEvents CB_MAD As System.Windows.Forms.CheckBox
    Friend WithEvents CB_band_Contrast As System.Windows.Forms.CheckBox
    Friend WithEvents CB_phase As System.Windows.Forms.CheckBox
    Friend WithEvents CB_File_report As System.Windows.Forms.CheckBox
    Friend WithEvents CB_word_doc As System.Windows.Forms.CheckBox
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
