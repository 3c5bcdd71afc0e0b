<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class EBSD_isolignes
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EBSD_isolignes))
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.btn_refresh_list = New System.Windows.Forms.Button()
        Me.TreeView_Export_file = New System.Windows.Forms.TreeView()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Btn_SAve_Param = New System.Windows.Forms.Button()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.NUD_TallaZa_thickness = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btn_color_TallaZa = New System.Windows.Forms.Button()
        Me.NUD_TallaZa_Angle = New System.Windows.Forms.NumericUpDown()
        Me.CB_Tallaza_above = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.NUD_lestep = New System.Windows.Forms.NumericUpDown()
        Me.NUD_tolangle = New System.Windows.Forms.NumericUpDown()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.CB_levelcolor = New System.Windows.Forms.ComboBox()
        Me.CB_consider_TALLAZA = New System.Windows.Forms.CheckBox()
        Me.NUD_SmoothLevel = New System.Windows.Forms.NumericUpDown()
        Me.lbl_tolangle = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btn_colorbar_X2D_Layer1 = New System.Windows.Forms.Button()
        Me.Btn_Reset_Levels = New System.Windows.Forms.Button()
        Me.Btn_ADPlevel = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NUD_Increment = New System.Windows.Forms.NumericUpDown()
        Me.TB_maxlevel = New System.Windows.Forms.TextBox()
        Me.TB_minlevel = New System.Windows.Forms.TextBox()
        Me.NUD_nblevel = New System.Windows.Forms.NumericUpDown()
        Me.CB_evol_ODF = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.NUD_LineThick = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Panel19.SuspendLayout()
        Me.Panel12.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.NUD_TallaZa_thickness, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TallaZa_Angle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.NUD_lestep, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_tolangle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_SmoothLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Increment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_nblevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_LineThick, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel19
        '
        Me.Panel19.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel19.Controls.Add(Me.btn_refresh_list)
        Me.Panel19.Controls.Add(Me.TreeView_Export_file)
        Me.Panel19.Controls.Add(Me.Label99)
        Me.Panel19.Location = New System.Drawing.Point(4, 7)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(389, 623)
        Me.Panel19.TabIndex = 507
        '
        'btn_refresh_list
        '
        Me.btn_refresh_list.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_refresh_list.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_refresh_list.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_refresh_list.FlatAppearance.BorderSize = 0
        Me.btn_refresh_list.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_refresh_list.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_refresh_list.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_refresh_list.Location = New System.Drawing.Point(2, 594)
        Me.btn_refresh_list.Name = "btn_refresh_list"
        Me.btn_refresh_list.Size = New System.Drawing.Size(381, 24)
        Me.btn_refresh_list.TabIndex = 411
        Me.btn_refresh_list.Text = "Actualise Map List"
        Me.btn_refresh_list.UseVisualStyleBackColor = False
        '
        'TreeView_Export_file
        '
        Me.TreeView_Export_file.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.TreeView_Export_file.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView_Export_file.CheckBoxes = True
        Me.TreeView_Export_file.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView_Export_file.ForeColor = System.Drawing.Color.GhostWhite
        Me.TreeView_Export_file.LineColor = System.Drawing.Color.White
        Me.TreeView_Export_file.Location = New System.Drawing.Point(3, 22)
        Me.TreeView_Export_file.Name = "TreeView_Export_file"
        Me.TreeView_Export_file.Size = New System.Drawing.Size(377, 566)
        Me.TreeView_Export_file.TabIndex = 398
        '
        'Label99
        '
        Me.Label99.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label99.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label99.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label99.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label99.Location = New System.Drawing.Point(0, 0)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(389, 19)
        Me.Label99.TabIndex = 42
        Me.Label99.Text = "Select the quantity you want to plot as isolines"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_SAve_Param
        '
        Me.Btn_SAve_Param.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_SAve_Param.FlatAppearance.BorderSize = 0
        Me.Btn_SAve_Param.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_SAve_Param.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_SAve_Param.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_SAve_Param.Location = New System.Drawing.Point(399, 592)
        Me.Btn_SAve_Param.Name = "Btn_SAve_Param"
        Me.Btn_SAve_Param.Size = New System.Drawing.Size(302, 34)
        Me.Btn_SAve_Param.TabIndex = 508
        Me.Btn_SAve_Param.Text = "Draw Isolines"
        Me.Btn_SAve_Param.UseVisualStyleBackColor = False
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel12.Controls.Add(Me.Label7)
        Me.Panel12.Controls.Add(Me.Panel3)
        Me.Panel12.Controls.Add(Me.Panel2)
        Me.Panel12.Controls.Add(Me.Label4)
        Me.Panel12.Controls.Add(Me.Panel1)
        Me.Panel12.Controls.Add(Me.btn_colorbar_X2D_Layer1)
        Me.Panel12.Controls.Add(Me.Btn_Reset_Levels)
        Me.Panel12.Controls.Add(Me.Btn_ADPlevel)
        Me.Panel12.Controls.Add(Me.Label1)
        Me.Panel12.Controls.Add(Me.NUD_Increment)
        Me.Panel12.Controls.Add(Me.TB_maxlevel)
        Me.Panel12.Controls.Add(Me.TB_minlevel)
        Me.Panel12.Controls.Add(Me.NUD_nblevel)
        Me.Panel12.Controls.Add(Me.CB_evol_ODF)
        Me.Panel12.Controls.Add(Me.Label2)
        Me.Panel12.Controls.Add(Me.Label43)
        Me.Panel12.Controls.Add(Me.NUD_LineThick)
        Me.Panel12.Controls.Add(Me.Label12)
        Me.Panel12.Controls.Add(Me.Label44)
        Me.Panel12.Controls.Add(Me.Label10)
        Me.Panel12.Controls.Add(Me.Label11)
        Me.Panel12.Controls.Add(Me.Label16)
        Me.Panel12.Location = New System.Drawing.Point(399, 7)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(302, 580)
        Me.Panel12.TabIndex = 509
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label7.Location = New System.Drawing.Point(13, 472)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(103, 15)
        Me.Label7.TabIndex = 412
        Me.Label7.Text = "Grain Boundaries"
        Me.Label7.Visible = False
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.NUD_TallaZa_thickness)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.btn_color_TallaZa)
        Me.Panel3.Controls.Add(Me.NUD_TallaZa_Angle)
        Me.Panel3.Controls.Add(Me.CB_Tallaza_above)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Location = New System.Drawing.Point(7, 483)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(286, 90)
        Me.Panel3.TabIndex = 411
        Me.Panel3.Visible = False
        '
        'NUD_TallaZa_thickness
        '
        Me.NUD_TallaZa_thickness.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TallaZa_thickness.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_TallaZa_thickness.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TallaZa_thickness.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TallaZa_thickness.Location = New System.Drawing.Point(183, 32)
        Me.NUD_TallaZa_thickness.Maximum = New Decimal(New Integer() {36, 0, 0, 0})
        Me.NUD_TallaZa_thickness.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_TallaZa_thickness.Name = "NUD_TallaZa_thickness"
        Me.NUD_TallaZa_thickness.Size = New System.Drawing.Size(89, 20)
        Me.NUD_TallaZa_thickness.TabIndex = 410
        Me.NUD_TallaZa_thickness.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TallaZa_thickness.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(114, 34)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 15)
        Me.Label5.TabIndex = 409
        Me.Label5.Text = "Thickness:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn_color_TallaZa
        '
        Me.btn_color_TallaZa.BackColor = System.Drawing.Color.Black
        Me.btn_color_TallaZa.FlatAppearance.BorderSize = 0
        Me.btn_color_TallaZa.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_color_TallaZa.Location = New System.Drawing.Point(183, 11)
        Me.btn_color_TallaZa.Name = "btn_color_TallaZa"
        Me.btn_color_TallaZa.Size = New System.Drawing.Size(89, 15)
        Me.btn_color_TallaZa.TabIndex = 408
        Me.btn_color_TallaZa.UseVisualStyleBackColor = False
        '
        'NUD_TallaZa_Angle
        '
        Me.NUD_TallaZa_Angle.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TallaZa_Angle.DecimalPlaces = 2
        Me.NUD_TallaZa_Angle.Enabled = False
        Me.NUD_TallaZa_Angle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_TallaZa_Angle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TallaZa_Angle.Location = New System.Drawing.Point(183, 58)
        Me.NUD_TallaZa_Angle.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_TallaZa_Angle.Name = "NUD_TallaZa_Angle"
        Me.NUD_TallaZa_Angle.Size = New System.Drawing.Size(89, 20)
        Me.NUD_TallaZa_Angle.TabIndex = 406
        Me.NUD_TallaZa_Angle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TallaZa_Angle.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'CB_Tallaza_above
        '
        Me.CB_Tallaza_above.AutoSize = True
        Me.CB_Tallaza_above.BackColor = System.Drawing.Color.Transparent
        Me.CB_Tallaza_above.Checked = True
        Me.CB_Tallaza_above.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Tallaza_above.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Tallaza_above.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Tallaza_above.Location = New System.Drawing.Point(14, 10)
        Me.CB_Tallaza_above.Name = "CB_Tallaza_above"
        Me.CB_Tallaza_above.Size = New System.Drawing.Size(165, 19)
        Me.CB_Tallaza_above.TabIndex = 407
        Me.CB_Tallaza_above.Text = "Add Boundaries above in:"
        Me.CB_Tallaza_above.UseVisualStyleBackColor = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(11, 59)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(168, 15)
        Me.Label6.TabIndex = 398
        Me.Label6.Text = "Grain Boundaraies Angle [°] >"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TextBox5)
        Me.Panel2.Controls.Add(Me.TextBox3)
        Me.Panel2.Controls.Add(Me.TextBox1)
        Me.Panel2.Controls.Add(Me.TextBox4)
        Me.Panel2.Controls.Add(Me.Button6)
        Me.Panel2.Controls.Add(Me.Button3)
        Me.Panel2.Controls.Add(Me.Button7)
        Me.Panel2.Controls.Add(Me.Label28)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.TextBox12)
        Me.Panel2.Controls.Add(Me.Button5)
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.Label21)
        Me.Panel2.Controls.Add(Me.Button8)
        Me.Panel2.Controls.Add(Me.Label20)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.TextBox6)
        Me.Panel2.Controls.Add(Me.TextBox11)
        Me.Panel2.Controls.Add(Me.Label27)
        Me.Panel2.Controls.Add(Me.Button1)
        Me.Panel2.Controls.Add(Me.Button4)
        Me.Panel2.Controls.Add(Me.Button9)
        Me.Panel2.Controls.Add(Me.Label23)
        Me.Panel2.Controls.Add(Me.TextBox2)
        Me.Panel2.Controls.Add(Me.TextBox7)
        Me.Panel2.Controls.Add(Me.TextBox10)
        Me.Panel2.Controls.Add(Me.Button12)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.Label26)
        Me.Panel2.Controls.Add(Me.Button10)
        Me.Panel2.Controls.Add(Me.TextBox8)
        Me.Panel2.Controls.Add(Me.Label25)
        Me.Panel2.Controls.Add(Me.Label24)
        Me.Panel2.Controls.Add(Me.TextBox9)
        Me.Panel2.Controls.Add(Me.Button11)
        Me.Panel2.Controls.Add(Me.Button2)
        Me.Panel2.Location = New System.Drawing.Point(3, 22)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(290, 170)
        Me.Panel2.TabIndex = 410
        '
        'TextBox5
        '
        Me.TextBox5.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox5.Location = New System.Drawing.Point(25, 113)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(70, 20)
        Me.TextBox5.TabIndex = 259
        Me.TextBox5.Text = "5"
        Me.TextBox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox3.Location = New System.Drawing.Point(25, 61)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(70, 20)
        Me.TextBox3.TabIndex = 242
        Me.TextBox3.Text = "5"
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox1.Location = New System.Drawing.Point(25, 9)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(70, 20)
        Me.TextBox1.TabIndex = 229
        Me.TextBox1.Text = "5"
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox4.Location = New System.Drawing.Point(25, 87)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(70, 20)
        Me.TextBox4.TabIndex = 252
        Me.TextBox4.Text = "5"
        Me.TextBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Silver
        Me.Button6.FlatAppearance.BorderSize = 0
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button6.Location = New System.Drawing.Point(105, 144)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(26, 10)
        Me.Button6.TabIndex = 292
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Silver
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button3.Location = New System.Drawing.Point(105, 66)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(26, 10)
        Me.Button3.TabIndex = 298
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.Silver
        Me.Button7.FlatAppearance.BorderSize = 0
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button7.Location = New System.Drawing.Point(260, 14)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(26, 10)
        Me.Button7.TabIndex = 289
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label28.Location = New System.Drawing.Point(155, 141)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(22, 13)
        Me.Label28.TabIndex = 274
        Me.Label28.Text = "12:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label22.Location = New System.Drawing.Point(7, 141)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(16, 13)
        Me.Label22.TabIndex = 282
        Me.Label22.Text = "6:"
        '
        'TextBox12
        '
        Me.TextBox12.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox12.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox12.Location = New System.Drawing.Point(179, 139)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(70, 20)
        Me.TextBox12.TabIndex = 256
        Me.TextBox12.Text = "5"
        Me.TextBox12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Silver
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button5.Location = New System.Drawing.Point(105, 118)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(26, 10)
        Me.Button5.TabIndex = 306
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label17.Location = New System.Drawing.Point(7, 11)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(16, 13)
        Me.Label17.TabIndex = 234
        Me.Label17.Text = "1:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label21.Location = New System.Drawing.Point(7, 115)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(16, 13)
        Me.Label21.TabIndex = 280
        Me.Label21.Text = "5:"
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.Silver
        Me.Button8.FlatAppearance.BorderSize = 0
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button8.Location = New System.Drawing.Point(260, 40)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(26, 10)
        Me.Button8.TabIndex = 287
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label20.Location = New System.Drawing.Point(7, 89)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(16, 13)
        Me.Label20.TabIndex = 273
        Me.Label20.Text = "4:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label18.Location = New System.Drawing.Point(7, 37)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(16, 13)
        Me.Label18.TabIndex = 233
        Me.Label18.Text = "2:"
        '
        'TextBox6
        '
        Me.TextBox6.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox6.Location = New System.Drawing.Point(25, 139)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(70, 20)
        Me.TextBox6.TabIndex = 248
        Me.TextBox6.Text = "5"
        Me.TextBox6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox11
        '
        Me.TextBox11.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox11.Location = New System.Drawing.Point(179, 113)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(70, 20)
        Me.TextBox11.TabIndex = 263
        Me.TextBox11.Text = "5"
        Me.TextBox11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label27.Location = New System.Drawing.Point(155, 115)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(22, 13)
        Me.Label27.TabIndex = 276
        Me.Label27.Text = "11:"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Silver
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Location = New System.Drawing.Point(105, 14)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(26, 10)
        Me.Button1.TabIndex = 238
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Silver
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button4.Location = New System.Drawing.Point(105, 92)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(26, 10)
        Me.Button4.TabIndex = 299
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.Silver
        Me.Button9.FlatAppearance.BorderSize = 0
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button9.Location = New System.Drawing.Point(260, 66)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(26, 10)
        Me.Button9.TabIndex = 303
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label23.Location = New System.Drawing.Point(161, 11)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(16, 13)
        Me.Label23.TabIndex = 279
        Me.Label23.Text = "7:"
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox2.Location = New System.Drawing.Point(25, 35)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(70, 20)
        Me.TextBox2.TabIndex = 239
        Me.TextBox2.Text = "5"
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox7
        '
        Me.TextBox7.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox7.Location = New System.Drawing.Point(179, 9)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(70, 20)
        Me.TextBox7.TabIndex = 249
        Me.TextBox7.Text = "5"
        Me.TextBox7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox10
        '
        Me.TextBox10.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox10.Location = New System.Drawing.Point(179, 87)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(70, 20)
        Me.TextBox10.TabIndex = 245
        Me.TextBox10.Text = "5"
        Me.TextBox10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.Color.Silver
        Me.Button12.FlatAppearance.BorderSize = 0
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button12.Location = New System.Drawing.Point(260, 144)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(26, 10)
        Me.Button12.TabIndex = 296
        Me.Button12.UseVisualStyleBackColor = False
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label19.Location = New System.Drawing.Point(7, 63)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(16, 13)
        Me.Label19.TabIndex = 240
        Me.Label19.Text = "3:"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label26.Location = New System.Drawing.Point(155, 89)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(22, 13)
        Me.Label26.TabIndex = 284
        Me.Label26.Text = "10:"
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.Silver
        Me.Button10.FlatAppearance.BorderSize = 0
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button10.Location = New System.Drawing.Point(260, 92)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(26, 10)
        Me.Button10.TabIndex = 304
        Me.Button10.UseVisualStyleBackColor = False
        '
        'TextBox8
        '
        Me.TextBox8.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox8.Location = New System.Drawing.Point(179, 35)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(70, 20)
        Me.TextBox8.TabIndex = 250
        Me.TextBox8.Text = "5"
        Me.TextBox8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label25.Location = New System.Drawing.Point(161, 63)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(16, 13)
        Me.Label25.TabIndex = 277
        Me.Label25.Text = "9:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label24.Location = New System.Drawing.Point(161, 37)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(16, 13)
        Me.Label24.TabIndex = 278
        Me.Label24.Text = "8:"
        '
        'TextBox9
        '
        Me.TextBox9.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox9.Location = New System.Drawing.Point(179, 61)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(70, 20)
        Me.TextBox9.TabIndex = 244
        Me.TextBox9.Text = "5"
        Me.TextBox9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.Silver
        Me.Button11.FlatAppearance.BorderSize = 0
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button11.Location = New System.Drawing.Point(260, 118)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(26, 10)
        Me.Button11.TabIndex = 305
        Me.Button11.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Silver
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button2.Location = New System.Drawing.Point(105, 40)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(26, 10)
        Me.Button2.TabIndex = 241
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label4.Location = New System.Drawing.Point(13, 342)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 15)
        Me.Label4.TabIndex = 409
        Me.Label4.Text = "Smoothing Options"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.NUD_lestep)
        Me.Panel1.Controls.Add(Me.NUD_tolangle)
        Me.Panel1.Controls.Add(Me.Label84)
        Me.Panel1.Controls.Add(Me.CB_levelcolor)
        Me.Panel1.Controls.Add(Me.CB_consider_TALLAZA)
        Me.Panel1.Controls.Add(Me.NUD_SmoothLevel)
        Me.Panel1.Controls.Add(Me.lbl_tolangle)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Location = New System.Drawing.Point(7, 351)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(286, 119)
        Me.Panel1.TabIndex = 408
        '
        'NUD_lestep
        '
        Me.NUD_lestep.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_lestep.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_lestep.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_lestep.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_lestep.Location = New System.Drawing.Point(115, 40)
        Me.NUD_lestep.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_lestep.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_lestep.Name = "NUD_lestep"
        Me.NUD_lestep.Size = New System.Drawing.Size(108, 20)
        Me.NUD_lestep.TabIndex = 399
        Me.NUD_lestep.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_lestep.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'NUD_tolangle
        '
        Me.NUD_tolangle.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_tolangle.DecimalPlaces = 2
        Me.NUD_tolangle.Enabled = False
        Me.NUD_tolangle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_tolangle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_tolangle.Location = New System.Drawing.Point(169, 90)
        Me.NUD_tolangle.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_tolangle.Name = "NUD_tolangle"
        Me.NUD_tolangle.Size = New System.Drawing.Size(89, 20)
        Me.NUD_tolangle.TabIndex = 406
        Me.NUD_tolangle.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_tolangle.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.BackColor = System.Drawing.Color.Transparent
        Me.Label84.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label84.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label84.Location = New System.Drawing.Point(9, 16)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(100, 15)
        Me.Label84.TabIndex = 396
        Me.Label84.Text = "Smoothing level:"
        '
        'CB_levelcolor
        '
        Me.CB_levelcolor.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_levelcolor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_levelcolor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_levelcolor.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_levelcolor.FormattingEnabled = True
        Me.CB_levelcolor.Items.AddRange(New Object() {"Rainbow", "Gray Scale", "Inv. Gray", "All Blacks"})
        Me.CB_levelcolor.Location = New System.Drawing.Point(239, 14)
        Me.CB_levelcolor.Name = "CB_levelcolor"
        Me.CB_levelcolor.Size = New System.Drawing.Size(36, 21)
        Me.CB_levelcolor.TabIndex = 309
        Me.CB_levelcolor.Visible = False
        '
        'CB_consider_TALLAZA
        '
        Me.CB_consider_TALLAZA.AutoSize = True
        Me.CB_consider_TALLAZA.BackColor = System.Drawing.Color.Transparent
        Me.CB_consider_TALLAZA.Checked = True
        Me.CB_consider_TALLAZA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_consider_TALLAZA.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_consider_TALLAZA.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_consider_TALLAZA.Location = New System.Drawing.Point(6, 67)
        Me.CB_consider_TALLAZA.Name = "CB_consider_TALLAZA"
        Me.CB_consider_TALLAZA.Size = New System.Drawing.Size(274, 19)
        Me.CB_consider_TALLAZA.TabIndex = 407
        Me.CB_consider_TALLAZA.Text = "Consider Grain Boundaries during Smoothing"
        Me.CB_consider_TALLAZA.UseVisualStyleBackColor = False
        '
        'NUD_SmoothLevel
        '
        Me.NUD_SmoothLevel.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_SmoothLevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_SmoothLevel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_SmoothLevel.Location = New System.Drawing.Point(115, 13)
        Me.NUD_SmoothLevel.Name = "NUD_SmoothLevel"
        Me.NUD_SmoothLevel.Size = New System.Drawing.Size(108, 20)
        Me.NUD_SmoothLevel.TabIndex = 397
        Me.NUD_SmoothLevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_SmoothLevel.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'lbl_tolangle
        '
        Me.lbl_tolangle.AutoSize = True
        Me.lbl_tolangle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_tolangle.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_tolangle.Location = New System.Drawing.Point(20, 92)
        Me.lbl_tolangle.Name = "lbl_tolangle"
        Me.lbl_tolangle.Size = New System.Drawing.Size(146, 15)
        Me.lbl_tolangle.TabIndex = 398
        Me.lbl_tolangle.Text = "Grain Tolerance Angle [°]:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label3.Location = New System.Drawing.Point(12, 42)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(97, 15)
        Me.Label3.TabIndex = 398
        Me.Label3.Text = "Step for isolines:"
        '
        'btn_colorbar_X2D_Layer1
        '
        Me.btn_colorbar_X2D_Layer1.Location = New System.Drawing.Point(81, 316)
        Me.btn_colorbar_X2D_Layer1.Name = "btn_colorbar_X2D_Layer1"
        Me.btn_colorbar_X2D_Layer1.Size = New System.Drawing.Size(213, 19)
        Me.btn_colorbar_X2D_Layer1.TabIndex = 395
        Me.btn_colorbar_X2D_Layer1.UseVisualStyleBackColor = True
        '
        'Btn_Reset_Levels
        '
        Me.Btn_Reset_Levels.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Reset_Levels.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Reset_Levels.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Reset_Levels.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Reset_Levels.Location = New System.Drawing.Point(170, 280)
        Me.Btn_Reset_Levels.Name = "Btn_Reset_Levels"
        Me.Btn_Reset_Levels.Size = New System.Drawing.Size(123, 26)
        Me.Btn_Reset_Levels.TabIndex = 347
        Me.Btn_Reset_Levels.Text = "Reset levels"
        Me.Btn_Reset_Levels.UseVisualStyleBackColor = False
        '
        'Btn_ADPlevel
        '
        Me.Btn_ADPlevel.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_ADPlevel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_ADPlevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_ADPlevel.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_ADPlevel.Location = New System.Drawing.Point(170, 248)
        Me.Btn_ADPlevel.Name = "Btn_ADPlevel"
        Me.Btn_ADPlevel.Size = New System.Drawing.Size(123, 26)
        Me.Btn_ADPlevel.TabIndex = 315
        Me.Btn_ADPlevel.Text = "Adapt levels"
        Me.Btn_ADPlevel.UseVisualStyleBackColor = False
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
        Me.Label1.Size = New System.Drawing.Size(302, 19)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "Isolines Plotting Options"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUD_Increment
        '
        Me.NUD_Increment.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Increment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Increment.Enabled = False
        Me.NUD_Increment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Increment.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Increment.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_Increment.Location = New System.Drawing.Point(82, 256)
        Me.NUD_Increment.Maximum = New Decimal(New Integer() {25000, 0, 0, 0})
        Me.NUD_Increment.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Increment.Name = "NUD_Increment"
        Me.NUD_Increment.Size = New System.Drawing.Size(76, 20)
        Me.NUD_Increment.TabIndex = 316
        Me.NUD_Increment.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Increment.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TB_maxlevel
        '
        Me.TB_maxlevel.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_maxlevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_maxlevel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_maxlevel.Location = New System.Drawing.Point(204, 222)
        Me.TB_maxlevel.Name = "TB_maxlevel"
        Me.TB_maxlevel.Size = New System.Drawing.Size(89, 20)
        Me.TB_maxlevel.TabIndex = 256
        Me.TB_maxlevel.Text = "5"
        Me.TB_maxlevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_minlevel
        '
        Me.TB_minlevel.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_minlevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_minlevel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_minlevel.Location = New System.Drawing.Point(204, 195)
        Me.TB_minlevel.Name = "TB_minlevel"
        Me.TB_minlevel.Size = New System.Drawing.Size(89, 20)
        Me.TB_minlevel.TabIndex = 263
        Me.TB_minlevel.Text = "5"
        Me.TB_minlevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_nblevel
        '
        Me.NUD_nblevel.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_nblevel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_nblevel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_nblevel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_nblevel.Location = New System.Drawing.Point(82, 195)
        Me.NUD_nblevel.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.NUD_nblevel.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_nblevel.Name = "NUD_nblevel"
        Me.NUD_nblevel.Size = New System.Drawing.Size(76, 20)
        Me.NUD_nblevel.TabIndex = 236
        Me.NUD_nblevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_nblevel.Value = New Decimal(New Integer() {12, 0, 0, 0})
        '
        'CB_evol_ODF
        '
        Me.CB_evol_ODF.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_evol_ODF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_evol_ODF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_evol_ODF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_evol_ODF.FormattingEnabled = True
        Me.CB_evol_ODF.Items.AddRange(New Object() {"Linear", "Sqrt(2)", "Sqrt(3)", "Fixed"})
        Me.CB_evol_ODF.Location = New System.Drawing.Point(82, 225)
        Me.CB_evol_ODF.Name = "CB_evol_ODF"
        Me.CB_evol_ODF.Size = New System.Drawing.Size(76, 21)
        Me.CB_evol_ODF.TabIndex = 237
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(15, 258)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 15)
        Me.Label2.TabIndex = 315
        Me.Label2.Text = "Increment:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label43.Location = New System.Drawing.Point(20, 228)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(60, 15)
        Me.Label43.TabIndex = 230
        Me.Label43.Text = "Evolution:"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NUD_LineThick
        '
        Me.NUD_LineThick.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_LineThick.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_LineThick.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_LineThick.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_LineThick.Location = New System.Drawing.Point(82, 286)
        Me.NUD_LineThick.Maximum = New Decimal(New Integer() {36, 0, 0, 0})
        Me.NUD_LineThick.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_LineThick.Name = "NUD_LineThick"
        Me.NUD_LineThick.Size = New System.Drawing.Size(76, 20)
        Me.NUD_LineThick.TabIndex = 316
        Me.NUD_LineThick.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_LineThick.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.Location = New System.Drawing.Point(169, 197)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(31, 15)
        Me.Label12.TabIndex = 232
        Me.Label12.Text = "min:"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label44.Location = New System.Drawing.Point(15, 288)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(65, 15)
        Me.Label44.TabIndex = 315
        Me.Label44.Text = "Thickness:"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(22, 317)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(57, 15)
        Me.Label10.TabIndex = 308
        Me.Label10.Text = "Colorbar:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label11.Location = New System.Drawing.Point(167, 224)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(34, 15)
        Me.Label11.TabIndex = 231
        Me.Label11.Text = "max:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label16.Location = New System.Drawing.Point(4, 198)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(76, 15)
        Me.Label16.TabIndex = 235
        Me.Label16.Text = "Nb. of levels:"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'EBSD_isolignes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(707, 635)
        Me.Controls.Add(Me.Btn_SAve_Param)
        Me.Controls.Add(Me.Panel12)
        Me.Controls.Add(Me.Panel19)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "EBSD_isolignes"
        Me.Text = "- Isolignes Options"
        Me.Panel19.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.NUD_TallaZa_thickness, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_TallaZa_Angle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.NUD_lestep, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_tolangle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_SmoothLevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Increment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_nblevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_LineThick, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel19 As Panel
    Friend WithEvents btn_refresh_list As Button
    Friend WithEvents TreeView_Export_file As TreeView
    Friend WithEvents Label99 As Label
    Friend WithEvents Btn_SAve_Param As Button
    Friend WithEvents Panel12 As Panel
    Friend WithEvents btn_colorbar_X2D_Layer1 As Button
    Friend WithEvents Btn_Reset_Levels As Button
    Friend WithEvents TextBox5 As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Btn_ADPlevel As Button
    Friend WithEvents NUD_Increment As NumericUpDown
    Friend WithEvents NUD_nblevel As NumericUpDown
    Friend WithEvents CB_evol_ODF As ComboBox
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Label43 As Label
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents NUD_LineThick As NumericUpDown
    Friend WithEvents Button6 As Button
    Friend WithEvents Label12 As Label
    Friend WithEvents Button3 As Button
    Friend WithEvents Label44 As Label
    Friend WithEvents Button7 As Button
    Friend WithEvents Label10 As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents CB_levelcolor As ComboBox
    Friend WithEvents Label11 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents TextBox12 As TextBox
    Friend WithEvents Button5 As Button
    Friend WithEvents Label17 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Button8 As Button
    Friend WithEvents Label20 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents TextBox6 As TextBox
    Friend WithEvents TextBox11 As TextBox
    Friend WithEvents Label27 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents Button9 As Button
    Friend WithEvents Label23 As Label
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents TextBox7 As TextBox
    Friend WithEvents TextBox10 As TextBox
    Friend WithEvents Button12 As Button
    Friend WithEvents Label19 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents Button10 As Button
    Friend WithEvents TextBox8 As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents TextBox9 As TextBox
    Friend WithEvents Button11 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents TB_minlevel As TextBox
    Friend WithEvents TB_maxlevel As TextBox
    Friend WithEvents NUD_lestep As NumericUpDown
    Friend WithEvents Label3 As Label
    Friend WithEvents NUD_SmoothLevel As NumericUpDown
    Friend WithEvents Label84 As Label
    Friend WithEvents NUD_tolangle As NumericUpDown
    Friend WithEvents CB_consider_TALLAZA As CheckBox
    Friend WithEvents lbl_tolangle As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label4 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents btn_color_TallaZa As Button
    Friend WithEvents NUD_TallaZa_Angle As NumericUpDown
    Friend WithEvents CB_Tallaza_above As CheckBox
    Friend WithEvents Label6 As Label
    Friend WithEvents NUD_TallaZa_thickness As NumericUpDown
    Friend WithEvents Label5 As Label
    Friend WithEvents Label7 As Label
End Class
