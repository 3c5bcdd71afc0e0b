Partial Class Orange
    Inherits System.Windows.Forms.Form

    'NOTE : L'éditeur de formulaires Windows Form requiert la procédure suivante
    'Peut être modifiée à l'aide de l'éditeur de formulaires Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ListViewItem73 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem74 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem75 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem76 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem77 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem78 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem79 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem80 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem81 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem82 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem83 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim ListViewItem84 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("")
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Orange))
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel_operations = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.Panel_Video = New System.Windows.Forms.Panel()
        Me.VideoSourcePlayer1 = New Accord.Controls.VideoSourcePlayer()
        Me.Btn_Edit_Param = New System.Windows.Forms.Button()
        Me.CB_detect_objects = New System.Windows.Forms.CheckBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.nud_contrast = New System.Windows.Forms.NumericUpDown()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.nud_brightness = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.btn_stop_cam = New System.Windows.Forms.Button()
        Me.btnStart = New System.Windows.Forms.Button()
        Me.CB_cameras = New System.Windows.Forms.ComboBox()
        Me.Label_operations = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel_Correction_Kiku = New System.Windows.Forms.Panel()
        Me.Video_Resize = New System.Windows.Forms.Button()
        Me.Panel14 = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.NUD_mini_size = New System.Windows.Forms.NumericUpDown()
        Me.NUD_filter = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Video_Zoom_Out = New System.Windows.Forms.Button()
        Me.Video_Zoom_In = New System.Windows.Forms.Button()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.NUD_Homomorph_Size = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.ChkBx_Homomorphic = New System.Windows.Forms.CheckBox()
        Me.ChkBx_Despeckle = New System.Windows.Forms.CheckBox()
        Me.Btn_Correction_Kikuchi = New System.Windows.Forms.Button()
        Me.Labl_Status_Bar = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.NumericUpDown3 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Despeckle_Radius = New System.Windows.Forms.NumericUpDown()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.btn_send_to_dmd = New System.Windows.Forms.Button()
        Me.CB_reverse = New System.Windows.Forms.CheckBox()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.PictureBox_DMD = New System.Windows.Forms.PictureBox()
        Me.cb_filter = New System.Windows.Forms.CheckBox()
        Me.PatternImage = New System.Windows.Forms.PictureBox()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.ChK_Mask_From_File = New System.Windows.Forms.CheckBox()
        Me.Btn_DMD_Load_File = New System.Windows.Forms.Button()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label36 = New System.Windows.Forms.Label()
        Me.NuD_Annulaire_R_int = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Rext_Sect = New System.Windows.Forms.NumericUpDown()
        Me.NuD_Centre_X = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.NUD_FSD_Hauteur = New System.Windows.Forms.NumericUpDown()
        Me.Chk_Mask_Secteur_custom = New System.Windows.Forms.CheckBox()
        Me.NuD_Annulaire_R_HAADF_int = New System.Windows.Forms.NumericUpDown()
        Me.NuD_Centre_Y = New System.Windows.Forms.NumericUpDown()
        Me.NuD_Annulaire_R_HAADF_Ext = New System.Windows.Forms.NumericUpDown()
        Me.NuD_Annulaire_R_Ext = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Chk_Mask_Secteur = New System.Windows.Forms.CheckBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ChK_Mask_Circulaire = New System.Windows.Forms.CheckBox()
        Me.NUD_CDF_App = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Rint_Sect = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.NUD_custom_sector = New System.Windows.Forms.NumericUpDown()
        Me.Nud_Mask_Circulaire = New System.Windows.Forms.NumericUpDown()
        Me.NUD_CDF_Step = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Chk_Mask_CDF = New System.Windows.Forms.CheckBox()
        Me.Chk_Mask_Jet = New System.Windows.Forms.CheckBox()
        Me.NuD_Rectangle = New System.Windows.Forms.NumericUpDown()
        Me.Chk_Mask_Annulaire = New System.Windows.Forms.CheckBox()
        Me.NUD_CDF_R = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ChK_Mask_Rectangulaire = New System.Windows.Forms.CheckBox()
        Me.NUD_Secteur = New System.Windows.Forms.NumericUpDown()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = CType(New System.Windows.Forms.DataGridViewTextBoxColumn(), System.Windows.Forms.DataGridViewTextBoxColumn)
        Me.DataGridViewTextBoxColumn2 = CType(New System.Windows.Forms.DataGridViewTextBoxColumn(), System.Windows.Forms.DataGridViewTextBoxColumn)
        Me.DataGridViewTextBoxColumn3 = CType(New System.Windows.Forms.DataGridViewTextBoxColumn(), System.Windows.Forms.DataGridViewTextBoxColumn)
        Me.DataGridViewTextBoxColumn4 = CType(New System.Windows.Forms.DataGridViewTextBoxColumn(), System.Windows.Forms.DataGridViewTextBoxColumn)
        Me.DataGridViewTextBoxColumn5 = CType(New System.Windows.Forms.DataGridViewTextBoxColumn(), System.Windows.Forms.DataGridViewTextBoxColumn)
        Me.Chk_Mask_FSD = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NUD_FSD_Position = New System.Windows.Forms.NumericUpDown()
        Me.CB_horizontal_FSD = New System.Windows.Forms.CheckBox()
        Me.Panel_areas = New System.Windows.Forms.Panel()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.NUD_DMD_Binning = New System.Windows.Forms.NumericUpDown()
        Me.Btn_Take_Image_Middle = New System.Windows.Forms.Button()
        Me.Btn_Take_Image_Slow = New System.Windows.Forms.Button()
        Me.Btn_Map_DMD = New System.Windows.Forms.Button()
        Me.btn_launch_test_map = New System.Windows.Forms.Button()
        Me.TxtB_Camera_Info = New System.Windows.Forms.TextBox()
        Me.Lbl_Retour = New System.Windows.Forms.Label()
        Me.Btn_Take_Image = New System.Windows.Forms.Button()
        Me.Label_areas = New System.Windows.Forms.Label()
        Me.lbl_expected_time = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.PictureBox_Image = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Kiku_Complet = New System.Windows.Forms.PictureBox()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.VideoSourcePlayer2 = New Accord.Controls.VideoSourcePlayer()
        Me.PictureBox_Kiku_Crop = New System.Windows.Forms.PictureBox()
        Me.Btn_Parametres_Aquisition = New System.Windows.Forms.Button()
        Me.CB_cameras_tkd = New System.Windows.Forms.ComboBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.btn_camera_tkd_off = New System.Windows.Forms.Button()
        Me.btn_camera_tkd_on = New System.Windows.Forms.Button()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.NUD_TKD_Sub_Sampling = New System.Windows.Forms.NumericUpDown()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.NUD_TKD_Frames = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.NUD_Location_Kiku_Height = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Location_Kiku_Width = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Location_Kiku_Y = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Location_Kiku_X = New System.Windows.Forms.NumericUpDown()
        Me.NUD_TKD_Brigthness = New System.Windows.Forms.NumericUpDown()
        Me.NUD_TKD_Contrast = New System.Windows.Forms.NumericUpDown()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.NUD_TKD_Gamma = New System.Windows.Forms.NumericUpDown()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.NUD_TKD_Gain = New System.Windows.Forms.NumericUpDown()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.NUD_TKD_binning = New System.Windows.Forms.NumericUpDown()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.NUD_TKD_exposure = New System.Windows.Forms.NumericUpDown()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.btn_launch_map = New System.Windows.Forms.Button()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.NUD_PWM_Offset = New System.Windows.Forms.NumericUpDown()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.NUD_PWM_Gain = New System.Windows.Forms.NumericUpDown()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Btn_Reset_min_max = New System.Windows.Forms.Button()
        Me.NUD_Image_Max = New System.Windows.Forms.NumericUpDown()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.NUD_Image_Min = New System.Windows.Forms.NumericUpDown()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.btn_colorbar_X2D_Layer1 = New System.Windows.Forms.Button()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.NUD_Temps_par_Pixel = New System.Windows.Forms.NumericUpDown()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.NUD_TKD_pointY = New System.Windows.Forms.NumericUpDown()
        Me.NUD_location_Y = New System.Windows.Forms.NumericUpDown()
        Me.NUD_TKD_pointX = New System.Windows.Forms.NumericUpDown()
        Me.NUD_location_X = New System.Windows.Forms.NumericUpDown()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.NUD_TKD_stepszie = New System.Windows.Forms.NumericUpDown()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.lbl_pattern_size = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.SaveFileDialogOrange = New System.Windows.Forms.SaveFileDialog()
        Me.btn_Mapping_Mode = New System.Windows.Forms.Button()
        Me.btn_Mode_Imaging = New System.Windows.Forms.Button()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.PictureBox_torvatro = New System.Windows.Forms.PictureBox()
        Me.OpenFileDialog_Orange_DMD = New System.Windows.Forms.OpenFileDialog()
        Me.Btn_Take_Image_Very_Slow = New System.Windows.Forms.Button()
        Me.Panel_operations.SuspendLayout()
        Me.Panel10.SuspendLayout()
        Me.Panel_Video.SuspendLayout()
        CType(Me.nud_contrast, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_brightness, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Panel_Correction_Kiku.SuspendLayout()
        Me.Panel14.SuspendLayout()
        CType(Me.NUD_mini_size, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_filter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Homomorph_Size, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Despeckle_Radius, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel9.SuspendLayout()
        CType(Me.PictureBox_DMD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PatternImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel11.SuspendLayout()
        CType(Me.NuD_Annulaire_R_int, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Rext_Sect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NuD_Centre_X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_FSD_Hauteur, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NuD_Annulaire_R_HAADF_int, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NuD_Centre_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NuD_Annulaire_R_HAADF_Ext, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NuD_Annulaire_R_Ext, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_CDF_App, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Rint_Sect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_custom_sector, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nud_Mask_Circulaire, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_CDF_Step, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NuD_Rectangle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_CDF_R, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Secteur, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_FSD_Position, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_areas.SuspendLayout()
        CType(Me.NUD_DMD_Binning, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.PictureBox_Image, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Kiku_Complet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.PictureBox_Kiku_Crop, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel13.SuspendLayout()
        CType(Me.NUD_TKD_Sub_Sampling, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TKD_Frames, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Location_Kiku_Height, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Location_Kiku_Width, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Location_Kiku_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Location_Kiku_X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TKD_Brigthness, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TKD_Contrast, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TKD_Gamma, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TKD_Gain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TKD_binning, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TKD_exposure, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel12.SuspendLayout()
        CType(Me.NUD_PWM_Offset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_PWM_Gain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Image_Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Image_Min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Temps_par_Pixel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TKD_pointY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_location_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TKD_pointX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_location_X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TKD_stepszie, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_torvatro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(1, 1059)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1973, 1)
        Me.Panel6.TabIndex = 401
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(1, 1060)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1973, 1)
        Me.Panel4.TabIndex = 400
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 1061)
        Me.Panel5.TabIndex = 402
        '
        'Panel_operations
        '
        Me.Panel_operations.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Panel_operations.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_operations.Controls.Add(Me.Panel10)
        Me.Panel_operations.Controls.Add(Me.Label_operations)
        Me.Panel_operations.Controls.Add(Me.Panel3)
        Me.Panel_operations.Controls.Add(Me.Panel11)
        Me.Panel_operations.Location = New System.Drawing.Point(892, 86)
        Me.Panel_operations.Name = "Panel_operations"
        Me.Panel_operations.Size = New System.Drawing.Size(1015, 801)
        Me.Panel_operations.TabIndex = 418
        '
        'Panel10
        '
        Me.Panel10.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel10.Controls.Add(Me.Panel_Video)
        Me.Panel10.Controls.Add(Me.Btn_Edit_Param)
        Me.Panel10.Controls.Add(Me.CB_detect_objects)
        Me.Panel10.Controls.Add(Me.Label22)
        Me.Panel10.Controls.Add(Me.nud_contrast)
        Me.Panel10.Controls.Add(Me.Label24)
        Me.Panel10.Controls.Add(Me.nud_brightness)
        Me.Panel10.Controls.Add(Me.Label17)
        Me.Panel10.Controls.Add(Me.btn_stop_cam)
        Me.Panel10.Controls.Add(Me.btnStart)
        Me.Panel10.Controls.Add(Me.CB_cameras)
        Me.Panel10.Location = New System.Drawing.Point(260, 41)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(462, 755)
        Me.Panel10.TabIndex = 437
        '
        'Panel_Video
        '
        Me.Panel_Video.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_Video.AutoScroll = True
        Me.Panel_Video.Controls.Add(Me.VideoSourcePlayer1)
        Me.Panel_Video.Location = New System.Drawing.Point(5, 23)
        Me.Panel_Video.Name = "Panel_Video"
        Me.Panel_Video.Size = New System.Drawing.Size(453, 689)
        Me.Panel_Video.TabIndex = 429
        '
        'VideoSourcePlayer1
        '
        Me.VideoSourcePlayer1.Location = New System.Drawing.Point(3, 7)
        Me.VideoSourcePlayer1.Name = "VideoSourcePlayer1"
        Me.VideoSourcePlayer1.Size = New System.Drawing.Size(341, 192)
        Me.VideoSourcePlayer1.TabIndex = 426
        Me.VideoSourcePlayer1.Text = "VideoSourcePlayer4"
        Me.VideoSourcePlayer1.VideoSource = Nothing
        '
        'Btn_Edit_Param
        '
        Me.Btn_Edit_Param.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Btn_Edit_Param.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Edit_Param.FlatAppearance.BorderSize = 0
        Me.Btn_Edit_Param.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Edit_Param.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Edit_Param.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Edit_Param.Location = New System.Drawing.Point(595, 724)
        Me.Btn_Edit_Param.Name = "Btn_Edit_Param"
        Me.Btn_Edit_Param.Size = New System.Drawing.Size(100, 24)
        Me.Btn_Edit_Param.TabIndex = 428
        Me.Btn_Edit_Param.Text = "Cam. Param."
        Me.Btn_Edit_Param.UseVisualStyleBackColor = False
        '
        'CB_detect_objects
        '
        Me.CB_detect_objects.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CB_detect_objects.AutoSize = True
        Me.CB_detect_objects.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_detect_objects.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_detect_objects.Location = New System.Drawing.Point(444, 730)
        Me.CB_detect_objects.Name = "CB_detect_objects"
        Me.CB_detect_objects.Size = New System.Drawing.Size(99, 18)
        Me.CB_detect_objects.TabIndex = 427
        Me.CB_detect_objects.Text = "Detect Shapes"
        Me.CB_detect_objects.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label22.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label22.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label22.Location = New System.Drawing.Point(0, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(460, 19)
        Me.Label22.TabIndex = 42
        Me.Label22.Text = "Camera"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'nud_contrast
        '
        Me.nud_contrast.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.nud_contrast.BackColor = System.Drawing.Color.DodgerBlue
        Me.nud_contrast.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.nud_contrast.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.nud_contrast.Location = New System.Drawing.Point(417, 716)
        Me.nud_contrast.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nud_contrast.Name = "nud_contrast"
        Me.nud_contrast.Size = New System.Drawing.Size(54, 20)
        Me.nud_contrast.TabIndex = 45
        Me.nud_contrast.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nud_contrast.Visible = False
        '
        'Label24
        '
        Me.Label24.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label24.Location = New System.Drawing.Point(453, 716)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(61, 14)
        Me.Label24.TabIndex = 43
        Me.Label24.Text = "Brightness"
        Me.Label24.Visible = False
        '
        'nud_brightness
        '
        Me.nud_brightness.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.nud_brightness.BackColor = System.Drawing.Color.DodgerBlue
        Me.nud_brightness.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.nud_brightness.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.nud_brightness.Location = New System.Drawing.Point(518, 716)
        Me.nud_brightness.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nud_brightness.Minimum = New Decimal(New Integer() {255, 0, 0, -2147483648})
        Me.nud_brightness.Name = "nud_brightness"
        Me.nud_brightness.Size = New System.Drawing.Size(54, 20)
        Me.nud_brightness.TabIndex = 42
        Me.nud_brightness.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nud_brightness.Visible = False
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label17.Location = New System.Drawing.Point(520, 713)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(51, 14)
        Me.Label17.TabIndex = 44
        Me.Label17.Text = "Contrast"
        Me.Label17.Visible = False
        '
        'btn_stop_cam
        '
        Me.btn_stop_cam.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_stop_cam.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_stop_cam.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_stop_cam.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_stop_cam.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_stop_cam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_stop_cam.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_stop_cam.Location = New System.Drawing.Point(340, 725)
        Me.btn_stop_cam.Name = "btn_stop_cam"
        Me.btn_stop_cam.Size = New System.Drawing.Size(71, 25)
        Me.btn_stop_cam.TabIndex = 421
        Me.btn_stop_cam.Text = "Cam. Off"
        Me.btn_stop_cam.UseVisualStyleBackColor = False
        '
        'btnStart
        '
        Me.btnStart.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnStart.BackColor = System.Drawing.Color.DodgerBlue
        Me.btnStart.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnStart.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btnStart.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStart.ForeColor = System.Drawing.Color.GhostWhite
        Me.btnStart.Location = New System.Drawing.Point(269, 725)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(65, 25)
        Me.btnStart.TabIndex = 421
        Me.btnStart.Text = "Cam. On"
        Me.btnStart.UseVisualStyleBackColor = False
        '
        'CB_cameras
        '
        Me.CB_cameras.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CB_cameras.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_cameras.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_cameras.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_cameras.FormattingEnabled = True
        Me.CB_cameras.Location = New System.Drawing.Point(17, 728)
        Me.CB_cameras.Name = "CB_cameras"
        Me.CB_cameras.Size = New System.Drawing.Size(246, 21)
        Me.CB_cameras.TabIndex = 425
        '
        'Label_operations
        '
        Me.Label_operations.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label_operations.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_operations.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_operations.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_operations.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label_operations.Location = New System.Drawing.Point(0, 0)
        Me.Label_operations.Name = "Label_operations"
        Me.Label_operations.Size = New System.Drawing.Size(1013, 38)
        Me.Label_operations.TabIndex = 42
        Me.Label_operations.Text = "Imaging"
        Me.Label_operations.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel3
        '
        Me.Panel3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.Panel_Correction_Kiku)
        Me.Panel3.Controls.Add(Me.Label21)
        Me.Panel3.Controls.Add(Me.btn_send_to_dmd)
        Me.Panel3.Controls.Add(Me.CB_reverse)
        Me.Panel3.Controls.Add(Me.Panel9)
        Me.Panel3.Controls.Add(Me.cb_filter)
        Me.Panel3.Controls.Add(Me.PatternImage)
        Me.Panel3.Location = New System.Drawing.Point(727, 41)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(283, 577)
        Me.Panel3.TabIndex = 434
        '
        'Panel_Correction_Kiku
        '
        Me.Panel_Correction_Kiku.Controls.Add(Me.Video_Resize)
        Me.Panel_Correction_Kiku.Controls.Add(Me.Panel14)
        Me.Panel_Correction_Kiku.Controls.Add(Me.Video_Zoom_Out)
        Me.Panel_Correction_Kiku.Controls.Add(Me.Video_Zoom_In)
        Me.Panel_Correction_Kiku.Controls.Add(Me.Label49)
        Me.Panel_Correction_Kiku.Controls.Add(Me.NUD_Homomorph_Size)
        Me.Panel_Correction_Kiku.Controls.Add(Me.CheckBox3)
        Me.Panel_Correction_Kiku.Controls.Add(Me.ChkBx_Homomorphic)
        Me.Panel_Correction_Kiku.Controls.Add(Me.ChkBx_Despeckle)
        Me.Panel_Correction_Kiku.Controls.Add(Me.Btn_Correction_Kikuchi)
        Me.Panel_Correction_Kiku.Controls.Add(Me.Labl_Status_Bar)
        Me.Panel_Correction_Kiku.Controls.Add(Me.Label47)
        Me.Panel_Correction_Kiku.Controls.Add(Me.Label48)
        Me.Panel_Correction_Kiku.Controls.Add(Me.NumericUpDown3)
        Me.Panel_Correction_Kiku.Controls.Add(Me.NUD_Despeckle_Radius)
        Me.Panel_Correction_Kiku.Location = New System.Drawing.Point(4, 334)
        Me.Panel_Correction_Kiku.Name = "Panel_Correction_Kiku"
        Me.Panel_Correction_Kiku.Size = New System.Drawing.Size(272, 238)
        Me.Panel_Correction_Kiku.TabIndex = 444
        '
        'Video_Resize
        '
        Me.Video_Resize.BackColor = System.Drawing.Color.Transparent
        Me.Video_Resize.BackgroundImage = My.Resources.Resources.enlarge
        Me.Video_Resize.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Video_Resize.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Video_Resize.FlatAppearance.BorderSize = 0
        Me.Video_Resize.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Video_Resize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Video_Resize.ForeColor = System.Drawing.Color.GhostWhite
        Me.Video_Resize.Location = New System.Drawing.Point(113, 134)
        Me.Video_Resize.Name = "Video_Resize"
        Me.Video_Resize.Size = New System.Drawing.Size(47, 37)
        Me.Video_Resize.TabIndex = 452
        Me.Video_Resize.UseVisualStyleBackColor = False
        '
        'Panel14
        '
        Me.Panel14.Controls.Add(Me.Button1)
        Me.Panel14.Controls.Add(Me.Label7)
        Me.Panel14.Controls.Add(Me.Label8)
        Me.Panel14.Controls.Add(Me.NUD_mini_size)
        Me.Panel14.Controls.Add(Me.NUD_filter)
        Me.Panel14.Controls.Add(Me.PictureBox1)
        Me.Panel14.Location = New System.Drawing.Point(170, 231)
        Me.Panel14.Name = "Panel14"
        Me.Panel14.Size = New System.Drawing.Size(93, 63)
        Me.Panel14.TabIndex = 443
        Me.Panel14.Visible = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button1.Location = New System.Drawing.Point(49, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(226, 32)
        Me.Button1.TabIndex = 421
        Me.Button1.Text = "test kikuchi"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Location = New System.Drawing.Point(129, 29)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(81, 14)
        Me.Label7.TabIndex = 441
        Me.Label7.Text = "Minimum size:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Location = New System.Drawing.Point(5, 29)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 14)
        Me.Label8.TabIndex = 442
        Me.Label8.Text = "Theresold :"
        '
        'NUD_mini_size
        '
        Me.NUD_mini_size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_mini_size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_mini_size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_mini_size.Location = New System.Drawing.Point(219, 27)
        Me.NUD_mini_size.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_mini_size.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_mini_size.Name = "NUD_mini_size"
        Me.NUD_mini_size.Size = New System.Drawing.Size(56, 20)
        Me.NUD_mini_size.TabIndex = 439
        Me.NUD_mini_size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_mini_size.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'NUD_filter
        '
        Me.NUD_filter.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_filter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_filter.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_filter.Location = New System.Drawing.Point(67, 27)
        Me.NUD_filter.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NUD_filter.Name = "NUD_filter"
        Me.NUD_filter.Size = New System.Drawing.Size(56, 20)
        Me.NUD_filter.TabIndex = 440
        Me.NUD_filter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_filter.Value = New Decimal(New Integer() {128, 0, 0, 0})
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(35, 56)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(240, 171)
        Me.PictureBox1.TabIndex = 438
        Me.PictureBox1.TabStop = False
        '
        'Video_Zoom_Out
        '
        Me.Video_Zoom_Out.BackColor = System.Drawing.Color.Transparent
        Me.Video_Zoom_Out.BackgroundImage = My.Resources.Resources.zoom_out
        Me.Video_Zoom_Out.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Video_Zoom_Out.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Video_Zoom_Out.FlatAppearance.BorderSize = 0
        Me.Video_Zoom_Out.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Video_Zoom_Out.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Video_Zoom_Out.ForeColor = System.Drawing.Color.GhostWhite
        Me.Video_Zoom_Out.Location = New System.Drawing.Point(60, 134)
        Me.Video_Zoom_Out.Name = "Video_Zoom_Out"
        Me.Video_Zoom_Out.Size = New System.Drawing.Size(47, 37)
        Me.Video_Zoom_Out.TabIndex = 451
        Me.Video_Zoom_Out.UseVisualStyleBackColor = False
        '
        'Video_Zoom_In
        '
        Me.Video_Zoom_In.BackColor = System.Drawing.Color.Transparent
        Me.Video_Zoom_In.BackgroundImage = My.Resources.Resources.zoom_in
        Me.Video_Zoom_In.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Video_Zoom_In.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Video_Zoom_In.FlatAppearance.BorderSize = 0
        Me.Video_Zoom_In.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Video_Zoom_In.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Video_Zoom_In.ForeColor = System.Drawing.Color.GhostWhite
        Me.Video_Zoom_In.Location = New System.Drawing.Point(7, 134)
        Me.Video_Zoom_In.Name = "Video_Zoom_In"
        Me.Video_Zoom_In.Size = New System.Drawing.Size(47, 37)
        Me.Video_Zoom_In.TabIndex = 450
        Me.Video_Zoom_In.UseVisualStyleBackColor = False
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.Label49.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label49.Location = New System.Drawing.Point(129, 48)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(65, 14)
        Me.Label49.TabIndex = 449
        Me.Label49.Text = "Kernel size:"
        '
        'NUD_Homomorph_Size
        '
        Me.NUD_Homomorph_Size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Homomorph_Size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Homomorph_Size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Homomorph_Size.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_Homomorph_Size.Location = New System.Drawing.Point(207, 46)
        Me.NUD_Homomorph_Size.Maximum = New Decimal(New Integer() {7, 0, 0, 0})
        Me.NUD_Homomorph_Size.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_Homomorph_Size.Name = "NUD_Homomorph_Size"
        Me.NUD_Homomorph_Size.Size = New System.Drawing.Size(56, 20)
        Me.NUD_Homomorph_Size.TabIndex = 448
        Me.NUD_Homomorph_Size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Homomorph_Size.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CheckBox3.Location = New System.Drawing.Point(11, 77)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(66, 18)
        Me.CheckBox3.TabIndex = 447
        Me.CheckBox3.Text = "Reverse"
        Me.CheckBox3.UseVisualStyleBackColor = True
        Me.CheckBox3.Visible = False
        '
        'ChkBx_Homomorphic
        '
        Me.ChkBx_Homomorphic.AutoSize = True
        Me.ChkBx_Homomorphic.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkBx_Homomorphic.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ChkBx_Homomorphic.Location = New System.Drawing.Point(11, 47)
        Me.ChkBx_Homomorphic.Name = "ChkBx_Homomorphic"
        Me.ChkBx_Homomorphic.Size = New System.Drawing.Size(101, 18)
        Me.ChkBx_Homomorphic.TabIndex = 446
        Me.ChkBx_Homomorphic.Text = "Homomorphic"
        Me.ChkBx_Homomorphic.UseVisualStyleBackColor = True
        '
        'ChkBx_Despeckle
        '
        Me.ChkBx_Despeckle.AutoSize = True
        Me.ChkBx_Despeckle.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkBx_Despeckle.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ChkBx_Despeckle.Location = New System.Drawing.Point(11, 17)
        Me.ChkBx_Despeckle.Name = "ChkBx_Despeckle"
        Me.ChkBx_Despeckle.Size = New System.Drawing.Size(78, 18)
        Me.ChkBx_Despeckle.TabIndex = 445
        Me.ChkBx_Despeckle.Text = "Despeckle"
        Me.ChkBx_Despeckle.UseVisualStyleBackColor = True
        '
        'Btn_Correction_Kikuchi
        '
        Me.Btn_Correction_Kikuchi.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Correction_Kikuchi.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Correction_Kikuchi.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Btn_Correction_Kikuchi.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Correction_Kikuchi.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Correction_Kikuchi.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Correction_Kikuchi.Location = New System.Drawing.Point(3, 201)
        Me.Btn_Correction_Kikuchi.Name = "Btn_Correction_Kikuchi"
        Me.Btn_Correction_Kikuchi.Size = New System.Drawing.Size(272, 24)
        Me.Btn_Correction_Kikuchi.TabIndex = 421
        Me.Btn_Correction_Kikuchi.Text = "Correction kikuchi"
        Me.Btn_Correction_Kikuchi.UseVisualStyleBackColor = False
        '
        'Labl_Status_Bar
        '
        Me.Labl_Status_Bar.AutoSize = True
        Me.Labl_Status_Bar.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.Labl_Status_Bar.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Labl_Status_Bar.Location = New System.Drawing.Point(8, 182)
        Me.Labl_Status_Bar.Name = "Labl_Status_Bar"
        Me.Labl_Status_Bar.Size = New System.Drawing.Size(10, 14)
        Me.Labl_Status_Bar.TabIndex = 444
        Me.Labl_Status_Bar.Text = "-"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.Label47.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label47.Location = New System.Drawing.Point(182, 77)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(81, 14)
        Me.Label47.TabIndex = 441
        Me.Label47.Text = "Minimum size:"
        Me.Label47.Visible = False
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.Label48.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label48.Location = New System.Drawing.Point(155, 17)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(47, 14)
        Me.Label48.TabIndex = 442
        Me.Label48.Text = "Radius :"
        '
        'NumericUpDown3
        '
        Me.NumericUpDown3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NumericUpDown3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown3.Location = New System.Drawing.Point(207, 94)
        Me.NumericUpDown3.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDown3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown3.Name = "NumericUpDown3"
        Me.NumericUpDown3.Size = New System.Drawing.Size(56, 20)
        Me.NumericUpDown3.TabIndex = 439
        Me.NumericUpDown3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown3.Value = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NumericUpDown3.Visible = False
        '
        'NUD_Despeckle_Radius
        '
        Me.NUD_Despeckle_Radius.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Despeckle_Radius.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Despeckle_Radius.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Despeckle_Radius.Location = New System.Drawing.Point(207, 15)
        Me.NUD_Despeckle_Radius.Name = "NUD_Despeckle_Radius"
        Me.NUD_Despeckle_Radius.Size = New System.Drawing.Size(56, 20)
        Me.NUD_Despeckle_Radius.TabIndex = 440
        Me.NUD_Despeckle_Radius.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Despeckle_Radius.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label21.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label21.Location = New System.Drawing.Point(0, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(281, 19)
        Me.Label21.TabIndex = 42
        Me.Label21.Text = "Digital Micromirror Device"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_send_to_dmd
        '
        Me.btn_send_to_dmd.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_send_to_dmd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_send_to_dmd.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_send_to_dmd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_send_to_dmd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_send_to_dmd.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_send_to_dmd.Location = New System.Drawing.Point(3, 303)
        Me.btn_send_to_dmd.Name = "btn_send_to_dmd"
        Me.btn_send_to_dmd.Size = New System.Drawing.Size(274, 25)
        Me.btn_send_to_dmd.TabIndex = 421
        Me.btn_send_to_dmd.Text = "Send to DMD"
        Me.btn_send_to_dmd.UseVisualStyleBackColor = False
        '
        'CB_reverse
        '
        Me.CB_reverse.AutoSize = True
        Me.CB_reverse.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_reverse.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_reverse.Location = New System.Drawing.Point(4, 279)
        Me.CB_reverse.Name = "CB_reverse"
        Me.CB_reverse.Size = New System.Drawing.Size(66, 18)
        Me.CB_reverse.TabIndex = 287
        Me.CB_reverse.Text = "Reverse"
        Me.CB_reverse.UseVisualStyleBackColor = True
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel9.BackgroundImage = My.Resources.Resources.dlp_chip3
        Me.Panel9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Panel9.Controls.Add(Me.PictureBox_DMD)
        Me.Panel9.Location = New System.Drawing.Point(4, 22)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(272, 250)
        Me.Panel9.TabIndex = 434
        '
        'PictureBox_DMD
        '
        Me.PictureBox_DMD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox_DMD.Location = New System.Drawing.Point(89, 69)
        Me.PictureBox_DMD.Name = "PictureBox_DMD"
        Me.PictureBox_DMD.Size = New System.Drawing.Size(111, 83)
        Me.PictureBox_DMD.TabIndex = 433
        Me.PictureBox_DMD.TabStop = False
        '
        'cb_filter
        '
        Me.cb_filter.AutoSize = True
        Me.cb_filter.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cb_filter.ForeColor = System.Drawing.Color.DodgerBlue
        Me.cb_filter.Location = New System.Drawing.Point(36, 214)
        Me.cb_filter.Name = "cb_filter"
        Me.cb_filter.Size = New System.Drawing.Size(66, 18)
        Me.cb_filter.TabIndex = 287
        Me.cb_filter.Text = "Reverse"
        Me.cb_filter.UseVisualStyleBackColor = True
        Me.cb_filter.Visible = False
        '
        'PatternImage
        '
        Me.PatternImage.BackColor = System.Drawing.Color.Black
        Me.PatternImage.Location = New System.Drawing.Point(130, 215)
        Me.PatternImage.Name = "PatternImage"
        Me.PatternImage.Size = New System.Drawing.Size(66, 18)
        Me.PatternImage.TabIndex = 426
        Me.PatternImage.TabStop = False
        Me.PatternImage.Visible = False
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel11.Controls.Add(Me.ChK_Mask_From_File)
        Me.Panel11.Controls.Add(Me.Btn_DMD_Load_File)
        Me.Panel11.Controls.Add(Me.ListView1)
        Me.Panel11.Controls.Add(Me.Label36)
        Me.Panel11.Controls.Add(Me.NuD_Annulaire_R_int)
        Me.Panel11.Controls.Add(Me.NUD_Rext_Sect)
        Me.Panel11.Controls.Add(Me.NuD_Centre_X)
        Me.Panel11.Controls.Add(Me.Label12)
        Me.Panel11.Controls.Add(Me.NUD_FSD_Hauteur)
        Me.Panel11.Controls.Add(Me.Chk_Mask_Secteur_custom)
        Me.Panel11.Controls.Add(Me.NuD_Annulaire_R_HAADF_int)
        Me.Panel11.Controls.Add(Me.NuD_Centre_Y)
        Me.Panel11.Controls.Add(Me.NuD_Annulaire_R_HAADF_Ext)
        Me.Panel11.Controls.Add(Me.NuD_Annulaire_R_Ext)
        Me.Panel11.Controls.Add(Me.Label10)
        Me.Panel11.Controls.Add(Me.Chk_Mask_Secteur)
        Me.Panel11.Controls.Add(Me.Label20)
        Me.Panel11.Controls.Add(Me.Label16)
        Me.Panel11.Controls.Add(Me.Label1)
        Me.Panel11.Controls.Add(Me.ChK_Mask_Circulaire)
        Me.Panel11.Controls.Add(Me.NUD_CDF_App)
        Me.Panel11.Controls.Add(Me.NUD_Rint_Sect)
        Me.Panel11.Controls.Add(Me.Label3)
        Me.Panel11.Controls.Add(Me.Label15)
        Me.Panel11.Controls.Add(Me.Label19)
        Me.Panel11.Controls.Add(Me.Label11)
        Me.Panel11.Controls.Add(Me.NUD_custom_sector)
        Me.Panel11.Controls.Add(Me.Nud_Mask_Circulaire)
        Me.Panel11.Controls.Add(Me.NUD_CDF_Step)
        Me.Panel11.Controls.Add(Me.Label6)
        Me.Panel11.Controls.Add(Me.Label2)
        Me.Panel11.Controls.Add(Me.Label14)
        Me.Panel11.Controls.Add(Me.Chk_Mask_CDF)
        Me.Panel11.Controls.Add(Me.Chk_Mask_Jet)
        Me.Panel11.Controls.Add(Me.NuD_Rectangle)
        Me.Panel11.Controls.Add(Me.Chk_Mask_Annulaire)
        Me.Panel11.Controls.Add(Me.NUD_CDF_R)
        Me.Panel11.Controls.Add(Me.Label13)
        Me.Panel11.Controls.Add(Me.ChK_Mask_Rectangulaire)
        Me.Panel11.Controls.Add(Me.NUD_Secteur)
        Me.Panel11.Controls.Add(Me.Label18)
        Me.Panel11.Controls.Add(Me.DataGridView2)
        Me.Panel11.Controls.Add(Me.Chk_Mask_FSD)
        Me.Panel11.Controls.Add(Me.Label5)
        Me.Panel11.Controls.Add(Me.NUD_FSD_Position)
        Me.Panel11.Controls.Add(Me.CB_horizontal_FSD)
        Me.Panel11.Location = New System.Drawing.Point(4, 41)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(252, 749)
        Me.Panel11.TabIndex = 436
        '
        'ChK_Mask_From_File
        '
        Me.ChK_Mask_From_File.AutoSize = True
        Me.ChK_Mask_From_File.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChK_Mask_From_File.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ChK_Mask_From_File.Location = New System.Drawing.Point(13, 570)
        Me.ChK_Mask_From_File.Name = "ChK_Mask_From_File"
        Me.ChK_Mask_From_File.Size = New System.Drawing.Size(74, 18)
        Me.ChK_Mask_From_File.TabIndex = 423
        Me.ChK_Mask_From_File.Text = "From File"
        Me.ChK_Mask_From_File.UseVisualStyleBackColor = True
        '
        'Btn_DMD_Load_File
        '
        Me.Btn_DMD_Load_File.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_DMD_Load_File.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_DMD_Load_File.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Btn_DMD_Load_File.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_DMD_Load_File.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_DMD_Load_File.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_DMD_Load_File.Location = New System.Drawing.Point(133, 565)
        Me.Btn_DMD_Load_File.Name = "Btn_DMD_Load_File"
        Me.Btn_DMD_Load_File.Size = New System.Drawing.Size(113, 24)
        Me.Btn_DMD_Load_File.TabIndex = 422
        Me.Btn_DMD_Load_File.Text = "Load a file"
        Me.Btn_DMD_Load_File.UseVisualStyleBackColor = False
        Me.Btn_DMD_Load_File.Visible = False
        '
        'ListView1
        '
        Me.ListView1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView1.CheckBoxes = True
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListView1.ForeColor = System.Drawing.Color.Yellow
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HideSelection = False
        ListViewItem73.StateImageIndex = 0
        ListViewItem74.StateImageIndex = 0
        ListViewItem75.StateImageIndex = 0
        ListViewItem76.StateImageIndex = 0
        ListViewItem77.StateImageIndex = 0
        ListViewItem78.StateImageIndex = 0
        ListViewItem79.StateImageIndex = 0
        ListViewItem80.StateImageIndex = 0
        ListViewItem81.StateImageIndex = 0
        ListViewItem82.StateImageIndex = 0
        ListViewItem83.StateImageIndex = 0
        ListViewItem84.StateImageIndex = 0
        Me.ListView1.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem73, ListViewItem74, ListViewItem75, ListViewItem76, ListViewItem77, ListViewItem78, ListViewItem79, ListViewItem80, ListViewItem81, ListViewItem82, ListViewItem83, ListViewItem84})
        Me.ListView1.Location = New System.Drawing.Point(146, 118)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(88, 104)
        Me.ListView1.TabIndex = 287
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.List
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Width = 40
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label36.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label36.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label36.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label36.Location = New System.Drawing.Point(0, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(250, 19)
        Me.Label36.TabIndex = 42
        Me.Label36.Text = "Select Areas"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NuD_Annulaire_R_int
        '
        Me.NuD_Annulaire_R_int.BackColor = System.Drawing.Color.BlueViolet
        Me.NuD_Annulaire_R_int.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NuD_Annulaire_R_int.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NuD_Annulaire_R_int.Location = New System.Drawing.Point(180, 260)
        Me.NuD_Annulaire_R_int.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NuD_Annulaire_R_int.Name = "NuD_Annulaire_R_int"
        Me.NuD_Annulaire_R_int.Size = New System.Drawing.Size(54, 20)
        Me.NuD_Annulaire_R_int.TabIndex = 35
        Me.NuD_Annulaire_R_int.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NuD_Annulaire_R_int.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'NUD_Rext_Sect
        '
        Me.NUD_Rext_Sect.BackColor = System.Drawing.Color.Yellow
        Me.NUD_Rext_Sect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Rext_Sect.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Rext_Sect.Location = New System.Drawing.Point(76, 152)
        Me.NUD_Rext_Sect.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Rext_Sect.Name = "NUD_Rext_Sect"
        Me.NUD_Rext_Sect.Size = New System.Drawing.Size(54, 20)
        Me.NUD_Rext_Sect.TabIndex = 45
        Me.NUD_Rext_Sect.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Rext_Sect.Value = New Decimal(New Integer() {250, 0, 0, 0})
        '
        'NuD_Centre_X
        '
        Me.NuD_Centre_X.BackColor = System.Drawing.Color.DodgerBlue
        Me.NuD_Centre_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NuD_Centre_X.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NuD_Centre_X.Location = New System.Drawing.Point(74, 30)
        Me.NuD_Centre_X.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NuD_Centre_X.Name = "NuD_Centre_X"
        Me.NuD_Centre_X.Size = New System.Drawing.Size(60, 20)
        Me.NuD_Centre_X.TabIndex = 37
        Me.NuD_Centre_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Yellow
        Me.Label12.Location = New System.Drawing.Point(30, 153)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(36, 14)
        Me.Label12.TabIndex = 44
        Me.Label12.Text = "R ext."
        '
        'NUD_FSD_Hauteur
        '
        Me.NUD_FSD_Hauteur.BackColor = System.Drawing.Color.Cyan
        Me.NUD_FSD_Hauteur.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_FSD_Hauteur.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_FSD_Hauteur.Location = New System.Drawing.Point(99, 289)
        Me.NUD_FSD_Hauteur.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_FSD_Hauteur.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_FSD_Hauteur.Name = "NUD_FSD_Hauteur"
        Me.NUD_FSD_Hauteur.Size = New System.Drawing.Size(54, 20)
        Me.NUD_FSD_Hauteur.TabIndex = 41
        Me.NUD_FSD_Hauteur.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_FSD_Hauteur.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Chk_Mask_Secteur_custom
        '
        Me.Chk_Mask_Secteur_custom.AutoSize = True
        Me.Chk_Mask_Secteur_custom.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_Mask_Secteur_custom.ForeColor = System.Drawing.Color.Orange
        Me.Chk_Mask_Secteur_custom.Location = New System.Drawing.Point(14, 402)
        Me.Chk_Mask_Secteur_custom.Name = "Chk_Mask_Secteur_custom"
        Me.Chk_Mask_Secteur_custom.Size = New System.Drawing.Size(100, 18)
        Me.Chk_Mask_Secteur_custom.TabIndex = 127
        Me.Chk_Mask_Secteur_custom.Text = "Custom Sector"
        Me.Chk_Mask_Secteur_custom.UseVisualStyleBackColor = True
        '
        'NuD_Annulaire_R_HAADF_int
        '
        Me.NuD_Annulaire_R_HAADF_int.BackColor = System.Drawing.Color.DodgerBlue
        Me.NuD_Annulaire_R_HAADF_int.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NuD_Annulaire_R_HAADF_int.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NuD_Annulaire_R_HAADF_int.Location = New System.Drawing.Point(71, 260)
        Me.NuD_Annulaire_R_HAADF_int.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NuD_Annulaire_R_HAADF_int.Name = "NuD_Annulaire_R_HAADF_int"
        Me.NuD_Annulaire_R_HAADF_int.Size = New System.Drawing.Size(54, 20)
        Me.NuD_Annulaire_R_HAADF_int.TabIndex = 42
        Me.NuD_Annulaire_R_HAADF_int.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NuD_Annulaire_R_HAADF_int.Value = New Decimal(New Integer() {300, 0, 0, 0})
        '
        'NuD_Centre_Y
        '
        Me.NuD_Centre_Y.BackColor = System.Drawing.Color.DodgerBlue
        Me.NuD_Centre_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NuD_Centre_Y.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NuD_Centre_Y.Location = New System.Drawing.Point(162, 30)
        Me.NuD_Centre_Y.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NuD_Centre_Y.Name = "NuD_Centre_Y"
        Me.NuD_Centre_Y.Size = New System.Drawing.Size(60, 20)
        Me.NuD_Centre_Y.TabIndex = 38
        Me.NuD_Centre_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NuD_Annulaire_R_HAADF_Ext
        '
        Me.NuD_Annulaire_R_HAADF_Ext.BackColor = System.Drawing.Color.DodgerBlue
        Me.NuD_Annulaire_R_HAADF_Ext.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NuD_Annulaire_R_HAADF_Ext.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NuD_Annulaire_R_HAADF_Ext.Location = New System.Drawing.Point(71, 232)
        Me.NuD_Annulaire_R_HAADF_Ext.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NuD_Annulaire_R_HAADF_Ext.Name = "NuD_Annulaire_R_HAADF_Ext"
        Me.NuD_Annulaire_R_HAADF_Ext.Size = New System.Drawing.Size(54, 20)
        Me.NuD_Annulaire_R_HAADF_Ext.TabIndex = 45
        Me.NuD_Annulaire_R_HAADF_Ext.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NuD_Annulaire_R_HAADF_Ext.Value = New Decimal(New Integer() {400, 0, 0, 0})
        '
        'NuD_Annulaire_R_Ext
        '
        Me.NuD_Annulaire_R_Ext.BackColor = System.Drawing.Color.BlueViolet
        Me.NuD_Annulaire_R_Ext.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NuD_Annulaire_R_Ext.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NuD_Annulaire_R_Ext.Location = New System.Drawing.Point(180, 232)
        Me.NuD_Annulaire_R_Ext.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NuD_Annulaire_R_Ext.Name = "NuD_Annulaire_R_Ext"
        Me.NuD_Annulaire_R_Ext.Size = New System.Drawing.Size(54, 20)
        Me.NuD_Annulaire_R_Ext.TabIndex = 36
        Me.NuD_Annulaire_R_Ext.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NuD_Annulaire_R_Ext.Value = New Decimal(New Integer() {200, 0, 0, 0})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(23, 235)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 14)
        Me.Label10.TabIndex = 44
        Me.Label10.Text = "R1 ext."
        '
        'Chk_Mask_Secteur
        '
        Me.Chk_Mask_Secteur.AutoSize = True
        Me.Chk_Mask_Secteur.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_Mask_Secteur.ForeColor = System.Drawing.Color.Yellow
        Me.Chk_Mask_Secteur.Location = New System.Drawing.Point(13, 122)
        Me.Chk_Mask_Secteur.Name = "Chk_Mask_Secteur"
        Me.Chk_Mask_Secteur.Size = New System.Drawing.Size(58, 18)
        Me.Chk_Mask_Secteur.TabIndex = 127
        Me.Chk_Mask_Secteur.Text = "Sector"
        Me.Chk_Mask_Secteur.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.HotPink
        Me.Label20.Location = New System.Drawing.Point(137, 367)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(47, 14)
        Me.Label20.TabIndex = 286
        Me.Label20.Text = "Step (°):"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Orange
        Me.Label16.Location = New System.Drawing.Point(13, 450)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(17, 14)
        Me.Label16.TabIndex = 275
        Me.Label16.Text = "X:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(26, 263)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 14)
        Me.Label1.TabIndex = 43
        Me.Label1.Text = "R1 int."
        '
        'ChK_Mask_Circulaire
        '
        Me.ChK_Mask_Circulaire.AutoSize = True
        Me.ChK_Mask_Circulaire.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChK_Mask_Circulaire.ForeColor = System.Drawing.Color.OrangeRed
        Me.ChK_Mask_Circulaire.Location = New System.Drawing.Point(14, 92)
        Me.ChK_Mask_Circulaire.Name = "ChK_Mask_Circulaire"
        Me.ChK_Mask_Circulaire.Size = New System.Drawing.Size(64, 18)
        Me.ChK_Mask_Circulaire.TabIndex = 126
        Me.ChK_Mask_Circulaire.Text = "Circular"
        Me.ChK_Mask_Circulaire.UseVisualStyleBackColor = True
        '
        'NUD_CDF_App
        '
        Me.NUD_CDF_App.BackColor = System.Drawing.Color.HotPink
        Me.NUD_CDF_App.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_CDF_App.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_CDF_App.Location = New System.Drawing.Point(71, 364)
        Me.NUD_CDF_App.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_CDF_App.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_CDF_App.Name = "NUD_CDF_App"
        Me.NUD_CDF_App.Size = New System.Drawing.Size(61, 20)
        Me.NUD_CDF_App.TabIndex = 285
        Me.NUD_CDF_App.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_CDF_App.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'NUD_Rint_Sect
        '
        Me.NUD_Rint_Sect.BackColor = System.Drawing.Color.Yellow
        Me.NUD_Rint_Sect.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Rint_Sect.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Rint_Sect.Location = New System.Drawing.Point(76, 178)
        Me.NUD_Rint_Sect.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Rint_Sect.Name = "NUD_Rint_Sect"
        Me.NUD_Rint_Sect.Size = New System.Drawing.Size(54, 20)
        Me.NUD_Rint_Sect.TabIndex = 42
        Me.NUD_Rint_Sect.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Rint_Sect.Value = New Decimal(New Integer() {150, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.BlueViolet
        Me.Label3.Location = New System.Drawing.Point(130, 235)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 14)
        Me.Label3.TabIndex = 44
        Me.Label3.Text = "R2 ext."
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Orange
        Me.Label15.Location = New System.Drawing.Point(12, 516)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(17, 14)
        Me.Label15.TabIndex = 274
        Me.Label15.Text = "R:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.HotPink
        Me.Label19.Location = New System.Drawing.Point(3, 367)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(61, 14)
        Me.Label19.TabIndex = 284
        Me.Label19.Text = "Apperture:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label11.Location = New System.Drawing.Point(14, 32)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(54, 14)
        Me.Label11.TabIndex = 39
        Me.Label11.Text = "Center X:"
        '
        'NUD_custom_sector
        '
        Me.NUD_custom_sector.BackColor = System.Drawing.Color.Orange
        Me.NUD_custom_sector.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_custom_sector.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_custom_sector.Location = New System.Drawing.Point(120, 400)
        Me.NUD_custom_sector.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.NUD_custom_sector.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_custom_sector.Name = "NUD_custom_sector"
        Me.NUD_custom_sector.Size = New System.Drawing.Size(54, 20)
        Me.NUD_custom_sector.TabIndex = 43
        Me.NUD_custom_sector.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_custom_sector.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'Nud_Mask_Circulaire
        '
        Me.Nud_Mask_Circulaire.BackColor = System.Drawing.Color.OrangeRed
        Me.Nud_Mask_Circulaire.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Nud_Mask_Circulaire.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Nud_Mask_Circulaire.Location = New System.Drawing.Point(115, 92)
        Me.Nud_Mask_Circulaire.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.Nud_Mask_Circulaire.Name = "Nud_Mask_Circulaire"
        Me.Nud_Mask_Circulaire.Size = New System.Drawing.Size(54, 20)
        Me.Nud_Mask_Circulaire.TabIndex = 34
        Me.Nud_Mask_Circulaire.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Nud_Mask_Circulaire.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'NUD_CDF_Step
        '
        Me.NUD_CDF_Step.BackColor = System.Drawing.Color.HotPink
        Me.NUD_CDF_Step.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_CDF_Step.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_CDF_Step.Location = New System.Drawing.Point(185, 364)
        Me.NUD_CDF_Step.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_CDF_Step.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_CDF_Step.Name = "NUD_CDF_Step"
        Me.NUD_CDF_Step.Size = New System.Drawing.Size(54, 20)
        Me.NUD_CDF_Step.TabIndex = 283
        Me.NUD_CDF_Step.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_CDF_Step.Value = New Decimal(New Integer() {36, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Yellow
        Me.Label6.Location = New System.Drawing.Point(32, 178)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(34, 14)
        Me.Label6.TabIndex = 43
        Me.Label6.Text = "R int."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.BlueViolet
        Me.Label2.Location = New System.Drawing.Point(133, 263)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 14)
        Me.Label2.TabIndex = 43
        Me.Label2.Text = "R2 int."
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.749999!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Orange
        Me.Label14.Location = New System.Drawing.Point(11, 492)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(18, 16)
        Me.Label14.TabIndex = 273
        Me.Label14.Text = "a:"
        '
        'Chk_Mask_CDF
        '
        Me.Chk_Mask_CDF.AutoSize = True
        Me.Chk_Mask_CDF.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_Mask_CDF.ForeColor = System.Drawing.Color.HotPink
        Me.Chk_Mask_CDF.Location = New System.Drawing.Point(14, 334)
        Me.Chk_Mask_CDF.Name = "Chk_Mask_CDF"
        Me.Chk_Mask_CDF.Size = New System.Drawing.Size(109, 18)
        Me.Chk_Mask_CDF.TabIndex = 282
        Me.Chk_Mask_CDF.Text = "Conical D.F.    R:"
        Me.Chk_Mask_CDF.UseVisualStyleBackColor = True
        '
        'Chk_Mask_Jet
        '
        Me.Chk_Mask_Jet.AutoSize = True
        Me.Chk_Mask_Jet.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_Mask_Jet.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Chk_Mask_Jet.Location = New System.Drawing.Point(82, 209)
        Me.Chk_Mask_Jet.Name = "Chk_Mask_Jet"
        Me.Chk_Mask_Jet.Size = New System.Drawing.Size(41, 18)
        Me.Chk_Mask_Jet.TabIndex = 125
        Me.Chk_Mask_Jet.Text = "Jet"
        Me.Chk_Mask_Jet.UseVisualStyleBackColor = True
        '
        'NuD_Rectangle
        '
        Me.NuD_Rectangle.BackColor = System.Drawing.Color.GreenYellow
        Me.NuD_Rectangle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NuD_Rectangle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NuD_Rectangle.Location = New System.Drawing.Point(115, 63)
        Me.NuD_Rectangle.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NuD_Rectangle.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NuD_Rectangle.Name = "NuD_Rectangle"
        Me.NuD_Rectangle.Size = New System.Drawing.Size(54, 20)
        Me.NuD_Rectangle.TabIndex = 41
        Me.NuD_Rectangle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NuD_Rectangle.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Chk_Mask_Annulaire
        '
        Me.Chk_Mask_Annulaire.AutoSize = True
        Me.Chk_Mask_Annulaire.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_Mask_Annulaire.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Chk_Mask_Annulaire.Location = New System.Drawing.Point(14, 209)
        Me.Chk_Mask_Annulaire.Name = "Chk_Mask_Annulaire"
        Me.Chk_Mask_Annulaire.Size = New System.Drawing.Size(66, 18)
        Me.Chk_Mask_Annulaire.TabIndex = 125
        Me.Chk_Mask_Annulaire.Text = "Annular"
        Me.Chk_Mask_Annulaire.UseVisualStyleBackColor = True
        '
        'NUD_CDF_R
        '
        Me.NUD_CDF_R.BackColor = System.Drawing.Color.HotPink
        Me.NUD_CDF_R.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_CDF_R.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_CDF_R.Location = New System.Drawing.Point(125, 333)
        Me.NUD_CDF_R.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_CDF_R.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_CDF_R.Name = "NUD_CDF_R"
        Me.NUD_CDF_R.Size = New System.Drawing.Size(54, 20)
        Me.NUD_CDF_R.TabIndex = 281
        Me.NUD_CDF_R.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_CDF_R.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Orange
        Me.Label13.Location = New System.Drawing.Point(13, 472)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(17, 14)
        Me.Label13.TabIndex = 276
        Me.Label13.Text = "Y:"
        '
        'ChK_Mask_Rectangulaire
        '
        Me.ChK_Mask_Rectangulaire.AutoSize = True
        Me.ChK_Mask_Rectangulaire.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChK_Mask_Rectangulaire.ForeColor = System.Drawing.Color.GreenYellow
        Me.ChK_Mask_Rectangulaire.Location = New System.Drawing.Point(14, 63)
        Me.ChK_Mask_Rectangulaire.Name = "ChK_Mask_Rectangulaire"
        Me.ChK_Mask_Rectangulaire.Size = New System.Drawing.Size(86, 18)
        Me.ChK_Mask_Rectangulaire.TabIndex = 124
        Me.ChK_Mask_Rectangulaire.Text = "Rectangular"
        Me.ChK_Mask_Rectangulaire.UseVisualStyleBackColor = True
        '
        'NUD_Secteur
        '
        Me.NUD_Secteur.BackColor = System.Drawing.Color.Yellow
        Me.NUD_Secteur.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Secteur.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Secteur.Location = New System.Drawing.Point(76, 122)
        Me.NUD_Secteur.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.NUD_Secteur.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Secteur.Name = "NUD_Secteur"
        Me.NUD_Secteur.Size = New System.Drawing.Size(54, 20)
        Me.NUD_Secteur.TabIndex = 43
        Me.NUD_Secteur.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Secteur.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Cyan
        Me.Label18.Location = New System.Drawing.Point(161, 292)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(17, 14)
        Me.Label18.TabIndex = 280
        Me.Label18.Text = "Y:"
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeColumns = False
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.DataGridView2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView2.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView2.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle33.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle33.ForeColor = System.Drawing.Color.Orange
        DataGridViewCellStyle33.SelectionBackColor = System.Drawing.Color.Orange
        DataGridViewCellStyle33.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle33.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView2.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle33
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5})
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle34.BackColor = System.Drawing.Color.Orange
        DataGridViewCellStyle34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle34.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle34.SelectionForeColor = System.Drawing.Color.Orange
        DataGridViewCellStyle34.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle34
        Me.DataGridView2.EnableHeadersVisualStyles = False
        Me.DataGridView2.GridColor = System.Drawing.Color.White
        Me.DataGridView2.Location = New System.Drawing.Point(32, 427)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.RowHeadersVisible = False
        Me.DataGridView2.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView2.Size = New System.Drawing.Size(198, 126)
        Me.DataGridView2.TabIndex = 278
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "#1"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 50
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "#2"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 50
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "#3"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 50
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "#4"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Width = 50
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "#5"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Width = 50
        '
        'Chk_Mask_FSD
        '
        Me.Chk_Mask_FSD.AutoSize = True
        Me.Chk_Mask_FSD.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chk_Mask_FSD.ForeColor = System.Drawing.Color.Cyan
        Me.Chk_Mask_FSD.Location = New System.Drawing.Point(14, 290)
        Me.Chk_Mask_FSD.Name = "Chk_Mask_FSD"
        Me.Chk_Mask_FSD.Size = New System.Drawing.Size(84, 18)
        Me.Chk_Mask_FSD.TabIndex = 124
        Me.Chk_Mask_FSD.Text = "F. S. D.    H:"
        Me.Chk_Mask_FSD.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(139, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(17, 14)
        Me.Label5.TabIndex = 40
        Me.Label5.Text = "Y:"
        '
        'NUD_FSD_Position
        '
        Me.NUD_FSD_Position.BackColor = System.Drawing.Color.Cyan
        Me.NUD_FSD_Position.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_FSD_Position.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_FSD_Position.Location = New System.Drawing.Point(182, 289)
        Me.NUD_FSD_Position.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_FSD_Position.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_FSD_Position.Name = "NUD_FSD_Position"
        Me.NUD_FSD_Position.Size = New System.Drawing.Size(54, 20)
        Me.NUD_FSD_Position.TabIndex = 279
        Me.NUD_FSD_Position.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_FSD_Position.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CB_horizontal_FSD
        '
        Me.CB_horizontal_FSD.AutoSize = True
        Me.CB_horizontal_FSD.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_horizontal_FSD.ForeColor = System.Drawing.Color.Cyan
        Me.CB_horizontal_FSD.Location = New System.Drawing.Point(14, 309)
        Me.CB_horizontal_FSD.Name = "CB_horizontal_FSD"
        Me.CB_horizontal_FSD.Size = New System.Drawing.Size(80, 18)
        Me.CB_horizontal_FSD.TabIndex = 124
        Me.CB_horizontal_FSD.Text = "Horizontal"
        Me.CB_horizontal_FSD.UseVisualStyleBackColor = True
        '
        'Panel_areas
        '
        Me.Panel_areas.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Panel_areas.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_areas.Controls.Add(Me.Btn_Take_Image_Very_Slow)
        Me.Panel_areas.Controls.Add(Me.Label53)
        Me.Panel_areas.Controls.Add(Me.NUD_DMD_Binning)
        Me.Panel_areas.Controls.Add(Me.Btn_Take_Image_Middle)
        Me.Panel_areas.Controls.Add(Me.Btn_Take_Image_Slow)
        Me.Panel_areas.Controls.Add(Me.Btn_Map_DMD)
        Me.Panel_areas.Controls.Add(Me.btn_launch_test_map)
        Me.Panel_areas.Controls.Add(Me.TxtB_Camera_Info)
        Me.Panel_areas.Controls.Add(Me.Lbl_Retour)
        Me.Panel_areas.Controls.Add(Me.Btn_Take_Image)
        Me.Panel_areas.Controls.Add(Me.Label_areas)
        Me.Panel_areas.Controls.Add(Me.lbl_expected_time)
        Me.Panel_areas.Controls.Add(Me.Panel8)
        Me.Panel_areas.Controls.Add(Me.Panel13)
        Me.Panel_areas.Controls.Add(Me.btn_launch_map)
        Me.Panel_areas.Controls.Add(Me.Label27)
        Me.Panel_areas.Controls.Add(Me.Panel12)
        Me.Panel_areas.Controls.Add(Me.lbl_pattern_size)
        Me.Panel_areas.Location = New System.Drawing.Point(28, 104)
        Me.Panel_areas.Name = "Panel_areas"
        Me.Panel_areas.Size = New System.Drawing.Size(844, 754)
        Me.Panel_areas.TabIndex = 410
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label53.Location = New System.Drawing.Point(151, 639)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(50, 14)
        Me.Label53.TabIndex = 448
        Me.Label53.Text = "Binning:"
        '
        'NUD_DMD_Binning
        '
        Me.NUD_DMD_Binning.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_DMD_Binning.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_DMD_Binning.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_DMD_Binning.Location = New System.Drawing.Point(204, 636)
        Me.NUD_DMD_Binning.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NUD_DMD_Binning.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_DMD_Binning.Name = "NUD_DMD_Binning"
        Me.NUD_DMD_Binning.Size = New System.Drawing.Size(54, 20)
        Me.NUD_DMD_Binning.TabIndex = 447
        Me.NUD_DMD_Binning.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_DMD_Binning.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Btn_Take_Image_Middle
        '
        Me.Btn_Take_Image_Middle.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Take_Image_Middle.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Take_Image_Middle.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Btn_Take_Image_Middle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Take_Image_Middle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Take_Image_Middle.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Take_Image_Middle.Location = New System.Drawing.Point(86, 600)
        Me.Btn_Take_Image_Middle.Name = "Btn_Take_Image_Middle"
        Me.Btn_Take_Image_Middle.Size = New System.Drawing.Size(56, 25)
        Me.Btn_Take_Image_Middle.TabIndex = 446
        Me.Btn_Take_Image_Middle.Text = "Middle"
        Me.Btn_Take_Image_Middle.UseVisualStyleBackColor = False
        '
        'Btn_Take_Image_Slow
        '
        Me.Btn_Take_Image_Slow.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Take_Image_Slow.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Take_Image_Slow.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Btn_Take_Image_Slow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Take_Image_Slow.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Take_Image_Slow.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Take_Image_Slow.Location = New System.Drawing.Point(146, 600)
        Me.Btn_Take_Image_Slow.Name = "Btn_Take_Image_Slow"
        Me.Btn_Take_Image_Slow.Size = New System.Drawing.Size(54, 25)
        Me.Btn_Take_Image_Slow.TabIndex = 445
        Me.Btn_Take_Image_Slow.Text = "Slow"
        Me.Btn_Take_Image_Slow.UseVisualStyleBackColor = False
        '
        'Btn_Map_DMD
        '
        Me.Btn_Map_DMD.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Map_DMD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Map_DMD.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Btn_Map_DMD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Map_DMD.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Map_DMD.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Map_DMD.Location = New System.Drawing.Point(3, 632)
        Me.Btn_Map_DMD.Name = "Btn_Map_DMD"
        Me.Btn_Map_DMD.Size = New System.Drawing.Size(132, 24)
        Me.Btn_Map_DMD.TabIndex = 444
        Me.Btn_Map_DMD.Text = "PM Mapping DMD"
        Me.Btn_Map_DMD.UseVisualStyleBackColor = False
        '
        'btn_launch_test_map
        '
        Me.btn_launch_test_map.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_launch_test_map.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_launch_test_map.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_launch_test_map.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_launch_test_map.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_launch_test_map.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_launch_test_map.Location = New System.Drawing.Point(4, 569)
        Me.btn_launch_test_map.Name = "btn_launch_test_map"
        Me.btn_launch_test_map.Size = New System.Drawing.Size(254, 25)
        Me.btn_launch_test_map.TabIndex = 442
        Me.btn_launch_test_map.Text = "Camera Mapping Image"
        Me.btn_launch_test_map.UseVisualStyleBackColor = False
        '
        'TxtB_Camera_Info
        '
        Me.TxtB_Camera_Info.BackColor = System.Drawing.Color.DodgerBlue
        Me.TxtB_Camera_Info.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtB_Camera_Info.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TxtB_Camera_Info.Location = New System.Drawing.Point(2, 678)
        Me.TxtB_Camera_Info.Multiline = True
        Me.TxtB_Camera_Info.Name = "TxtB_Camera_Info"
        Me.TxtB_Camera_Info.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtB_Camera_Info.Size = New System.Drawing.Size(253, 62)
        Me.TxtB_Camera_Info.TabIndex = 441
        Me.TxtB_Camera_Info.Text = "100"
        Me.TxtB_Camera_Info.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Lbl_Retour
        '
        Me.Lbl_Retour.AutoSize = True
        Me.Lbl_Retour.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Retour.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Lbl_Retour.ForeColor = System.Drawing.Color.Honeydew
        Me.Lbl_Retour.Location = New System.Drawing.Point(5, 658)
        Me.Lbl_Retour.Name = "Lbl_Retour"
        Me.Lbl_Retour.Size = New System.Drawing.Size(78, 15)
        Me.Lbl_Retour.TabIndex = 440
        Me.Lbl_Retour.Text = "Camera infos"
        Me.Lbl_Retour.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Btn_Take_Image
        '
        Me.Btn_Take_Image.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Take_Image.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Take_Image.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Btn_Take_Image.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Take_Image.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Take_Image.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Take_Image.Location = New System.Drawing.Point(4, 600)
        Me.Btn_Take_Image.Name = "Btn_Take_Image"
        Me.Btn_Take_Image.Size = New System.Drawing.Size(79, 25)
        Me.Btn_Take_Image.TabIndex = 428
        Me.Btn_Take_Image.Text = "PM Image"
        Me.Btn_Take_Image.UseVisualStyleBackColor = False
        '
        'Label_areas
        '
        Me.Label_areas.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label_areas.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_areas.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_areas.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_areas.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label_areas.Location = New System.Drawing.Point(0, 0)
        Me.Label_areas.Name = "Label_areas"
        Me.Label_areas.Size = New System.Drawing.Size(842, 38)
        Me.Label_areas.TabIndex = 42
        Me.Label_areas.Text = "Mapping"
        Me.Label_areas.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_expected_time
        '
        Me.lbl_expected_time.AutoSize = True
        Me.lbl_expected_time.BackColor = System.Drawing.Color.Transparent
        Me.lbl_expected_time.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.lbl_expected_time.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_expected_time.Location = New System.Drawing.Point(9, 518)
        Me.lbl_expected_time.Name = "lbl_expected_time"
        Me.lbl_expected_time.Size = New System.Drawing.Size(83, 15)
        Me.lbl_expected_time.TabIndex = 126
        Me.lbl_expected_time.Text = "Save Patterns"
        Me.lbl_expected_time.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel8
        '
        Me.Panel8.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.SplitContainer1)
        Me.Panel8.Controls.Add(Me.Btn_Parametres_Aquisition)
        Me.Panel8.Controls.Add(Me.CB_cameras_tkd)
        Me.Panel8.Controls.Add(Me.Label33)
        Me.Panel8.Controls.Add(Me.NumericUpDown2)
        Me.Panel8.Controls.Add(Me.Label32)
        Me.Panel8.Controls.Add(Me.NumericUpDown1)
        Me.Panel8.Controls.Add(Me.btn_camera_tkd_off)
        Me.Panel8.Controls.Add(Me.btn_camera_tkd_on)
        Me.Panel8.Controls.Add(Me.Label30)
        Me.Panel8.Location = New System.Drawing.Point(262, 44)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(575, 700)
        Me.Panel8.TabIndex = 435
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer1.Location = New System.Drawing.Point(4, 25)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer3)
        Me.SplitContainer1.Size = New System.Drawing.Size(563, 635)
        Me.SplitContainer1.SplitterDistance = 322
        Me.SplitContainer1.TabIndex = 432
        '
        'SplitContainer2
        '
        Me.SplitContainer2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.PictureBox_Image)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.PictureBox_Kiku_Complet)
        Me.SplitContainer2.Size = New System.Drawing.Size(563, 322)
        Me.SplitContainer2.SplitterDistance = 279
        Me.SplitContainer2.TabIndex = 0
        '
        'PictureBox_Image
        '
        Me.PictureBox_Image.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox_Image.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox_Image.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox_Image.Name = "PictureBox_Image"
        Me.PictureBox_Image.Size = New System.Drawing.Size(277, 320)
        Me.PictureBox_Image.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_Image.TabIndex = 429
        Me.PictureBox_Image.TabStop = False
        '
        'PictureBox_Kiku_Complet
        '
        Me.PictureBox_Kiku_Complet.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox_Kiku_Complet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox_Kiku_Complet.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox_Kiku_Complet.Name = "PictureBox_Kiku_Complet"
        Me.PictureBox_Kiku_Complet.Size = New System.Drawing.Size(278, 320)
        Me.PictureBox_Kiku_Complet.TabIndex = 427
        Me.PictureBox_Kiku_Complet.TabStop = False
        '
        'SplitContainer3
        '
        Me.SplitContainer3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.VideoSourcePlayer2)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.PictureBox_Kiku_Crop)
        Me.SplitContainer3.Size = New System.Drawing.Size(563, 309)
        Me.SplitContainer3.SplitterDistance = 280
        Me.SplitContainer3.TabIndex = 0
        '
        'VideoSourcePlayer2
        '
        Me.VideoSourcePlayer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VideoSourcePlayer2.Location = New System.Drawing.Point(0, 0)
        Me.VideoSourcePlayer2.Name = "VideoSourcePlayer2"
        Me.VideoSourcePlayer2.Size = New System.Drawing.Size(278, 307)
        Me.VideoSourcePlayer2.TabIndex = 426
        Me.VideoSourcePlayer2.Text = "VideoSourcePlayer3"
        Me.VideoSourcePlayer2.VideoSource = Nothing
        '
        'PictureBox_Kiku_Crop
        '
        Me.PictureBox_Kiku_Crop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox_Kiku_Crop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox_Kiku_Crop.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox_Kiku_Crop.Name = "PictureBox_Kiku_Crop"
        Me.PictureBox_Kiku_Crop.Size = New System.Drawing.Size(277, 307)
        Me.PictureBox_Kiku_Crop.TabIndex = 430
        Me.PictureBox_Kiku_Crop.TabStop = False
        '
        'Btn_Parametres_Aquisition
        '
        Me.Btn_Parametres_Aquisition.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Parametres_Aquisition.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Parametres_Aquisition.BackgroundImage = My.Resources.Resources._0jtex_options
        Me.Btn_Parametres_Aquisition.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Parametres_Aquisition.FlatAppearance.BorderSize = 0
        Me.Btn_Parametres_Aquisition.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Parametres_Aquisition.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Parametres_Aquisition.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Parametres_Aquisition.Location = New System.Drawing.Point(537, 664)
        Me.Btn_Parametres_Aquisition.Name = "Btn_Parametres_Aquisition"
        Me.Btn_Parametres_Aquisition.Size = New System.Drawing.Size(30, 30)
        Me.Btn_Parametres_Aquisition.TabIndex = 431
        Me.Btn_Parametres_Aquisition.UseVisualStyleBackColor = False
        '
        'CB_cameras_tkd
        '
        Me.CB_cameras_tkd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CB_cameras_tkd.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_cameras_tkd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_cameras_tkd.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_cameras_tkd.FormattingEnabled = True
        Me.CB_cameras_tkd.Location = New System.Drawing.Point(5, 671)
        Me.CB_cameras_tkd.Name = "CB_cameras_tkd"
        Me.CB_cameras_tkd.Size = New System.Drawing.Size(246, 21)
        Me.CB_cameras_tkd.TabIndex = 425
        '
        'Label33
        '
        Me.Label33.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label33.Location = New System.Drawing.Point(513, 674)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(61, 14)
        Me.Label33.TabIndex = 43
        Me.Label33.Text = "Brightness"
        Me.Label33.Visible = False
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NumericUpDown2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NumericUpDown2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown2.Location = New System.Drawing.Point(558, 669)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumericUpDown2.Minimum = New Decimal(New Integer() {255, 0, 0, -2147483648})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.Size = New System.Drawing.Size(54, 20)
        Me.NumericUpDown2.TabIndex = 42
        Me.NumericUpDown2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown2.Visible = False
        '
        'Label32
        '
        Me.Label32.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label32.Location = New System.Drawing.Point(456, 678)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(51, 14)
        Me.Label32.TabIndex = 44
        Me.Label32.Text = "Contrast"
        Me.Label32.Visible = False
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.NumericUpDown1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NumericUpDown1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown1.Location = New System.Drawing.Point(482, 669)
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(54, 20)
        Me.NumericUpDown1.TabIndex = 45
        Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown1.Visible = False
        '
        'btn_camera_tkd_off
        '
        Me.btn_camera_tkd_off.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_camera_tkd_off.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_camera_tkd_off.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_camera_tkd_off.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_camera_tkd_off.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_camera_tkd_off.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_camera_tkd_off.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_camera_tkd_off.Location = New System.Drawing.Point(351, 669)
        Me.btn_camera_tkd_off.Name = "btn_camera_tkd_off"
        Me.btn_camera_tkd_off.Size = New System.Drawing.Size(94, 25)
        Me.btn_camera_tkd_off.TabIndex = 421
        Me.btn_camera_tkd_off.Text = "Camera Off"
        Me.btn_camera_tkd_off.UseVisualStyleBackColor = False
        '
        'btn_camera_tkd_on
        '
        Me.btn_camera_tkd_on.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_camera_tkd_on.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_camera_tkd_on.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_camera_tkd_on.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_camera_tkd_on.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_camera_tkd_on.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_camera_tkd_on.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_camera_tkd_on.Location = New System.Drawing.Point(257, 669)
        Me.btn_camera_tkd_on.Name = "btn_camera_tkd_on"
        Me.btn_camera_tkd_on.Size = New System.Drawing.Size(88, 25)
        Me.btn_camera_tkd_on.TabIndex = 421
        Me.btn_camera_tkd_on.Text = "Camera On"
        Me.btn_camera_tkd_on.UseVisualStyleBackColor = False
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label30.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label30.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label30.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label30.Location = New System.Drawing.Point(0, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(573, 19)
        Me.Label30.TabIndex = 42
        Me.Label30.Text = "Camera"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel13.Controls.Add(Me.NUD_TKD_Sub_Sampling)
        Me.Panel13.Controls.Add(Me.Label46)
        Me.Panel13.Controls.Add(Me.NUD_TKD_Frames)
        Me.Panel13.Controls.Add(Me.Label4)
        Me.Panel13.Controls.Add(Me.Label44)
        Me.Panel13.Controls.Add(Me.Label43)
        Me.Panel13.Controls.Add(Me.Label42)
        Me.Panel13.Controls.Add(Me.Label41)
        Me.Panel13.Controls.Add(Me.NUD_Location_Kiku_Height)
        Me.Panel13.Controls.Add(Me.NUD_Location_Kiku_Width)
        Me.Panel13.Controls.Add(Me.NUD_Location_Kiku_Y)
        Me.Panel13.Controls.Add(Me.NUD_Location_Kiku_X)
        Me.Panel13.Controls.Add(Me.NUD_TKD_Brigthness)
        Me.Panel13.Controls.Add(Me.NUD_TKD_Contrast)
        Me.Panel13.Controls.Add(Me.Label40)
        Me.Panel13.Controls.Add(Me.Label39)
        Me.Panel13.Controls.Add(Me.NUD_TKD_Gamma)
        Me.Panel13.Controls.Add(Me.Label31)
        Me.Panel13.Controls.Add(Me.NUD_TKD_Gain)
        Me.Panel13.Controls.Add(Me.Label9)
        Me.Panel13.Controls.Add(Me.Label38)
        Me.Panel13.Controls.Add(Me.NUD_TKD_binning)
        Me.Panel13.Controls.Add(Me.Label26)
        Me.Panel13.Controls.Add(Me.NUD_TKD_exposure)
        Me.Panel13.Controls.Add(Me.Label28)
        Me.Panel13.Location = New System.Drawing.Point(2, 281)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(254, 210)
        Me.Panel13.TabIndex = 439
        '
        'NUD_TKD_Sub_Sampling
        '
        Me.NUD_TKD_Sub_Sampling.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TKD_Sub_Sampling.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_TKD_Sub_Sampling.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TKD_Sub_Sampling.Location = New System.Drawing.Point(207, 32)
        Me.NUD_TKD_Sub_Sampling.Maximum = New Decimal(New Integer() {8, 0, 0, 0})
        Me.NUD_TKD_Sub_Sampling.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_TKD_Sub_Sampling.Name = "NUD_TKD_Sub_Sampling"
        Me.NUD_TKD_Sub_Sampling.Size = New System.Drawing.Size(40, 20)
        Me.NUD_TKD_Sub_Sampling.TabIndex = 146
        Me.NUD_TKD_Sub_Sampling.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TKD_Sub_Sampling.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label46.Location = New System.Drawing.Point(140, 36)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(67, 14)
        Me.Label46.TabIndex = 145
        Me.Label46.Text = "Sub Samp. :"
        '
        'NUD_TKD_Frames
        '
        Me.NUD_TKD_Frames.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TKD_Frames.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_TKD_Frames.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TKD_Frames.Location = New System.Drawing.Point(57, 112)
        Me.NUD_TKD_Frames.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_TKD_Frames.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_TKD_Frames.Name = "NUD_TKD_Frames"
        Me.NUD_TKD_Frames.Size = New System.Drawing.Size(60, 20)
        Me.NUD_TKD_Frames.TabIndex = 144
        Me.NUD_TKD_Frames.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TKD_Frames.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(1, 114)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 14)
        Me.Label4.TabIndex = 143
        Me.Label4.Text = "Frames #:"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label44.Location = New System.Drawing.Point(135, 176)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(43, 14)
        Me.Label44.TabIndex = 142
        Me.Label44.Text = "height:"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label43.Location = New System.Drawing.Point(28, 176)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(40, 14)
        Me.Label43.TabIndex = 141
        Me.Label43.Text = "width:"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label42.Location = New System.Drawing.Point(161, 150)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(17, 14)
        Me.Label42.TabIndex = 140
        Me.Label42.Text = "Y:"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label41.Location = New System.Drawing.Point(3, 153)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(65, 14)
        Me.Label41.TabIndex = 139
        Me.Label41.Text = "Location X:"
        '
        'NUD_Location_Kiku_Height
        '
        Me.NUD_Location_Kiku_Height.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Location_Kiku_Height.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Location_Kiku_Height.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Location_Kiku_Height.Increment = New Decimal(New Integer() {8, 0, 0, 0})
        Me.NUD_Location_Kiku_Height.Location = New System.Drawing.Point(186, 173)
        Me.NUD_Location_Kiku_Height.Maximum = New Decimal(New Integer() {1392, 0, 0, 0})
        Me.NUD_Location_Kiku_Height.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Location_Kiku_Height.Name = "NUD_Location_Kiku_Height"
        Me.NUD_Location_Kiku_Height.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Location_Kiku_Height.TabIndex = 138
        Me.NUD_Location_Kiku_Height.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Location_Kiku_Height.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_Location_Kiku_Width
        '
        Me.NUD_Location_Kiku_Width.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Location_Kiku_Width.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Location_Kiku_Width.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Location_Kiku_Width.Increment = New Decimal(New Integer() {8, 0, 0, 0})
        Me.NUD_Location_Kiku_Width.Location = New System.Drawing.Point(71, 174)
        Me.NUD_Location_Kiku_Width.Maximum = New Decimal(New Integer() {1392, 0, 0, 0})
        Me.NUD_Location_Kiku_Width.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Location_Kiku_Width.Name = "NUD_Location_Kiku_Width"
        Me.NUD_Location_Kiku_Width.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Location_Kiku_Width.TabIndex = 137
        Me.NUD_Location_Kiku_Width.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Location_Kiku_Width.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_Location_Kiku_Y
        '
        Me.NUD_Location_Kiku_Y.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Location_Kiku_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Location_Kiku_Y.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Location_Kiku_Y.Location = New System.Drawing.Point(187, 147)
        Me.NUD_Location_Kiku_Y.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Location_Kiku_Y.Name = "NUD_Location_Kiku_Y"
        Me.NUD_Location_Kiku_Y.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Location_Kiku_Y.TabIndex = 136
        Me.NUD_Location_Kiku_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Location_Kiku_Y.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_Location_Kiku_X
        '
        Me.NUD_Location_Kiku_X.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Location_Kiku_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Location_Kiku_X.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Location_Kiku_X.Location = New System.Drawing.Point(71, 148)
        Me.NUD_Location_Kiku_X.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Location_Kiku_X.Name = "NUD_Location_Kiku_X"
        Me.NUD_Location_Kiku_X.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Location_Kiku_X.TabIndex = 135
        Me.NUD_Location_Kiku_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Location_Kiku_X.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_TKD_Brigthness
        '
        Me.NUD_TKD_Brigthness.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TKD_Brigthness.DecimalPlaces = 2
        Me.NUD_TKD_Brigthness.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_TKD_Brigthness.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TKD_Brigthness.Location = New System.Drawing.Point(187, 85)
        Me.NUD_TKD_Brigthness.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.NUD_TKD_Brigthness.Name = "NUD_TKD_Brigthness"
        Me.NUD_TKD_Brigthness.Size = New System.Drawing.Size(60, 20)
        Me.NUD_TKD_Brigthness.TabIndex = 134
        Me.NUD_TKD_Brigthness.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TKD_Brigthness.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_TKD_Contrast
        '
        Me.NUD_TKD_Contrast.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TKD_Contrast.DecimalPlaces = 2
        Me.NUD_TKD_Contrast.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_TKD_Contrast.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TKD_Contrast.Location = New System.Drawing.Point(57, 86)
        Me.NUD_TKD_Contrast.Name = "NUD_TKD_Contrast"
        Me.NUD_TKD_Contrast.Size = New System.Drawing.Size(60, 20)
        Me.NUD_TKD_Contrast.TabIndex = 133
        Me.NUD_TKD_Contrast.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TKD_Contrast.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label40.Location = New System.Drawing.Point(1, 88)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(54, 14)
        Me.Label40.TabIndex = 132
        Me.Label40.Text = "Contrast:"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label39.Location = New System.Drawing.Point(122, 88)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(64, 14)
        Me.Label39.TabIndex = 131
        Me.Label39.Text = "Brigthness:"
        '
        'NUD_TKD_Gamma
        '
        Me.NUD_TKD_Gamma.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TKD_Gamma.DecimalPlaces = 2
        Me.NUD_TKD_Gamma.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_TKD_Gamma.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TKD_Gamma.Location = New System.Drawing.Point(187, 111)
        Me.NUD_TKD_Gamma.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_TKD_Gamma.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_TKD_Gamma.Name = "NUD_TKD_Gamma"
        Me.NUD_TKD_Gamma.Size = New System.Drawing.Size(60, 20)
        Me.NUD_TKD_Gamma.TabIndex = 130
        Me.NUD_TKD_Gamma.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TKD_Gamma.Value = New Decimal(New Integer() {10, 0, 0, 65536})
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label31.Location = New System.Drawing.Point(131, 113)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(49, 14)
        Me.Label31.TabIndex = 129
        Me.Label31.Text = "Gamma:"
        '
        'NUD_TKD_Gain
        '
        Me.NUD_TKD_Gain.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TKD_Gain.DecimalPlaces = 2
        Me.NUD_TKD_Gain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_TKD_Gain.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TKD_Gain.Location = New System.Drawing.Point(57, 61)
        Me.NUD_TKD_Gain.Maximum = New Decimal(New Integer() {238, 0, 0, 65536})
        Me.NUD_TKD_Gain.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_TKD_Gain.Name = "NUD_TKD_Gain"
        Me.NUD_TKD_Gain.Size = New System.Drawing.Size(60, 20)
        Me.NUD_TKD_Gain.TabIndex = 128
        Me.NUD_TKD_Gain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TKD_Gain.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label9.Location = New System.Drawing.Point(22, 65)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(33, 14)
        Me.Label9.TabIndex = 127
        Me.Label9.Text = "Gain:"
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label38.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label38.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label38.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label38.Location = New System.Drawing.Point(0, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(252, 19)
        Me.Label38.TabIndex = 42
        Me.Label38.Text = "Patterns Parameters"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUD_TKD_binning
        '
        Me.NUD_TKD_binning.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TKD_binning.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_TKD_binning.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TKD_binning.Location = New System.Drawing.Point(187, 59)
        Me.NUD_TKD_binning.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_TKD_binning.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_TKD_binning.Name = "NUD_TKD_binning"
        Me.NUD_TKD_binning.Size = New System.Drawing.Size(60, 20)
        Me.NUD_TKD_binning.TabIndex = 43
        Me.NUD_TKD_binning.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TKD_binning.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label26.Location = New System.Drawing.Point(7, 36)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(65, 14)
        Me.Label26.TabIndex = 45
        Me.Label26.Text = "Expo. [ms]:"
        '
        'NUD_TKD_exposure
        '
        Me.NUD_TKD_exposure.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TKD_exposure.DecimalPlaces = 1
        Me.NUD_TKD_exposure.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_TKD_exposure.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TKD_exposure.Location = New System.Drawing.Point(74, 33)
        Me.NUD_TKD_exposure.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_TKD_exposure.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_TKD_exposure.Name = "NUD_TKD_exposure"
        Me.NUD_TKD_exposure.Size = New System.Drawing.Size(60, 20)
        Me.NUD_TKD_exposure.TabIndex = 43
        Me.NUD_TKD_exposure.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TKD_exposure.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label28.Location = New System.Drawing.Point(135, 62)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(50, 14)
        Me.Label28.TabIndex = 45
        Me.Label28.Text = "Binning:"
        '
        'btn_launch_map
        '
        Me.btn_launch_map.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_launch_map.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_launch_map.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.btn_launch_map.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_launch_map.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_launch_map.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_launch_map.Location = New System.Drawing.Point(4, 539)
        Me.btn_launch_map.Name = "btn_launch_map"
        Me.btn_launch_map.Size = New System.Drawing.Size(254, 25)
        Me.btn_launch_map.TabIndex = 436
        Me.btn_launch_map.Text = "T.K.D. Mapping"
        Me.btn_launch_map.UseVisualStyleBackColor = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label27.Location = New System.Drawing.Point(8, 498)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(85, 14)
        Me.Label27.TabIndex = 45
        Me.Label27.Text = "Expected Time:"
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.NUD_PWM_Offset)
        Me.Panel12.Controls.Add(Me.Label55)
        Me.Panel12.Controls.Add(Me.NUD_PWM_Gain)
        Me.Panel12.Controls.Add(Me.Label54)
        Me.Panel12.Controls.Add(Me.Btn_Reset_min_max)
        Me.Panel12.Controls.Add(Me.NUD_Image_Max)
        Me.Panel12.Controls.Add(Me.Label52)
        Me.Panel12.Controls.Add(Me.NUD_Image_Min)
        Me.Panel12.Controls.Add(Me.Label51)
        Me.Panel12.Controls.Add(Me.btn_colorbar_X2D_Layer1)
        Me.Panel12.Controls.Add(Me.Label83)
        Me.Panel12.Controls.Add(Me.NUD_Temps_par_Pixel)
        Me.Panel12.Controls.Add(Me.Label45)
        Me.Panel12.Controls.Add(Me.Label37)
        Me.Panel12.Controls.Add(Me.NUD_TKD_pointY)
        Me.Panel12.Controls.Add(Me.NUD_location_Y)
        Me.Panel12.Controls.Add(Me.NUD_TKD_pointX)
        Me.Panel12.Controls.Add(Me.NUD_location_X)
        Me.Panel12.Controls.Add(Me.Label35)
        Me.Panel12.Controls.Add(Me.NUD_TKD_stepszie)
        Me.Panel12.Controls.Add(Me.Label25)
        Me.Panel12.Controls.Add(Me.Label23)
        Me.Panel12.Controls.Add(Me.Label34)
        Me.Panel12.Controls.Add(Me.Label29)
        Me.Panel12.Location = New System.Drawing.Point(2, 44)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(254, 231)
        Me.Panel12.TabIndex = 438
        '
        'NUD_PWM_Offset
        '
        Me.NUD_PWM_Offset.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_PWM_Offset.DecimalPlaces = 2
        Me.NUD_PWM_Offset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_PWM_Offset.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_PWM_Offset.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_PWM_Offset.Location = New System.Drawing.Point(183, 199)
        Me.NUD_PWM_Offset.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_PWM_Offset.Name = "NUD_PWM_Offset"
        Me.NUD_PWM_Offset.Size = New System.Drawing.Size(60, 20)
        Me.NUD_PWM_Offset.TabIndex = 450
        Me.NUD_PWM_Offset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_PWM_Offset.Value = New Decimal(New Integer() {5, 0, 0, 131072})
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label55.Location = New System.Drawing.Point(142, 204)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(40, 14)
        Me.Label55.TabIndex = 451
        Me.Label55.Text = "Offset:"
        '
        'NUD_PWM_Gain
        '
        Me.NUD_PWM_Gain.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_PWM_Gain.DecimalPlaces = 2
        Me.NUD_PWM_Gain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_PWM_Gain.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_PWM_Gain.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_PWM_Gain.Location = New System.Drawing.Point(73, 198)
        Me.NUD_PWM_Gain.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_PWM_Gain.Name = "NUD_PWM_Gain"
        Me.NUD_PWM_Gain.Size = New System.Drawing.Size(60, 20)
        Me.NUD_PWM_Gain.TabIndex = 448
        Me.NUD_PWM_Gain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_PWM_Gain.Value = New Decimal(New Integer() {5, 0, 0, 131072})
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label54.Location = New System.Drawing.Point(14, 203)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(52, 14)
        Me.Label54.TabIndex = 449
        Me.Label54.Text = "PM gain:"
        '
        'Btn_Reset_min_max
        '
        Me.Btn_Reset_min_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Reset_min_max.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Reset_min_max.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Btn_Reset_min_max.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Reset_min_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Reset_min_max.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Reset_min_max.Location = New System.Drawing.Point(188, 141)
        Me.Btn_Reset_min_max.Name = "Btn_Reset_min_max"
        Me.Btn_Reset_min_max.Size = New System.Drawing.Size(56, 20)
        Me.Btn_Reset_min_max.TabIndex = 447
        Me.Btn_Reset_min_max.Text = "Reset"
        Me.Btn_Reset_min_max.UseVisualStyleBackColor = False
        '
        'NUD_Image_Max
        '
        Me.NUD_Image_Max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Image_Max.DecimalPlaces = 4
        Me.NUD_Image_Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Image_Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Image_Max.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Image_Max.Location = New System.Drawing.Point(73, 168)
        Me.NUD_Image_Max.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_Image_Max.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NUD_Image_Max.Name = "NUD_Image_Max"
        Me.NUD_Image_Max.Size = New System.Drawing.Size(107, 20)
        Me.NUD_Image_Max.TabIndex = 399
        Me.NUD_Image_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Image_Max.Value = New Decimal(New Integer() {2, 0, 0, 65536})
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label52.Location = New System.Drawing.Point(11, 171)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(65, 14)
        Me.Label52.TabIndex = 400
        Me.Label52.Text = "Max. value:"
        '
        'NUD_Image_Min
        '
        Me.NUD_Image_Min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Image_Min.DecimalPlaces = 4
        Me.NUD_Image_Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Image_Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Image_Min.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Image_Min.Location = New System.Drawing.Point(74, 142)
        Me.NUD_Image_Min.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_Image_Min.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.NUD_Image_Min.Name = "NUD_Image_Min"
        Me.NUD_Image_Min.Size = New System.Drawing.Size(107, 20)
        Me.NUD_Image_Min.TabIndex = 397
        Me.NUD_Image_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Image_Min.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label51.Location = New System.Drawing.Point(11, 145)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(63, 14)
        Me.Label51.TabIndex = 398
        Me.Label51.Text = "Min. value:"
        '
        'btn_colorbar_X2D_Layer1
        '
        Me.btn_colorbar_X2D_Layer1.Location = New System.Drawing.Point(71, 117)
        Me.btn_colorbar_X2D_Layer1.Name = "btn_colorbar_X2D_Layer1"
        Me.btn_colorbar_X2D_Layer1.Size = New System.Drawing.Size(173, 19)
        Me.btn_colorbar_X2D_Layer1.TabIndex = 396
        Me.btn_colorbar_X2D_Layer1.UseVisualStyleBackColor = True
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label83.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label83.Location = New System.Drawing.Point(9, 119)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(64, 15)
        Me.Label83.TabIndex = 395
        Me.Label83.Text = "- Colorbar:"
        '
        'NUD_Temps_par_Pixel
        '
        Me.NUD_Temps_par_Pixel.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Temps_par_Pixel.DecimalPlaces = 2
        Me.NUD_Temps_par_Pixel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Temps_par_Pixel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Temps_par_Pixel.Location = New System.Drawing.Point(30, 85)
        Me.NUD_Temps_par_Pixel.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Temps_par_Pixel.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_Temps_par_Pixel.Name = "NUD_Temps_par_Pixel"
        Me.NUD_Temps_par_Pixel.Size = New System.Drawing.Size(60, 20)
        Me.NUD_Temps_par_Pixel.TabIndex = 46
        Me.NUD_Temps_par_Pixel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Temps_par_Pixel.Value = New Decimal(New Integer() {5, 0, 0, 131072})
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label45.Location = New System.Drawing.Point(12, 90)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(14, 14)
        Me.Label45.TabIndex = 47
        Me.Label45.Text = "t:"
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label37.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label37.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label37.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label37.Location = New System.Drawing.Point(0, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(252, 19)
        Me.Label37.TabIndex = 42
        Me.Label37.Text = "Mapping Options"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUD_TKD_pointY
        '
        Me.NUD_TKD_pointY.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TKD_pointY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_TKD_pointY.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TKD_pointY.Location = New System.Drawing.Point(184, 55)
        Me.NUD_TKD_pointY.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_TKD_pointY.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_TKD_pointY.Name = "NUD_TKD_pointY"
        Me.NUD_TKD_pointY.Size = New System.Drawing.Size(60, 20)
        Me.NUD_TKD_pointY.TabIndex = 44
        Me.NUD_TKD_pointY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TKD_pointY.Value = New Decimal(New Integer() {256, 0, 0, 0})
        '
        'NUD_location_Y
        '
        Me.NUD_location_Y.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_location_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_location_Y.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_location_Y.Location = New System.Drawing.Point(184, 28)
        Me.NUD_location_Y.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_location_Y.Name = "NUD_location_Y"
        Me.NUD_location_Y.Size = New System.Drawing.Size(60, 20)
        Me.NUD_location_Y.TabIndex = 44
        Me.NUD_location_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_TKD_pointX
        '
        Me.NUD_TKD_pointX.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TKD_pointX.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_TKD_pointX.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TKD_pointX.Location = New System.Drawing.Point(79, 54)
        Me.NUD_TKD_pointX.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_TKD_pointX.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_TKD_pointX.Name = "NUD_TKD_pointX"
        Me.NUD_TKD_pointX.Size = New System.Drawing.Size(60, 20)
        Me.NUD_TKD_pointX.TabIndex = 43
        Me.NUD_TKD_pointX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TKD_pointX.Value = New Decimal(New Integer() {512, 0, 0, 0})
        '
        'NUD_location_X
        '
        Me.NUD_location_X.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_location_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_location_X.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_location_X.Location = New System.Drawing.Point(79, 28)
        Me.NUD_location_X.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_location_X.Name = "NUD_location_X"
        Me.NUD_location_X.Size = New System.Drawing.Size(60, 20)
        Me.NUD_location_X.TabIndex = 43
        Me.NUD_location_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label35.Location = New System.Drawing.Point(159, 30)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(17, 14)
        Me.Label35.TabIndex = 45
        Me.Label35.Text = "Y:"
        '
        'NUD_TKD_stepszie
        '
        Me.NUD_TKD_stepszie.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TKD_stepszie.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_TKD_stepszie.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TKD_stepszie.Location = New System.Drawing.Point(184, 84)
        Me.NUD_TKD_stepszie.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_TKD_stepszie.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_TKD_stepszie.Name = "NUD_TKD_stepszie"
        Me.NUD_TKD_stepszie.Size = New System.Drawing.Size(60, 20)
        Me.NUD_TKD_stepszie.TabIndex = 43
        Me.NUD_TKD_stepszie.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TKD_stepszie.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label25.Location = New System.Drawing.Point(95, 87)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(80, 14)
        Me.Label25.TabIndex = 45
        Me.Label25.Text = "Stepsize [nm]:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label23.Location = New System.Drawing.Point(8, 57)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(62, 14)
        Me.Label23.TabIndex = 45
        Me.Label23.Text = "# Points X:"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label34.Location = New System.Drawing.Point(10, 30)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(65, 14)
        Me.Label34.TabIndex = 45
        Me.Label34.Text = "Location X:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label29.Location = New System.Drawing.Point(158, 55)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(17, 14)
        Me.Label29.TabIndex = 45
        Me.Label29.Text = "Y:"
        '
        'lbl_pattern_size
        '
        Me.lbl_pattern_size.AutoSize = True
        Me.lbl_pattern_size.BackColor = System.Drawing.Color.Transparent
        Me.lbl_pattern_size.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.lbl_pattern_size.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_pattern_size.Location = New System.Drawing.Point(100, 518)
        Me.lbl_pattern_size.Name = "lbl_pattern_size"
        Me.lbl_pattern_size.Size = New System.Drawing.Size(152, 15)
        Me.lbl_pattern_size.TabIndex = 126
        Me.lbl_pattern_size.Text = "Patterns Size : 1392 x 1040"
        Me.lbl_pattern_size.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Timer1
        '
        '
        'SaveFileDialogOrange
        '
        '
        'btn_Mapping_Mode
        '
        Me.btn_Mapping_Mode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Mapping_Mode.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_Mapping_Mode.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_Mapping_Mode.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_Mapping_Mode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Mapping_Mode.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Mapping_Mode.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_Mapping_Mode.Location = New System.Drawing.Point(1825, 14)
        Me.btn_Mapping_Mode.Name = "btn_Mapping_Mode"
        Me.btn_Mapping_Mode.Size = New System.Drawing.Size(137, 46)
        Me.btn_Mapping_Mode.TabIndex = 420
        Me.btn_Mapping_Mode.Text = "Mapping"
        Me.btn_Mapping_Mode.UseVisualStyleBackColor = False
        '
        'btn_Mode_Imaging
        '
        Me.btn_Mode_Imaging.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Mode_Imaging.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_Mode_Imaging.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_Mode_Imaging.FlatAppearance.BorderColor = System.Drawing.Color.GreenYellow
        Me.btn_Mode_Imaging.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Mode_Imaging.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Mode_Imaging.ForeColor = System.Drawing.Color.GreenYellow
        Me.btn_Mode_Imaging.Location = New System.Drawing.Point(1682, 14)
        Me.btn_Mode_Imaging.Name = "btn_Mode_Imaging"
        Me.btn_Mode_Imaging.Size = New System.Drawing.Size(137, 46)
        Me.btn_Mode_Imaging.TabIndex = 419
        Me.btn_Mode_Imaging.Text = "Imaging"
        Me.btn_Mode_Imaging.UseVisualStyleBackColor = False
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label50.Location = New System.Drawing.Point(198, 28)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(301, 25)
        Me.Label50.TabIndex = 555
        Me.Label50.Text = "Module for DMD Detector Control"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox_torvatro
        '
        Me.PictureBox_torvatro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox_torvatro.Image = My.Resources.Resources.TORVATRO_LOGO_1
        Me.PictureBox_torvatro.Location = New System.Drawing.Point(8, 12)
        Me.PictureBox_torvatro.Name = "PictureBox_torvatro"
        Me.PictureBox_torvatro.Size = New System.Drawing.Size(212, 57)
        Me.PictureBox_torvatro.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_torvatro.TabIndex = 554
        Me.PictureBox_torvatro.TabStop = False
        '
        'OpenFileDialog_Orange_DMD
        '
        '
        'Btn_Take_Image_Very_Slow
        '
        Me.Btn_Take_Image_Very_Slow.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Take_Image_Very_Slow.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btn_Take_Image_Very_Slow.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Btn_Take_Image_Very_Slow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Take_Image_Very_Slow.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.25!, System.Drawing.FontStyle.Bold)
        Me.Btn_Take_Image_Very_Slow.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Take_Image_Very_Slow.Location = New System.Drawing.Point(204, 600)
        Me.Btn_Take_Image_Very_Slow.Name = "Btn_Take_Image_Very_Slow"
        Me.Btn_Take_Image_Very_Slow.Size = New System.Drawing.Size(54, 25)
        Me.Btn_Take_Image_Very_Slow.TabIndex = 449
        Me.Btn_Take_Image_Very_Slow.Text = "VerySlow"
        Me.Btn_Take_Image_Very_Slow.UseVisualStyleBackColor = False
        '
        'Orange
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1974, 1061)
        Me.Controls.Add(Me.Label50)
        Me.Controls.Add(Me.PictureBox_torvatro)
        Me.Controls.Add(Me.btn_Mapping_Mode)
        Me.Controls.Add(Me.btn_Mode_Imaging)
        Me.Controls.Add(Me.Panel_areas)
        Me.Controls.Add(Me.Panel_operations)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel5)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1280, 800)
        Me.Name = "Orange"
        Me.Text = "- DMD Detector"
        Me.Panel_operations.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        Me.Panel_Video.ResumeLayout(False)
        CType(Me.nud_contrast, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_brightness, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel_Correction_Kiku.ResumeLayout(False)
        Me.Panel_Correction_Kiku.PerformLayout()
        Me.Panel14.ResumeLayout(False)
        Me.Panel14.PerformLayout()
        CType(Me.NUD_mini_size, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_filter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Homomorph_Size, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Despeckle_Radius, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel9.ResumeLayout(False)
        CType(Me.PictureBox_DMD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PatternImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        CType(Me.NuD_Annulaire_R_int, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Rext_Sect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NuD_Centre_X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_FSD_Hauteur, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NuD_Annulaire_R_HAADF_int, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NuD_Centre_Y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NuD_Annulaire_R_HAADF_Ext, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NuD_Annulaire_R_Ext, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_CDF_App, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Rint_Sect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_custom_sector, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nud_Mask_Circulaire, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_CDF_Step, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NuD_Rectangle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_CDF_R, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Secteur, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_FSD_Position, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_areas.ResumeLayout(False)
        Me.Panel_areas.PerformLayout()
        CType(Me.NUD_DMD_Binning, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        CType(Me.PictureBox_Image, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Kiku_Complet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        CType(Me.PictureBox_Kiku_Crop, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        CType(Me.NUD_TKD_Sub_Sampling, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_TKD_Frames, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Location_Kiku_Height, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Location_Kiku_Width, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Location_Kiku_Y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Location_Kiku_X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_TKD_Brigthness, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_TKD_Contrast, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_TKD_Gamma, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_TKD_Gain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_TKD_binning, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_TKD_exposure, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        CType(Me.NUD_PWM_Offset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_PWM_Gain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Image_Max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Image_Min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Temps_par_Pixel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_TKD_pointY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_location_Y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_TKD_pointX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_location_X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_TKD_stepszie, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_torvatro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
