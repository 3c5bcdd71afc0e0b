Imports System.IO.MemoryMappedFiles
Imports TORVATRO.ThreadTask
Imports TORVATRO.XRD_NanoIndentation
Imports TORVATRO.CustomColorBar
Imports TORVATRO.XRD_Texture
Imports TORVATRO.Misorientation
Imports TORVATRO.XRD_Ilustration_Macros
Imports TORVATRO.Generic_Tools
Imports TORVATRO.XRD_LocalOrientation_Map
Imports TORVATRO.XRD_Pole_Figure
Imports TORVATRO.XRD_Ilustration_Macros.Macros_variables
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.DataVisualization.Charting

Imports System.ComponentModel
Imports System.Security.Cryptography.X509Certificates
Imports System.Management
Imports System.Security.Permissions
Imports TORVATRO.XRD_3D_EBSDmap
Imports TORVATRO.Tools
Imports System.Net.Mail
Imports System.Media
Imports TORVATRO.Images_Stat
Imports TORVATRO.XRD_EulerAngles_Map
Imports lumenera.LucamCameraApi
Imports System.Windows.Media
Imports System.Windows.Markup
Imports System.Windows.Media.Media3D
Imports TORVATRO.XRD_Sequences
Imports TORVATRO.DeformationTensor_mod
Imports TORVATRO.Ellastic_tensor_mod
Imports System.IO.Compression

Imports System.Windows.Media.Converters

Partial Public Class EBSD_Interface
    Inherits System.Windows.Forms.Form

#Region "INITIALISATION"

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(EBSD_Interface))
        CType(Me.nud_ellipse_borderthickness, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_ellipse_transparency, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel77.SuspendLayout()
        CType(Me.NUD_Asp_ratio_max_absolu, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_custom_scale_aspect_ratio.SuspendLayout()
        CType(Me.NUD_aspect_angle_min, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_aspect_ratio_min, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_aspect_angle_max, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_aspect_ratio_max, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_EBSD_GR_map.SuspendLayout()
        Me.Panel_custom_scale_GRmap.SuspendLayout()
        Me.Panel_EBSD_grains_plot_options.SuspendLayout()
        CType(Me.NUD_phase_color_grainsize, ComponentModel.ISupportInitialize).BeginInit()
        Me.Grains_Int.SuspendLayout()
        Me.FlowLayoutPanel7.SuspendLayout()
        Me.Panel_EBSD_Internal.SuspendLayout()
        Me.Panel47.SuspendLayout()
        Me.Panel_proj_deso_axes.SuspendLayout()
        Me.Panel50.SuspendLayout()
        Me.Panel65.SuspendLayout()
        CType(Me.NUD_arrows_axes_thick, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_arrows_axes_size, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_arrows_axes_lenght, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_y_deso_axes_IPF, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_ph_deso_axes_IPF, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_x_deso_axes_IPF, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_z_deso_axes_IPF, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel46.SuspendLayout()
        CType(Me.NUD_MinAngle_Int, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MaxAngle_Int, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_KAM.SuspendLayout()
        CType(Me.NUD_KAM_min_deso, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_KAM_max_deso, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_KAM_size, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_GRinT_Plot_options.SuspendLayout()
        CType(Me.NUD_CBSmoothLevel_Gint, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_show_phase_grain, ComponentModel.ISupportInitialize).BeginInit()
        Me.GND.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.Panel_EBSD_GND_Calparam.SuspendLayout()
        CType(Me.NUD_Burgers_vector, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_refstep, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MaxAngleGND, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MinAngleGND, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_belowval, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_below, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_GND_colorbar_factor, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_EBSD_GND_plot_opt.SuspendLayout()
        CType(Me.NUD_SmoothLevelGND, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_phase_color, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_EBSD_GND_WBV.SuspendLayout()
        CType(Me.NUD_WBV_circuit, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_WBV_nz, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_WBV_nx, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_WBV_ny, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel11.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel_WBV_arrow_size.SuspendLayout()
        Me.Panel36.SuspendLayout()
        Me.Panel37.SuspendLayout()
        CType(Me.NUD_WBV_arrows_size, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_WBV_thickness, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_WBV_arrows_length, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_EBSD_GND_3D.SuspendLayout()
        Me.Cells_Traces.SuspendLayout()
        Me.FlowLayoutPanel5.SuspendLayout()
        Me.Panel_EBSD_unitcell.SuspendLayout()
        Me.Panel_drawface.SuspendLayout()
        Me.Panel67.SuspendLayout()
        Me.Panel27.SuspendLayout()
        CType(Me.NUD_unitcell_tranparent, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_unitcell_line_thickness, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_size_unit_cell, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_EBSD_trace.SuspendLayout()
        Me.Panel15.SuspendLayout()
        CType(Me.NUD_traces_phases, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_traces_transparent, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_traces_thickness, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_custom_trace.SuspendLayout()
        CType(Me.NUD_ggamma_1, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_bbeta_1, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_cc_1, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_aalpha_1, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_aa_1, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_bb_1, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Tr_k, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Tr_size, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Tr_h, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Tr_l, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_EBSD_cellule_size.SuspendLayout()
        CType(Me.NUD_Cell_tol_angle, ComponentModel.ISupportInitialize).BeginInit()
        Me.Miscellaneous.SuspendLayout()
        Me.Panel39.SuspendLayout()
        Me.Panel17.SuspendLayout()
        Me.Panel60.SuspendLayout()
        Me.Panel58.SuspendLayout()
        CType(Me.NUD_DRX_disor_threshold, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_DRX_disor_maximum, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel68.SuspendLayout()
        Me.Panel_EBSD_GND_Disclin.SuspendLayout()
        Me.Panel_DCL_SCALE.SuspendLayout()
        CType(Me.NUD_SmoothLevelDCL, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_phase_colorDCL, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_refstepDCL, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MaxAngleDCL, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MinAngleDCL, ComponentModel.ISupportInitialize).BeginInit()
        Me.Simulations.SuspendLayout()
        Me.Panel38.SuspendLayout()
        Me.Panel_EVPFFT.SuspendLayout()
        CType(Me.PB_data_selected, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_taillepoints, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_nbpoint, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Y_PD2, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_X_PD2, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel79.SuspendLayout()
        Me.Operators.SuspendLayout()
        Me.FlowLayoutPanel4.SuspendLayout()
        Me.Panel55.SuspendLayout()
        CType(Me.NUD_operators_smooth_level, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel56.SuspendLayout()
        Me.panel_gradient_custom_scale.SuspendLayout()
        Me.Panel_Gradient.SuspendLayout()
        CType(Me.NUD_Gradient_thick, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Gradient_lenght, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel26.SuspendLayout()
        Me.Panel85.SuspendLayout()
        Me.Panel54.SuspendLayout()
        Me.Panel59.SuspendLayout()
        Me.Patterns.SuspendLayout()
        Me.Panel64.SuspendLayout()
        Me.Panel40.SuspendLayout()
        Me.Panel14.SuspendLayout()
        CType(Me.NUD_pat_Smoothlevel, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel41.SuspendLayout()
        Me.Statistics.SuspendLayout()
        Me.Panel61.SuspendLayout()
        Me.Panel42.SuspendLayout()
        Me.Panel57.SuspendLayout()
        Me.Panel63.SuspendLayout()
        CType(Me.NUD_nb_clusters, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel62.SuspendLayout()
        Me.Results.SuspendLayout()
        Me.Panel44.SuspendLayout()
        CType(Me.RES_NUDPhase, ComponentModel.ISupportInitialize).BeginInit()
        Me.Textures.SuspendLayout()
        Me.FlowLayoutPanel6.SuspendLayout()
        Me.Panel_Texture_Options.SuspendLayout()
        CType(Me.PictureBox2, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Isotropic_part_texture, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_phase_tex_ebsd, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_gauss_texture, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_box_texture, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_rang_pair_texture, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_rang_impair_texture, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Textures.SuspendLayout()
        Me.Panel_Texture_Results.SuspendLayout()
        Me.Panel_Texture_Cmaps.SuspendLayout()
        Me.Partitioning.SuspendLayout()
        Me.FlowLayoutPanel8.SuspendLayout()
        Me.Panel_EBSD_parti_byrange.SuspendLayout()
        Me.Panel_parti_andor_2.SuspendLayout()
        Me.Panel_parti_andor_1.SuspendLayout()
        Me.Panel_partition_3.SuspendLayout()
        Me.Panel_parti_3.SuspendLayout()
        CType(Me.NUD_Parti_min_3, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Parti_max_3, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_partition_2.SuspendLayout()
        Me.Panel_parti_2.SuspendLayout()
        CType(Me.NUD_Parti_min_2, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Parti_max_2, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Parti_Quantities, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_partition_1.SuspendLayout()
        CType(Me.NUD_Parti_min_1, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Parti_max_1, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_parti_1.SuspendLayout()
        Me.Panel_EBSD_parti_trim.SuspendLayout()
        CType(Me.NUD_trim_Y2_CC, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_trim_Y1_CC, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_trim_X2_CC, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_trim_X1_CC, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_EBSD_parti_adding.SuspendLayout()
        Me.Panel_EBSD_parti_removing.SuspendLayout()
        Me.Panel_EBSD_parti_binning.SuspendLayout()
        CType(Me.NUD_Ybinning, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Xbinning, ComponentModel.ISupportInitialize).BeginInit()
        Me.Tools.SuspendLayout()
        Me.Panel21.SuspendLayout()
        CType(Me.NUD_EBSD_Binning_map, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel28.SuspendLayout()
        CType(Me.PictureBox16, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_33, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_23, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_13, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_32, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_11, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_31, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_12, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_22, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_21, ComponentModel.ISupportInitialize).BeginInit()
        Me.Options.SuspendLayout()
        Me.Panel70.SuspendLayout()
        CType(Me.PB_map_preview, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel23.SuspendLayout()
        CType(Me.NUD_min_reso_map, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel20.SuspendLayout()
        CType(Me.NUD_legende_scale_font, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel71.SuspendLayout()
        Me.Panel80.SuspendLayout()
        Me.Panel51.SuspendLayout()
        CType(Me.NUD_legende_titre_font, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_legende_info_font, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel72.SuspendLayout()
        CType(Me.NUD_legende_colorbar_font, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel66.SuspendLayout()
        CType(Me.NUD_Size_Bound_Global, ComponentModel.ISupportInitialize).BeginInit()
        Me.Data_Base.SuspendLayout()
        Me.Panel33.SuspendLayout()
        CType(Me.NUD_mini_size, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_filter, ComponentModel.ISupportInitialize).BeginInit()
        Me.Save_Exports.SuspendLayout()
        Me.Panel22.SuspendLayout()
        CType(Me.NUD_export_nbgrain, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_export_nbor, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_export_orli_phase, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        CType(Me.PictureBox11, ComponentModel.ISupportInitialize).BeginInit()
        Me.Reconstruction.SuspendLayout()
        Me.FlowLayoutPanel10.SuspendLayout()
        Me.Panel91.SuspendLayout()
        Me.Panel86.SuspendLayout()
        CType(Me.NUD_GRec_phase_Child, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_GRec_GrTol, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_GRec_exclude, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel90.SuspendLayout()
        Me.Panel95.SuspendLayout()
        Me.Panel92.SuspendLayout()
        Me.NanoIndentation.SuspendLayout()
        Me.FlowLayoutPanel11.SuspendLayout()
        Me.Panel_NANO_MyData.SuspendLayout()
        CType(Me.NUD_Nano_StepX, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Nano_StepY, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Nano_NbPtY, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Nano_NbPtX, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_NANO_IndentationZone.SuspendLayout()
        CType(Me.NUD_nano_line_thick_grid, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_interp_H, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_interp_V, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pt1_Y, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pt3_X, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pt3_Y, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pt4_Y, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pt2_X, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pt1_X, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pt4_X, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_pt2_Y, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_NANO_Grains.SuspendLayout()
        Me.Panel_NANO_Export.SuspendLayout()
        Me.Panel_NANO_DisplayLayer.SuspendLayout()
        CType(Me.NUD_nano_Trans, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_nano_point_size, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_NANO_Graph.SuspendLayout()
        CType(Me.Chart_Nano_Quantity, ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel_menu.SuspendLayout()
        Me.Panel81.SuspendLayout()
        Me.Panel_TabControl_EBSD.SuspendLayout()
        Me.Panel87.SuspendLayout()
        CType(Me.NUD_TVD_maxiter, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TVD_Tau, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TVD_Lambda, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_map_title.SuspendLayout()
        CType(Me.PictureBox_torvatro, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_legende, ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Controls.Add(Me.Panel7)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(1444, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 916)
        Me.Panel4.TabIndex = 410
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel7.Location = New System.Drawing.Point(0, 915)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1, 1)
        Me.Panel7.TabIndex = 391
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 916)
        Me.Panel5.TabIndex = 434
        '
        'lbl_title
        '
        Me.lbl_title.AutoSize = True
        Me.lbl_title.BackColor = System.Drawing.Color.Transparent
        Me.lbl_title.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_title.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_title.Location = New System.Drawing.Point(28, 3)
        Me.lbl_title.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl_title.Name = "lbl_title"
        Me.lbl_title.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_title.Size = New System.Drawing.Size(105, 26)
        Me.lbl_title.TabIndex = 437
        Me.lbl_title.Text = "Label Title"
        Me.lbl_title.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TrackBar_superimposed
        '
        Me.TrackBar_superimposed.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TrackBar_superimposed.AutoSize = False
        Me.TrackBar_superimposed.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TrackBar_superimposed.LargeChange = 1
        Me.TrackBar_superimposed.Location = New System.Drawing.Point(474, 747)
        Me.TrackBar_superimposed.Margin = New System.Windows.Forms.Padding(0)
        Me.TrackBar_superimposed.Maximum = 100
        Me.TrackBar_superimposed.Name = "TrackBar_superimposed"
        Me.TrackBar_superimposed.Size = New System.Drawing.Size(737, 24)
        Me.TrackBar_superimposed.TabIndex = 439
        Me.TrackBar_superimposed.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar_superimposed.Visible = False
        '
        'Panel_Maps
        '
        Me.Panel_Maps.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Maps.BackColor = System.Drawing.Color.Transparent
        Me.Panel_Maps.Controls.Add(Me.Panel43)
        Me.Panel_Maps.Controls.Add(Me.LblOpacity)
        Me.Panel_Maps.Controls.Add(Me.Panel_des_maps)
        Me.Panel_Maps.Controls.Add(Me.ToolStrip1)
        Me.Panel_Maps.Location = New System.Drawing.Point(464, 41)
        Me.Panel_Maps.Name = "Panel_Maps"
        Me.Panel_Maps.Size = New System.Drawing.Size(973, 699)
        Me.Panel_Maps.TabIndex = 440
        '
        'Panel43
        '
        Me.Panel43.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel43.AutoScroll = True
        Me.Panel43.BackColor = System.Drawing.Color.Transparent
        Me.Panel43.Controls.Add(Me.pic_zoom)
        Me.Panel43.Controls.Add(Me.lblGrInfo)
        Me.Panel43.Controls.Add(Me.PictureBox1)
        Me.Panel43.Location = New System.Drawing.Point(35, 4)
        Me.Panel43.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel43.Name = "Panel43"
        Me.Panel43.Size = New System.Drawing.Size(716, 692)
        Me.Panel43.TabIndex = 138
        '
        'pic_zoom
        '
        Me.pic_zoom.BackColor = System.Drawing.Color.Transparent
        Me.pic_zoom.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pic_zoom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic_zoom.Location = New System.Drawing.Point(117, 161)
        Me.pic_zoom.Name = "pic_zoom"
        Me.pic_zoom.Size = New System.Drawing.Size(137, 113)
        Me.pic_zoom.TabIndex = 1
        Me.pic_zoom.TabStop = False
        Me.pic_zoom.Visible = False
        '
        'lblGrInfo
        '
        Me.lblGrInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblGrInfo.AutoSize = True
        Me.lblGrInfo.BackColor = System.Drawing.Color.Transparent
        Me.lblGrInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGrInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lblGrInfo.Location = New System.Drawing.Point(14, 26784)
        Me.lblGrInfo.Name = "lblGrInfo"
        Me.lblGrInfo.Size = New System.Drawing.Size(45, 104)
        Me.lblGrInfo.TabIndex = 383
        Me.lblGrInfo.Text = "Label1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "kkk" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "mmm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "llll" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "llll" & Global.Microsoft.VisualBasic.ChrW(13) & _
            Global.Microsoft.VisualBasic.ChrW(10) & "llll" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "llll" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "mmmm"
        Me.lblGrInfo.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox1.ContextMenuStrip = Me.ContextMenuStrip_EBSD
        Me.PictureBox1.Location = New System.Drawing.Point(272, 64)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(322, 333)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'ContextMenuStrip_EBSD
        '
        Me.ContextMenuStrip_EBSD.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip_EBSD.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AddMapToReportToolStripMenuItem, Me.AddAllMapsToReportToolStripMenuItem, Me.AddAllMapsToPowerpointToolStripMenuItem, Me.SaveAsImageToolStripMenuItem, Me.SaveAllMapsToImage, Me.CopyToClipboardToolStripMenuItem, Me.CopyLegendetoclipboardToolStripMenuItem, Me.ToolStripComboBox_EBSD, Me.ToolStripSeparator5, Me.AddUnitCellToReportToolStripMenuItem, Me.SaveUnitCellToPngToolStripMenuItem, Me.SavePoleFigureLocalOrientationToolStripMenuItem, _
            Me.ToolStripSeparator7, Me.ShowLatticeOrientationToolStripMenuItem, Me.DrawTracesOnThisMapToolStripMenuItem, Me.ToolStripSeparator13, Me.ToolStripMenuItem_export_text_file, Me.ToolStripMenuItem_export_multimap})
        Me.ContextMenuStrip_EBSD.Name = "ContextMenuStrip_EBSD"
        Me.ContextMenuStrip_EBSD.Size = New System.Drawing.Size(256, 357)
        '
        'AddMapToReportToolStripMenuItem
        '
        Me.AddMapToReportToolStripMenuItem.Name = "AddMapToReportToolStripMenuItem"
        Me.AddMapToReportToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
        Me.AddMapToReportToolStripMenuItem.Text = "Add map to Word"
        '
        'AddAllMapsToReportToolStripMenuItem
        '
        Me.AddAllMapsToReportToolStripMenuItem.Name = "AddAllMapsToReportToolStripMenuItem"
        Me.AddAllMapsToReportToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
        Me.AddAllMapsToReportToolStripMenuItem.Text = "Add all maps to Word"
        '
        'AddAllMapsToPowerpointToolStripMenuItem
        '
        Me.AddAllMapsToPowerpointToolStripMenuItem.Name = "AddAllMapsToPowerpointToolStripMenuItem"
        Me.AddAllMapsToPowerpointToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
        Me.AddAllMapsToPowerpointToolStripMenuItem.Text = "Add all maps to Powerpoint"
        '
        'SaveAsImageToolStripMenuItem
        '
        Me.SaveAsImageToolStripMenuItem.Name = "SaveAsImageToolStripMenuItem"
        Me.SaveAsImageToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
        Me.SaveAsImageToolStripMenuItem.Text = "Save map as image"
        '
        'SaveAllMapsToImage
        '
        Me.SaveAllMapsToImage.Name = "SaveAllMapsToImage"
        Me.SaveAllMapsToImage.Size = New System.Drawing.Size(255, 22)
        Me.SaveAllMapsToImage.Text = "Save all maps as images"
        '
        'CopyToClipboardToolStripMenuItem
        '
        Me.CopyToClipboardToolStripMenuItem.Name = "CopyToClipboardToolStripMenuItem"
        Me.CopyToClipboardToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
        Me.CopyToClipboardToolStripMenuItem.Text = "Copy map to clipboard"
        '
        'CopyLegendetoclipboardToolStripMenuItem
        '
        Me.CopyLegendetoclipboardToolStripMenuItem.Name = "CopyLegendetoclipboardToolStripMenuItem"
        Me.CopyLegendetoclipboardToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
        Me.CopyLegendetoclipboardToolStripMenuItem.Text = "Copy colorbar to clipboard"
        '
        'ToolStripComboBox_EBSD
        '
        Me.ToolStripComboBox_EBSD.Items.AddRange(New Object() {"Add Distribution on Colorbars", "No Distribution on Colorbars"})
        Me.ToolStripComboBox_EBSD.Name = "ToolStripComboBox_EBSD"
        Me.ToolStripComboBox_EBSD.Size = New System.Drawing.Size(195, 23)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(252, 6)
        '
        'AddUnitCellToReportToolStripMenuItem
        '
        Me.AddUnitCellToReportToolStripMenuItem.Enabled = False
        Me.AddUnitCellToReportToolStripMenuItem.Name = "AddUnitCellToReportToolStripMenuItem"
        Me.AddUnitCellToReportToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
        Me.AddUnitCellToReportToolStripMenuItem.Text = "Add unit cell to report"
        Me.AddUnitCellToReportToolStripMenuItem.Visible = False
        '
        'SaveUnitCellToPngToolStripMenuItem
        '
        Me.SaveUnitCellToPngToolStripMenuItem.Enabled = False
        Me.SaveUnitCellToPngToolStripMenuItem.Name = "SaveUnitCellToPngToolStripMenuItem"
        Me.SaveUnitCellToPngToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
        Me.SaveUnitCellToPngToolStripMenuItem.Text = "Save unit cell to png"
        Me.SaveUnitCellToPngToolStripMenuItem.Visible = False
        '
        'SavePoleFigureLocalOrientationToolStripMenuItem
        '
        Me.SavePoleFigureLocalOrientationToolStripMenuItem.Name = "SavePoleFigureLocalOrientationToolStripMenuItem"
        Me.SavePoleFigureLocalOrientationToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
        Me.SavePoleFigureLocalOrientationToolStripMenuItem.Text = "Save Local Orientation Pole Figure"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(252, 6)
        '
        'ShowLatticeOrientationToolStripMenuItem
        '
        Me.ShowLatticeOrientationToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemThisGrain, Me.ToolStripMenuItemThisPixel, Me.ResetToolStripMenuItem1, Me.add_unitcell_to_map})
        Me.ShowLatticeOrientationToolStripMenuItem.Name = "ShowLatticeOrientationToolStripMenuItem"
        Me.ShowLatticeOrientationToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
        Me.ShowLatticeOrientationToolStripMenuItem.Text = "Draw unit cell on this map"
        '
        'ToolStripMenuItemThisGrain
        '
        Me.ToolStripMenuItemThisGrain.Name = "ToolStripMenuItemThisGrain"
        Me.ToolStripMenuItemThisGrain.Size = New System.Drawing.Size(245, 22)
        Me.ToolStripMenuItemThisGrain.Text = "Current grain"
        '
        'ToolStripMenuItemThisPixel
        '
        Me.ToolStripMenuItemThisPixel.Name = "ToolStripMenuItemThisPixel"
        Me.ToolStripMenuItemThisPixel.Size = New System.Drawing.Size(245, 22)
        Me.ToolStripMenuItemThisPixel.Text = "Current point"
        '
        'ResetToolStripMenuItem1
        '
        Me.ResetToolStripMenuItem1.Name = "ResetToolStripMenuItem1"
        Me.ResetToolStripMenuItem1.Size = New System.Drawing.Size(245, 22)
        Me.ResetToolStripMenuItem1.Text = "Reset"
        '
        'add_unitcell_to_map
        '
        Me.add_unitcell_to_map.CheckOnClick = True
        Me.add_unitcell_to_map.Name = "add_unitcell_to_map"
        Me.add_unitcell_to_map.Size = New System.Drawing.Size(245, 22)
        Me.add_unitcell_to_map.Text = "Add Unit Cells to Exported Maps"
        '
        'DrawTracesOnThisMapToolStripMenuItem
        '
        Me.DrawTracesOnThisMapToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CurrentGrainToolStripMenuItem, Me.CurrentPixelToolStripMenuItem, Me.ResetToolStripMenuItem, Me.add_to_map_traces})
        Me.DrawTracesOnThisMapToolStripMenuItem.Name = "DrawTracesOnThisMapToolStripMenuItem"
        Me.DrawTracesOnThisMapToolStripMenuItem.Size = New System.Drawing.Size(255, 22)
        Me.DrawTracesOnThisMapToolStripMenuItem.Text = "Draw traces on this map"
        '
        'CurrentGrainToolStripMenuItem
        '
        Me.CurrentGrainToolStripMenuItem.Name = "CurrentGrainToolStripMenuItem"
        Me.CurrentGrainToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.CurrentGrainToolStripMenuItem.Text = "Current grain"
        '
        'CurrentPixelToolStripMenuItem
        '
        Me.CurrentPixelToolStripMenuItem.Name = "CurrentPixelToolStripMenuItem"
        Me.CurrentPixelToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.CurrentPixelToolStripMenuItem.Text = "Current point"
        '
        'ResetToolStripMenuItem
        '
        Me.ResetToolStripMenuItem.Name = "ResetToolStripMenuItem"
        Me.ResetToolStripMenuItem.Size = New System.Drawing.Size(227, 22)
        Me.ResetToolStripMenuItem.Text = "Reset"
        '
        'add_to_map_traces
        '
        Me.add_to_map_traces.CheckOnClick = True
        Me.add_to_map_traces.Name = "add_to_map_traces"
        Me.add_to_map_traces.Size = New System.Drawing.Size(227, 22)
        Me.add_to_map_traces.Text = "Add Traces to Exported Maps"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(252, 6)
        '
        'ToolStripMenuItem_export_text_file
        '
        Me.ToolStripMenuItem_export_text_file.Name = "ToolStripMenuItem_export_text_file"
        Me.ToolStripMenuItem_export_text_file.Size = New System.Drawing.Size(255, 22)
        Me.ToolStripMenuItem_export_text_file.Text = "Export Current Map Values"
        '
        'ToolStripMenuItem_export_multimap
        '
        Me.ToolStripMenuItem_export_multimap.Name = "ToolStripMenuItem_export_multimap"
        Me.ToolStripMenuItem_export_multimap.Size = New System.Drawing.Size(255, 22)
        Me.ToolStripMenuItem_export_multimap.Text = "Export Several Maps Values..."
        '
        'LblOpacity
        '
        Me.LblOpacity.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblOpacity.AutoSize = True
        Me.LblOpacity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOpacity.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LblOpacity.Location = New System.Drawing.Point(1651, 1130)
        Me.LblOpacity.Name = "LblOpacity"
        Me.LblOpacity.Size = New System.Drawing.Size(23, 13)
        Me.LblOpacity.TabIndex = 386
        Me.LblOpacity.Text = "0%"
        Me.LblOpacity.Visible = False
        '
        'Panel_des_maps
        '
        Me.Panel_des_maps.BackColor = System.Drawing.Color.Transparent
        Me.Panel_des_maps.Controls.Add(Me.label_layer_order)
        Me.Panel_des_maps.Controls.Add(Me.ListView_layer_tobeplotted)
        Me.Panel_des_maps.Controls.Add(Me.ListView_layers)
        Me.Panel_des_maps.Controls.Add(Me.btn_my_layers)
        Me.Panel_des_maps.Controls.Add(Me.btn_my_maps)
        Me.Panel_des_maps.Controls.Add(Me.btn_load_maps)
        Me.Panel_des_maps.Controls.Add(Me.btn_save_maps)
        Me.Panel_des_maps.Controls.Add(Me.ListView1)
        Me.Panel_des_maps.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel_des_maps.Location = New System.Drawing.Point(757, 0)
        Me.Panel_des_maps.Name = "Panel_des_maps"
        Me.Panel_des_maps.Size = New System.Drawing.Size(216, 699)
        Me.Panel_des_maps.TabIndex = 137
        '
        'label_layer_order
        '
        Me.label_layer_order.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.label_layer_order.BackColor = System.Drawing.Color.Transparent
        Me.label_layer_order.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label_layer_order.ForeColor = System.Drawing.Color.GreenYellow
        Me.label_layer_order.Location = New System.Drawing.Point(3, 33)
        Me.label_layer_order.Name = "label_layer_order"
        Me.label_layer_order.Size = New System.Drawing.Size(209, 55)
        Me.label_layer_order.TabIndex = 463
        Me.label_layer_order.Text = "Layers are drawn in the order of selection, the last one selected will be the top " &
    "layer."
        Me.label_layer_order.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.label_layer_order.Visible = False
        '
        'ListView_layer_tobeplotted
        '
        Me.ListView_layer_tobeplotted.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_layer_tobeplotted.AutoArrange = False
        Me.ListView_layer_tobeplotted.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ListView_layer_tobeplotted.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView_layer_tobeplotted.CheckBoxes = True
        Me.ListView_layer_tobeplotted.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView_layer_tobeplotted.ForeColor = System.Drawing.Color.GhostWhite
        Me.ListView_layer_tobeplotted.HideSelection = False
        Me.ListView_layer_tobeplotted.LabelEdit = True
        Me.ListView_layer_tobeplotted.Location = New System.Drawing.Point(34, 366)
        Me.ListView_layer_tobeplotted.MultiSelect = False
        Me.ListView_layer_tobeplotted.Name = "ListView_layer_tobeplotted"
        Me.ListView_layer_tobeplotted.Size = New System.Drawing.Size(169, 190)
        Me.ListView_layer_tobeplotted.TabIndex = 420
        Me.ListView_layer_tobeplotted.UseCompatibleStateImageBehavior = False
        Me.ListView_layer_tobeplotted.View = System.Windows.Forms.View.SmallIcon
        Me.ListView_layer_tobeplotted.Visible = False
        '
        'ListView_layers
        '
        Me.ListView_layers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_layers.AutoArrange = False
        Me.ListView_layers.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ListView_layers.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView_layers.CheckBoxes = True
        Me.ListView_layers.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView_layers.ForeColor = System.Drawing.Color.GhostWhite
        Me.ListView_layers.HideSelection = False
        Me.ListView_layers.LabelEdit = True
        Me.ListView_layers.Location = New System.Drawing.Point(34, 68)
        Me.ListView_layers.MultiSelect = False
        Me.ListView_layers.Name = "ListView_layers"
        Me.ListView_layers.Size = New System.Drawing.Size(169, 601)
        Me.ListView_layers.TabIndex = 419
        Me.ListView_layers.UseCompatibleStateImageBehavior = False
        Me.ListView_layers.View = System.Windows.Forms.View.SmallIcon
        Me.ListView_layers.Visible = False
        '
        'btn_my_layers
        '
        Me.btn_my_layers.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_my_layers.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_my_layers.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_my_layers.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_my_layers.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_my_layers.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_my_layers.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_my_layers.Location = New System.Drawing.Point(109, 0)
        Me.btn_my_layers.Name = "btn_my_layers"
        Me.btn_my_layers.Size = New System.Drawing.Size(106, 30)
        Me.btn_my_layers.TabIndex = 418
        Me.btn_my_layers.Text = "My Layers"
        Me.btn_my_layers.UseVisualStyleBackColor = False
        '
        'btn_my_maps
        '
        Me.btn_my_maps.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_my_maps.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_my_maps.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_my_maps.FlatAppearance.BorderColor = System.Drawing.Color.GreenYellow
        Me.btn_my_maps.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_my_maps.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_my_maps.ForeColor = System.Drawing.Color.GreenYellow
        Me.btn_my_maps.Location = New System.Drawing.Point(1, 0)
        Me.btn_my_maps.Name = "btn_my_maps"
        Me.btn_my_maps.Size = New System.Drawing.Size(106, 30)
        Me.btn_my_maps.TabIndex = 417
        Me.btn_my_maps.Text = "My Maps"
        Me.btn_my_maps.UseVisualStyleBackColor = False
        '
        'btn_load_maps
        '
        Me.btn_load_maps.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_load_maps.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_load_maps.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_load_maps.FlatAppearance.BorderSize = 0
        Me.btn_load_maps.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_load_maps.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_load_maps.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_load_maps.Location = New System.Drawing.Point(109, 610)
        Me.btn_load_maps.Name = "btn_load_maps"
        Me.btn_load_maps.Size = New System.Drawing.Size(106, 30)
        Me.btn_load_maps.TabIndex = 416
        Me.btn_load_maps.Text = "Load Maps"
        Me.btn_load_maps.UseVisualStyleBackColor = False
        Me.btn_load_maps.Visible = False
        '
        'btn_save_maps
        '
        Me.btn_save_maps.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_save_maps.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_save_maps.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_save_maps.FlatAppearance.BorderSize = 0
        Me.btn_save_maps.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_save_maps.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_save_maps.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_save_maps.Location = New System.Drawing.Point(1, 610)
        Me.btn_save_maps.Name = "btn_save_maps"
        Me.btn_save_maps.Size = New System.Drawing.Size(106, 30)
        Me.btn_save_maps.TabIndex = 415
        Me.btn_save_maps.Text = "Save Maps"
        Me.btn_save_maps.UseVisualStyleBackColor = False
        Me.btn_save_maps.Visible = False
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.AutoArrange = False
        Me.ListView1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView1.ForeColor = System.Drawing.Color.GhostWhite
        Me.ListView1.HideSelection = False
        Me.ListView1.LabelEdit = True
        Me.ListView1.Location = New System.Drawing.Point(12, 36)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(203, 660)
        Me.ListView1.TabIndex = 129
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.SmallIcon
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripBtnZoomPlus, Me.ToolStripBtnZoomMoins, Me.ToolStripBtnResize, Me.ToolStripGlasses, Me.ToolStripBtnSuper, Me.ToolStripSeparator8, Me.ToolStripBtnIsolignes, Me.ToolStripBtnLegend, Me.ToolStripBtnGrid, Me.ToolStripSeparator9, Me.ToolStripMeasure, Me.ToolStripBtn_calc, Me.ToolStripBtnSavePic, Me.ToolStripSeparator10, Me.ToolStripBtnCell, Me.ToolStripButton_3D_EBSDmap, Me.ToolStripBtnProj, _
            Me.ToolStrip_btnshowmax, Me.ToolStripSeparator12, Me.ToolStripBtnInfoGrain, Me.ToolStripBtnNeigh, Me.ToolStripButton_TALLAZA, Me.ToolStripBtnEllipse, Me.ToolStripButton_GRnumber})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 4)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStrip1.Size = New System.Drawing.Size(35, 5937)
        Me.ToolStrip1.TabIndex = 30
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripBtnZoomPlus
        '
        Me.ToolStripBtnZoomPlus.AutoSize = False
        Me.ToolStripBtnZoomPlus.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnZoomPlus.BackgroundImage = CType(resources.GetObject("ToolStripBtnZoomPlus.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripBtnZoomPlus.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtnZoomPlus.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtnZoomPlus.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnZoomPlus.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnZoomPlus.Margin = New System.Windows.Forms.Padding(0, 10, 0, 5)
        Me.ToolStripBtnZoomPlus.Name = "ToolStripBtnZoomPlus"
        Me.ToolStripBtnZoomPlus.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtnZoomPlus.Text = "ToolStripButton1"
        Me.ToolStripBtnZoomPlus.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripBtnZoomPlus.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical90
        Me.ToolStripBtnZoomPlus.ToolTipText = "Zoom In"
        '
        'ToolStripBtnZoomMoins
        '
        Me.ToolStripBtnZoomMoins.AutoSize = False
        Me.ToolStripBtnZoomMoins.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnZoomMoins.BackgroundImage = CType(resources.GetObject("ToolStripBtnZoomMoins.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripBtnZoomMoins.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtnZoomMoins.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtnZoomMoins.Font = New System.Drawing.Font("Webdings", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtnZoomMoins.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtnZoomMoins.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnZoomMoins.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnZoomMoins.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtnZoomMoins.Name = "ToolStripBtnZoomMoins"
        Me.ToolStripBtnZoomMoins.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtnZoomMoins.Text = Global.Microsoft.VisualBasic.ChrW(&HF07C)
        Me.ToolStripBtnZoomMoins.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripBtnZoomMoins.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical90
        Me.ToolStripBtnZoomMoins.ToolTipText = "Zoom Out"
        '
        'ToolStripBtnResize
        '
        Me.ToolStripBtnResize.AutoSize = False
        Me.ToolStripBtnResize.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnResize.BackgroundImage = CType(resources.GetObject("ToolStripBtnResize.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripBtnResize.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtnResize.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtnResize.Font = New System.Drawing.Font("Webdings", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtnResize.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtnResize.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnResize.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnResize.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtnResize.Name = "ToolStripBtnResize"
        Me.ToolStripBtnResize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStripBtnResize.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtnResize.Text = Global.Microsoft.VisualBasic.ChrW(&HF060)
        Me.ToolStripBtnResize.ToolTipText = "Resize"
        '
        'ToolStripGlasses
        '
        Me.ToolStripGlasses.AutoSize = False
        Me.ToolStripGlasses.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripGlasses.BackgroundImage = CType(resources.GetObject("ToolStripGlasses.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripGlasses.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripGlasses.CheckOnClick = True
        Me.ToolStripGlasses.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripGlasses.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripGlasses.Name = "ToolStripGlasses"
        Me.ToolStripGlasses.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripGlasses.Text = "ToolStripGlasses"
        Me.ToolStripGlasses.ToolTipText = "Glasses"
        '
        'ToolStripBtnSuper
        '
        Me.ToolStripBtnSuper.AutoSize = False
        Me.ToolStripBtnSuper.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnSuper.BackgroundImage = CType(resources.GetObject("ToolStripBtnSuper.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripBtnSuper.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtnSuper.CheckOnClick = True
        Me.ToolStripBtnSuper.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtnSuper.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnSuper.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtnSuper.Name = "ToolStripBtnSuper"
        Me.ToolStripBtnSuper.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtnSuper.ToolTipText = "Superimpose maps"
        Me.ToolStripBtnSuper.Visible = False
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(33, 6)
        '
        'ToolStripBtnIsolignes
        '
        Me.ToolStripBtnIsolignes.CheckOnClick = True
        Me.ToolStripBtnIsolignes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripBtnIsolignes.Image = My.Resources.Resources.icon_isolines
        Me.ToolStripBtnIsolignes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnIsolignes.Name = "ToolStripBtnIsolignes"
        Me.ToolStripBtnIsolignes.Size = New System.Drawing.Size(33, 24)
        Me.ToolStripBtnIsolignes.ToolTipText = "Superimpose Isolines"
        '
        'ToolStripBtnLegend
        '
        Me.ToolStripBtnLegend.AutoSize = False
        Me.ToolStripBtnLegend.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnLegend.BackgroundImage = CType(resources.GetObject("ToolStripBtnLegend.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripBtnLegend.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtnLegend.Checked = True
        Me.ToolStripBtnLegend.CheckOnClick = True
        Me.ToolStripBtnLegend.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripBtnLegend.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtnLegend.Font = New System.Drawing.Font("Webdings", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtnLegend.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtnLegend.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnLegend.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnLegend.Margin = New System.Windows.Forms.Padding(0, 8, 0, 5)
        Me.ToolStripBtnLegend.Name = "ToolStripBtnLegend"
        Me.ToolStripBtnLegend.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtnLegend.ToolTipText = "Show/Hide Legend"
        Me.ToolStripBtnLegend.Visible = False
        '
        'ToolStripBtnGrid
        '
        Me.ToolStripBtnGrid.AutoSize = False
        Me.ToolStripBtnGrid.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnGrid.BackgroundImage = CType(resources.GetObject("ToolStripBtnGrid.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripBtnGrid.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtnGrid.CheckOnClick = True
        Me.ToolStripBtnGrid.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtnGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripBtnGrid.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtnGrid.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnGrid.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnGrid.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtnGrid.Name = "ToolStripBtnGrid"
        Me.ToolStripBtnGrid.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtnGrid.ToolTipText = "Grid"
        Me.ToolStripBtnGrid.Visible = False
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(33, 6)
        '
        'ToolStripMeasure
        '
        Me.ToolStripMeasure.AutoSize = False
        Me.ToolStripMeasure.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripMeasure.BackgroundImage = CType(resources.GetObject("ToolStripMeasure.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripMeasure.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripMeasure.CheckOnClick = True
        Me.ToolStripMeasure.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripMeasure.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripMeasure.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripMeasure.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripMeasure.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripMeasure.Margin = New System.Windows.Forms.Padding(0, 8, 0, 5)
        Me.ToolStripMeasure.Name = "ToolStripMeasure"
        Me.ToolStripMeasure.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripMeasure.Text = Global.Microsoft.VisualBasic.ChrW(&HF031)
        Me.ToolStripMeasure.ToolTipText = "Measure Length"
        '
        'ToolStripBtn_calc
        '
        Me.ToolStripBtn_calc.AutoSize = False
        Me.ToolStripBtn_calc.BackgroundImage = CType(resources.GetObject("ToolStripBtn_calc.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripBtn_calc.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtn_calc.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtn_calc.Image = CType(resources.GetObject("ToolStripBtn_calc.Image"), System.Drawing.Image)
        Me.ToolStripBtn_calc.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtn_calc.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtn_calc.Name = "ToolStripBtn_calc"
        Me.ToolStripBtn_calc.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtn_calc.Text = "ToolStripBtn_calc"
        Me.ToolStripBtn_calc.ToolTipText = "Open Calculator"
        '
        'ToolStripBtnSavePic
        '
        Me.ToolStripBtnSavePic.AutoSize = False
        Me.ToolStripBtnSavePic.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnSavePic.BackgroundImage = CType(resources.GetObject("ToolStripBtnSavePic.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripBtnSavePic.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtnSavePic.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtnSavePic.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnSavePic.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtnSavePic.Name = "ToolStripBtnSavePic"
        Me.ToolStripBtnSavePic.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtnSavePic.ToolTipText = "Save Image"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(33, 6)
        '
        'ToolStripBtnCell
        '
        Me.ToolStripBtnCell.AutoSize = False
        Me.ToolStripBtnCell.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnCell.BackgroundImage = CType(resources.GetObject("ToolStripBtnCell.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripBtnCell.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtnCell.CheckOnClick = True
        Me.ToolStripBtnCell.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtnCell.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnCell.Margin = New System.Windows.Forms.Padding(0, 8, 0, 5)
        Me.ToolStripBtnCell.Name = "ToolStripBtnCell"
        Me.ToolStripBtnCell.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtnCell.ToolTipText = "Lattice Orientation"
        '
        'ToolStripButton_3D_EBSDmap
        '
        Me.ToolStripButton_3D_EBSDmap.AutoSize = False
        Me.ToolStripButton_3D_EBSDmap.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton_3D_EBSDmap.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton_3D_EBSDmap.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ToolStripButton_3D_EBSDmap.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_3D_EBSDmap.Name = "ToolStripButton_3D_EBSDmap"
        Me.ToolStripButton_3D_EBSDmap.Size = New System.Drawing.Size(33, 33)
        Me.ToolStripButton_3D_EBSDmap.Text = "3D"
        '
        'ToolStripBtnProj
        '
        Me.ToolStripBtnProj.AutoSize = False
        Me.ToolStripBtnProj.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnProj.BackgroundImage = CType(resources.GetObject("ToolStripBtnProj.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripBtnProj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtnProj.CheckOnClick = True
        Me.ToolStripBtnProj.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtnProj.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnProj.Name = "ToolStripBtnProj"
        Me.ToolStripBtnProj.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtnProj.ToolTipText = "Mouse Lattice Orientation"
        '
        'ToolStrip_btnshowmax
        '
        Me.ToolStrip_btnshowmax.AutoSize = False
        Me.ToolStrip_btnshowmax.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip_btnshowmax.BackgroundImage = CType(resources.GetObject("ToolStrip_btnshowmax.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip_btnshowmax.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip_btnshowmax.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_btnshowmax.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_btnshowmax.Name = "ToolStrip_btnshowmax"
        Me.ToolStrip_btnshowmax.Size = New System.Drawing.Size(25, 25)
        Me.ToolStrip_btnshowmax.Text = "ToolStripButton1"
        Me.ToolStrip_btnshowmax.ToolTipText = "Show Max / Min of the map"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(33, 6)
        '
        'ToolStripBtnInfoGrain
        '
        Me.ToolStripBtnInfoGrain.AutoSize = False
        Me.ToolStripBtnInfoGrain.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnInfoGrain.BackgroundImage = CType(resources.GetObject("ToolStripBtnInfoGrain.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripBtnInfoGrain.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtnInfoGrain.CheckOnClick = True
        Me.ToolStripBtnInfoGrain.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtnInfoGrain.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtnInfoGrain.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtnInfoGrain.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    End Sub

#End Region

End Class
