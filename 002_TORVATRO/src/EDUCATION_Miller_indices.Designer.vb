Partial Class EDUCATION_Miller_indices
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EDUCATION_Miller_indices))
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
        Me.Panel68 = New System.Windows.Forms.Panel()
        Me.lbl_system = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.btn_load_phase = New System.Windows.Forms.Button()
        Me.lbl_phase_name = New System.Windows.Forms.Label()
        Me.Label324 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.NUD_VIDEO_QUALITY = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.NUD_video_ROT_V_END = New System.Windows.Forms.NumericUpDown()
        Me.NUD_video_ROT_H_END = New System.Windows.Forms.NumericUpDown()
        Me.NUD_video_ZOOM_END = New System.Windows.Forms.NumericUpDown()
        Me.NUD_video_NBFRAMES = New System.Windows.Forms.NumericUpDown()
        Me.NUD_video_FPS = New System.Windows.Forms.NumericUpDown()
        Me.NUD_video_ZOOM_START = New System.Windows.Forms.NumericUpDown()
        Me.NUD_video_ROT_V_START = New System.Windows.Forms.NumericUpDown()
        Me.NUD_video_ROT_H_START = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.CB_VIDEO_ZOOM_EVOL = New System.Windows.Forms.ComboBox()
        Me.CB_VIDEO_VROT_EVOL = New System.Windows.Forms.ComboBox()
        Me.CB_VIDEO_HROT_EVOL = New System.Windows.Forms.ComboBox()
        Me.CB_VIDEO_CODEC = New System.Windows.Forms.ComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.btn_video_maker = New System.Windows.Forms.Button()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel_directions = New System.Windows.Forms.Panel()
        Me.CB_dir_family_colored = New System.Windows.Forms.CheckBox()
        Me.CB_dir_full_family = New System.Windows.Forms.CheckBox()
        Me.NUD_dir_length = New System.Windows.Forms.NumericUpDown()
        Me.NUD_dir_shift_Z = New System.Windows.Forms.NumericUpDown()
        Me.NUD_dir_shift_X = New System.Windows.Forms.NumericUpDown()
        Me.NUD_dir_shift_Y = New System.Windows.Forms.NumericUpDown()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.NUD_dir_w = New System.Windows.Forms.NumericUpDown()
        Me.NUD_dir_u = New System.Windows.Forms.NumericUpDown()
        Me.NUD_dir_v = New System.Windows.Forms.NumericUpDown()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.CB_show_Direction = New System.Windows.Forms.CheckBox()
        Me.btn_color_directions = New System.Windows.Forms.Button()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel_planes = New System.Windows.Forms.Panel()
        Me.CB_plane_family_colored = New System.Windows.Forms.CheckBox()
        Me.CB_plan_full_family = New System.Windows.Forms.CheckBox()
        Me.NUD_planes_transparency = New System.Windows.Forms.NumericUpDown()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.NUD_plan_k = New System.Windows.Forms.NumericUpDown()
        Me.NUD_plan_h = New System.Windows.Forms.NumericUpDown()
        Me.NUD_plan_l = New System.Windows.Forms.NumericUpDown()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.CB_show_plan = New System.Windows.Forms.CheckBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.btn_color_planes = New System.Windows.Forms.Button()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.PictureBox_torvatro = New System.Windows.Forms.PictureBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SaveFileDialog_phases = New System.Windows.Forms.SaveFileDialog()
        Me.Panel3.SuspendLayout()
        Me.FlowLayoutPanel_ATOM.SuspendLayout()
        Me.Panel3D.SuspendLayout()
        CType(Me.TrB_Zoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrB_Alpha, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrB_Theta, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel17.SuspendLayout()
        CType(Me.NUD_faces_transparency, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Atom_Transparency, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Taille_Atome, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Edges_Size, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel68.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.NUD_VIDEO_QUALITY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_video_ROT_V_END, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_video_ROT_H_END, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_video_ZOOM_END, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_video_NBFRAMES, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_video_FPS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_video_ZOOM_START, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_video_ROT_V_START, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_video_ROT_H_START, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel9.SuspendLayout()
        Me.Panel_directions.SuspendLayout()
        CType(Me.NUD_dir_length, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_dir_shift_Z, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_dir_shift_X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_dir_shift_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_dir_w, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_dir_u, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_dir_v, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        Me.Panel_planes.SuspendLayout()
        CType(Me.NUD_planes_transparency, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_plan_k, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_plan_h, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_plan_l, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_torvatro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel3.Controls.Add(Me.FlowLayoutPanel_ATOM)
        Me.Panel3.Controls.Add(Me.Label57)
        Me.Panel3.Location = New System.Drawing.Point(395, 9)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(49, 785)
        Me.Panel3.TabIndex = 621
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
        Me.FlowLayoutPanel_ATOM.Size = New System.Drawing.Size(49, 766)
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
        Me.Panel3D.Location = New System.Drawing.Point(455, 9)
        Me.Panel3D.Name = "Panel3D"
        Me.Panel3D.Size = New System.Drawing.Size(718, 653)
        Me.Panel3D.TabIndex = 622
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
        Me.Button1.Location = New System.Drawing.Point(666, 604)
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
        Me.TrB_Zoom.Location = New System.Drawing.Point(670, 64)
        Me.TrB_Zoom.Maximum = 100
        Me.TrB_Zoom.Name = "TrB_Zoom"
        Me.TrB_Zoom.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TrB_Zoom.Size = New System.Drawing.Size(45, 538)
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
        Me.TrB_Alpha.Location = New System.Drawing.Point(632, 49)
        Me.TrB_Alpha.Maximum = 89
        Me.TrB_Alpha.Minimum = -89
        Me.TrB_Alpha.Name = "TrB_Alpha"
        Me.TrB_Alpha.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.TrB_Alpha.Size = New System.Drawing.Size(45, 564)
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
        Me.ElementHost1.Size = New System.Drawing.Size(615, 610)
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
        Me.lbl_HROT.Location = New System.Drawing.Point(622, 619)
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
        Me.lbl_ZOOM.Location = New System.Drawing.Point(675, 47)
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
        Me.Label7.Location = New System.Drawing.Point(674, 29)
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
        Me.TrB_Theta.Location = New System.Drawing.Point(3, 619)
        Me.TrB_Theta.Maximum = 360
        Me.TrB_Theta.Name = "TrB_Theta"
        Me.TrB_Theta.Size = New System.Drawing.Size(615, 45)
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
        Me.Label3.Location = New System.Drawing.Point(672, 3)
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
        Me.lbl_VROT.Location = New System.Drawing.Point(629, 31)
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
        Me.Label4.Location = New System.Drawing.Point(647, 3)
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
        Me.Label5.Location = New System.Drawing.Point(624, 3)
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
        Me.Panel17.Location = New System.Drawing.Point(455, 668)
        Me.Panel17.Name = "Panel17"
        Me.Panel17.Size = New System.Drawing.Size(718, 126)
        Me.Panel17.TabIndex = 623
        '
        'CB_trans_Occupancy
        '
        Me.CB_trans_Occupancy.AutoSize = True
        Me.CB_trans_Occupancy.BackColor = System.Drawing.Color.Transparent
        Me.CB_trans_Occupancy.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_trans_Occupancy.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_trans_Occupancy.Location = New System.Drawing.Point(235, 99)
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
        Me.Label80.Size = New System.Drawing.Size(718, 19)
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
        'Panel68
        '
        Me.Panel68.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel68.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel68.Controls.Add(Me.lbl_system)
        Me.Panel68.Controls.Add(Me.Label38)
        Me.Panel68.Controls.Add(Me.btn_load_phase)
        Me.Panel68.Controls.Add(Me.lbl_phase_name)
        Me.Panel68.Controls.Add(Me.Label324)
        Me.Panel68.Location = New System.Drawing.Point(7, 68)
        Me.Panel68.Name = "Panel68"
        Me.Panel68.Size = New System.Drawing.Size(375, 85)
        Me.Panel68.TabIndex = 624
        '
        'lbl_system
        '
        Me.lbl_system.AutoSize = True
        Me.lbl_system.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.lbl_system.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_system.Location = New System.Drawing.Point(177, 52)
        Me.lbl_system.Name = "lbl_system"
        Me.lbl_system.Size = New System.Drawing.Size(90, 17)
        Me.lbl_system.TabIndex = 630
        Me.lbl_system.Text = "Orthorhombic"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Label38.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label38.Location = New System.Drawing.Point(126, 52)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(52, 17)
        Me.Label38.TabIndex = 629
        Me.Label38.Text = "System:"
        '
        'btn_load_phase
        '
        Me.btn_load_phase.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_load_phase.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_load_phase.Font = New System.Drawing.Font("Segoe UI Semibold", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_load_phase.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_load_phase.Location = New System.Drawing.Point(7, 28)
        Me.btn_load_phase.Margin = New System.Windows.Forms.Padding(2)
        Me.btn_load_phase.Name = "btn_load_phase"
        Me.btn_load_phase.Size = New System.Drawing.Size(109, 44)
        Me.btn_load_phase.TabIndex = 628
        Me.btn_load_phase.Text = "Change Phase"
        Me.btn_load_phase.UseVisualStyleBackColor = False
        '
        'lbl_phase_name
        '
        Me.lbl_phase_name.AutoSize = True
        Me.lbl_phase_name.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_phase_name.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_phase_name.Location = New System.Drawing.Point(124, 28)
        Me.lbl_phase_name.Name = "lbl_phase_name"
        Me.lbl_phase_name.Size = New System.Drawing.Size(84, 20)
        Me.lbl_phase_name.TabIndex = 520
        Me.lbl_phase_name.Text = "Aluminium"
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
        Me.Label324.Size = New System.Drawing.Size(375, 19)
        Me.Label324.TabIndex = 42
        Me.Label324.Text = "Phase Details"
        Me.Label324.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel2.Controls.Add(Me.NUD_VIDEO_QUALITY)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.NUD_video_ROT_V_END)
        Me.Panel2.Controls.Add(Me.NUD_video_ROT_H_END)
        Me.Panel2.Controls.Add(Me.NUD_video_ZOOM_END)
        Me.Panel2.Controls.Add(Me.NUD_video_NBFRAMES)
        Me.Panel2.Controls.Add(Me.NUD_video_FPS)
        Me.Panel2.Controls.Add(Me.NUD_video_ZOOM_START)
        Me.Panel2.Controls.Add(Me.NUD_video_ROT_V_START)
        Me.Panel2.Controls.Add(Me.NUD_video_ROT_H_START)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.CB_VIDEO_ZOOM_EVOL)
        Me.Panel2.Controls.Add(Me.CB_VIDEO_VROT_EVOL)
        Me.Panel2.Controls.Add(Me.CB_VIDEO_HROT_EVOL)
        Me.Panel2.Controls.Add(Me.CB_VIDEO_CODEC)
        Me.Panel2.Controls.Add(Me.Label40)
        Me.Panel2.Controls.Add(Me.Label41)
        Me.Panel2.Controls.Add(Me.Label42)
        Me.Panel2.Controls.Add(Me.Label44)
        Me.Panel2.Controls.Add(Me.Label45)
        Me.Panel2.Controls.Add(Me.Label46)
        Me.Panel2.Controls.Add(Me.Label47)
        Me.Panel2.Controls.Add(Me.btn_video_maker)
        Me.Panel2.Controls.Add(Me.Label48)
        Me.Panel2.Location = New System.Drawing.Point(7, 490)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(375, 304)
        Me.Panel2.TabIndex = 627
        '
        'NUD_VIDEO_QUALITY
        '
        Me.NUD_VIDEO_QUALITY.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_VIDEO_QUALITY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_VIDEO_QUALITY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_VIDEO_QUALITY.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_VIDEO_QUALITY.Location = New System.Drawing.Point(146, 275)
        Me.NUD_VIDEO_QUALITY.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.NUD_VIDEO_QUALITY.Name = "NUD_VIDEO_QUALITY"
        Me.NUD_VIDEO_QUALITY.Size = New System.Drawing.Size(71, 20)
        Me.NUD_VIDEO_QUALITY.TabIndex = 415
        Me.NUD_VIDEO_QUALITY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_VIDEO_QUALITY.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label13.Location = New System.Drawing.Point(60, 277)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(83, 15)
        Me.Label13.TabIndex = 414
        Me.Label13.Text = "Video Quality:"
        '
        'NUD_video_ROT_V_END
        '
        Me.NUD_video_ROT_V_END.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_video_ROT_V_END.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_video_ROT_V_END.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_video_ROT_V_END.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_video_ROT_V_END.Location = New System.Drawing.Point(184, 91)
        Me.NUD_video_ROT_V_END.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.NUD_video_ROT_V_END.Name = "NUD_video_ROT_V_END"
        Me.NUD_video_ROT_V_END.Size = New System.Drawing.Size(56, 20)
        Me.NUD_video_ROT_V_END.TabIndex = 413
        Me.NUD_video_ROT_V_END.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_video_ROT_V_END.Value = New Decimal(New Integer() {45, 0, 0, 0})
        '
        'NUD_video_ROT_H_END
        '
        Me.NUD_video_ROT_H_END.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_video_ROT_H_END.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_video_ROT_H_END.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_video_ROT_H_END.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_video_ROT_H_END.Location = New System.Drawing.Point(184, 39)
        Me.NUD_video_ROT_H_END.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_video_ROT_H_END.Name = "NUD_video_ROT_H_END"
        Me.NUD_video_ROT_H_END.Size = New System.Drawing.Size(56, 20)
        Me.NUD_video_ROT_H_END.TabIndex = 413
        Me.NUD_video_ROT_H_END.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_video_ROT_H_END.Value = New Decimal(New Integer() {360, 0, 0, 0})
        '
        'NUD_video_ZOOM_END
        '
        Me.NUD_video_ZOOM_END.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_video_ZOOM_END.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_video_ZOOM_END.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_video_ZOOM_END.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_video_ZOOM_END.Location = New System.Drawing.Point(184, 143)
        Me.NUD_video_ZOOM_END.Name = "NUD_video_ZOOM_END"
        Me.NUD_video_ZOOM_END.Size = New System.Drawing.Size(56, 20)
        Me.NUD_video_ZOOM_END.TabIndex = 413
        Me.NUD_video_ZOOM_END.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_video_NBFRAMES
        '
        Me.NUD_video_NBFRAMES.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_video_NBFRAMES.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_video_NBFRAMES.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_video_NBFRAMES.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_video_NBFRAMES.Location = New System.Drawing.Point(146, 196)
        Me.NUD_video_NBFRAMES.Maximum = New Decimal(New Integer() {720, 0, 0, 0})
        Me.NUD_video_NBFRAMES.Name = "NUD_video_NBFRAMES"
        Me.NUD_video_NBFRAMES.Size = New System.Drawing.Size(71, 20)
        Me.NUD_video_NBFRAMES.TabIndex = 413
        Me.NUD_video_NBFRAMES.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_video_NBFRAMES.Value = New Decimal(New Integer() {72, 0, 0, 0})
        '
        'NUD_video_FPS
        '
        Me.NUD_video_FPS.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_video_FPS.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_video_FPS.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_video_FPS.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_video_FPS.Location = New System.Drawing.Point(146, 222)
        Me.NUD_video_FPS.Maximum = New Decimal(New Integer() {48, 0, 0, 0})
        Me.NUD_video_FPS.Name = "NUD_video_FPS"
        Me.NUD_video_FPS.Size = New System.Drawing.Size(71, 20)
        Me.NUD_video_FPS.TabIndex = 413
        Me.NUD_video_FPS.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_video_FPS.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'NUD_video_ZOOM_START
        '
        Me.NUD_video_ZOOM_START.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_video_ZOOM_START.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_video_ZOOM_START.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_video_ZOOM_START.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_video_ZOOM_START.Location = New System.Drawing.Point(122, 143)
        Me.NUD_video_ZOOM_START.Name = "NUD_video_ZOOM_START"
        Me.NUD_video_ZOOM_START.Size = New System.Drawing.Size(56, 20)
        Me.NUD_video_ZOOM_START.TabIndex = 413
        Me.NUD_video_ZOOM_START.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_video_ROT_V_START
        '
        Me.NUD_video_ROT_V_START.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_video_ROT_V_START.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_video_ROT_V_START.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_video_ROT_V_START.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_video_ROT_V_START.Location = New System.Drawing.Point(122, 91)
        Me.NUD_video_ROT_V_START.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.NUD_video_ROT_V_START.Name = "NUD_video_ROT_V_START"
        Me.NUD_video_ROT_V_START.Size = New System.Drawing.Size(56, 20)
        Me.NUD_video_ROT_V_START.TabIndex = 413
        Me.NUD_video_ROT_V_START.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_video_ROT_V_START.Value = New Decimal(New Integer() {45, 0, 0, 0})
        '
        'NUD_video_ROT_H_START
        '
        Me.NUD_video_ROT_H_START.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_video_ROT_H_START.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_video_ROT_H_START.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_video_ROT_H_START.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_video_ROT_H_START.Location = New System.Drawing.Point(122, 39)
        Me.NUD_video_ROT_H_START.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_video_ROT_H_START.Name = "NUD_video_ROT_H_START"
        Me.NUD_video_ROT_H_START.Size = New System.Drawing.Size(56, 20)
        Me.NUD_video_ROT_H_START.TabIndex = 413
        Me.NUD_video_ROT_H_START.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label17.Location = New System.Drawing.Point(198, 21)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(28, 15)
        Me.Label17.TabIndex = 412
        Me.Label17.Text = "End"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label18.Location = New System.Drawing.Point(35, 198)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(108, 15)
        Me.Label18.TabIndex = 412
        Me.Label18.Text = "Total Nb of Frame:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label19.Location = New System.Drawing.Point(133, 21)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(35, 15)
        Me.Label19.TabIndex = 412
        Me.Label19.Text = "Start"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label20.Location = New System.Drawing.Point(79, 224)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(64, 15)
        Me.Label20.TabIndex = 412
        Me.Label20.Text = "Frames / s:"
        '
        'CB_VIDEO_ZOOM_EVOL
        '
        Me.CB_VIDEO_ZOOM_EVOL.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_VIDEO_ZOOM_EVOL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_VIDEO_ZOOM_EVOL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_VIDEO_ZOOM_EVOL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_VIDEO_ZOOM_EVOL.FormattingEnabled = True
        Me.CB_VIDEO_ZOOM_EVOL.Items.AddRange(New Object() {"Linear", "Triangle", "Sinus", "Half Sinus"})
        Me.CB_VIDEO_ZOOM_EVOL.Location = New System.Drawing.Point(122, 169)
        Me.CB_VIDEO_ZOOM_EVOL.Name = "CB_VIDEO_ZOOM_EVOL"
        Me.CB_VIDEO_ZOOM_EVOL.Size = New System.Drawing.Size(118, 21)
        Me.CB_VIDEO_ZOOM_EVOL.TabIndex = 239
        '
        'CB_VIDEO_VROT_EVOL
        '
        Me.CB_VIDEO_VROT_EVOL.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_VIDEO_VROT_EVOL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_VIDEO_VROT_EVOL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_VIDEO_VROT_EVOL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_VIDEO_VROT_EVOL.FormattingEnabled = True
        Me.CB_VIDEO_VROT_EVOL.Items.AddRange(New Object() {"Linear", "Triangle", "Sinus", "Half Sinus"})
        Me.CB_VIDEO_VROT_EVOL.Location = New System.Drawing.Point(122, 116)
        Me.CB_VIDEO_VROT_EVOL.Name = "CB_VIDEO_VROT_EVOL"
        Me.CB_VIDEO_VROT_EVOL.Size = New System.Drawing.Size(118, 21)
        Me.CB_VIDEO_VROT_EVOL.TabIndex = 239
        '
        'CB_VIDEO_HROT_EVOL
        '
        Me.CB_VIDEO_HROT_EVOL.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_VIDEO_HROT_EVOL.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_VIDEO_HROT_EVOL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_VIDEO_HROT_EVOL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_VIDEO_HROT_EVOL.FormattingEnabled = True
        Me.CB_VIDEO_HROT_EVOL.Items.AddRange(New Object() {"Linear", "Triangle", "Sinus", "Half Sinus"})
        Me.CB_VIDEO_HROT_EVOL.Location = New System.Drawing.Point(122, 64)
        Me.CB_VIDEO_HROT_EVOL.Name = "CB_VIDEO_HROT_EVOL"
        Me.CB_VIDEO_HROT_EVOL.Size = New System.Drawing.Size(118, 21)
        Me.CB_VIDEO_HROT_EVOL.TabIndex = 239
        '
        'CB_VIDEO_CODEC
        '
        Me.CB_VIDEO_CODEC.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_VIDEO_CODEC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_VIDEO_CODEC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_VIDEO_CODEC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_VIDEO_CODEC.FormattingEnabled = True
        Me.CB_VIDEO_CODEC.Items.AddRange(New Object() {"MPEG4", "H264"})
        Me.CB_VIDEO_CODEC.Location = New System.Drawing.Point(146, 248)
        Me.CB_VIDEO_CODEC.Name = "CB_VIDEO_CODEC"
        Me.CB_VIDEO_CODEC.Size = New System.Drawing.Size(71, 21)
        Me.CB_VIDEO_CODEC.TabIndex = 239
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label40.Location = New System.Drawing.Point(99, 250)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(44, 15)
        Me.Label40.TabIndex = 238
        Me.Label40.Text = "Codec:"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label41.Location = New System.Drawing.Point(45, 171)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(71, 15)
        Me.Label41.TabIndex = 412
        Me.Label41.Text = "Zoom Evol.:"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label42.Location = New System.Drawing.Point(78, 144)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(42, 15)
        Me.Label42.TabIndex = 412
        Me.Label42.Text = "Zoom:"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label44.Location = New System.Drawing.Point(38, 118)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(81, 15)
        Me.Label44.TabIndex = 412
        Me.Label44.Text = "V. - Rot. Evol.:"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label45.Location = New System.Drawing.Point(36, 92)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(84, 15)
        Me.Label45.TabIndex = 412
        Me.Label45.Text = "Vertical - Rot.:"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label46.Location = New System.Drawing.Point(38, 66)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(82, 15)
        Me.Label46.TabIndex = 412
        Me.Label46.Text = "H. - Rot. Evol.:"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label47.Location = New System.Drawing.Point(21, 40)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(99, 15)
        Me.Label47.TabIndex = 412
        Me.Label47.Text = "Horizontal - Rot.:"
        '
        'btn_video_maker
        '
        Me.btn_video_maker.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_video_maker.BackgroundImage = CType(resources.GetObject("btn_video_maker.BackgroundImage"), System.Drawing.Image)
        Me.btn_video_maker.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_video_maker.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_video_maker.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_video_maker.FlatAppearance.BorderSize = 0
        Me.btn_video_maker.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_video_maker.Location = New System.Drawing.Point(351, 19)
        Me.btn_video_maker.Name = "btn_video_maker"
        Me.btn_video_maker.Size = New System.Drawing.Size(24, 285)
        Me.btn_video_maker.TabIndex = 411
        Me.btn_video_maker.UseVisualStyleBackColor = False
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label48.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label48.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label48.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label48.Location = New System.Drawing.Point(0, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(375, 19)
        Me.Label48.TabIndex = 42
        Me.Label48.Text = "Videos Maker Options"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel9.Controls.Add(Me.Panel_directions)
        Me.Panel9.Controls.Add(Me.Label27)
        Me.Panel9.Controls.Add(Me.Button3)
        Me.Panel9.Controls.Add(Me.CB_show_Direction)
        Me.Panel9.Controls.Add(Me.btn_color_directions)
        Me.Panel9.Controls.Add(Me.Label28)
        Me.Panel9.Location = New System.Drawing.Point(7, 301)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(375, 184)
        Me.Panel9.TabIndex = 626
        '
        'Panel_directions
        '
        Me.Panel_directions.BackColor = System.Drawing.Color.Transparent
        Me.Panel_directions.Controls.Add(Me.CB_dir_family_colored)
        Me.Panel_directions.Controls.Add(Me.CB_dir_full_family)
        Me.Panel_directions.Controls.Add(Me.NUD_dir_length)
        Me.Panel_directions.Controls.Add(Me.NUD_dir_shift_Z)
        Me.Panel_directions.Controls.Add(Me.NUD_dir_shift_X)
        Me.Panel_directions.Controls.Add(Me.NUD_dir_shift_Y)
        Me.Panel_directions.Controls.Add(Me.Label21)
        Me.Panel_directions.Controls.Add(Me.Label31)
        Me.Panel_directions.Controls.Add(Me.Label34)
        Me.Panel_directions.Controls.Add(Me.Label23)
        Me.Panel_directions.Controls.Add(Me.Label29)
        Me.Panel_directions.Controls.Add(Me.Label25)
        Me.Panel_directions.Controls.Add(Me.Label26)
        Me.Panel_directions.Controls.Add(Me.NUD_dir_w)
        Me.Panel_directions.Controls.Add(Me.NUD_dir_u)
        Me.Panel_directions.Controls.Add(Me.NUD_dir_v)
        Me.Panel_directions.Enabled = False
        Me.Panel_directions.Location = New System.Drawing.Point(34, 58)
        Me.Panel_directions.Name = "Panel_directions"
        Me.Panel_directions.Size = New System.Drawing.Size(247, 113)
        Me.Panel_directions.TabIndex = 568
        '
        'CB_dir_family_colored
        '
        Me.CB_dir_family_colored.AutoSize = True
        Me.CB_dir_family_colored.BackColor = System.Drawing.Color.Transparent
        Me.CB_dir_family_colored.Enabled = False
        Me.CB_dir_family_colored.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_dir_family_colored.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_dir_family_colored.Location = New System.Drawing.Point(111, 38)
        Me.CB_dir_family_colored.Name = "CB_dir_family_colored"
        Me.CB_dir_family_colored.Size = New System.Drawing.Size(124, 22)
        Me.CB_dir_family_colored.TabIndex = 568
        Me.CB_dir_family_colored.Text = "Different Colors"
        Me.CB_dir_family_colored.UseVisualStyleBackColor = False
        '
        'CB_dir_full_family
        '
        Me.CB_dir_full_family.AutoSize = True
        Me.CB_dir_full_family.BackColor = System.Drawing.Color.Transparent
        Me.CB_dir_full_family.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_dir_full_family.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_dir_full_family.Location = New System.Drawing.Point(15, 38)
        Me.CB_dir_full_family.Name = "CB_dir_full_family"
        Me.CB_dir_full_family.Size = New System.Drawing.Size(90, 22)
        Me.CB_dir_full_family.TabIndex = 569
        Me.CB_dir_full_family.Text = "Full Family"
        Me.CB_dir_full_family.UseVisualStyleBackColor = False
        '
        'NUD_dir_length
        '
        Me.NUD_dir_length.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_dir_length.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_dir_length.DecimalPlaces = 2
        Me.NUD_dir_length.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_dir_length.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_dir_length.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_dir_length.Location = New System.Drawing.Point(185, 89)
        Me.NUD_dir_length.Name = "NUD_dir_length"
        Me.NUD_dir_length.Size = New System.Drawing.Size(59, 20)
        Me.NUD_dir_length.TabIndex = 552
        Me.NUD_dir_length.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_dir_length.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_dir_shift_Z
        '
        Me.NUD_dir_shift_Z.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_dir_shift_Z.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_dir_shift_Z.DecimalPlaces = 2
        Me.NUD_dir_shift_Z.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_dir_shift_Z.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_dir_shift_Z.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_dir_shift_Z.Location = New System.Drawing.Point(58, 89)
        Me.NUD_dir_shift_Z.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_dir_shift_Z.Minimum = New Decimal(New Integer() {10, 0, 0, -2147483648})
        Me.NUD_dir_shift_Z.Name = "NUD_dir_shift_Z"
        Me.NUD_dir_shift_Z.Size = New System.Drawing.Size(59, 20)
        Me.NUD_dir_shift_Z.TabIndex = 552
        Me.NUD_dir_shift_Z.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_dir_shift_X
        '
        Me.NUD_dir_shift_X.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_dir_shift_X.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_dir_shift_X.DecimalPlaces = 2
        Me.NUD_dir_shift_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_dir_shift_X.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_dir_shift_X.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_dir_shift_X.Location = New System.Drawing.Point(58, 63)
        Me.NUD_dir_shift_X.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_dir_shift_X.Minimum = New Decimal(New Integer() {10, 0, 0, -2147483648})
        Me.NUD_dir_shift_X.Name = "NUD_dir_shift_X"
        Me.NUD_dir_shift_X.Size = New System.Drawing.Size(59, 20)
        Me.NUD_dir_shift_X.TabIndex = 552
        Me.NUD_dir_shift_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_dir_shift_Y
        '
        Me.NUD_dir_shift_Y.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_dir_shift_Y.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_dir_shift_Y.DecimalPlaces = 2
        Me.NUD_dir_shift_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_dir_shift_Y.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_dir_shift_Y.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_dir_shift_Y.Location = New System.Drawing.Point(143, 63)
        Me.NUD_dir_shift_Y.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_dir_shift_Y.Minimum = New Decimal(New Integer() {10, 0, 0, -2147483648})
        Me.NUD_dir_shift_Y.Name = "NUD_dir_shift_Y"
        Me.NUD_dir_shift_Y.Size = New System.Drawing.Size(59, 20)
        Me.NUD_dir_shift_Y.TabIndex = 552
        Me.NUD_dir_shift_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label21.Location = New System.Drawing.Point(5, 9)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(19, 20)
        Me.Label21.TabIndex = 566
        Me.Label21.Text = "u"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label31.Location = New System.Drawing.Point(4, 64)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(52, 18)
        Me.Label31.TabIndex = 561
        Me.Label31.Text = "Shift X:"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label34.Location = New System.Drawing.Point(127, 90)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(56, 18)
        Me.Label34.TabIndex = 561
        Me.Label34.Text = "Length:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label23.Location = New System.Drawing.Point(36, 91)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(20, 18)
        Me.Label23.TabIndex = 561
        Me.Label23.Text = "Z:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label29.Location = New System.Drawing.Point(121, 63)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(20, 18)
        Me.Label29.TabIndex = 561
        Me.Label29.Text = "Y:"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Red
        Me.Label25.Location = New System.Drawing.Point(51, 9)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(21, 20)
        Me.Label25.TabIndex = 565
        Me.Label25.Text = "w"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label26.Location = New System.Drawing.Point(29, 9)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(17, 20)
        Me.Label26.TabIndex = 567
        Me.Label26.Text = "v"
        '
        'NUD_dir_w
        '
        Me.NUD_dir_w.BackColor = System.Drawing.Color.Red
        Me.NUD_dir_w.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_dir_w.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_dir_w.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_dir_w.Location = New System.Drawing.Point(189, 9)
        Me.NUD_dir_w.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NUD_dir_w.Name = "NUD_dir_w"
        Me.NUD_dir_w.Size = New System.Drawing.Size(50, 20)
        Me.NUD_dir_w.TabIndex = 561
        Me.NUD_dir_w.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_dir_w.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_dir_u
        '
        Me.NUD_dir_u.BackColor = System.Drawing.Color.GreenYellow
        Me.NUD_dir_u.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_dir_u.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_dir_u.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_dir_u.Location = New System.Drawing.Point(75, 9)
        Me.NUD_dir_u.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NUD_dir_u.Name = "NUD_dir_u"
        Me.NUD_dir_u.Size = New System.Drawing.Size(50, 20)
        Me.NUD_dir_u.TabIndex = 563
        Me.NUD_dir_u.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_dir_u.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_dir_v
        '
        Me.NUD_dir_v.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_dir_v.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_dir_v.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_dir_v.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_dir_v.Location = New System.Drawing.Point(132, 9)
        Me.NUD_dir_v.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NUD_dir_v.Name = "NUD_dir_v"
        Me.NUD_dir_v.Size = New System.Drawing.Size(50, 20)
        Me.NUD_dir_v.TabIndex = 562
        Me.NUD_dir_v.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_dir_v.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label27.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label27.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label27.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label27.Location = New System.Drawing.Point(0, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(375, 19)
        Me.Label27.TabIndex = 42
        Me.Label27.Text = "Drawing Crystallographic Directions"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button3.Location = New System.Drawing.Point(281, 472)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(94, 24)
        Me.Button3.TabIndex = 551
        Me.Button3.Text = "Add Atom"
        Me.Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button3.UseVisualStyleBackColor = False
        '
        'CB_show_Direction
        '
        Me.CB_show_Direction.AutoSize = True
        Me.CB_show_Direction.BackColor = System.Drawing.Color.Transparent
        Me.CB_show_Direction.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_show_Direction.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_show_Direction.Location = New System.Drawing.Point(16, 28)
        Me.CB_show_Direction.Name = "CB_show_Direction"
        Me.CB_show_Direction.Size = New System.Drawing.Size(138, 22)
        Me.CB_show_Direction.TabIndex = 564
        Me.CB_show_Direction.Text = "Show Direction(s)"
        Me.CB_show_Direction.UseVisualStyleBackColor = False
        '
        'btn_color_directions
        '
        Me.btn_color_directions.BackColor = System.Drawing.Color.Cyan
        Me.btn_color_directions.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btn_color_directions.FlatAppearance.BorderSize = 0
        Me.btn_color_directions.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_color_directions.Location = New System.Drawing.Point(220, 29)
        Me.btn_color_directions.Name = "btn_color_directions"
        Me.btn_color_directions.Size = New System.Drawing.Size(55, 18)
        Me.btn_color_directions.TabIndex = 562
        Me.btn_color_directions.UseVisualStyleBackColor = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label28.Location = New System.Drawing.Point(171, 29)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(44, 18)
        Me.Label28.TabIndex = 561
        Me.Label28.Text = "Color:"
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel8.Controls.Add(Me.Panel_planes)
        Me.Panel8.Controls.Add(Me.Label51)
        Me.Panel8.Controls.Add(Me.Button2)
        Me.Panel8.Controls.Add(Me.CB_show_plan)
        Me.Panel8.Controls.Add(Me.Label52)
        Me.Panel8.Controls.Add(Me.btn_color_planes)
        Me.Panel8.Location = New System.Drawing.Point(7, 157)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(375, 139)
        Me.Panel8.TabIndex = 625
        '
        'Panel_planes
        '
        Me.Panel_planes.BackColor = System.Drawing.Color.Transparent
        Me.Panel_planes.Controls.Add(Me.CB_plane_family_colored)
        Me.Panel_planes.Controls.Add(Me.CB_plan_full_family)
        Me.Panel_planes.Controls.Add(Me.NUD_planes_transparency)
        Me.Panel_planes.Controls.Add(Me.Label32)
        Me.Panel_planes.Controls.Add(Me.NUD_plan_k)
        Me.Panel_planes.Controls.Add(Me.NUD_plan_h)
        Me.Panel_planes.Controls.Add(Me.NUD_plan_l)
        Me.Panel_planes.Controls.Add(Me.Label43)
        Me.Panel_planes.Controls.Add(Me.Label49)
        Me.Panel_planes.Controls.Add(Me.Label50)
        Me.Panel_planes.Enabled = False
        Me.Panel_planes.Location = New System.Drawing.Point(34, 47)
        Me.Panel_planes.Name = "Panel_planes"
        Me.Panel_planes.Size = New System.Drawing.Size(247, 87)
        Me.Panel_planes.TabIndex = 563
        '
        'CB_plane_family_colored
        '
        Me.CB_plane_family_colored.AutoSize = True
        Me.CB_plane_family_colored.BackColor = System.Drawing.Color.Transparent
        Me.CB_plane_family_colored.Enabled = False
        Me.CB_plane_family_colored.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_plane_family_colored.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_plane_family_colored.Location = New System.Drawing.Point(111, 33)
        Me.CB_plane_family_colored.Name = "CB_plane_family_colored"
        Me.CB_plane_family_colored.Size = New System.Drawing.Size(124, 22)
        Me.CB_plane_family_colored.TabIndex = 563
        Me.CB_plane_family_colored.Text = "Different Colors"
        Me.CB_plane_family_colored.UseVisualStyleBackColor = False
        '
        'CB_plan_full_family
        '
        Me.CB_plan_full_family.AutoSize = True
        Me.CB_plan_full_family.BackColor = System.Drawing.Color.Transparent
        Me.CB_plan_full_family.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_plan_full_family.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_plan_full_family.Location = New System.Drawing.Point(15, 33)
        Me.CB_plan_full_family.Name = "CB_plan_full_family"
        Me.CB_plan_full_family.Size = New System.Drawing.Size(90, 22)
        Me.CB_plan_full_family.TabIndex = 563
        Me.CB_plan_full_family.Text = "Full Family"
        Me.CB_plan_full_family.UseVisualStyleBackColor = False
        '
        'NUD_planes_transparency
        '
        Me.NUD_planes_transparency.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_planes_transparency.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_planes_transparency.DecimalPlaces = 2
        Me.NUD_planes_transparency.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_planes_transparency.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_planes_transparency.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_planes_transparency.Location = New System.Drawing.Point(125, 58)
        Me.NUD_planes_transparency.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_planes_transparency.Name = "NUD_planes_transparency"
        Me.NUD_planes_transparency.Size = New System.Drawing.Size(58, 20)
        Me.NUD_planes_transparency.TabIndex = 552
        Me.NUD_planes_transparency.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_planes_transparency.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label32.Location = New System.Drawing.Point(24, 60)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(95, 18)
        Me.Label32.TabIndex = 553
        Me.Label32.Text = "Transparency:"
        '
        'NUD_plan_k
        '
        Me.NUD_plan_k.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_plan_k.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_plan_k.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_plan_k.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_plan_k.Location = New System.Drawing.Point(132, 8)
        Me.NUD_plan_k.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NUD_plan_k.Name = "NUD_plan_k"
        Me.NUD_plan_k.Size = New System.Drawing.Size(50, 20)
        Me.NUD_plan_k.TabIndex = 559
        Me.NUD_plan_k.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_plan_k.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_plan_h
        '
        Me.NUD_plan_h.BackColor = System.Drawing.Color.GreenYellow
        Me.NUD_plan_h.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_plan_h.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_plan_h.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_plan_h.Location = New System.Drawing.Point(75, 8)
        Me.NUD_plan_h.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NUD_plan_h.Name = "NUD_plan_h"
        Me.NUD_plan_h.Size = New System.Drawing.Size(50, 20)
        Me.NUD_plan_h.TabIndex = 559
        Me.NUD_plan_h.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_plan_h.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_plan_l
        '
        Me.NUD_plan_l.BackColor = System.Drawing.Color.Red
        Me.NUD_plan_l.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_plan_l.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_plan_l.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_plan_l.Location = New System.Drawing.Point(189, 8)
        Me.NUD_plan_l.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NUD_plan_l.Name = "NUD_plan_l"
        Me.NUD_plan_l.Size = New System.Drawing.Size(50, 20)
        Me.NUD_plan_l.TabIndex = 559
        Me.NUD_plan_l.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_plan_l.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label43.Location = New System.Drawing.Point(5, 8)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(19, 20)
        Me.Label43.TabIndex = 407
        Me.Label43.Text = "h"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.Red
        Me.Label49.Location = New System.Drawing.Point(54, 8)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(13, 20)
        Me.Label49.TabIndex = 406
        Me.Label49.Text = "l"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label50.Location = New System.Drawing.Point(30, 8)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(18, 20)
        Me.Label50.TabIndex = 408
        Me.Label50.Text = "k"
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label51.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label51.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label51.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label51.Location = New System.Drawing.Point(0, 0)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(375, 19)
        Me.Label51.TabIndex = 42
        Me.Label51.Text = "Drawing Crystallographic Planes"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button2.Location = New System.Drawing.Point(281, 472)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(94, 24)
        Me.Button2.TabIndex = 551
        Me.Button2.Text = "Add Atom"
        Me.Button2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button2.UseVisualStyleBackColor = False
        '
        'CB_show_plan
        '
        Me.CB_show_plan.AutoSize = True
        Me.CB_show_plan.BackColor = System.Drawing.Color.Transparent
        Me.CB_show_plan.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_show_plan.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_show_plan.Location = New System.Drawing.Point(16, 25)
        Me.CB_show_plan.Name = "CB_show_plan"
        Me.CB_show_plan.Size = New System.Drawing.Size(115, 22)
        Me.CB_show_plan.TabIndex = 560
        Me.CB_show_plan.Text = "Show Plane(s)"
        Me.CB_show_plan.UseVisualStyleBackColor = False
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label52.Location = New System.Drawing.Point(172, 26)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(44, 18)
        Me.Label52.TabIndex = 561
        Me.Label52.Text = "Color:"
        '
        'btn_color_planes
        '
        Me.btn_color_planes.BackColor = System.Drawing.Color.Cyan
        Me.btn_color_planes.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btn_color_planes.FlatAppearance.BorderSize = 0
        Me.btn_color_planes.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_color_planes.Location = New System.Drawing.Point(221, 26)
        Me.btn_color_planes.Name = "btn_color_planes"
        Me.btn_color_planes.Size = New System.Drawing.Size(54, 18)
        Me.btn_color_planes.TabIndex = 562
        Me.btn_color_planes.UseVisualStyleBackColor = False
        '
        'Label54
        '
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label54.Location = New System.Drawing.Point(167, 23)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(145, 25)
        Me.Label54.TabIndex = 629
        Me.Label54.Text = "Miller Indices"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox_torvatro
        '
        Me.PictureBox_torvatro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox_torvatro.Image = My.Resources.Resources.TORVATRO_LOGO_1
        Me.PictureBox_torvatro.Location = New System.Drawing.Point(7, 9)
        Me.PictureBox_torvatro.Name = "PictureBox_torvatro"
        Me.PictureBox_torvatro.Size = New System.Drawing.Size(168, 54)
        Me.PictureBox_torvatro.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_torvatro.TabIndex = 628
        Me.PictureBox_torvatro.TabStop = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'EDUCATION_Miller_indices
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1179, 800)
        Me.Controls.Add(Me.Label54)
        Me.Controls.Add(Me.PictureBox_torvatro)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel68)
        Me.Controls.Add(Me.Panel17)
        Me.Controls.Add(Me.Panel3D)
        Me.Controls.Add(Me.Panel3)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "EDUCATION_Miller_indices"
        Me.Text = " - A T E X - Education Module Miller Indices"
        Me.Panel3.ResumeLayout(False)
        Me.FlowLayoutPanel_ATOM.ResumeLayout(False)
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
        Me.Panel68.ResumeLayout(False)
        Me.Panel68.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.NUD_VIDEO_QUALITY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_video_ROT_V_END, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_video_ROT_H_END, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_video_ZOOM_END, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_video_NBFRAMES, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_video_FPS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_video_ZOOM_START, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_video_ROT_V_START, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_video_ROT_H_START, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel9.ResumeLayout(False)
        Me.Panel9.PerformLayout()
        Me.Panel_directions.ResumeLayout(False)
        Me.Panel_directions.PerformLayout()
        CType(Me.NUD_dir_length, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_dir_shift_Z, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_dir_shift_X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_dir_shift_Y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_dir_w, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_dir_u, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_dir_v, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.Panel_planes.ResumeLayout(False)
        Me.Panel_planes.PerformLayout()
        CType(Me.NUD_planes_transparency, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_plan_k, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_plan_h, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_plan_l, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_torvatro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
