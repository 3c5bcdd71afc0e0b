<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Pendule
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
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Pendule))
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Eval_Young = New System.Windows.Forms.Button()
        Me.NUDX2 = New System.Windows.Forms.NumericUpDown()
        Me.NUDY2 = New System.Windows.Forms.NumericUpDown()
        Me.NUDY1 = New System.Windows.Forms.NumericUpDown()
        Me.NUDX1 = New System.Windows.Forms.NumericUpDown()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.StartAcqui = New System.Windows.Forms.Button()
        Me.StopAcqui = New System.Windows.Forms.Button()
        Me.NUD_filter = New System.Windows.Forms.NumericUpDown()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.lbltemps = New System.Windows.Forms.Label()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.VideoSourcePlayer1 = New Accord.Controls.VideoSourcePlayer()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.CB_cameras = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btn_stop_cam = New System.Windows.Forms.Button()
        Me.nud_contrast = New System.Windows.Forms.NumericUpDown()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.nud_brightness = New System.Windows.Forms.NumericUpDown()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NUD_mini_size = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        CType(Me.NUDX2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDY2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDY1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUDX1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_filter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel8.SuspendLayout()
        CType(Me.nud_contrast, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_brightness, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel12.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.NUD_mini_size, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel7.Location = New System.Drawing.Point(997, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1, 753)
        Me.Panel7.TabIndex = 400
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 753)
        Me.Panel5.TabIndex = 403
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(1, 751)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(996, 1)
        Me.Panel6.TabIndex = 405
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(1, 752)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(996, 1)
        Me.Panel4.TabIndex = 404
        '
        'Eval_Young
        '
        Me.Eval_Young.BackColor = System.Drawing.Color.DodgerBlue
        Me.Eval_Young.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Eval_Young.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Eval_Young.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Eval_Young.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Eval_Young.ForeColor = System.Drawing.Color.GhostWhite
        Me.Eval_Young.Location = New System.Drawing.Point(7, 292)
        Me.Eval_Young.Name = "Eval_Young"
        Me.Eval_Young.Size = New System.Drawing.Size(271, 43)
        Me.Eval_Young.TabIndex = 422
        Me.Eval_Young.Text = "Analysis --> Young Modulus"
        Me.Eval_Young.UseVisualStyleBackColor = False
        '
        'NUDX2
        '
        Me.NUDX2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUDX2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUDX2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUDX2.Location = New System.Drawing.Point(191, 30)
        Me.NUDX2.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUDX2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDX2.Name = "NUDX2"
        Me.NUDX2.Size = New System.Drawing.Size(50, 20)
        Me.NUDX2.TabIndex = 15
        Me.NUDX2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDX2.Value = New Decimal(New Integer() {632, 0, 0, 0})
        '
        'NUDY2
        '
        Me.NUDY2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUDY2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUDY2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUDY2.Location = New System.Drawing.Point(191, 55)
        Me.NUDY2.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUDY2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUDY2.Name = "NUDY2"
        Me.NUDY2.Size = New System.Drawing.Size(50, 20)
        Me.NUDY2.TabIndex = 15
        Me.NUDY2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDY2.Value = New Decimal(New Integer() {472, 0, 0, 0})
        '
        'NUDY1
        '
        Me.NUDY1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUDY1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUDY1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUDY1.Location = New System.Drawing.Point(88, 55)
        Me.NUDY1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUDY1.Name = "NUDY1"
        Me.NUDY1.Size = New System.Drawing.Size(42, 20)
        Me.NUDY1.TabIndex = 15
        Me.NUDY1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDY1.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'NUDX1
        '
        Me.NUDX1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUDX1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUDX1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUDX1.Location = New System.Drawing.Point(88, 30)
        Me.NUDX1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUDX1.Name = "NUDX1"
        Me.NUDX1.Size = New System.Drawing.Size(42, 20)
        Me.NUDX1.TabIndex = 15
        Me.NUDX1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUDX1.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TextBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox1.Location = New System.Drawing.Point(219, 34)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(31, 20)
        Me.TextBox1.TabIndex = 19
        Me.TextBox1.Text = "2"
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox1.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(34, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(64, 14)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Theresold :"
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.CheckBox2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CheckBox2.Location = New System.Drawing.Point(207, 60)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(32, 18)
        Me.CheckBox2.TabIndex = 16
        Me.CheckBox2.Text = "<"
        Me.CheckBox2.UseVisualStyleBackColor = True
        Me.CheckBox2.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label3.Location = New System.Drawing.Point(178, 36)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 14)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Step :"
        Me.Label3.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Enabled = False
        Me.CheckBox1.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.CheckBox1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CheckBox1.Location = New System.Drawing.Point(27, 390)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(95, 18)
        Me.CheckBox1.TabIndex = 11
        Me.CheckBox1.Text = "Record Video"
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Visible = False
        '
        'StartAcqui
        '
        Me.StartAcqui.BackColor = System.Drawing.Color.DodgerBlue
        Me.StartAcqui.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.StartAcqui.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.StartAcqui.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.StartAcqui.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.StartAcqui.ForeColor = System.Drawing.Color.GhostWhite
        Me.StartAcqui.Location = New System.Drawing.Point(5, 96)
        Me.StartAcqui.Name = "StartAcqui"
        Me.StartAcqui.Size = New System.Drawing.Size(259, 25)
        Me.StartAcqui.TabIndex = 6
        Me.StartAcqui.Text = "Start"
        Me.StartAcqui.UseVisualStyleBackColor = False
        '
        'StopAcqui
        '
        Me.StopAcqui.BackColor = System.Drawing.Color.DodgerBlue
        Me.StopAcqui.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.StopAcqui.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.StopAcqui.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.StopAcqui.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.StopAcqui.ForeColor = System.Drawing.Color.GhostWhite
        Me.StopAcqui.Location = New System.Drawing.Point(18, 414)
        Me.StopAcqui.Name = "StopAcqui"
        Me.StopAcqui.Size = New System.Drawing.Size(120, 25)
        Me.StopAcqui.TabIndex = 7
        Me.StopAcqui.Text = "Stop"
        Me.StopAcqui.UseVisualStyleBackColor = False
        Me.StopAcqui.Visible = False
        '
        'NUD_filter
        '
        Me.NUD_filter.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_filter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_filter.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_filter.Location = New System.Drawing.Point(107, 35)
        Me.NUD_filter.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NUD_filter.Name = "NUD_filter"
        Me.NUD_filter.Size = New System.Drawing.Size(56, 20)
        Me.NUD_filter.TabIndex = 15
        Me.NUD_filter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_filter.Value = New Decimal(New Integer() {128, 0, 0, 0})
        '
        'Chart1
        '
        Me.Chart1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Chart1.BorderlineColor = System.Drawing.Color.Transparent
        ChartArea3.AxisX.IsLabelAutoFit = False
        ChartArea3.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        ChartArea3.AxisX.LabelStyle.ForeColor = System.Drawing.Color.GreenYellow
        ChartArea3.AxisX.LineColor = System.Drawing.Color.White
        ChartArea3.AxisX.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea3.AxisX.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea3.AxisY.IsLabelAutoFit = False
        ChartArea3.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        ChartArea3.AxisY.LabelStyle.ForeColor = System.Drawing.Color.GreenYellow
        ChartArea3.AxisY.LabelStyle.Format = "0"
        ChartArea3.AxisY.LineColor = System.Drawing.Color.White
        ChartArea3.AxisY.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea3.AxisY.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea3.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        ChartArea3.BorderColor = System.Drawing.Color.White
        ChartArea3.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea3)
        Me.Chart1.Location = New System.Drawing.Point(7, 588)
        Me.Chart1.Name = "Chart1"
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.FastPoint
        Series2.MarkerBorderColor = System.Drawing.Color.GreenYellow
        Series2.MarkerColor = System.Drawing.Color.GreenYellow
        Series2.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series2.Name = "Series1"
        Me.Chart1.Series.Add(Series2)
        Me.Chart1.Size = New System.Drawing.Size(982, 151)
        Me.Chart1.TabIndex = 426
        Me.Chart1.Text = "Chart1"
        '
        'lbltemps
        '
        Me.lbltemps.AutoSize = True
        Me.lbltemps.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltemps.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbltemps.Location = New System.Drawing.Point(12, 257)
        Me.lbltemps.Name = "lbltemps"
        Me.lbltemps.Size = New System.Drawing.Size(202, 18)
        Me.lbltemps.TabIndex = 429
        Me.lbltemps.Text = "Elapsed time: 0 min 0 sec"
        '
        'Panel8
        '
        Me.Panel8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel8.Controls.Add(Me.VideoSourcePlayer1)
        Me.Panel8.Controls.Add(Me.Label22)
        Me.Panel8.Controls.Add(Me.CB_cameras)
        Me.Panel8.Controls.Add(Me.Button1)
        Me.Panel8.Controls.Add(Me.btn_stop_cam)
        Me.Panel8.Controls.Add(Me.nud_contrast)
        Me.Panel8.Controls.Add(Me.Label17)
        Me.Panel8.Controls.Add(Me.nud_brightness)
        Me.Panel8.Controls.Add(Me.Label24)
        Me.Panel8.Location = New System.Drawing.Point(286, 8)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(703, 574)
        Me.Panel8.TabIndex = 436
        '
        'VideoSourcePlayer1
        '
        Me.VideoSourcePlayer1.Location = New System.Drawing.Point(3, 22)
        Me.VideoSourcePlayer1.Name = "VideoSourcePlayer1"
        Me.VideoSourcePlayer1.Size = New System.Drawing.Size(696, 520)
        Me.VideoSourcePlayer1.TabIndex = 426
        Me.VideoSourcePlayer1.Text = "VideoSourcePlayer2"
        Me.VideoSourcePlayer1.VideoSource = Nothing
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label22.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label22.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label22.Location = New System.Drawing.Point(0, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(701, 19)
        Me.Label22.TabIndex = 42
        Me.Label22.Text = "Camera"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CB_cameras
        '
        Me.CB_cameras.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CB_cameras.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_cameras.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_cameras.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_cameras.FormattingEnabled = True
        Me.CB_cameras.Location = New System.Drawing.Point(6, 547)
        Me.CB_cameras.Name = "CB_cameras"
        Me.CB_cameras.Size = New System.Drawing.Size(246, 21)
        Me.CB_cameras.TabIndex = 425
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button1.Location = New System.Drawing.Point(258, 545)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(88, 25)
        Me.Button1.TabIndex = 421
        Me.Button1.Text = "Camera On"
        Me.Button1.UseVisualStyleBackColor = False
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
        Me.btn_stop_cam.Location = New System.Drawing.Point(352, 545)
        Me.btn_stop_cam.Name = "btn_stop_cam"
        Me.btn_stop_cam.Size = New System.Drawing.Size(94, 25)
        Me.btn_stop_cam.TabIndex = 421
        Me.btn_stop_cam.Text = "Camera Off"
        Me.btn_stop_cam.UseVisualStyleBackColor = False
        '
        'nud_contrast
        '
        Me.nud_contrast.BackColor = System.Drawing.Color.DodgerBlue
        Me.nud_contrast.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.nud_contrast.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.nud_contrast.Location = New System.Drawing.Point(511, 547)
        Me.nud_contrast.Minimum = New Decimal(New Integer() {100, 0, 0, -2147483648})
        Me.nud_contrast.Name = "nud_contrast"
        Me.nud_contrast.Size = New System.Drawing.Size(54, 20)
        Me.nud_contrast.TabIndex = 45
        Me.nud_contrast.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nud_contrast.Visible = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label17.Location = New System.Drawing.Point(457, 550)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(51, 14)
        Me.Label17.TabIndex = 44
        Me.Label17.Text = "Contrast"
        Me.Label17.Visible = False
        '
        'nud_brightness
        '
        Me.nud_brightness.BackColor = System.Drawing.Color.DodgerBlue
        Me.nud_brightness.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.nud_brightness.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.nud_brightness.Location = New System.Drawing.Point(637, 547)
        Me.nud_brightness.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nud_brightness.Minimum = New Decimal(New Integer() {255, 0, 0, -2147483648})
        Me.nud_brightness.Name = "nud_brightness"
        Me.nud_brightness.Size = New System.Drawing.Size(54, 20)
        Me.nud_brightness.TabIndex = 42
        Me.nud_brightness.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nud_brightness.Visible = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label24.Location = New System.Drawing.Point(572, 550)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(61, 14)
        Me.Label24.TabIndex = 43
        Me.Label24.Text = "Brightness"
        Me.Label24.Visible = False
        '
        'Panel12
        '
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.Label37)
        Me.Panel12.Controls.Add(Me.NUDY2)
        Me.Panel12.Controls.Add(Me.NUDX2)
        Me.Panel12.Controls.Add(Me.Label23)
        Me.Panel12.Controls.Add(Me.Label29)
        Me.Panel12.Controls.Add(Me.NUDY1)
        Me.Panel12.Controls.Add(Me.Label34)
        Me.Panel12.Controls.Add(Me.Label35)
        Me.Panel12.Controls.Add(Me.NUDX1)
        Me.Panel12.Location = New System.Drawing.Point(7, 8)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(272, 87)
        Me.Panel12.TabIndex = 439
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label37.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label37.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label37.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label37.Location = New System.Drawing.Point(0, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(270, 19)
        Me.Label37.TabIndex = 42
        Me.Label37.Text = "Set Active Zone"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label23.Location = New System.Drawing.Point(144, 33)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(42, 14)
        Me.Label23.TabIndex = 45
        Me.Label23.Text = "Width:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label29.Location = New System.Drawing.Point(142, 58)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(44, 14)
        Me.Label29.TabIndex = 45
        Me.Label29.Text = "Height:"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label34.Location = New System.Drawing.Point(18, 33)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(65, 14)
        Me.Label34.TabIndex = 45
        Me.Label34.Text = "Location X:"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label35.Location = New System.Drawing.Point(18, 58)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(65, 14)
        Me.Label35.TabIndex = 45
        Me.Label35.Text = "Location Y:"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.StartAcqui)
        Me.Panel3.Controls.Add(Me.TextBox1)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.CheckBox2)
        Me.Panel3.Controls.Add(Me.NUD_mini_size)
        Me.Panel3.Controls.Add(Me.NUD_filter)
        Me.Panel3.Location = New System.Drawing.Point(7, 103)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(272, 131)
        Me.Panel3.TabIndex = 440
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label1.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(270, 19)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "Acquisition"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Candara", 9.0!)
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(17, 64)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(81, 14)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Minimum size:"
        '
        'NUD_mini_size
        '
        Me.NUD_mini_size.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_mini_size.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_mini_size.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_mini_size.Location = New System.Drawing.Point(107, 62)
        Me.NUD_mini_size.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_mini_size.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_mini_size.Name = "NUD_mini_size"
        Me.NUD_mini_size.Size = New System.Drawing.Size(56, 20)
        Me.NUD_mini_size.TabIndex = 15
        Me.NUD_mini_size.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_mini_size.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label6.Location = New System.Drawing.Point(12, 356)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 15)
        Me.Label6.TabIndex = 441
        Me.Label6.Text = "Label6"
        Me.Label6.Visible = False
        '
        'Pendule
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(998, 753)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel12)
        Me.Controls.Add(Me.StopAcqui)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.lbltemps)
        Me.Controls.Add(Me.Chart1)
        Me.Controls.Add(Me.Eval_Young)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel7)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Pendule"
        Me.Text = "- Pendulum Control"
        CType(Me.NUDX2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDY2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDY1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUDX1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_filter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(False)
        Me.Panel8.PerformLayout()
        CType(Me.nud_contrast, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_brightness, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.NUD_mini_size, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Eval_Young As Button
    Friend WithEvents NUDX2 As NumericUpDown
    Friend WithEvents NUDY2 As NumericUpDown
    Friend WithEvents NUDY1 As NumericUpDown
    Friend WithEvents NUDX1 As NumericUpDown
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents CheckBox2 As CheckBox
    Friend WithEvents Label3 As Label
    Friend WithEvents CheckBox1 As CheckBox
    Friend WithEvents StartAcqui As Button
    Friend WithEvents StopAcqui As Button
    Friend WithEvents NUD_filter As NumericUpDown
    Friend WithEvents Chart1 As DataVisualization.Charting.Chart
    Friend WithEvents lbltemps As Label
    Friend WithEvents Panel8 As Panel
    Friend WithEvents Label22 As Label
    Friend WithEvents CB_cameras As ComboBox
    Friend WithEvents Button1 As Button
    Friend WithEvents btn_stop_cam As Button
    Friend WithEvents nud_contrast As NumericUpDown
    Friend WithEvents Label17 As Label
    Friend WithEvents nud_brightness As NumericUpDown
    Friend WithEvents Label24 As Label
    Friend WithEvents Panel12 As Panel
    Friend WithEvents Label37 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents VideoSourcePlayer1 As Accord.Controls.VideoSourcePlayer
    Friend WithEvents Label5 As Label
    Friend WithEvents NUD_mini_size As NumericUpDown
    Friend WithEvents Label6 As Label
End Class
