<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Map_Calculator
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Map_Calculator))
        Me.btn_help_video = New System.Windows.Forms.Button()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.btn_map_calculator = New System.Windows.Forms.Button()
        Me.TB_function = New System.Windows.Forms.TextBox()
        Me.btn_acos = New System.Windows.Forms.Button()
        Me.btn_cos = New System.Windows.Forms.Button()
        Me.btn_asin = New System.Windows.Forms.Button()
        Me.tbn_sin = New System.Windows.Forms.Button()
        Me.tbn_atan = New System.Windows.Forms.Button()
        Me.btn_tan = New System.Windows.Forms.Button()
        Me.btn_log = New System.Windows.Forms.Button()
        Me.btn_exp = New System.Windows.Forms.Button()
        Me.btn_cube = New System.Windows.Forms.Button()
        Me.tbn_carre = New System.Windows.Forms.Button()
        Me.btn_sqrt = New System.Windows.Forms.Button()
        Me.btn_ln = New System.Windows.Forms.Button()
        Me.btn_par1 = New System.Windows.Forms.Button()
        Me.btn_par2 = New System.Windows.Forms.Button()
        Me.btn_fois = New System.Windows.Forms.Button()
        Me.btn_moins = New System.Windows.Forms.Button()
        Me.btn_plus = New System.Windows.Forms.Button()
        Me.btn_div = New System.Windows.Forms.Button()
        Me.btn_RAZ = New System.Windows.Forms.Button()
        Me.Panel_LOCAL_CC_options = New System.Windows.Forms.Panel()
        Me.TreeView_map_calculator = New System.Windows.Forms.TreeView()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label_LOCAL_CC_Options = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label287 = New System.Windows.Forms.Label()
        Me.Label288 = New System.Windows.Forms.Label()
        Me.CB_Custom_Scale_calculator = New System.Windows.Forms.CheckBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TB_map_name = New System.Windows.Forms.TextBox()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.NUD_SmoothLevel_custommap = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.NUD_Size_Bound_custommap = New System.Windows.Forms.NumericUpDown()
        Me.CB_GB_custommap = New System.Windows.Forms.CheckBox()
        Me.Label325 = New System.Windows.Forms.Label()
        Me.btn_tallaza_color_custommap = New System.Windows.Forms.Button()
        Me.Panel_custom_scale = New System.Windows.Forms.Panel()
        Me.TB_min = New System.Windows.Forms.TextBox()
        Me.TB_max = New System.Windows.Forms.TextBox()
        Me.btn_custommap_colorbar = New System.Windows.Forms.Button()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Panel_LOCAL_CC_options.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.NUD_SmoothLevel_custommap, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Size_Bound_custommap, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_custom_scale.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_help_video
        '
        Me.btn_help_video.BackColor = System.Drawing.Color.Transparent
        Me.btn_help_video.BackgroundImage = My.Resources.Resources.bouton_youtube
        Me.btn_help_video.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_help_video.FlatAppearance.BorderSize = 0
        Me.btn_help_video.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_help_video.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_help_video.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_help_video.Location = New System.Drawing.Point(960, 2)
        Me.btn_help_video.Name = "btn_help_video"
        Me.btn_help_video.Size = New System.Drawing.Size(20, 20)
        Me.btn_help_video.TabIndex = 492
        Me.ToolTip1.SetToolTip(Me.btn_help_video, "Help Video on Youtube")
        Me.btn_help_video.UseVisualStyleBackColor = False
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel7.Location = New System.Drawing.Point(989, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1, 717)
        Me.Panel7.TabIndex = 399
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(0, 715)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(989, 1)
        Me.Panel6.TabIndex = 401
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 716)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(989, 1)
        Me.Panel4.TabIndex = 400
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 715)
        Me.Panel5.TabIndex = 402
        '
        'btn_map_calculator
        '
        Me.btn_map_calculator.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_map_calculator.BackgroundImage = My.Resources.Resources.play3_ghost
        Me.btn_map_calculator.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_map_calculator.FlatAppearance.BorderSize = 0
        Me.btn_map_calculator.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_map_calculator.ForeColor = System.Drawing.Color.White
        Me.btn_map_calculator.Location = New System.Drawing.Point(588, 459)
        Me.btn_map_calculator.Name = "btn_map_calculator"
        Me.btn_map_calculator.Size = New System.Drawing.Size(394, 249)
        Me.btn_map_calculator.TabIndex = 413
        Me.btn_map_calculator.Text = " "
        Me.btn_map_calculator.UseVisualStyleBackColor = False
        '
        'TB_function
        '
        Me.TB_function.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_function.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TB_function.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_function.ForeColor = System.Drawing.Color.DodgerBlue
        Me.TB_function.Location = New System.Drawing.Point(9, 24)
        Me.TB_function.Multiline = True
        Me.TB_function.Name = "TB_function"
        Me.TB_function.Size = New System.Drawing.Size(921, 55)
        Me.TB_function.TabIndex = 415
        '
        'btn_acos
        '
        Me.btn_acos.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btn_acos.FlatAppearance.MouseOverBackColor = System.Drawing.Color.GhostWhite
        Me.btn_acos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_acos.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btn_acos.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_acos.Location = New System.Drawing.Point(197, 100)
        Me.btn_acos.Name = "btn_acos"
        Me.btn_acos.Size = New System.Drawing.Size(61, 34)
        Me.btn_acos.TabIndex = 428
        Me.btn_acos.Text = "acos"
        Me.btn_acos.UseVisualStyleBackColor = True
        '
        'btn_cos
        '
        Me.btn_cos.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btn_cos.FlatAppearance.MouseOverBackColor = System.Drawing.Color.GhostWhite
        Me.btn_cos.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_cos.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btn_cos.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_cos.Location = New System.Drawing.Point(5, 100)
        Me.btn_cos.Name = "btn_cos"
        Me.btn_cos.Size = New System.Drawing.Size(61, 34)
        Me.btn_cos.TabIndex = 429
        Me.btn_cos.Text = "cos"
        Me.btn_cos.UseVisualStyleBackColor = True
        '
        'btn_asin
        '
        Me.btn_asin.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btn_asin.FlatAppearance.MouseOverBackColor = System.Drawing.Color.GhostWhite
        Me.btn_asin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_asin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btn_asin.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_asin.Location = New System.Drawing.Point(261, 100)
        Me.btn_asin.Name = "btn_asin"
        Me.btn_asin.Size = New System.Drawing.Size(61, 34)
        Me.btn_asin.TabIndex = 426
        Me.btn_asin.Text = "asin"
        Me.btn_asin.UseVisualStyleBackColor = True
        '
        'tbn_sin
        '
        Me.tbn_sin.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.tbn_sin.FlatAppearance.MouseOverBackColor = System.Drawing.Color.GhostWhite
        Me.tbn_sin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.tbn_sin.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.tbn_sin.ForeColor = System.Drawing.Color.DodgerBlue
        Me.tbn_sin.Location = New System.Drawing.Point(69, 100)
        Me.tbn_sin.Name = "tbn_sin"
        Me.tbn_sin.Size = New System.Drawing.Size(61, 34)
        Me.tbn_sin.TabIndex = 427
        Me.tbn_sin.Text = "sin"
        Me.tbn_sin.UseVisualStyleBackColor = True
        '
        'tbn_atan
        '
        Me.tbn_atan.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.tbn_atan.FlatAppearance.MouseOverBackColor = System.Drawing.Color.GhostWhite
        Me.tbn_atan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.tbn_atan.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.tbn_atan.ForeColor = System.Drawing.Color.DodgerBlue
        Me.tbn_atan.Location = New System.Drawing.Point(325, 100)
        Me.tbn_atan.Name = "tbn_atan"
        Me.tbn_atan.Size = New System.Drawing.Size(61, 34)
        Me.tbn_atan.TabIndex = 430
        Me.tbn_atan.Text = "atan"
        Me.tbn_atan.UseVisualStyleBackColor = True
        '
        'btn_tan
        '
        Me.btn_tan.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btn_tan.FlatAppearance.MouseOverBackColor = System.Drawing.Color.GhostWhite
        Me.btn_tan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_tan.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btn_tan.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_tan.Location = New System.Drawing.Point(133, 100)
        Me.btn_tan.Name = "btn_tan"
        Me.btn_tan.Size = New System.Drawing.Size(61, 34)
        Me.btn_tan.TabIndex = 433
        Me.btn_tan.Text = "tan"
        Me.btn_tan.UseVisualStyleBackColor = True
        '
        'btn_log
        '
        Me.btn_log.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btn_log.FlatAppearance.MouseOverBackColor = System.Drawing.Color.GhostWhite
        Me.btn_log.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_log.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btn_log.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_log.Location = New System.Drawing.Point(325, 62)
        Me.btn_log.Name = "btn_log"
        Me.btn_log.Size = New System.Drawing.Size(61, 34)
        Me.btn_log.TabIndex = 434
        Me.btn_log.Text = "log"
        Me.btn_log.UseVisualStyleBackColor = True
        '
        'btn_exp
        '
        Me.btn_exp.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btn_exp.FlatAppearance.MouseOverBackColor = System.Drawing.Color.GhostWhite
        Me.btn_exp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_exp.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btn_exp.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_exp.Location = New System.Drawing.Point(133, 62)
        Me.btn_exp.Name = "btn_exp"
        Me.btn_exp.Size = New System.Drawing.Size(61, 34)
        Me.btn_exp.TabIndex = 431
        Me.btn_exp.Text = "^x"
        Me.btn_exp.UseVisualStyleBackColor = True
        '
        'btn_cube
        '
        Me.btn_cube.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btn_cube.FlatAppearance.MouseOverBackColor = System.Drawing.Color.GhostWhite
        Me.btn_cube.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_cube.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btn_cube.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_cube.Location = New System.Drawing.Point(69, 62)
        Me.btn_cube.Name = "btn_cube"
        Me.btn_cube.Size = New System.Drawing.Size(61, 34)
        Me.btn_cube.TabIndex = 432
        Me.btn_cube.Text = "^3"
        Me.btn_cube.UseVisualStyleBackColor = True
        '
        'tbn_carre
        '
        Me.tbn_carre.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.tbn_carre.FlatAppearance.MouseOverBackColor = System.Drawing.Color.GhostWhite
        Me.tbn_carre.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.tbn_carre.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.tbn_carre.ForeColor = System.Drawing.Color.DodgerBlue
        Me.tbn_carre.Location = New System.Drawing.Point(5, 62)
        Me.tbn_carre.Name = "tbn_carre"
        Me.tbn_carre.Size = New System.Drawing.Size(61, 34)
        Me.tbn_carre.TabIndex = 419
        Me.tbn_carre.Text = "^2"
        Me.tbn_carre.UseVisualStyleBackColor = True
        '
        'btn_sqrt
        '
        Me.btn_sqrt.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btn_sqrt.FlatAppearance.MouseOverBackColor = System.Drawing.Color.GhostWhite
        Me.btn_sqrt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_sqrt.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btn_sqrt.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_sqrt.Location = New System.Drawing.Point(197, 62)
        Me.btn_sqrt.Name = "btn_sqrt"
        Me.btn_sqrt.Size = New System.Drawing.Size(61, 34)
        Me.btn_sqrt.TabIndex = 420
        Me.btn_sqrt.Text = "√"
        Me.btn_sqrt.UseVisualStyleBackColor = True
        '
        'btn_ln
        '
        Me.btn_ln.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btn_ln.FlatAppearance.MouseOverBackColor = System.Drawing.Color.GhostWhite
        Me.btn_ln.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_ln.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btn_ln.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_ln.Location = New System.Drawing.Point(261, 62)
        Me.btn_ln.Name = "btn_ln"
        Me.btn_ln.Size = New System.Drawing.Size(61, 34)
        Me.btn_ln.TabIndex = 417
        Me.btn_ln.Text = "ln"
        Me.btn_ln.UseVisualStyleBackColor = True
        '
        'btn_par1
        '
        Me.btn_par1.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btn_par1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.GhostWhite
        Me.btn_par1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_par1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btn_par1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_par1.Location = New System.Drawing.Point(261, 24)
        Me.btn_par1.Name = "btn_par1"
        Me.btn_par1.Size = New System.Drawing.Size(61, 34)
        Me.btn_par1.TabIndex = 418
        Me.btn_par1.Text = "("
        Me.btn_par1.UseVisualStyleBackColor = True
        '
        'btn_par2
        '
        Me.btn_par2.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btn_par2.FlatAppearance.MouseOverBackColor = System.Drawing.Color.GhostWhite
        Me.btn_par2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_par2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.btn_par2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_par2.Location = New System.Drawing.Point(325, 24)
        Me.btn_par2.Name = "btn_par2"
        Me.btn_par2.Size = New System.Drawing.Size(61, 34)
        Me.btn_par2.TabIndex = 421
        Me.btn_par2.Text = ")"
        Me.btn_par2.UseVisualStyleBackColor = True
        '
        'btn_fois
        '
        Me.btn_fois.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btn_fois.FlatAppearance.MouseOverBackColor = System.Drawing.Color.GhostWhite
        Me.btn_fois.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_fois.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_fois.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_fois.Location = New System.Drawing.Point(133, 24)
        Me.btn_fois.Name = "btn_fois"
        Me.btn_fois.Size = New System.Drawing.Size(61, 34)
        Me.btn_fois.TabIndex = 424
        Me.btn_fois.Text = "x"
        Me.btn_fois.UseVisualStyleBackColor = True
        '
        'btn_moins
        '
        Me.btn_moins.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btn_moins.FlatAppearance.MouseOverBackColor = System.Drawing.Color.GhostWhite
        Me.btn_moins.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_moins.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_moins.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_moins.Location = New System.Drawing.Point(69, 24)
        Me.btn_moins.Name = "btn_moins"
        Me.btn_moins.Size = New System.Drawing.Size(61, 34)
        Me.btn_moins.TabIndex = 425
        Me.btn_moins.Text = "-"
        Me.btn_moins.UseVisualStyleBackColor = True
        '
        'btn_plus
        '
        Me.btn_plus.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btn_plus.FlatAppearance.MouseOverBackColor = System.Drawing.Color.GhostWhite
        Me.btn_plus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_plus.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_plus.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_plus.Location = New System.Drawing.Point(5, 24)
        Me.btn_plus.Name = "btn_plus"
        Me.btn_plus.Size = New System.Drawing.Size(61, 34)
        Me.btn_plus.TabIndex = 422
        Me.btn_plus.Text = "+"
        Me.btn_plus.UseVisualStyleBackColor = True
        '
        'btn_div
        '
        Me.btn_div.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btn_div.FlatAppearance.MouseOverBackColor = System.Drawing.Color.GhostWhite
        Me.btn_div.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_div.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_div.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_div.Location = New System.Drawing.Point(197, 24)
        Me.btn_div.Name = "btn_div"
        Me.btn_div.Size = New System.Drawing.Size(61, 34)
        Me.btn_div.TabIndex = 423
        Me.btn_div.Text = "/"
        Me.btn_div.UseVisualStyleBackColor = True
        '
        'btn_RAZ
        '
        Me.btn_RAZ.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_RAZ.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_RAZ.BackgroundImage = CType(resources.GetObject("btn_RAZ.BackgroundImage"), System.Drawing.Image)
        Me.btn_RAZ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_RAZ.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer))
        Me.btn_RAZ.FlatAppearance.MouseOverBackColor = System.Drawing.Color.GhostWhite
        Me.btn_RAZ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_RAZ.Location = New System.Drawing.Point(936, 24)
        Me.btn_RAZ.Name = "btn_RAZ"
        Me.btn_RAZ.Size = New System.Drawing.Size(46, 55)
        Me.btn_RAZ.TabIndex = 435
        Me.ToolTip1.SetToolTip(Me.btn_RAZ, "Clear formula")
        Me.btn_RAZ.UseVisualStyleBackColor = False
        '
        'Panel_LOCAL_CC_options
        '
        Me.Panel_LOCAL_CC_options.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_LOCAL_CC_options.Controls.Add(Me.TreeView_map_calculator)
        Me.Panel_LOCAL_CC_options.Controls.Add(Me.Label3)
        Me.Panel_LOCAL_CC_options.Controls.Add(Me.Label_LOCAL_CC_Options)
        Me.Panel_LOCAL_CC_options.Location = New System.Drawing.Point(9, 85)
        Me.Panel_LOCAL_CC_options.Name = "Panel_LOCAL_CC_options"
        Me.Panel_LOCAL_CC_options.Size = New System.Drawing.Size(574, 623)
        Me.Panel_LOCAL_CC_options.TabIndex = 437
        '
        'TreeView_map_calculator
        '
        Me.TreeView_map_calculator.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.TreeView_map_calculator.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView_map_calculator.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView_map_calculator.ForeColor = System.Drawing.Color.GhostWhite
        Me.TreeView_map_calculator.LineColor = System.Drawing.Color.White
        Me.TreeView_map_calculator.Location = New System.Drawing.Point(4, 23)
        Me.TreeView_map_calculator.Name = "TreeView_map_calculator"
        Me.TreeView_map_calculator.Size = New System.Drawing.Size(565, 591)
        Me.TreeView_map_calculator.TabIndex = 459
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label3.Location = New System.Drawing.Point(761, 123)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 15)
        Me.Label3.TabIndex = 445
        Me.Label3.Text = "Refresh List"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_LOCAL_CC_Options
        '
        Me.Label_LOCAL_CC_Options.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label_LOCAL_CC_Options.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_LOCAL_CC_Options.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_LOCAL_CC_Options.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_LOCAL_CC_Options.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_LOCAL_CC_Options.Location = New System.Drawing.Point(0, 0)
        Me.Label_LOCAL_CC_Options.Name = "Label_LOCAL_CC_Options"
        Me.Label_LOCAL_CC_Options.Size = New System.Drawing.Size(574, 19)
        Me.Label_LOCAL_CC_Options.TabIndex = 42
        Me.Label_LOCAL_CC_Options.Text = "Available Quantities (New maps are automatically added in the list bellow)"
        Me.Label_LOCAL_CC_Options.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(12, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(391, 15)
        Me.Label1.TabIndex = 436
        Me.Label1.Text = "Enter your formula here, click on quantities in the lists to insert them."
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label287
        '
        Me.Label287.AutoSize = True
        Me.Label287.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label287.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label287.Location = New System.Drawing.Point(138, 9)
        Me.Label287.Name = "Label287"
        Me.Label287.Size = New System.Drawing.Size(31, 15)
        Me.Label287.TabIndex = 443
        Me.Label287.Text = "Max"
        '
        'Label288
        '
        Me.Label288.AutoSize = True
        Me.Label288.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label288.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label288.Location = New System.Drawing.Point(10, 9)
        Me.Label288.Name = "Label288"
        Me.Label288.Size = New System.Drawing.Size(31, 15)
        Me.Label288.TabIndex = 442
        Me.Label288.Text = "Min "
        '
        'CB_Custom_Scale_calculator
        '
        Me.CB_Custom_Scale_calculator.AutoSize = True
        Me.CB_Custom_Scale_calculator.BackColor = System.Drawing.Color.Transparent
        Me.CB_Custom_Scale_calculator.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Custom_Scale_calculator.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Custom_Scale_calculator.Location = New System.Drawing.Point(10, 62)
        Me.CB_Custom_Scale_calculator.Name = "CB_Custom_Scale_calculator"
        Me.CB_Custom_Scale_calculator.Size = New System.Drawing.Size(121, 19)
        Me.CB_Custom_Scale_calculator.TabIndex = 441
        Me.CB_Custom_Scale_calculator.Text = "Use custom scale"
        Me.CB_Custom_Scale_calculator.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel3.Controls.Add(Me.TB_map_name)
        Me.Panel3.Controls.Add(Me.Label106)
        Me.Panel3.Controls.Add(Me.NUD_SmoothLevel_custommap)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.Label44)
        Me.Panel3.Controls.Add(Me.NUD_Size_Bound_custommap)
        Me.Panel3.Controls.Add(Me.CB_GB_custommap)
        Me.Panel3.Controls.Add(Me.Label325)
        Me.Panel3.Controls.Add(Me.btn_tallaza_color_custommap)
        Me.Panel3.Controls.Add(Me.Panel_custom_scale)
        Me.Panel3.Controls.Add(Me.btn_custommap_colorbar)
        Me.Panel3.Controls.Add(Me.Label108)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.Button3)
        Me.Panel3.Controls.Add(Me.CB_Custom_Scale_calculator)
        Me.Panel3.Location = New System.Drawing.Point(588, 231)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(394, 222)
        Me.Panel3.TabIndex = 444
        '
        'TB_map_name
        '
        Me.TB_map_name.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_map_name.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_map_name.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_map_name.Location = New System.Drawing.Point(88, 31)
        Me.TB_map_name.Name = "TB_map_name"
        Me.TB_map_name.Size = New System.Drawing.Size(298, 20)
        Me.TB_map_name.TabIndex = 446
        Me.TB_map_name.Text = "My_Custom_Map"
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.BackColor = System.Drawing.Color.Transparent
        Me.Label106.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label106.Location = New System.Drawing.Point(12, 188)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(100, 15)
        Me.Label106.TabIndex = 454
        Me.Label106.Text = "Smoothing level:"
        '
        'NUD_SmoothLevel_custommap
        '
        Me.NUD_SmoothLevel_custommap.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_SmoothLevel_custommap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_SmoothLevel_custommap.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_SmoothLevel_custommap.Location = New System.Drawing.Point(118, 187)
        Me.NUD_SmoothLevel_custommap.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_SmoothLevel_custommap.Name = "NUD_SmoothLevel_custommap"
        Me.NUD_SmoothLevel_custommap.Size = New System.Drawing.Size(49, 20)
        Me.NUD_SmoothLevel_custommap.TabIndex = 455
        Me.NUD_SmoothLevel_custommap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_SmoothLevel_custommap.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(12, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 15)
        Me.Label2.TabIndex = 442
        Me.Label2.Text = "Map Name:"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label44.Location = New System.Drawing.Point(240, 156)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(63, 15)
        Me.Label44.TabIndex = 452
        Me.Label44.Text = "Thickness:"
        '
        'NUD_Size_Bound_custommap
        '
        Me.NUD_Size_Bound_custommap.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Size_Bound_custommap.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Size_Bound_custommap.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Size_Bound_custommap.Location = New System.Drawing.Point(309, 154)
        Me.NUD_Size_Bound_custommap.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.NUD_Size_Bound_custommap.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Size_Bound_custommap.Name = "NUD_Size_Bound_custommap"
        Me.NUD_Size_Bound_custommap.Size = New System.Drawing.Size(77, 20)
        Me.NUD_Size_Bound_custommap.TabIndex = 453
        Me.NUD_Size_Bound_custommap.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Size_Bound_custommap.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CB_GB_custommap
        '
        Me.CB_GB_custommap.AutoSize = True
        Me.CB_GB_custommap.BackColor = System.Drawing.Color.Transparent
        Me.CB_GB_custommap.Checked = True
        Me.CB_GB_custommap.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_GB_custommap.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_GB_custommap.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_GB_custommap.Location = New System.Drawing.Point(10, 155)
        Me.CB_GB_custommap.Name = "CB_GB_custommap"
        Me.CB_GB_custommap.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_GB_custommap.Size = New System.Drawing.Size(145, 19)
        Me.CB_GB_custommap.TabIndex = 449
        Me.CB_GB_custommap.Text = "Add Grain Boundaries"
        Me.CB_GB_custommap.UseVisualStyleBackColor = False
        '
        'Label325
        '
        Me.Label325.AutoSize = True
        Me.Label325.BackColor = System.Drawing.Color.Transparent
        Me.Label325.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label325.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label325.Location = New System.Drawing.Point(154, 156)
        Me.Label325.Name = "Label325"
        Me.Label325.Size = New System.Drawing.Size(17, 15)
        Me.Label325.TabIndex = 450
        Me.Label325.Text = "in"
        '
        'btn_tallaza_color_custommap
        '
        Me.btn_tallaza_color_custommap.BackColor = System.Drawing.Color.White
        Me.btn_tallaza_color_custommap.Location = New System.Drawing.Point(174, 156)
        Me.btn_tallaza_color_custommap.Name = "btn_tallaza_color_custommap"
        Me.btn_tallaza_color_custommap.Size = New System.Drawing.Size(60, 15)
        Me.btn_tallaza_color_custommap.TabIndex = 451
        Me.btn_tallaza_color_custommap.UseVisualStyleBackColor = False
        '
        'Panel_custom_scale
        '
        Me.Panel_custom_scale.BackColor = System.Drawing.Color.Transparent
        Me.Panel_custom_scale.Controls.Add(Me.TB_min)
        Me.Panel_custom_scale.Controls.Add(Me.TB_max)
        Me.Panel_custom_scale.Controls.Add(Me.Label287)
        Me.Panel_custom_scale.Controls.Add(Me.Label288)
        Me.Panel_custom_scale.Enabled = False
        Me.Panel_custom_scale.Location = New System.Drawing.Point(23, 78)
        Me.Panel_custom_scale.Name = "Panel_custom_scale"
        Me.Panel_custom_scale.Size = New System.Drawing.Size(280, 36)
        Me.Panel_custom_scale.TabIndex = 448
        '
        'TB_min
        '
        Me.TB_min.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_min.Location = New System.Drawing.Point(44, 6)
        Me.TB_min.Name = "TB_min"
        Me.TB_min.Size = New System.Drawing.Size(88, 20)
        Me.TB_min.TabIndex = 446
        Me.TB_min.Text = "-1.5e-4"
        Me.TB_min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_max
        '
        Me.TB_max.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TB_max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_max.Location = New System.Drawing.Point(173, 6)
        Me.TB_max.Name = "TB_max"
        Me.TB_max.Size = New System.Drawing.Size(88, 20)
        Me.TB_max.TabIndex = 447
        Me.TB_max.Text = "2.55e16"
        Me.TB_max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btn_custommap_colorbar
        '
        Me.btn_custommap_colorbar.Location = New System.Drawing.Point(67, 121)
        Me.btn_custommap_colorbar.Name = "btn_custommap_colorbar"
        Me.btn_custommap_colorbar.Size = New System.Drawing.Size(319, 19)
        Me.btn_custommap_colorbar.TabIndex = 445
        Me.btn_custommap_colorbar.UseVisualStyleBackColor = True
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.BackColor = System.Drawing.Color.Transparent
        Me.Label108.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label108.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label108.Location = New System.Drawing.Point(7, 123)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(54, 15)
        Me.Label108.TabIndex = 444
        Me.Label108.Text = "Colorbar"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label7.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label7.Location = New System.Drawing.Point(0, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(394, 19)
        Me.Label7.TabIndex = 42
        Me.Label7.Text = "Plotting Options"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Location = New System.Drawing.Point(561, -330)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(50, 15)
        Me.Label8.TabIndex = 436
        Me.Label8.Text = "Refresh"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button3.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Button3.BackgroundImage = CType(resources.GetObject("Button3.BackgroundImage"), System.Drawing.Image)
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Location = New System.Drawing.Point(617, -344)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(40, 40)
        Me.Button3.TabIndex = 435
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel8.Controls.Add(Me.Label9)
        Me.Panel8.Controls.Add(Me.Label11)
        Me.Panel8.Controls.Add(Me.Button4)
        Me.Panel8.Controls.Add(Me.btn_cos)
        Me.Panel8.Controls.Add(Me.btn_div)
        Me.Panel8.Controls.Add(Me.btn_acos)
        Me.Panel8.Controls.Add(Me.btn_plus)
        Me.Panel8.Controls.Add(Me.btn_moins)
        Me.Panel8.Controls.Add(Me.btn_asin)
        Me.Panel8.Controls.Add(Me.btn_fois)
        Me.Panel8.Controls.Add(Me.tbn_sin)
        Me.Panel8.Controls.Add(Me.btn_par2)
        Me.Panel8.Controls.Add(Me.tbn_atan)
        Me.Panel8.Controls.Add(Me.btn_par1)
        Me.Panel8.Controls.Add(Me.btn_tan)
        Me.Panel8.Controls.Add(Me.btn_ln)
        Me.Panel8.Controls.Add(Me.btn_log)
        Me.Panel8.Controls.Add(Me.btn_sqrt)
        Me.Panel8.Controls.Add(Me.btn_exp)
        Me.Panel8.Controls.Add(Me.tbn_carre)
        Me.Panel8.Controls.Add(Me.btn_cube)
        Me.Panel8.Location = New System.Drawing.Point(588, 85)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(394, 140)
        Me.Panel8.TabIndex = 445
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label9.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label9.Location = New System.Drawing.Point(0, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(394, 19)
        Me.Label9.TabIndex = 42
        Me.Label9.Text = "Operators"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label11.Location = New System.Drawing.Point(561, -412)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(50, 15)
        Me.Label11.TabIndex = 436
        Me.Label11.Text = "Refresh"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button4.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Button4.BackgroundImage = CType(resources.GetObject("Button4.BackgroundImage"), System.Drawing.Image)
        Me.Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Location = New System.Drawing.Point(617, -426)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(40, 40)
        Me.Button4.TabIndex = 435
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Map_Calculator
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(990, 717)
        Me.Controls.Add(Me.btn_help_video)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel_LOCAL_CC_options)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TB_function)
        Me.Controls.Add(Me.btn_map_calculator)
        Me.Controls.Add(Me.btn_RAZ)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel7)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Map_Calculator"
        Me.Text = "- Map Calculator"
        Me.Panel_LOCAL_CC_options.ResumeLayout(False)
        Me.Panel_LOCAL_CC_options.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.NUD_SmoothLevel_custommap, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Size_Bound_custommap, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_custom_scale.ResumeLayout(False)
        Me.Panel_custom_scale.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents btn_map_calculator As System.Windows.Forms.Button
    Friend WithEvents TB_function As System.Windows.Forms.TextBox
    Friend WithEvents btn_acos As System.Windows.Forms.Button
    Friend WithEvents btn_cos As System.Windows.Forms.Button
    Friend WithEvents btn_asin As System.Windows.Forms.Button
    Friend WithEvents tbn_sin As System.Windows.Forms.Button
    Friend WithEvents tbn_atan As System.Windows.Forms.Button
    Friend WithEvents btn_tan As System.Windows.Forms.Button
    Friend WithEvents btn_log As System.Windows.Forms.Button
    Friend WithEvents btn_exp As System.Windows.Forms.Button
    Friend WithEvents btn_cube As System.Windows.Forms.Button
    Friend WithEvents tbn_carre As System.Windows.Forms.Button
    Friend WithEvents btn_sqrt As System.Windows.Forms.Button
    Friend WithEvents btn_ln As System.Windows.Forms.Button
    Friend WithEvents btn_par1 As System.Windows.Forms.Button
    Friend WithEvents btn_par2 As System.Windows.Forms.Button
    Friend WithEvents btn_fois As System.Windows.Forms.Button
    Friend WithEvents btn_moins As System.Windows.Forms.Button
    Friend WithEvents btn_plus As System.Windows.Forms.Button
    Friend WithEvents btn_div As System.Windows.Forms.Button
    Friend WithEvents btn_RAZ As System.Windows.Forms.Button
    Friend WithEvents Panel_LOCAL_CC_options As System.Windows.Forms.Panel
    Friend WithEvents Label_LOCAL_CC_Options As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label287 As System.Windows.Forms.Label
    Friend WithEvents Label288 As System.Windows.Forms.Label
    Friend WithEvents CB_Custom_Scale_calculator As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TreeView_map_calculator As System.Windows.Forms.TreeView
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents btn_custommap_colorbar As System.Windows.Forms.Button
    Friend WithEvents Label108 As System.Windows.Forms.Label
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel_custom_scale As System.Windows.Forms.Panel
    Friend WithEvents TB_min As System.Windows.Forms.TextBox
    Friend WithEvents TB_max As System.Windows.Forms.TextBox
    Friend WithEvents CB_GB_custommap As System.Windows.Forms.CheckBox
    Friend WithEvents Label325 As System.Windows.Forms.Label
    Friend WithEvents btn_tallaza_color_custommap As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents NUD_Size_Bound_custommap As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label106 As System.Windows.Forms.Label
    Friend WithEvents NUD_SmoothLevel_custommap As System.Windows.Forms.NumericUpDown
    Friend WithEvents btn_help_video As System.Windows.Forms.Button
    Friend WithEvents TB_map_name As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
