<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DIC
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DIC))
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel88 = New System.Windows.Forms.Panel()
        Me.NUD_GBL_ROI_SR_H = New System.Windows.Forms.NumericUpDown()
        Me.NUD_GBL_ROI_SR_W = New System.Windows.Forms.NumericUpDown()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.RB_shape_circle = New System.Windows.Forms.RadioButton()
        Me.RB_shape_rectangle = New System.Windows.Forms.RadioButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.NUD_Step_ZOI = New System.Windows.Forms.NumericUpDown()
        Me.NUD_ZOI_H = New System.Windows.Forms.NumericUpDown()
        Me.NUD_ZOI_W = New System.Windows.Forms.NumericUpDown()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.labelnbroi = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NUD_stepROI = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label390 = New System.Windows.Forms.Label()
        Me.OpenFileDialog_DIC = New System.Windows.Forms.OpenFileDialog()
        Me.btn_data2 = New System.Windows.Forms.Button()
        Me.btn_data1 = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.GB_trim = New System.Windows.Forms.Panel()
        Me.NUD_trim_Y2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_trim_Y1 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_trim_X2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_trim_X1 = New System.Windows.Forms.NumericUpDown()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.NUD_Loc_Y = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Loc_X = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.outputtextbox = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.executebutton = New System.Windows.Forms.Button()
        Me.inputtextbox = New System.Windows.Forms.TextBox()
        Me.btn_run_DIC = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label152 = New System.Windows.Forms.Label()
        Me.CB_Gradient_Method = New System.Windows.Forms.ComboBox()
        Me.Panel_SR = New System.Windows.Forms.Panel()
        Me.Panel_SR_options = New System.Windows.Forms.Panel()
        Me.CB_SR_Robust_Error_Fct = New System.Windows.Forms.ComboBox()
        Me.Label89 = New System.Windows.Forms.Label()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.CB_SR_Shape_function = New System.Windows.Forms.ComboBox()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.NUD_SR_Max_Iter = New System.Windows.Forms.NumericUpDown()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.NUD_SR_Conv_Crit = New System.Windows.Forms.NumericUpDown()
        Me.Label88 = New System.Windows.Forms.Label()
        Me.Label119 = New System.Windows.Forms.Label()
        Me.CB_SR_GN_scheme = New System.Windows.Forms.ComboBox()
        Me.Panel_Interpolation = New System.Windows.Forms.Panel()
        Me.Label_REF = New System.Windows.Forms.Label()
        Me.CB_Interpolation_Method = New System.Windows.Forms.ComboBox()
        Me.Label124 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel65_patx = New System.Windows.Forms.Panel()
        Me.Panel66_patx = New System.Windows.Forms.Panel()
        Me.pic_zoom_patx = New System.Windows.Forms.PictureBox()
        Me.Label301 = New System.Windows.Forms.Label()
        Me.PictureBox_patx = New System.Windows.Forms.PictureBox()
        Me.Label362 = New System.Windows.Forms.Label()
        Me.Panel69 = New System.Windows.Forms.Panel()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.ListView_patx = New System.Windows.Forms.ListView()
        Me.Label365_maps = New System.Windows.Forms.Label()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.Panel88.SuspendLayout()
        CType(Me.NUD_GBL_ROI_SR_H, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_GBL_ROI_SR_W, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Step_ZOI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_ZOI_H, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_ZOI_W, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_stepROI, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GB_trim.SuspendLayout()
        CType(Me.NUD_trim_Y2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_trim_Y1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_trim_X2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_trim_X1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.NUD_Loc_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Loc_X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.Panel_SR.SuspendLayout()
        Me.Panel_SR_options.SuspendLayout()
        CType(Me.NUD_SR_Max_Iter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_SR_Conv_Crit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Interpolation.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.Panel65_patx.SuspendLayout()
        Me.Panel66_patx.SuspendLayout()
        CType(Me.pic_zoom_patx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_patx, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel69.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 691)
        Me.Panel5.TabIndex = 467
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(1266, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 691)
        Me.Panel4.TabIndex = 468
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(1, 690)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1265, 1)
        Me.Panel6.TabIndex = 469
        '
        'Panel88
        '
        Me.Panel88.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel88.Controls.Add(Me.NUD_GBL_ROI_SR_H)
        Me.Panel88.Controls.Add(Me.NUD_GBL_ROI_SR_W)
        Me.Panel88.Controls.Add(Me.Label102)
        Me.Panel88.Controls.Add(Me.Label101)
        Me.Panel88.Controls.Add(Me.RB_shape_circle)
        Me.Panel88.Controls.Add(Me.RB_shape_rectangle)
        Me.Panel88.Controls.Add(Me.Label8)
        Me.Panel88.Controls.Add(Me.NUD_Step_ZOI)
        Me.Panel88.Controls.Add(Me.NUD_ZOI_H)
        Me.Panel88.Controls.Add(Me.NUD_ZOI_W)
        Me.Panel88.Controls.Add(Me.Label5)
        Me.Panel88.Controls.Add(Me.Label7)
        Me.Panel88.Controls.Add(Me.labelnbroi)
        Me.Panel88.Controls.Add(Me.Label1)
        Me.Panel88.Controls.Add(Me.NUD_stepROI)
        Me.Panel88.Controls.Add(Me.Label12)
        Me.Panel88.Controls.Add(Me.Label9)
        Me.Panel88.Controls.Add(Me.Label2)
        Me.Panel88.Controls.Add(Me.Label390)
        Me.Panel88.Location = New System.Drawing.Point(2, 6)
        Me.Panel88.Name = "Panel88"
        Me.Panel88.Size = New System.Drawing.Size(344, 146)
        Me.Panel88.TabIndex = 513
        '
        'NUD_GBL_ROI_SR_H
        '
        Me.NUD_GBL_ROI_SR_H.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_GBL_ROI_SR_H.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_GBL_ROI_SR_H.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_GBL_ROI_SR_H.Location = New System.Drawing.Point(141, 64)
        Me.NUD_GBL_ROI_SR_H.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.NUD_GBL_ROI_SR_H.Minimum = New Decimal(New Integer() {50000, 0, 0, -2147483648})
        Me.NUD_GBL_ROI_SR_H.Name = "NUD_GBL_ROI_SR_H"
        Me.NUD_GBL_ROI_SR_H.Size = New System.Drawing.Size(64, 20)
        Me.NUD_GBL_ROI_SR_H.TabIndex = 482
        Me.NUD_GBL_ROI_SR_H.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_GBL_ROI_SR_H.Value = New Decimal(New Integer() {64, 0, 0, 0})
        '
        'NUD_GBL_ROI_SR_W
        '
        Me.NUD_GBL_ROI_SR_W.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_GBL_ROI_SR_W.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_GBL_ROI_SR_W.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_GBL_ROI_SR_W.Location = New System.Drawing.Point(57, 64)
        Me.NUD_GBL_ROI_SR_W.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.NUD_GBL_ROI_SR_W.Minimum = New Decimal(New Integer() {50000, 0, 0, -2147483648})
        Me.NUD_GBL_ROI_SR_W.Name = "NUD_GBL_ROI_SR_W"
        Me.NUD_GBL_ROI_SR_W.Size = New System.Drawing.Size(66, 20)
        Me.NUD_GBL_ROI_SR_W.TabIndex = 479
        Me.NUD_GBL_ROI_SR_W.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_GBL_ROI_SR_W.Value = New Decimal(New Integer() {64, 0, 0, 0})
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label102.Location = New System.Drawing.Point(35, 67)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(22, 15)
        Me.Label102.TabIndex = 480
        Me.Label102.Text = "W:"
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label101.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label101.Location = New System.Drawing.Point(123, 67)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(18, 15)
        Me.Label101.TabIndex = 481
        Me.Label101.Text = "H:"
        '
        'RB_shape_circle
        '
        Me.RB_shape_circle.AutoSize = True
        Me.RB_shape_circle.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_shape_circle.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_shape_circle.Location = New System.Drawing.Point(170, 25)
        Me.RB_shape_circle.Name = "RB_shape_circle"
        Me.RB_shape_circle.Size = New System.Drawing.Size(56, 19)
        Me.RB_shape_circle.TabIndex = 478
        Me.RB_shape_circle.Text = "Circle"
        Me.RB_shape_circle.UseVisualStyleBackColor = True
        '
        'RB_shape_rectangle
        '
        Me.RB_shape_rectangle.AutoSize = True
        Me.RB_shape_rectangle.Checked = True
        Me.RB_shape_rectangle.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_shape_rectangle.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_shape_rectangle.Location = New System.Drawing.Point(82, 25)
        Me.RB_shape_rectangle.Name = "RB_shape_rectangle"
        Me.RB_shape_rectangle.Size = New System.Drawing.Size(81, 19)
        Me.RB_shape_rectangle.TabIndex = 478
        Me.RB_shape_rectangle.TabStop = True
        Me.RB_shape_rectangle.Text = "Rectangle"
        Me.RB_shape_rectangle.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Location = New System.Drawing.Point(198, 263)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(36, 15)
        Me.Label8.TabIndex = 135
        Me.Label8.Text = "Step:"
        Me.Label8.Visible = False
        '
        'NUD_Step_ZOI
        '
        Me.NUD_Step_ZOI.BackColor = System.Drawing.Color.GreenYellow
        Me.NUD_Step_ZOI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Step_ZOI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Step_ZOI.Location = New System.Drawing.Point(238, 260)
        Me.NUD_Step_ZOI.Maximum = New Decimal(New Integer() {15000, 0, 0, 0})
        Me.NUD_Step_ZOI.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Step_ZOI.Name = "NUD_Step_ZOI"
        Me.NUD_Step_ZOI.Size = New System.Drawing.Size(68, 20)
        Me.NUD_Step_ZOI.TabIndex = 134
        Me.NUD_Step_ZOI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Step_ZOI.Value = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NUD_Step_ZOI.Visible = False
        '
        'NUD_ZOI_H
        '
        Me.NUD_ZOI_H.BackColor = System.Drawing.Color.GreenYellow
        Me.NUD_ZOI_H.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_ZOI_H.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_ZOI_H.Location = New System.Drawing.Point(241, 233)
        Me.NUD_ZOI_H.Maximum = New Decimal(New Integer() {1500, 0, 0, 0})
        Me.NUD_ZOI_H.Name = "NUD_ZOI_H"
        Me.NUD_ZOI_H.Size = New System.Drawing.Size(65, 20)
        Me.NUD_ZOI_H.TabIndex = 133
        Me.NUD_ZOI_H.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_ZOI_H.Visible = False
        '
        'NUD_ZOI_W
        '
        Me.NUD_ZOI_W.BackColor = System.Drawing.Color.GreenYellow
        Me.NUD_ZOI_W.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_ZOI_W.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_ZOI_W.Location = New System.Drawing.Point(154, 233)
        Me.NUD_ZOI_W.Maximum = New Decimal(New Integer() {1500, 0, 0, 0})
        Me.NUD_ZOI_W.Name = "NUD_ZOI_W"
        Me.NUD_ZOI_W.Size = New System.Drawing.Size(65, 20)
        Me.NUD_ZOI_W.TabIndex = 132
        Me.NUD_ZOI_W.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_ZOI_W.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(225, 236)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(15, 15)
        Me.Label5.TabIndex = 130
        Me.Label5.Text = "H"
        Me.Label5.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Location = New System.Drawing.Point(134, 236)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(19, 15)
        Me.Label7.TabIndex = 131
        Me.Label7.Text = "W"
        Me.Label7.Visible = False
        '
        'labelnbroi
        '
        Me.labelnbroi.AutoSize = True
        Me.labelnbroi.BackColor = System.Drawing.Color.Transparent
        Me.labelnbroi.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labelnbroi.ForeColor = System.Drawing.Color.GhostWhite
        Me.labelnbroi.Location = New System.Drawing.Point(29, 114)
        Me.labelnbroi.Name = "labelnbroi"
        Me.labelnbroi.Size = New System.Drawing.Size(74, 15)
        Me.labelnbroi.TabIndex = 129
        Me.labelnbroi.Text = "Nb. Of ROIs:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(219, 66)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 15)
        Me.Label1.TabIndex = 125
        Me.Label1.Text = "Step:"
        '
        'NUD_stepROI
        '
        Me.NUD_stepROI.BackColor = System.Drawing.Color.OrangeRed
        Me.NUD_stepROI.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_stepROI.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_stepROI.Location = New System.Drawing.Point(261, 64)
        Me.NUD_stepROI.Maximum = New Decimal(New Integer() {64, 0, 0, 0})
        Me.NUD_stepROI.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_stepROI.Name = "NUD_stepROI"
        Me.NUD_stepROI.Size = New System.Drawing.Size(68, 20)
        Me.NUD_stepROI.TabIndex = 19
        Me.NUD_stepROI.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_stepROI.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.Location = New System.Drawing.Point(75, 236)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(54, 15)
        Me.Label12.TabIndex = 125
        Me.Label12.Text = "ZOI size:"
        Me.Label12.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label9.Location = New System.Drawing.Point(8, 27)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(68, 15)
        Me.Label9.TabIndex = 125
        Me.Label9.Text = "ROI Shape:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(16, 261)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 15)
        Me.Label2.TabIndex = 125
        Me.Label2.Text = "Size:"
        '
        'Label390
        '
        Me.Label390.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label390.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label390.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label390.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label390.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label390.Location = New System.Drawing.Point(0, 0)
        Me.Label390.Name = "Label390"
        Me.Label390.Size = New System.Drawing.Size(342, 19)
        Me.Label390.TabIndex = 42
        Me.Label390.Text = "Calculation Options"
        Me.Label390.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_data2
        '
        Me.btn_data2.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_data2.FlatAppearance.BorderSize = 0
        Me.btn_data2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_data2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_data2.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_data2.Location = New System.Drawing.Point(4, 3)
        Me.btn_data2.Name = "btn_data2"
        Me.btn_data2.Size = New System.Drawing.Size(92, 24)
        Me.btn_data2.TabIndex = 510
        Me.btn_data2.Text = "Load Image 2"
        Me.btn_data2.UseVisualStyleBackColor = False
        '
        'btn_data1
        '
        Me.btn_data1.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_data1.FlatAppearance.BorderSize = 0
        Me.btn_data1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_data1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_data1.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_data1.Location = New System.Drawing.Point(2, 3)
        Me.btn_data1.Name = "btn_data1"
        Me.btn_data1.Size = New System.Drawing.Size(92, 24)
        Me.btn_data1.TabIndex = 509
        Me.btn_data1.Text = "Load Image 1"
        Me.btn_data1.UseVisualStyleBackColor = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(352, 44)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.AutoScroll = True
        Me.SplitContainer1.Panel1.Controls.Add(Me.PictureBox1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.AutoScroll = True
        Me.SplitContainer1.Panel2.Controls.Add(Me.PictureBox2)
        Me.SplitContainer1.Size = New System.Drawing.Size(899, 590)
        Me.SplitContainer1.SplitterDistance = 444
        Me.SplitContainer1.TabIndex = 514
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Location = New System.Drawing.Point(16, 27)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(284, 234)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox2.Location = New System.Drawing.Point(17, 26)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(272, 230)
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'GB_trim
        '
        Me.GB_trim.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GB_trim.Controls.Add(Me.NUD_trim_Y2)
        Me.GB_trim.Controls.Add(Me.NUD_trim_Y1)
        Me.GB_trim.Controls.Add(Me.NUD_trim_X2)
        Me.GB_trim.Controls.Add(Me.NUD_trim_X1)
        Me.GB_trim.Controls.Add(Me.Label26)
        Me.GB_trim.Controls.Add(Me.Label25)
        Me.GB_trim.Controls.Add(Me.btn_data1)
        Me.GB_trim.Controls.Add(Me.Label24)
        Me.GB_trim.Controls.Add(Me.Label23)
        Me.GB_trim.Dock = System.Windows.Forms.DockStyle.Top
        Me.GB_trim.Location = New System.Drawing.Point(0, 0)
        Me.GB_trim.Name = "GB_trim"
        Me.GB_trim.Size = New System.Drawing.Size(444, 31)
        Me.GB_trim.TabIndex = 515
        '
        'NUD_trim_Y2
        '
        Me.NUD_trim_Y2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_trim_Y2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_trim_Y2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_trim_Y2.Location = New System.Drawing.Point(368, 5)
        Me.NUD_trim_Y2.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_trim_Y2.Name = "NUD_trim_Y2"
        Me.NUD_trim_Y2.Size = New System.Drawing.Size(65, 20)
        Me.NUD_trim_Y2.TabIndex = 51
        Me.NUD_trim_Y2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_trim_Y1
        '
        Me.NUD_trim_Y1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_trim_Y1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_trim_Y1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_trim_Y1.Location = New System.Drawing.Point(192, 5)
        Me.NUD_trim_Y1.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_trim_Y1.Name = "NUD_trim_Y1"
        Me.NUD_trim_Y1.Size = New System.Drawing.Size(65, 20)
        Me.NUD_trim_Y1.TabIndex = 48
        Me.NUD_trim_Y1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_trim_X2
        '
        Me.NUD_trim_X2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_trim_X2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_trim_X2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_trim_X2.Location = New System.Drawing.Point(281, 5)
        Me.NUD_trim_X2.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_trim_X2.Name = "NUD_trim_X2"
        Me.NUD_trim_X2.Size = New System.Drawing.Size(65, 20)
        Me.NUD_trim_X2.TabIndex = 50
        Me.NUD_trim_X2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_trim_X1
        '
        Me.NUD_trim_X1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_trim_X1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_trim_X1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_trim_X1.Location = New System.Drawing.Point(110, 5)
        Me.NUD_trim_X1.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_trim_X1.Name = "NUD_trim_X1"
        Me.NUD_trim_X1.Size = New System.Drawing.Size(65, 20)
        Me.NUD_trim_X1.TabIndex = 43
        Me.NUD_trim_X1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label26.Location = New System.Drawing.Point(352, 8)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(15, 15)
        Me.Label26.TabIndex = 44
        Me.Label26.Text = "H"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label25.Location = New System.Drawing.Point(178, 8)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(14, 15)
        Me.Label25.TabIndex = 45
        Me.Label25.Text = "Y"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label24.Location = New System.Drawing.Point(261, 8)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(19, 15)
        Me.Label24.TabIndex = 46
        Me.Label24.Text = "W"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label23.Location = New System.Drawing.Point(96, 8)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(14, 15)
        Me.Label23.TabIndex = 47
        Me.Label23.Text = "X"
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.NUD_Loc_Y)
        Me.Panel3.Controls.Add(Me.btn_data2)
        Me.Panel3.Controls.Add(Me.NUD_Loc_X)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(451, 31)
        Me.Panel3.TabIndex = 515
        '
        'NUD_Loc_Y
        '
        Me.NUD_Loc_Y.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Loc_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Loc_Y.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Loc_Y.Location = New System.Drawing.Point(203, 5)
        Me.NUD_Loc_Y.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_Loc_Y.Name = "NUD_Loc_Y"
        Me.NUD_Loc_Y.Size = New System.Drawing.Size(65, 20)
        Me.NUD_Loc_Y.TabIndex = 48
        Me.NUD_Loc_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_Loc_X
        '
        Me.NUD_Loc_X.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Loc_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Loc_X.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Loc_X.Location = New System.Drawing.Point(118, 5)
        Me.NUD_Loc_X.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_Loc_X.Name = "NUD_Loc_X"
        Me.NUD_Loc_X.Size = New System.Drawing.Size(65, 20)
        Me.NUD_Loc_X.TabIndex = 43
        Me.NUD_Loc_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(101, 7)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(14, 15)
        Me.Label6.TabIndex = 47
        Me.Label6.Text = "X"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(186, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(14, 15)
        Me.Label4.TabIndex = 45
        Me.Label4.Text = "Y"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer2.Location = New System.Drawing.Point(352, 7)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.GB_trim)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel3)
        Me.SplitContainer2.Size = New System.Drawing.Size(899, 34)
        Me.SplitContainer2.SplitterDistance = 444
        Me.SplitContainer2.TabIndex = 516
        '
        'outputtextbox
        '
        Me.outputtextbox.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.outputtextbox.ForeColor = System.Drawing.Color.DodgerBlue
        Me.outputtextbox.Location = New System.Drawing.Point(357, 8)
        Me.outputtextbox.Multiline = True
        Me.outputtextbox.Name = "outputtextbox"
        Me.outputtextbox.ReadOnly = True
        Me.outputtextbox.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.outputtextbox.Size = New System.Drawing.Size(344, 182)
        Me.outputtextbox.TabIndex = 517
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(779, 53)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(63, 15)
        Me.Label10.TabIndex = 520
        Me.Label10.Text = "Command"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label10.Visible = False
        '
        'executebutton
        '
        Me.executebutton.BackColor = System.Drawing.Color.DodgerBlue
        Me.executebutton.FlatAppearance.BorderSize = 0
        Me.executebutton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.executebutton.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.executebutton.ForeColor = System.Drawing.Color.GhostWhite
        Me.executebutton.Location = New System.Drawing.Point(739, 71)
        Me.executebutton.Name = "executebutton"
        Me.executebutton.Size = New System.Drawing.Size(342, 39)
        Me.executebutton.TabIndex = 519
        Me.executebutton.Text = "execute command"
        Me.executebutton.UseVisualStyleBackColor = False
        Me.executebutton.Visible = False
        '
        'inputtextbox
        '
        Me.inputtextbox.BackColor = System.Drawing.Color.DodgerBlue
        Me.inputtextbox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.inputtextbox.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.inputtextbox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.inputtextbox.Location = New System.Drawing.Point(754, 33)
        Me.inputtextbox.Name = "inputtextbox"
        Me.inputtextbox.Size = New System.Drawing.Size(281, 17)
        Me.inputtextbox.TabIndex = 518
        Me.inputtextbox.Visible = False
        '
        'btn_run_DIC
        '
        Me.btn_run_DIC.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_run_DIC.BackgroundImage = My.Resources.Resources.play3_ghost
        Me.btn_run_DIC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_run_DIC.FlatAppearance.BorderSize = 0
        Me.btn_run_DIC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_run_DIC.ForeColor = System.Drawing.Color.White
        Me.btn_run_DIC.Location = New System.Drawing.Point(357, 196)
        Me.btn_run_DIC.Name = "btn_run_DIC"
        Me.btn_run_DIC.Size = New System.Drawing.Size(344, 55)
        Me.btn_run_DIC.TabIndex = 521
        Me.btn_run_DIC.Text = " "
        Me.btn_run_DIC.UseVisualStyleBackColor = False
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.ItemSize = New System.Drawing.Size(100, 24)
        Me.TabControl1.Location = New System.Drawing.Point(3, 9)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1265, 670)
        Me.TabControl1.TabIndex = 522
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.PictureBox11)
        Me.TabPage1.Controls.Add(Me.SplitContainer2)
        Me.TabPage1.Controls.Add(Me.Panel88)
        Me.TabPage1.Controls.Add(Me.SplitContainer1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 28)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1257, 638)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Regions of Interest"
        '
        'PictureBox11
        '
        Me.PictureBox11.BackgroundImage = My.Resources.Resources.LAYER_ELLIPSES
        Me.PictureBox11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox11.Location = New System.Drawing.Point(60, 158)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(198, 195)
        Me.PictureBox11.TabIndex = 523
        Me.PictureBox11.TabStop = False
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TabPage3.Controls.Add(Me.Label152)
        Me.TabPage3.Controls.Add(Me.CB_Gradient_Method)
        Me.TabPage3.Controls.Add(Me.Panel_SR)
        Me.TabPage3.Controls.Add(Me.Panel_Interpolation)
        Me.TabPage3.Controls.Add(Me.btn_run_DIC)
        Me.TabPage3.Controls.Add(Me.executebutton)
        Me.TabPage3.Controls.Add(Me.Label10)
        Me.TabPage3.Controls.Add(Me.outputtextbox)
        Me.TabPage3.Controls.Add(Me.inputtextbox)
        Me.TabPage3.Location = New System.Drawing.Point(4, 28)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1257, 638)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "DIC Parameters"
        '
        'Label152
        '
        Me.Label152.AutoSize = True
        Me.Label152.BackColor = System.Drawing.Color.Transparent
        Me.Label152.Enabled = False
        Me.Label152.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label152.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label152.Location = New System.Drawing.Point(12, 269)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(195, 15)
        Me.Label152.TabIndex = 527
        Me.Label152.Text = "Gradient method (if not B-splines)"
        Me.Label152.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CB_Gradient_Method
        '
        Me.CB_Gradient_Method.AutoCompleteCustomSource.AddRange(New String() {"Blackman", "Hanning", "None"})
        Me.CB_Gradient_Method.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_Gradient_Method.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_Gradient_Method.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Gradient_Method.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_Gradient_Method.FormattingEnabled = True
        Me.CB_Gradient_Method.Items.AddRange(New Object() {"Mask by Pan et al. 2009", "Scharr", "Sobel", "Central difference"})
        Me.CB_Gradient_Method.Location = New System.Drawing.Point(99, 300)
        Me.CB_Gradient_Method.Name = "CB_Gradient_Method"
        Me.CB_Gradient_Method.Size = New System.Drawing.Size(206, 21)
        Me.CB_Gradient_Method.TabIndex = 526
        '
        'Panel_SR
        '
        Me.Panel_SR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_SR.Controls.Add(Me.Panel_SR_options)
        Me.Panel_SR.Controls.Add(Me.Label88)
        Me.Panel_SR.Controls.Add(Me.Label119)
        Me.Panel_SR.Controls.Add(Me.CB_SR_GN_scheme)
        Me.Panel_SR.Location = New System.Drawing.Point(7, 80)
        Me.Panel_SR.Name = "Panel_SR"
        Me.Panel_SR.Size = New System.Drawing.Size(344, 171)
        Me.Panel_SR.TabIndex = 525
        '
        'Panel_SR_options
        '
        Me.Panel_SR_options.Controls.Add(Me.CB_SR_Robust_Error_Fct)
        Me.Panel_SR_options.Controls.Add(Me.Label89)
        Me.Panel_SR_options.Controls.Add(Me.Label111)
        Me.Panel_SR_options.Controls.Add(Me.CB_SR_Shape_function)
        Me.Panel_SR_options.Controls.Add(Me.Label109)
        Me.Panel_SR_options.Controls.Add(Me.NUD_SR_Max_Iter)
        Me.Panel_SR_options.Controls.Add(Me.Label123)
        Me.Panel_SR_options.Controls.Add(Me.NUD_SR_Conv_Crit)
        Me.Panel_SR_options.Location = New System.Drawing.Point(7, 50)
        Me.Panel_SR_options.Name = "Panel_SR_options"
        Me.Panel_SR_options.Size = New System.Drawing.Size(264, 115)
        Me.Panel_SR_options.TabIndex = 135
        '
        'CB_SR_Robust_Error_Fct
        '
        Me.CB_SR_Robust_Error_Fct.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_SR_Robust_Error_Fct.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_SR_Robust_Error_Fct.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_SR_Robust_Error_Fct.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_SR_Robust_Error_Fct.FormattingEnabled = True
        Me.CB_SR_Robust_Error_Fct.Items.AddRange(New Object() {"None", "Lorentzian", "Charbonnier"})
        Me.CB_SR_Robust_Error_Fct.Location = New System.Drawing.Point(138, 91)
        Me.CB_SR_Robust_Error_Fct.Name = "CB_SR_Robust_Error_Fct"
        Me.CB_SR_Robust_Error_Fct.Size = New System.Drawing.Size(119, 21)
        Me.CB_SR_Robust_Error_Fct.TabIndex = 134
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.BackColor = System.Drawing.Color.Transparent
        Me.Label89.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label89.Location = New System.Drawing.Point(6, 94)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(127, 15)
        Me.Label89.TabIndex = 133
        Me.Label89.Text = "Robust error function"
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.BackColor = System.Drawing.Color.Transparent
        Me.Label111.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label111.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label111.Location = New System.Drawing.Point(1, 38)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(132, 15)
        Me.Label111.TabIndex = 125
        Me.Label111.Text = "Max. iteration number"
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CB_SR_Shape_function
        '
        Me.CB_SR_Shape_function.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_SR_Shape_function.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_SR_Shape_function.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_SR_Shape_function.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_SR_Shape_function.FormattingEnabled = True
        Me.CB_SR_Shape_function.Items.AddRange(New Object() {"Homography"})
        Me.CB_SR_Shape_function.Location = New System.Drawing.Point(138, 6)
        Me.CB_SR_Shape_function.Name = "CB_SR_Shape_function"
        Me.CB_SR_Shape_function.Size = New System.Drawing.Size(119, 21)
        Me.CB_SR_Shape_function.TabIndex = 126
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.BackColor = System.Drawing.Color.Transparent
        Me.Label109.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label109.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label109.Location = New System.Drawing.Point(2, 66)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(131, 15)
        Me.Label109.TabIndex = 125
        Me.Label109.Text = "Convergence criterion"
        Me.Label109.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NUD_SR_Max_Iter
        '
        Me.NUD_SR_Max_Iter.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_SR_Max_Iter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_SR_Max_Iter.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_SR_Max_Iter.Location = New System.Drawing.Point(138, 35)
        Me.NUD_SR_Max_Iter.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_SR_Max_Iter.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_SR_Max_Iter.Name = "NUD_SR_Max_Iter"
        Me.NUD_SR_Max_Iter.Size = New System.Drawing.Size(91, 20)
        Me.NUD_SR_Max_Iter.TabIndex = 16
        Me.NUD_SR_Max_Iter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_SR_Max_Iter.Value = New Decimal(New Integer() {300, 0, 0, 0})
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.BackColor = System.Drawing.Color.Transparent
        Me.Label123.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label123.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label123.Location = New System.Drawing.Point(41, 9)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(92, 15)
        Me.Label123.TabIndex = 129
        Me.Label123.Text = "Shape Function"
        '
        'NUD_SR_Conv_Crit
        '
        Me.NUD_SR_Conv_Crit.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_SR_Conv_Crit.DecimalPlaces = 6
        Me.NUD_SR_Conv_Crit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_SR_Conv_Crit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_SR_Conv_Crit.Increment = New Decimal(New Integer() {1, 0, 0, 262144})
        Me.NUD_SR_Conv_Crit.Location = New System.Drawing.Point(138, 63)
        Me.NUD_SR_Conv_Crit.Minimum = New Decimal(New Integer() {1, 0, 0, 458752})
        Me.NUD_SR_Conv_Crit.Name = "NUD_SR_Conv_Crit"
        Me.NUD_SR_Conv_Crit.Size = New System.Drawing.Size(91, 20)
        Me.NUD_SR_Conv_Crit.TabIndex = 16
        Me.NUD_SR_Conv_Crit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_SR_Conv_Crit.Value = New Decimal(New Integer() {1, 0, 0, 196608})
        '
        'Label88
        '
        Me.Label88.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label88.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label88.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label88.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label88.Location = New System.Drawing.Point(0, 0)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(342, 19)
        Me.Label88.TabIndex = 42
        Me.Label88.Text = "Subpixel registration"
        Me.Label88.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.BackColor = System.Drawing.Color.Transparent
        Me.Label119.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label119.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label119.Location = New System.Drawing.Point(88, 31)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(52, 15)
        Me.Label119.TabIndex = 125
        Me.Label119.Text = "Scheme"
        '
        'CB_SR_GN_scheme
        '
        Me.CB_SR_GN_scheme.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_SR_GN_scheme.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_SR_GN_scheme.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_SR_GN_scheme.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_SR_GN_scheme.FormattingEnabled = True
        Me.CB_SR_GN_scheme.Items.AddRange(New Object() {"IC-GN", "FA-GN", "None"})
        Me.CB_SR_GN_scheme.Location = New System.Drawing.Point(145, 28)
        Me.CB_SR_GN_scheme.Name = "CB_SR_GN_scheme"
        Me.CB_SR_GN_scheme.Size = New System.Drawing.Size(119, 21)
        Me.CB_SR_GN_scheme.TabIndex = 131
        '
        'Panel_Interpolation
        '
        Me.Panel_Interpolation.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Interpolation.Controls.Add(Me.Label_REF)
        Me.Panel_Interpolation.Controls.Add(Me.CB_Interpolation_Method)
        Me.Panel_Interpolation.Controls.Add(Me.Label124)
        Me.Panel_Interpolation.Location = New System.Drawing.Point(7, 8)
        Me.Panel_Interpolation.Name = "Panel_Interpolation"
        Me.Panel_Interpolation.Size = New System.Drawing.Size(344, 66)
        Me.Panel_Interpolation.TabIndex = 524
        '
        'Label_REF
        '
        Me.Label_REF.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label_REF.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_REF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label_REF.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_REF.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label_REF.Location = New System.Drawing.Point(0, 0)
        Me.Label_REF.Name = "Label_REF"
        Me.Label_REF.Size = New System.Drawing.Size(342, 19)
        Me.Label_REF.TabIndex = 42
        Me.Label_REF.Text = "Interpolation Scheme"
        Me.Label_REF.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CB_Interpolation_Method
        '
        Me.CB_Interpolation_Method.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_Interpolation_Method.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_Interpolation_Method.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Interpolation_Method.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_Interpolation_Method.FormattingEnabled = True
        Me.CB_Interpolation_Method.Items.AddRange(New Object() {"Bicubic", "Biquintic B-Spline", "Bilinear 3 points", "Bilinear 4 points"})
        Me.CB_Interpolation_Method.Location = New System.Drawing.Point(145, 32)
        Me.CB_Interpolation_Method.Name = "CB_Interpolation_Method"
        Me.CB_Interpolation_Method.Size = New System.Drawing.Size(119, 21)
        Me.CB_Interpolation_Method.TabIndex = 130
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.BackColor = System.Drawing.Color.Transparent
        Me.Label124.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label124.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label124.Location = New System.Drawing.Point(10, 35)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(127, 15)
        Me.Label124.TabIndex = 129
        Me.Label124.Text = "Interpolation Method"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TabPage2.Controls.Add(Me.Panel65_patx)
        Me.TabPage2.Location = New System.Drawing.Point(4, 28)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1257, 638)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Results"
        '
        'Panel65_patx
        '
        Me.Panel65_patx.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Panel65_patx.Controls.Add(Me.Panel66_patx)
        Me.Panel65_patx.Controls.Add(Me.Label362)
        Me.Panel65_patx.Controls.Add(Me.Panel69)
        Me.Panel65_patx.Controls.Add(Me.ToolStrip3)
        Me.Panel65_patx.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel65_patx.Location = New System.Drawing.Point(3, 3)
        Me.Panel65_patx.Name = "Panel65_patx"
        Me.Panel65_patx.Size = New System.Drawing.Size(1251, 632)
        Me.Panel65_patx.TabIndex = 383
        Me.Panel65_patx.Visible = False
        '
        'Panel66_patx
        '
        Me.Panel66_patx.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel66_patx.AutoScroll = True
        Me.Panel66_patx.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Panel66_patx.Controls.Add(Me.pic_zoom_patx)
        Me.Panel66_patx.Controls.Add(Me.Label301)
        Me.Panel66_patx.Controls.Add(Me.PictureBox_patx)
        Me.Panel66_patx.Location = New System.Drawing.Point(45, 2)
        Me.Panel66_patx.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel66_patx.Name = "Panel66_patx"
        Me.Panel66_patx.Size = New System.Drawing.Size(985, 601)
        Me.Panel66_patx.TabIndex = 138
        '
        'pic_zoom_patx
        '
        Me.pic_zoom_patx.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pic_zoom_patx.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic_zoom_patx.Location = New System.Drawing.Point(258, 171)
        Me.pic_zoom_patx.Name = "pic_zoom_patx"
        Me.pic_zoom_patx.Size = New System.Drawing.Size(300, 300)
        Me.pic_zoom_patx.TabIndex = 1
        Me.pic_zoom_patx.TabStop = False
        Me.pic_zoom_patx.Visible = False
        '
        'Label301
        '
        Me.Label301.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label301.AutoSize = True
        Me.Label301.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label301.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label301.ForeColor = System.Drawing.Color.Honeydew
        Me.Label301.Location = New System.Drawing.Point(14, 32767)
        Me.Label301.Name = "Label301"
        Me.Label301.Size = New System.Drawing.Size(45, 104)
        Me.Label301.TabIndex = 383
        Me.Label301.Text = "Label1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "kkk" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "mmm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "llll" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "llll" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "llll" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "llll" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "mmmm"
        Me.Label301.Visible = False
        '
        'PictureBox_patx
        '
        Me.PictureBox_patx.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.PictureBox_patx.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox_patx.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox_patx.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox_patx.Name = "PictureBox_patx"
        Me.PictureBox_patx.Size = New System.Drawing.Size(574, 471)
        Me.PictureBox_patx.TabIndex = 0
        Me.PictureBox_patx.TabStop = False
        '
        'Label362
        '
        Me.Label362.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label362.AutoSize = True
        Me.Label362.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label362.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label362.Location = New System.Drawing.Point(1222, 640)
        Me.Label362.Name = "Label362"
        Me.Label362.Size = New System.Drawing.Size(23, 13)
        Me.Label362.TabIndex = 386
        Me.Label362.Text = "0%"
        Me.Label362.Visible = False
        '
        'Panel69
        '
        Me.Panel69.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Panel69.Controls.Add(Me.Button8)
        Me.Panel69.Controls.Add(Me.ListView_patx)
        Me.Panel69.Controls.Add(Me.Label365_maps)
        Me.Panel69.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel69.Location = New System.Drawing.Point(1035, 0)
        Me.Panel69.Name = "Panel69"
        Me.Panel69.Size = New System.Drawing.Size(216, 632)
        Me.Panel69.TabIndex = 137
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Button8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button8.FlatAppearance.BorderSize = 0
        Me.Button8.Location = New System.Drawing.Point(192, 4)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(20, 20)
        Me.Button8.TabIndex = 130
        Me.Button8.UseVisualStyleBackColor = False
        Me.Button8.Visible = False
        '
        'ListView_patx
        '
        Me.ListView_patx.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_patx.AutoArrange = False
        Me.ListView_patx.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ListView_patx.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView_patx.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView_patx.ForeColor = System.Drawing.Color.GhostWhite
        Me.ListView_patx.HideSelection = False
        Me.ListView_patx.LabelEdit = True
        Me.ListView_patx.Location = New System.Drawing.Point(12, 42)
        Me.ListView_patx.Name = "ListView_patx"
        Me.ListView_patx.Size = New System.Drawing.Size(203, 601)
        Me.ListView_patx.TabIndex = 129
        Me.ListView_patx.UseCompatibleStateImageBehavior = False
        Me.ListView_patx.View = System.Windows.Forms.View.SmallIcon
        '
        'Label365_maps
        '
        Me.Label365_maps.BackColor = System.Drawing.Color.DodgerBlue
        Me.Label365_maps.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label365_maps.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label365_maps.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label365_maps.Location = New System.Drawing.Point(0, 0)
        Me.Label365_maps.Name = "Label365_maps"
        Me.Label365_maps.Size = New System.Drawing.Size(216, 28)
        Me.Label365_maps.TabIndex = 128
        Me.Label365_maps.Text = "My Maps"
        Me.Label365_maps.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ToolStrip3
        '
        Me.ToolStrip3.AutoSize = False
        Me.ToolStrip3.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip3.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip3.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip3.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripButton4})
        Me.ToolStrip3.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 4)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStrip3.Size = New System.Drawing.Size(35, 5937)
        Me.ToolStrip3.TabIndex = 30
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.AutoSize = False
        Me.ToolStripButton1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButton1.BackgroundImage = CType(resources.GetObject("ToolStripButton1.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripButton1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Margin = New System.Windows.Forms.Padding(0, 10, 0, 5)
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        Me.ToolStripButton1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripButton1.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical90
        Me.ToolStripButton1.ToolTipText = "Zoom In"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.AutoSize = False
        Me.ToolStripButton2.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButton2.BackgroundImage = CType(resources.GetObject("ToolStripButton2.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripButton2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripButton2.Font = New System.Drawing.Font("Webdings", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripButton2.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripButton2.Text = Global.Microsoft.VisualBasic.ChrW(61564)
        Me.ToolStripButton2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripButton2.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical90
        Me.ToolStripButton2.ToolTipText = "Zoom Out"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.AutoSize = False
        Me.ToolStripButton3.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButton3.BackgroundImage = CType(resources.GetObject("ToolStripButton3.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripButton3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripButton3.Font = New System.Drawing.Font("Webdings", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripButton3.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripButton3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStripButton3.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripButton3.Text = Global.Microsoft.VisualBasic.ChrW(61536)
        Me.ToolStripButton3.ToolTipText = "Resize"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.AutoSize = False
        Me.ToolStripButton4.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButton4.BackgroundImage = CType(resources.GetObject("ToolStripButton4.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripButton4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripButton4.CheckOnClick = True
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripButton4.Text = "ToolStripGlasses"
        Me.ToolStripButton4.ToolTipText = "Glasses"
        '
        'DIC
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1267, 691)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel5)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "DIC"
        Me.Text = "- Digital Image Correlation"
        Me.Panel88.ResumeLayout(False)
        Me.Panel88.PerformLayout()
        CType(Me.NUD_GBL_ROI_SR_H, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_GBL_ROI_SR_W, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Step_ZOI, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_ZOI_H, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_ZOI_W, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_stepROI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GB_trim.ResumeLayout(False)
        Me.GB_trim.PerformLayout()
        CType(Me.NUD_trim_Y2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_trim_Y1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_trim_X2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_trim_X1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.NUD_Loc_Y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Loc_X, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.Panel_SR.ResumeLayout(False)
        Me.Panel_SR.PerformLayout()
        Me.Panel_SR_options.ResumeLayout(False)
        Me.Panel_SR_options.PerformLayout()
        CType(Me.NUD_SR_Max_Iter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_SR_Conv_Crit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Interpolation.ResumeLayout(False)
        Me.Panel_Interpolation.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.Panel65_patx.ResumeLayout(False)
        Me.Panel65_patx.PerformLayout()
        Me.Panel66_patx.ResumeLayout(False)
        Me.Panel66_patx.PerformLayout()
        CType(Me.pic_zoom_patx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_patx, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel69.ResumeLayout(False)
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel88 As System.Windows.Forms.Panel
    Friend WithEvents Label390 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog_DIC As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btn_data2 As System.Windows.Forms.Button
    Friend WithEvents btn_data1 As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents GB_trim As System.Windows.Forms.Panel
    Friend WithEvents NUD_trim_Y2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_trim_Y1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_trim_X2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_trim_X1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents NUD_Loc_Y As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Loc_X As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents labelnbroi As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NUD_stepROI As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents outputtextbox As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents executebutton As System.Windows.Forms.Button
    Friend WithEvents inputtextbox As System.Windows.Forms.TextBox
    Friend WithEvents btn_run_DIC As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Panel65_patx As System.Windows.Forms.Panel
    Friend WithEvents Panel66_patx As System.Windows.Forms.Panel
    Friend WithEvents pic_zoom_patx As System.Windows.Forms.PictureBox
    Friend WithEvents Label301 As System.Windows.Forms.Label
    Friend WithEvents PictureBox_patx As System.Windows.Forms.PictureBox
    Friend WithEvents Label362 As System.Windows.Forms.Label
    Friend WithEvents Panel69 As System.Windows.Forms.Panel
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents ListView_patx As System.Windows.Forms.ListView
    Friend WithEvents Label365_maps As System.Windows.Forms.Label
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents NUD_ZOI_H As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_ZOI_W As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents NUD_Step_ZOI As System.Windows.Forms.NumericUpDown
    Friend WithEvents RB_shape_circle As System.Windows.Forms.RadioButton
    Friend WithEvents RB_shape_rectangle As System.Windows.Forms.RadioButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Panel_Interpolation As System.Windows.Forms.Panel
    Friend WithEvents Label_REF As System.Windows.Forms.Label
    Friend WithEvents CB_Interpolation_Method As System.Windows.Forms.ComboBox
    Friend WithEvents Label124 As System.Windows.Forms.Label
    Friend WithEvents Panel_SR As System.Windows.Forms.Panel
    Friend WithEvents Panel_SR_options As System.Windows.Forms.Panel
    Friend WithEvents CB_SR_Robust_Error_Fct As System.Windows.Forms.ComboBox
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents CB_SR_Shape_function As System.Windows.Forms.ComboBox
    Friend WithEvents Label109 As System.Windows.Forms.Label
    Friend WithEvents NUD_SR_Max_Iter As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label123 As System.Windows.Forms.Label
    Friend WithEvents NUD_SR_Conv_Crit As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents Label119 As System.Windows.Forms.Label
    Friend WithEvents CB_SR_GN_scheme As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents Label152 As Label
    Friend WithEvents CB_Gradient_Method As ComboBox
    Friend WithEvents NUD_GBL_ROI_SR_H As NumericUpDown
    Friend WithEvents NUD_GBL_ROI_SR_W As NumericUpDown
    Friend WithEvents Label102 As Label
    Friend WithEvents Label101 As Label
End Class
