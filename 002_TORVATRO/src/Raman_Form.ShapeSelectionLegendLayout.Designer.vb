Imports System.ComponentModel
Imports System.Windows.Forms.DataVisualization
Imports Accord.Video.FFMPEG

Partial Class Raman_Form
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Raman_Form))
        '
        'NUD_AREA_Y2
        '
        Me.NUD_AREA_Y2.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_AREA_Y2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_AREA_Y2.Name = "NUD_AREA_Y2"
        Me.NUD_AREA_Y2.Size = New System.Drawing.Size(82, 20)
        Me.NUD_AREA_Y2.TabIndex = 295
        Me.NUD_AREA_Y2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_AREA_Y2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label40.Location = New System.Drawing.Point(15, 35)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(19, 15)
        Me.Label40.TabIndex = 291
        Me.Label40.Text = "X1"
        '
        'NUD_AREA_Y1
        '
        Me.NUD_AREA_Y1.BackColor = System.Drawing.Color.YellowGreen
        Me.NUD_AREA_Y1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_AREA_Y1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_AREA_Y1.Location = New System.Drawing.Point(154, 33)
        Me.NUD_AREA_Y1.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_AREA_Y1.Name = "NUD_AREA_Y1"
        Me.NUD_AREA_Y1.Size = New System.Drawing.Size(82, 20)
        Me.NUD_AREA_Y1.TabIndex = 292
        Me.NUD_AREA_Y1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label27.Location = New System.Drawing.Point(14, 62)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(20, 15)
        Me.Label27.TabIndex = 290
        Me.Label27.Text = "X2"
        '
        'NUD_AREA_X2
        '
        Me.NUD_AREA_X2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_AREA_X2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_AREA_X2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_AREA_X2.Location = New System.Drawing.Point(37, 60)
        Me.NUD_AREA_X2.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_AREA_X2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_AREA_X2.Name = "NUD_AREA_X2"
        Me.NUD_AREA_X2.Size = New System.Drawing.Size(82, 20)
        Me.NUD_AREA_X2.TabIndex = 294
        Me.NUD_AREA_X2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_AREA_X2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label17.Location = New System.Drawing.Point(132, 35)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(19, 15)
        Me.Label17.TabIndex = 289
        Me.Label17.Text = "Y1"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label18.Location = New System.Drawing.Point(131, 63)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(20, 15)
        Me.Label18.TabIndex = 288
        Me.Label18.Text = "Y2"
        '
        'Panel_Circle
        '
        Me.Panel_Circle.Controls.Add(Me.Label44)
        Me.Panel_Circle.Controls.Add(Me.Label45)
        Me.Panel_Circle.Controls.Add(Me.NUD_Circle_XC)
        Me.Panel_Circle.Controls.Add(Me.CB_Circle_interieure)
        Me.Panel_Circle.Controls.Add(Me.Label41)
        Me.Panel_Circle.Controls.Add(Me.NUD_Circle_YC)
        Me.Panel_Circle.Controls.Add(Me.Label42)
        Me.Panel_Circle.Controls.Add(Me.NUD_Circle_Radius)
        Me.Panel_Circle.Controls.Add(Me.Label43)
        Me.Panel_Circle.Enabled = False
        Me.Panel_Circle.Location = New System.Drawing.Point(3, 226)
        Me.Panel_Circle.Name = "Panel_Circle"
        Me.Panel_Circle.Size = New System.Drawing.Size(300, 95)
        Me.Panel_Circle.TabIndex = 415
        Me.Panel_Circle.Visible = False
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label44.Location = New System.Drawing.Point(240, 36)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(49, 15)
        Me.Label44.TabIndex = 402
        Me.Label44.Text = "[Pixels]"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label45.Location = New System.Drawing.Point(240, 63)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(49, 15)
        Me.Label45.TabIndex = 403
        Me.Label45.Text = "[Pixels]"
        '
        'NUD_Circle_XC
        '
        Me.NUD_Circle_XC.BackColor = System.Drawing.Color.YellowGreen
        Me.NUD_Circle_XC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Circle_XC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Circle_XC.Location = New System.Drawing.Point(37, 33)
        Me.NUD_Circle_XC.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_Circle_XC.Name = "NUD_Circle_XC"
        Me.NUD_Circle_XC.Size = New System.Drawing.Size(82, 20)
        Me.NUD_Circle_XC.TabIndex = 295
        Me.NUD_Circle_XC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CB_Circle_interieure
        '
        Me.CB_Circle_interieure.AutoSize = True
        Me.CB_Circle_interieure.BackColor = System.Drawing.Color.Transparent
        Me.CB_Circle_interieure.Checked = True
        Me.CB_Circle_interieure.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Circle_interieure.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Circle_interieure.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Circle_interieure.Location = New System.Drawing.Point(10, 9)
        Me.CB_Circle_interieure.Name = "CB_Circle_interieure"
        Me.CB_Circle_interieure.Size = New System.Drawing.Size(134, 19)
        Me.CB_Circle_interieure.TabIndex = 400
        Me.CB_Circle_interieure.Text = "Take Interior Points"
        Me.CB_Circle_interieure.UseVisualStyleBackColor = False
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label41.Location = New System.Drawing.Point(15, 35)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(20, 15)
        Me.Label41.TabIndex = 298
        Me.Label41.Text = "Xc"
        '
        'NUD_Circle_YC
        '
        Me.NUD_Circle_YC.BackColor = System.Drawing.Color.YellowGreen
        Me.NUD_Circle_YC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Circle_YC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Circle_YC.Location = New System.Drawing.Point(154, 33)
        Me.NUD_Circle_YC.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_Circle_YC.Name = "NUD_Circle_YC"
        Me.NUD_Circle_YC.Size = New System.Drawing.Size(82, 20)
        Me.NUD_Circle_YC.TabIndex = 299
        Me.NUD_Circle_YC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label42.Location = New System.Drawing.Point(106, 62)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(43, 15)
        Me.Label42.TabIndex = 297
        Me.Label42.Text = "Radius"
        '
        'NUD_Circle_Radius
        '
        Me.NUD_Circle_Radius.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Circle_Radius.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Circle_Radius.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Circle_Radius.Location = New System.Drawing.Point(155, 61)
        Me.NUD_Circle_Radius.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_Circle_Radius.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Circle_Radius.Name = "NUD_Circle_Radius"
        Me.NUD_Circle_Radius.Size = New System.Drawing.Size(82, 20)
        Me.NUD_Circle_Radius.TabIndex = 300
        Me.NUD_Circle_Radius.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Circle_Radius.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label43.Location = New System.Drawing.Point(132, 35)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(20, 15)
        Me.Label43.TabIndex = 296
        Me.Label43.Text = "Yc"
        '
        'Panel_Line
        '
        Me.Panel_Line.Controls.Add(Me.Label19)
        Me.Panel_Line.Controls.Add(Me.NUD_trim_X1_CC)
        Me.Panel_Line.Controls.Add(Me.Label48)
        Me.Panel_Line.Controls.Add(Me.NUD_trim_Y2_CC)
        Me.Panel_Line.Controls.Add(Me.Label50)
        Me.Panel_Line.Controls.Add(Me.NUD_trim_Y1_CC)
        Me.Panel_Line.Controls.Add(Me.Label320)
        Me.Panel_Line.Controls.Add(Me.Label319)
        Me.Panel_Line.Controls.Add(Me.NUD_trim_X2_CC)
        Me.Panel_Line.Controls.Add(Me.Label318)
        Me.Panel_Line.Controls.Add(Me.Label317)
        Me.Panel_Line.Enabled = False
        Me.Panel_Line.Location = New System.Drawing.Point(3, 92)
        Me.Panel_Line.Name = "Panel_Line"
        Me.Panel_Line.Size = New System.Drawing.Size(300, 95)
        Me.Panel_Line.TabIndex = 414
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label19.Location = New System.Drawing.Point(10, 9)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(44, 15)
        Me.Label19.TabIndex = 409
        Me.Label19.Text = "Points:"
        '
        'NUD_trim_X1_CC
        '
        Me.NUD_trim_X1_CC.BackColor = System.Drawing.Color.YellowGreen
        Me.NUD_trim_X1_CC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_trim_X1_CC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_trim_X1_CC.Location = New System.Drawing.Point(37, 33)
        Me.NUD_trim_X1_CC.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_trim_X1_CC.Name = "NUD_trim_X1_CC"
        Me.NUD_trim_X1_CC.Size = New System.Drawing.Size(82, 20)
        Me.NUD_trim_X1_CC.TabIndex = 401
        Me.NUD_trim_X1_CC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_trim_X1_CC.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label48.Location = New System.Drawing.Point(240, 36)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(49, 15)
        Me.Label48.TabIndex = 401
        Me.Label48.Text = "[Pixels]"
        '
        'NUD_trim_Y2_CC
        '
        Me.NUD_trim_Y2_CC.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_trim_Y2_CC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_trim_Y2_CC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_trim_Y2_CC.Location = New System.Drawing.Point(154, 61)
        Me.NUD_trim_Y2_CC.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_trim_Y2_CC.Name = "NUD_trim_Y2_CC"
        Me.NUD_trim_Y2_CC.Size = New System.Drawing.Size(82, 20)
        Me.NUD_trim_Y2_CC.TabIndex = 408
        Me.NUD_trim_Y2_CC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_trim_Y2_CC.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label50.Location = New System.Drawing.Point(240, 63)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(49, 15)
        Me.Label50.TabIndex = 401
        Me.Label50.Text = "[Pixels]"
        '
        'NUD_trim_Y1_CC
        '
        Me.NUD_trim_Y1_CC.BackColor = System.Drawing.Color.YellowGreen
        Me.NUD_trim_Y1_CC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_trim_Y1_CC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_trim_Y1_CC.Location = New System.Drawing.Point(154, 33)
        Me.NUD_trim_Y1_CC.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_trim_Y1_CC.Name = "NUD_trim_Y1_CC"
        Me.NUD_trim_Y1_CC.Size = New System.Drawing.Size(82, 20)
        Me.NUD_trim_Y1_CC.TabIndex = 406
        Me.NUD_trim_Y1_CC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_trim_Y1_CC.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label320
        '
        Me.Label320.AutoSize = True
        Me.Label320.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label320.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label320.Location = New System.Drawing.Point(15, 35)
        Me.Label320.Name = "Label320"
        Me.Label320.Size = New System.Drawing.Size(19, 15)
        Me.Label320.TabIndex = 405
        Me.Label320.Text = "X1"
        '
        'Label319
        '
        Me.Label319.AutoSize = True
        Me.Label319.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label319.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label319.Location = New System.Drawing.Point(14, 62)
        Me.Label319.Name = "Label319"
        Me.Label319.Size = New System.Drawing.Size(20, 15)
        Me.Label319.TabIndex = 404
        Me.Label319.Text = "X2"
        '
        'NUD_trim_X2_CC
        '
        Me.NUD_trim_X2_CC.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_trim_X2_CC.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_trim_X2_CC.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_trim_X2_CC.Location = New System.Drawing.Point(37, 60)
        Me.NUD_trim_X2_CC.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_trim_X2_CC.Name = "NUD_trim_X2_CC"
        Me.NUD_trim_X2_CC.Size = New System.Drawing.Size(82, 20)
        Me.NUD_trim_X2_CC.TabIndex = 407
        Me.NUD_trim_X2_CC.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_trim_X2_CC.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label318
        '
        Me.Label318.AutoSize = True
        Me.Label318.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label318.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label318.Location = New System.Drawing.Point(132, 35)
        Me.Label318.Name = "Label318"
        Me.Label318.Size = New System.Drawing.Size(19, 15)
        Me.Label318.TabIndex = 403
        Me.Label318.Text = "Y1"
        '
        'Label317
        '
        Me.Label317.AutoSize = True
        Me.Label317.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label317.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label317.Location = New System.Drawing.Point(131, 63)
        Me.Label317.Name = "Label317"
        Me.Label317.Size = New System.Drawing.Size(20, 15)
        Me.Label317.TabIndex = 402
        Me.Label317.Text = "Y2"
        '
        'RB_free_shape
        '
        Me.RB_free_shape.AutoSize = True
        Me.RB_free_shape.Enabled = False
        Me.RB_free_shape.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_free_shape.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_free_shape.Location = New System.Drawing.Point(207, 65)
        Me.RB_free_shape.Name = "RB_free_shape"
        Me.RB_free_shape.Size = New System.Drawing.Size(87, 19)
        Me.RB_free_shape.TabIndex = 413
        Me.RB_free_shape.Text = "Free Shape"
        Me.RB_free_shape.UseVisualStyleBackColor = True
        '
        'Panel_free_shape
        '
        Me.Panel_free_shape.Controls.Add(Me.CB_free_shape_interieure)
        Me.Panel_free_shape.Controls.Add(Me.Label327)
        Me.Panel_free_shape.Controls.Add(Me.Label118)
        Me.Panel_free_shape.Controls.Add(Me.Label119)
        Me.Panel_free_shape.Controls.Add(Me.Label230)
        Me.Panel_free_shape.Controls.Add(Me.btn_distrib2)
        Me.Panel_free_shape.Enabled = False
        Me.Panel_free_shape.Location = New System.Drawing.Point(3, 428)
        Me.Panel_free_shape.Name = "Panel_free_shape"
        Me.Panel_free_shape.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel_free_shape.Size = New System.Drawing.Size(300, 95)
        Me.Panel_free_shape.TabIndex = 412
        Me.Panel_free_shape.Visible = False
        '
        'CB_free_shape_interieure
        '
        Me.CB_free_shape_interieure.AutoSize = True
        Me.CB_free_shape_interieure.BackColor = System.Drawing.Color.Transparent
        Me.CB_free_shape_interieure.Checked = True
        Me.CB_free_shape_interieure.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_free_shape_interieure.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_free_shape_interieure.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_free_shape_interieure.Location = New System.Drawing.Point(10, 9)
        Me.CB_free_shape_interieure.Name = "CB_free_shape_interieure"
        Me.CB_free_shape_interieure.Size = New System.Drawing.Size(134, 19)
        Me.CB_free_shape_interieure.TabIndex = 407
        Me.CB_free_shape_interieure.Text = "Take Interior Points"
        Me.CB_free_shape_interieure.UseVisualStyleBackColor = False
        '
        'Label327
        '
        Me.Label327.BackColor = System.Drawing.Color.Transparent
        Me.Label327.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label327.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label327.Location = New System.Drawing.Point(34, 31)
        Me.Label327.Name = "Label327"
        Me.Label327.Size = New System.Drawing.Size(229, 37)
        Me.Label327.TabIndex = 406
        Me.Label327.Text = "Pick points on your map, uncheck ""free shape"" button to erase all points"
        Me.Label327.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label118.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label118.Location = New System.Drawing.Point(91, 269)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(53, 15)
        Me.Label118.TabIndex = 233
        Me.Label118.Text = "Remove"
        Me.Label118.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.BackColor = System.Drawing.Color.Transparent
        Me.Label119.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.Label119.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label119.Location = New System.Drawing.Point(9, 268)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(71, 15)
        Me.Label119.TabIndex = 88
        Me.Label119.Text = "Select Area"
        Me.Label119.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label230
        '
        Me.Label230.AutoSize = True
        Me.Label230.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label230.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label230.Location = New System.Drawing.Point(156, 268)
        Me.Label230.Name = "Label230"
        Me.Label230.Size = New System.Drawing.Size(77, 15)
        Me.Label230.TabIndex = 126
        Me.Label230.Text = "Distributions"
        Me.Label230.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_distrib2
        '
        Me.btn_distrib2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_distrib2.BackgroundImage = CType(resources.GetObject("btn_distrib2.BackgroundImage"), System.Drawing.Image)
        Me.btn_distrib2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_distrib2.FlatAppearance.BorderSize = 0
        Me.btn_distrib2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_distrib2.Location = New System.Drawing.Point(164, 205)
        Me.btn_distrib2.Name = "btn_distrib2"
        Me.btn_distrib2.Size = New System.Drawing.Size(60, 60)
        Me.btn_distrib2.TabIndex = 125
        Me.btn_distrib2.UseVisualStyleBackColor = False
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
        Me.Label51.Size = New System.Drawing.Size(306, 19)
        Me.Label51.TabIndex = 42
        Me.Label51.Text = "Plot Multi Profiles"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'RBtnCircle
        '
        Me.RBtnCircle.AutoSize = True
        Me.RBtnCircle.Enabled = False
        Me.RBtnCircle.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBtnCircle.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RBtnCircle.Location = New System.Drawing.Point(62, 65)
        Me.RBtnCircle.Name = "RBtnCircle"
        Me.RBtnCircle.Size = New System.Drawing.Size(56, 19)
        Me.RBtnCircle.TabIndex = 399
        Me.RBtnCircle.Text = "Circle"
        Me.RBtnCircle.UseVisualStyleBackColor = True
        '
        'RB_Area
        '
        Me.RB_Area.AutoSize = True
        Me.RB_Area.Enabled = False
        Me.RB_Area.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Area.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Area.Location = New System.Drawing.Point(124, 65)
        Me.RB_Area.Name = "RB_Area"
        Me.RB_Area.Size = New System.Drawing.Size(81, 19)
        Me.RB_Area.TabIndex = 398
        Me.RB_Area.Text = "Rectangle"
        Me.RB_Area.UseVisualStyleBackColor = True
        '
        'RBtnLine
        '
        Me.RBtnLine.AutoSize = True
        Me.RBtnLine.Checked = True
        Me.RBtnLine.Enabled = False
        Me.RBtnLine.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBtnLine.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RBtnLine.Location = New System.Drawing.Point(8, 65)
        Me.RBtnLine.Name = "RBtnLine"
        Me.RBtnLine.Size = New System.Drawing.Size(48, 19)
        Me.RBtnLine.TabIndex = 398
        Me.RBtnLine.TabStop = True
        Me.RBtnLine.Text = "Line"
        Me.RBtnLine.UseVisualStyleBackColor = True
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel10.Controls.Add(Me.Label55)
        Me.Panel10.Controls.Add(Me.btn_PCA)
        Me.Panel10.Controls.Add(Me.Label178)
        Me.Panel10.Controls.Add(Me.btn_EXport_Several_Maps_Values)
        Me.Panel10.Controls.Add(Me.Label164)
        Me.Panel10.Controls.Add(Me.Label165)
        Me.Panel10.Controls.Add(Me.btn_distrib)
        Me.Panel10.Controls.Add(Me.Btn_instantplots)
        Me.Panel10.Controls.Add(Me.Label29)
        Me.Panel10.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel10.Location = New System.Drawing.Point(3, 3)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(306, 228)
        Me.Panel10.TabIndex = 429
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label55.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label55.Location = New System.Drawing.Point(23, 195)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(67, 15)
        Me.Label55.TabIndex = 461
        Me.Label55.Text = "PC Analysis"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_PCA
        '
        Me.btn_PCA.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_PCA.BackColor = System.Drawing.Color.Transparent
        Me.btn_PCA.BackgroundImage = My.Resources.Resources.stats_bars2_bleu
        Me.btn_PCA.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_PCA.FlatAppearance.BorderSize = 0
        Me.btn_PCA.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_PCA.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_PCA.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_PCA.Location = New System.Drawing.Point(26, 132)
        Me.btn_PCA.Name = "btn_PCA"
        Me.btn_PCA.Size = New System.Drawing.Size(60, 60)
        Me.btn_PCA.TabIndex = 460
        Me.btn_PCA.UseVisualStyleBackColor = False
        '
        'Label178
        '
        Me.Label178.AutoSize = True
        Me.Label178.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label178.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label178.Location = New System.Drawing.Point(196, 91)
        Me.Label178.Name = "Label178"
        Me.Label178.Size = New System.Drawing.Size(96, 15)
        Me.Label178.TabIndex = 446
        Me.Label178.Text = "Export TXT Files"
        Me.Label178.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_EXport_Several_Maps_Values
        '
        Me.btn_EXport_Several_Maps_Values.BackColor = System.Drawing.Color.Transparent
        Me.btn_EXport_Several_Maps_Values.BackgroundImage = CType(resources.GetObject("btn_EXport_Several_Maps_Values.BackgroundImage"), System.Drawing.Image)
        Me.btn_EXport_Several_Maps_Values.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_EXport_Several_Maps_Values.FlatAppearance.BorderSize = 0
        Me.btn_EXport_Several_Maps_Values.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_EXport_Several_Maps_Values.Location = New System.Drawing.Point(214, 28)
        Me.btn_EXport_Several_Maps_Values.Name = "btn_EXport_Several_Maps_Values"
        Me.btn_EXport_Several_Maps_Values.Size = New System.Drawing.Size(60, 60)
        Me.btn_EXport_Several_Maps_Values.TabIndex = 445
        Me.btn_EXport_Several_Maps_Values.UseVisualStyleBackColor = False
        '
        'Label164
        '
        Me.Label164.AutoSize = True
        Me.Label164.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label164.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label164.Location = New System.Drawing.Point(18, 91)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(76, 15)
        Me.Label164.TabIndex = 443
        Me.Label164.Text = "Instant Plots"
        Me.Label164.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label165
        '
        Me.Label165.AutoSize = True
        Me.Label165.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label165.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label165.Location = New System.Drawing.Point(109, 91)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(77, 15)
        Me.Label165.TabIndex = 444
        Me.Label165.Text = "Distributions"
        Me.Label165.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_distrib
        '
        Me.btn_distrib.BackColor = System.Drawing.Color.Transparent
        Me.btn_distrib.BackgroundImage = CType(resources.GetObject("btn_distrib.BackgroundImage"), System.Drawing.Image)
        Me.btn_distrib.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_distrib.FlatAppearance.BorderSize = 0
        Me.btn_distrib.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_distrib.Location = New System.Drawing.Point(117, 28)
        Me.btn_distrib.Name = "btn_distrib"
        Me.btn_distrib.Size = New System.Drawing.Size(60, 60)
        Me.btn_distrib.TabIndex = 441
        Me.btn_distrib.UseVisualStyleBackColor = False
        '
        'Btn_instantplots
        '
        Me.Btn_instantplots.BackColor = System.Drawing.Color.Transparent
        Me.Btn_instantplots.BackgroundImage = CType(resources.GetObject("Btn_instantplots.BackgroundImage"), System.Drawing.Image)
        Me.Btn_instantplots.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_instantplots.FlatAppearance.BorderSize = 0
        Me.Btn_instantplots.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_instantplots.Location = New System.Drawing.Point(26, 28)
        Me.Btn_instantplots.Name = "Btn_instantplots"
        Me.Btn_instantplots.Size = New System.Drawing.Size(60, 60)
        Me.Btn_instantplots.TabIndex = 442
        Me.Btn_instantplots.UseVisualStyleBackColor = False
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label29.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label29.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label29.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label29.Location = New System.Drawing.Point(0, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(306, 19)
        Me.Label29.TabIndex = 42
        Me.Label29.Text = "Tools"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel70
        '
        Me.Panel70.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel70.Controls.Add(Me.btn_save_ebsd_options)
        Me.Panel70.Controls.Add(Me.Btn_Option_Refresh)
        Me.Panel70.Controls.Add(Me.Label49)
        Me.Panel70.Controls.Add(Me.PB_map_preview)
        Me.Panel70.Controls.Add(Me.Label35)
        Me.Panel70.Controls.Add(Me.Panel23)
        Me.Panel70.Controls.Add(Me.Label32)
        Me.Panel70.Controls.Add(Me.Panel20)
        Me.Panel70.Controls.Add(Me.Label30)
        Me.Panel70.Controls.Add(Me.Panel80)
        Me.Panel70.Controls.Add(Me.Label336)
        Me.Panel70.Location = New System.Drawing.Point(3, 3)
        Me.Panel70.Name = "Panel70"
        Me.Panel70.Size = New System.Drawing.Size(306, 833)
        Me.Panel70.TabIndex = 323
        '
        'btn_save_ebsd_options
        '
        Me.btn_save_ebsd_options.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_save_ebsd_options.Enabled = False
        Me.btn_save_ebsd_options.FlatAppearance.BorderSize = 0
        Me.btn_save_ebsd_options.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_save_ebsd_options.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_save_ebsd_options.Location = New System.Drawing.Point(158, 803)
        Me.btn_save_ebsd_options.Name = "btn_save_ebsd_options"
        Me.btn_save_ebsd_options.Size = New System.Drawing.Size(143, 24)
        Me.btn_save_ebsd_options.TabIndex = 472
        Me.btn_save_ebsd_options.Text = "Save my settings"
        Me.btn_save_ebsd_options.UseVisualStyleBackColor = False
        Me.btn_save_ebsd_options.Visible = False
        '
        'Btn_Option_Refresh
        '
        Me.Btn_Option_Refresh.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Option_Refresh.FlatAppearance.BorderSize = 0
        Me.Btn_Option_Refresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Option_Refresh.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Option_Refresh.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Option_Refresh.Location = New System.Drawing.Point(6, 803)
        Me.Btn_Option_Refresh.Name = "Btn_Option_Refresh"
        Me.Btn_Option_Refresh.Size = New System.Drawing.Size(146, 24)
        Me.Btn_Option_Refresh.TabIndex = 471
        Me.Btn_Option_Refresh.Text = "Refresh Plot"
        Me.Btn_Option_Refresh.UseVisualStyleBackColor = False
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label49.Location = New System.Drawing.Point(20, 446)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(93, 15)
        Me.Label49.TabIndex = 471
        Me.Label49.Text = "Export Preview"
        '
        'PB_map_preview
        '
        Me.PB_map_preview.BackColor = System.Drawing.Color.Transparent
        Me.PB_map_preview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PB_map_preview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_map_preview.Location = New System.Drawing.Point(6, 455)
        Me.PB_map_preview.Name = "PB_map_preview"
        Me.PB_map_preview.Size = New System.Drawing.Size(295, 342)
        Me.PB_map_preview.TabIndex = 470
        Me.PB_map_preview.TabStop = False
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label35.Location = New System.Drawing.Point(20, 319)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(31, 15)
        Me.Label35.TabIndex = 469
        Me.Label35.Text = "Map"
        '
        'Panel23
        '
        Me.Panel23.BackColor = System.Drawing.Color.Transparent
        Me.Panel23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel23.Controls.Add(Me.CB_logo)
        Me.Panel23.Controls.Add(Me.CB_dark_background)
        Me.Panel23.Controls.Add(Me.CB_name_date)
        Me.Panel23.Controls.Add(Me.CB_Map_Only)
        Me.Panel23.Controls.Add(Me.CB_map_shadow)
        Me.Panel23.Controls.Add(Me.NUD_min_reso_map)
        Me.Panel23.Controls.Add(Me.Label2)
        Me.Panel23.Controls.Add(Me.Label3)
        Me.Panel23.Location = New System.Drawing.Point(6, 328)
        Me.Panel23.Name = "Panel23"
        Me.Panel23.Size = New System.Drawing.Size(295, 116)
        Me.Panel23.TabIndex = 468
        '
        'CB_logo
        '
        Me.CB_logo.AutoSize = True
        Me.CB_logo.BackColor = System.Drawing.Color.Transparent
        Me.CB_logo.Checked = True
        Me.CB_logo.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_logo.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_logo.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_logo.Location = New System.Drawing.Point(190, 72)
        Me.CB_logo.Name = "CB_logo"
        Me.CB_logo.Size = New System.Drawing.Size(53, 19)
        Me.CB_logo.TabIndex = 476
        Me.CB_logo.Text = "Logo"
        Me.CB_logo.UseVisualStyleBackColor = False
        Me.CB_logo.Visible = False
        '
        'CB_dark_background
        '
        Me.CB_dark_background.AutoSize = True
        Me.CB_dark_background.BackColor = System.Drawing.Color.Transparent
        Me.CB_dark_background.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_dark_background.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_dark_background.Location = New System.Drawing.Point(31, 93)
        Me.CB_dark_background.Name = "CB_dark_background"
        Me.CB_dark_background.Size = New System.Drawing.Size(233, 19)
        Me.CB_dark_background.TabIndex = 475
        Me.CB_dark_background.Text = "Export for Dark Background (for png)"
        Me.CB_dark_background.UseVisualStyleBackColor = False
        '
        'CB_name_date
        '
        Me.CB_name_date.AutoSize = True
        Me.CB_name_date.BackColor = System.Drawing.Color.Transparent
        Me.CB_name_date.Checked = True
        Me.CB_name_date.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_name_date.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_name_date.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_name_date.Location = New System.Drawing.Point(31, 72)
        Me.CB_name_date.Name = "CB_name_date"
        Me.CB_name_date.Size = New System.Drawing.Size(153, 19)
        Me.CB_name_date.TabIndex = 474
        Me.CB_name_date.Text = "Add my name and date"
        Me.CB_name_date.UseVisualStyleBackColor = False
        '
        'CB_Map_Only
        '
        Me.CB_Map_Only.AutoSize = True
        Me.CB_Map_Only.BackColor = System.Drawing.Color.Transparent
        Me.CB_Map_Only.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Map_Only.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Map_Only.Location = New System.Drawing.Point(31, 7)
        Me.CB_Map_Only.Name = "CB_Map_Only"
        Me.CB_Map_Only.Size = New System.Drawing.Size(78, 19)
        Me.CB_Map_Only.TabIndex = 474
        Me.CB_Map_Only.Text = "Map Only"
        Me.CB_Map_Only.UseVisualStyleBackColor = False
        '
        'CB_map_shadow
        '
        Me.CB_map_shadow.AutoSize = True
        Me.CB_map_shadow.BackColor = System.Drawing.Color.Transparent
        Me.CB_map_shadow.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_map_shadow.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_map_shadow.Location = New System.Drawing.Point(131, 7)
        Me.CB_map_shadow.Name = "CB_map_shadow"
        Me.CB_map_shadow.Size = New System.Drawing.Size(97, 19)
        Me.CB_map_shadow.TabIndex = 473
        Me.CB_map_shadow.Text = "Map Shadow"
        Me.CB_map_shadow.UseVisualStyleBackColor = False
        Me.CB_map_shadow.Visible = False
        '
        'NUD_min_reso_map
        '
        Me.NUD_min_reso_map.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_min_reso_map.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_min_reso_map.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_min_reso_map.Increment = New Decimal(New Integer() {250, 0, 0, 0})
        Me.NUD_min_reso_map.Location = New System.Drawing.Point(177, 29)
        Me.NUD_min_reso_map.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.NUD_min_reso_map.Minimum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.NUD_min_reso_map.Name = "NUD_min_reso_map"
        Me.NUD_min_reso_map.Size = New System.Drawing.Size(84, 20)
        Me.NUD_min_reso_map.TabIndex = 463
        Me.NUD_min_reso_map.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_min_reso_map.Value = New Decimal(New Integer() {800, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(22, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(149, 15)
        Me.Label2.TabIndex = 464
        Me.Label2.Text = "Map Minimum Resolution"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Honeydew
        Me.Label3.Location = New System.Drawing.Point(26, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(224, 15)
        Me.Label3.TabIndex = 464
        Me.Label3.Text = "Will be applied on new plotted map only"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label32.Location = New System.Drawing.Point(19, 243)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(78, 15)
        Me.Label32.TabIndex = 467
        Me.Label32.Text = "Length Scale"
        '
        'Panel20
        '
        Me.Panel20.BackColor = System.Drawing.Color.Transparent
        Me.Panel20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel20.Controls.Add(Me.NUD_legende_scale_font)
        Me.Panel20.Controls.Add(Me.Label360)
        Me.Panel20.Controls.Add(Me.TB_Grid_Step)
        Me.Panel20.Controls.Add(Me.Label386)
        Me.Panel20.Controls.Add(Me.Panel71)
        Me.Panel20.Location = New System.Drawing.Point(6, 252)
        Me.Panel20.Name = "Panel20"
        Me.Panel20.Size = New System.Drawing.Size(295, 65)
        Me.Panel20.TabIndex = 466
        '
        'NUD_legende_scale_font
        '
        Me.NUD_legende_scale_font.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_legende_scale_font.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_legende_scale_font.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_legende_scale_font.Location = New System.Drawing.Point(78, 37)
        Me.NUD_legende_scale_font.Maximum = New Decimal(New Integer() {96, 0, 0, 0})
        Me.NUD_legende_scale_font.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.NUD_legende_scale_font.Name = "NUD_legende_scale_font"
        Me.NUD_legende_scale_font.Size = New System.Drawing.Size(47, 20)
        Me.NUD_legende_scale_font.TabIndex = 131
        Me.NUD_legende_scale_font.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_legende_scale_font.Value = New Decimal(New Integer() {36, 0, 0, 0})
        '
        'Label360
        '
        Me.Label360.AutoSize = True
        Me.Label360.BackColor = System.Drawing.Color.Transparent
        Me.Label360.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label360.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label360.Location = New System.Drawing.Point(19, 40)
        Me.Label360.Name = "Label360"
        Me.Label360.Size = New System.Drawing.Size(58, 15)
        Me.Label360.TabIndex = 260
        Me.Label360.Text = "Font Size"
        '
        'TB_Grid_Step
        '
        Me.TB_Grid_Step.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Grid_Step.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Grid_Step.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Grid_Step.Location = New System.Drawing.Point(201, 38)
        Me.TB_Grid_Step.Name = "TB_Grid_Step"
        Me.TB_Grid_Step.Size = New System.Drawing.Size(63, 20)
        Me.TB_Grid_Step.TabIndex = 462
        Me.TB_Grid_Step.Text = "1"
        Me.TB_Grid_Step.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label386
        '
        Me.Label386.AutoSize = True
        Me.Label386.BackColor = System.Drawing.Color.Transparent
        Me.Label386.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label386.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label386.Location = New System.Drawing.Point(131, 40)
        Me.Label386.Name = "Label386"
        Me.Label386.Size = New System.Drawing.Size(70, 15)
        Me.Label386.TabIndex = 263
        Me.Label386.Text = "Scale [µm]:"
        '
        'Panel71
        '
        Me.Panel71.Controls.Add(Me.RB_no_legende)
        Me.Panel71.Controls.Add(Me.Label33)
        Me.Panel71.Controls.Add(Me.RB_grid_legende)
        Me.Panel71.Controls.Add(Me.RB_classic_legende)
        Me.Panel71.Location = New System.Drawing.Point(23, 6)
        Me.Panel71.Name = "Panel71"
        Me.Panel71.Size = New System.Drawing.Size(235, 29)
        Me.Panel71.TabIndex = 148
        '
        'RB_no_legende
        '
        Me.RB_no_legende.AutoSize = True
        Me.RB_no_legende.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_no_legende.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_no_legende.Location = New System.Drawing.Point(171, 5)
        Me.RB_no_legende.Name = "RB_no_legende"
        Me.RB_no_legende.Size = New System.Drawing.Size(55, 19)
        Me.RB_no_legende.TabIndex = 463
        Me.RB_no_legende.Text = "None"
        Me.RB_no_legende.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label33.Location = New System.Drawing.Point(8, 7)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(39, 15)
        Me.Label33.TabIndex = 261
        Me.Label33.Text = "Type: "
        '
        'RB_grid_legende
        '
        Me.RB_grid_legende.AutoSize = True
        Me.RB_grid_legende.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_grid_legende.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_grid_legende.Location = New System.Drawing.Point(116, 5)
        Me.RB_grid_legende.Name = "RB_grid_legende"
        Me.RB_grid_legende.Size = New System.Drawing.Size(48, 19)
        Me.RB_grid_legende.TabIndex = 147
        Me.RB_grid_legende.Text = "Grid"
        Me.RB_grid_legende.UseVisualStyleBackColor = True
        '
        'RB_classic_legende
        '
        Me.RB_classic_legende.AutoSize = True
        Me.RB_classic_legende.Checked = True
        Me.RB_classic_legende.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_classic_legende.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_classic_legende.Location = New System.Drawing.Point(53, 5)
        Me.RB_classic_legende.Name = "RB_classic_legende"
        Me.RB_classic_legende.Size = New System.Drawing.Size(60, 19)
        Me.RB_classic_legende.TabIndex = 146
        Me.RB_classic_legende.TabStop = True
        Me.RB_classic_legende.Text = "Classic"
        Me.RB_classic_legende.UseVisualStyleBackColor = True
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label30.Location = New System.Drawing.Point(19, 23)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(48, 15)
        Me.Label30.TabIndex = 465
        Me.Label30.Text = "Legend"
        '
        'Panel80
        '
        Me.Panel80.BackColor = System.Drawing.Color.Transparent
        Me.Panel80.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel80.Controls.Add(Me.Panel51)
        Me.Panel80.Controls.Add(Me.Label173)
        Me.Panel80.Controls.Add(Me.CB_legende_shadow)
        Me.Panel80.Controls.Add(Me.btn_legende_color)
        Me.Panel80.Controls.Add(Me.Label34)
        Me.Panel80.Controls.Add(Me.Label4)
        Me.Panel80.Controls.Add(Me.NUD_legende_titre_font)
        Me.Panel80.Controls.Add(Me.RB_Orient_Scale_HORI)
        Me.Panel80.Controls.Add(Me.Label21)
        Me.Panel80.Controls.Add(Me.RB_Orient_Scale_VERT)
        Me.Panel80.Controls.Add(Me.NUD_legende_info_font)
        Me.Panel80.Controls.Add(Me.Label384)
        Me.Panel80.Controls.Add(Me.Panel72)
        Me.Panel80.Controls.Add(Me.CB_legende_colorbar)
        Me.Panel80.Controls.Add(Me.RB_Orient_Scale_AUTO)
        Me.Panel80.Controls.Add(Me.CB_legende_Info)
        Me.Panel80.Controls.Add(Me.NUD_legende_colorbar_font)
        Me.Panel80.Controls.Add(Me.CB_show_legende)
        Me.Panel80.Controls.Add(Me.CB_legende_titre)
        Me.Panel80.Controls.Add(Me.Label385)
        Me.Panel80.Location = New System.Drawing.Point(6, 31)
        Me.Panel80.Name = "Panel80"
        Me.Panel80.Size = New System.Drawing.Size(295, 210)
        Me.Panel80.TabIndex = 262
        '
        'Panel51
        '
        Me.Panel51.Controls.Add(Me.RB_sci_X10)
        Me.Panel51.Controls.Add(Me.RB_sci_E)
        Me.Panel51.Location = New System.Drawing.Point(138, 178)
        Me.Panel51.Name = "Panel51"
        Me.Panel51.Size = New System.Drawing.Size(117, 26)
        Me.Panel51.TabIndex = 474
        '
        'RB_sci_X10
        '
        Me.RB_sci_X10.AutoSize = True
        Me.RB_sci_X10.Checked = True
        Me.RB_sci_X10.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_sci_X10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_sci_X10.Location = New System.Drawing.Point(57, 4)
        Me.RB_sci_X10.Name = "RB_sci_X10"
        Me.RB_sci_X10.Size = New System.Drawing.Size(57, 19)
        Me.RB_sci_X10.TabIndex = 148
        Me.RB_sci_X10.TabStop = True
        Me.RB_sci_X10.Text = "x10^k"
        Me.RB_sci_X10.UseVisualStyleBackColor = True
        '
        'RB_sci_E
        '
        Me.RB_sci_E.AutoSize = True
        Me.RB_sci_E.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_sci_E.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_sci_E.Location = New System.Drawing.Point(5, 4)
        Me.RB_sci_E.Name = "RB_sci_E"
        Me.RB_sci_E.Size = New System.Drawing.Size(46, 19)
        Me.RB_sci_E.TabIndex = 148
        Me.RB_sci_E.Text = "EXP"
        Me.RB_sci_E.UseVisualStyleBackColor = True
        '
        'Label173
        '
        Me.Label173.AutoSize = True
        Me.Label173.BackColor = System.Drawing.Color.Transparent
        Me.Label173.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label173.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label173.Location = New System.Drawing.Point(25, 184)
        Me.Label173.Name = "Label173"
        Me.Label173.Size = New System.Drawing.Size(113, 15)
        Me.Label173.TabIndex = 473
        Me.Label173.Text = "Scientific Notation:"
        '
        'CB_legende_shadow
        '
        Me.CB_legende_shadow.AutoSize = True
        Me.CB_legende_shadow.BackColor = System.Drawing.Color.Transparent
        Me.CB_legende_shadow.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_legende_shadow.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_legende_shadow.Location = New System.Drawing.Point(164, 135)
        Me.CB_legende_shadow.Name = "CB_legende_shadow"
        Me.CB_legende_shadow.Size = New System.Drawing.Size(114, 19)
        Me.CB_legende_shadow.TabIndex = 472
        Me.CB_legende_shadow.Text = "Legend Shadow"
        Me.CB_legende_shadow.UseVisualStyleBackColor = False
        Me.CB_legende_shadow.Visible = False
        '
        'btn_legende_color
        '
        Me.btn_legende_color.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_legende_color.Location = New System.Drawing.Point(213, 8)
        Me.btn_legende_color.Name = "btn_legende_color"
        Me.btn_legende_color.Size = New System.Drawing.Size(49, 22)
        Me.btn_legende_color.TabIndex = 261
        Me.btn_legende_color.UseVisualStyleBackColor = False
        Me.btn_legende_color.Visible = False
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label34.Location = New System.Drawing.Point(144, 12)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(64, 15)
        Me.Label34.TabIndex = 471
        Me.Label34.Text = "Text Color"
        Me.Label34.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
    End Sub
End Class
