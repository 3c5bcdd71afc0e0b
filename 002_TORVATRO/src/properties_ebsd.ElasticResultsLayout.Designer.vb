Partial Class properties_ebsd
   Inherits System.Windows.Forms.Form

   'NOTE: the following procedure is required by the Windows Form Designer
   'It can be modified using the Windows Form Designer.  
   'Do not modify it using the code editor.
   <System.Diagnostics.DebuggerStepThrough()> _
   Private Sub InitializeComponentPart2()
      '
      'lbl_ResV_03
      '
      Me.lbl_ResV_03.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResV_03.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResV_03.Location = New System.Drawing.Point(160, 20)
      Me.lbl_ResV_03.Name = "lbl_ResV_03"
      Me.lbl_ResV_03.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResV_03.TabIndex = 392
      Me.lbl_ResV_03.Text = "1"
      Me.lbl_ResV_03.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'GroupBoxHill
      '
      Me.GroupBoxHill.Controls.Add(Me.lbl_ResH_55)
      Me.GroupBoxHill.Controls.Add(Me.lbl_ResH_45)
      Me.GroupBoxHill.Controls.Add(Me.lbl_ResH_54)
      Me.GroupBoxHill.Controls.Add(Me.lbl_ResH_35)
      Me.GroupBoxHill.Controls.Add(Me.lbl_ResH_53)
      Me.GroupBoxHill.Controls.Add(Me.lbl_ResH_25)
      Me.GroupBoxHill.Controls.Add(Me.lbl_ResH_44)
      Me.GroupBoxHill.Controls.Add(Me.lbl_ResH_15)
      Me.GroupBoxHill.Controls.Add(Me.lbl_ResH_43)
      Me.GroupBoxHill.Controls.Add(Me.lbl_ResH_05)
      Me.GroupBoxHill.Controls.Add(Me.lbl_ResH_34)
      Me.GroupBoxHill.Controls.Add(Me.lbl_ResH_33)
      Me.GroupBoxHill.Controls.Add(Me.lbl_ResH_24)
      Me.GroupBoxHill.Controls.Add(Me.lbl_ResH_23)
      Me.GroupBoxHill.Controls.Add(Me.lbl_ResH_14)
      Me.GroupBoxHill.Controls.Add(Me.lbl_ResH_13)
      Me.GroupBoxHill.Controls.Add(Me.lbl_ResH_04)
      Me.GroupBoxHill.Controls.Add(Me.lbl_ResH_03)
      Me.GroupBoxHill.Controls.Add(Me.lbl_ResH_52)
      Me.GroupBoxHill.Controls.Add(Me.lbl_ResH_51)
      Me.GroupBoxHill.Controls.Add(Me.lbl_ResH_50)
      Me.GroupBoxHill.Controls.Add(Me.lbl_ResH_42)
      Me.GroupBoxHill.Controls.Add(Me.lbl_ResH_41)
      Me.GroupBoxHill.Controls.Add(Me.lbl_ResH_40)
      Me.GroupBoxHill.Controls.Add(Me.lbl_ResH_32)
      Me.GroupBoxHill.Controls.Add(Me.lbl_ResH_31)
      Me.GroupBoxHill.Controls.Add(Me.lbl_ResH_30)
      Me.GroupBoxHill.Controls.Add(Me.lbl_ResH_22)
      Me.GroupBoxHill.Controls.Add(Me.lbl_ResH_21)
      Me.GroupBoxHill.Controls.Add(Me.lbl_ResH_20)
      Me.GroupBoxHill.Controls.Add(Me.lbl_ResH_12)
      Me.GroupBoxHill.Controls.Add(Me.lbl_ResH_11)
      Me.GroupBoxHill.Controls.Add(Me.lbl_ResH_10)
      Me.GroupBoxHill.Controls.Add(Me.lbl_ResH_02)
      Me.GroupBoxHill.Controls.Add(Me.lbl_ResH_01)
      Me.GroupBoxHill.Controls.Add(Me.lbl_ResH_00)
      Me.GroupBoxHill.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.GroupBoxHill.ForeColor = System.Drawing.Color.DodgerBlue
      Me.GroupBoxHill.Location = New System.Drawing.Point(400, 205)
      Me.GroupBoxHill.Name = "GroupBoxHill"
      Me.GroupBoxHill.Size = New System.Drawing.Size(320, 157)
      Me.GroupBoxHill.TabIndex = 451
      Me.GroupBoxHill.TabStop = False
      Me.GroupBoxHill.Text = " Hill "
      Me.GroupBoxHill.Visible = False
      '
      'lbl_ResH_55
      '
      Me.lbl_ResH_55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResH_55.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResH_55.Location = New System.Drawing.Point(259, 125)
      Me.lbl_ResH_55.Name = "lbl_ResH_55"
      Me.lbl_ResH_55.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResH_55.TabIndex = 409
      Me.lbl_ResH_55.Text = "1"
      Me.lbl_ResH_55.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResH_45
      '
      Me.lbl_ResH_45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResH_45.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResH_45.Location = New System.Drawing.Point(259, 104)
      Me.lbl_ResH_45.Name = "lbl_ResH_45"
      Me.lbl_ResH_45.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResH_45.TabIndex = 406
      Me.lbl_ResH_45.Text = "1"
      Me.lbl_ResH_45.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResH_54
      '
      Me.lbl_ResH_54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResH_54.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResH_54.Location = New System.Drawing.Point(210, 125)
      Me.lbl_ResH_54.Name = "lbl_ResH_54"
      Me.lbl_ResH_54.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResH_54.TabIndex = 408
      Me.lbl_ResH_54.Text = "1"
      Me.lbl_ResH_54.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResH_35
      '
      Me.lbl_ResH_35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResH_35.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResH_35.Location = New System.Drawing.Point(259, 83)
      Me.lbl_ResH_35.Name = "lbl_ResH_35"
      Me.lbl_ResH_35.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResH_35.TabIndex = 403
      Me.lbl_ResH_35.Text = "1"
      Me.lbl_ResH_35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResH_53
      '
      Me.lbl_ResH_53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResH_53.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResH_53.Location = New System.Drawing.Point(160, 125)
      Me.lbl_ResH_53.Name = "lbl_ResH_53"
      Me.lbl_ResH_53.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResH_53.TabIndex = 407
      Me.lbl_ResH_53.Text = "1"
      Me.lbl_ResH_53.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResH_25
      '
      Me.lbl_ResH_25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResH_25.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResH_25.Location = New System.Drawing.Point(259, 62)
      Me.lbl_ResH_25.Name = "lbl_ResH_25"
      Me.lbl_ResH_25.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResH_25.TabIndex = 400
      Me.lbl_ResH_25.Text = "1"
      Me.lbl_ResH_25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResH_44
      '
      Me.lbl_ResH_44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResH_44.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResH_44.Location = New System.Drawing.Point(210, 104)
      Me.lbl_ResH_44.Name = "lbl_ResH_44"
      Me.lbl_ResH_44.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResH_44.TabIndex = 405
      Me.lbl_ResH_44.Text = "1"
      Me.lbl_ResH_44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResH_15
      '
      Me.lbl_ResH_15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResH_15.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResH_15.Location = New System.Drawing.Point(259, 41)
      Me.lbl_ResH_15.Name = "lbl_ResH_15"
      Me.lbl_ResH_15.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResH_15.TabIndex = 397
      Me.lbl_ResH_15.Text = "1"
      Me.lbl_ResH_15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResH_43
      '
      Me.lbl_ResH_43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResH_43.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResH_43.Location = New System.Drawing.Point(160, 104)
      Me.lbl_ResH_43.Name = "lbl_ResH_43"
      Me.lbl_ResH_43.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResH_43.TabIndex = 404
      Me.lbl_ResH_43.Text = "1"
      Me.lbl_ResH_43.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResH_05
      '
      Me.lbl_ResH_05.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResH_05.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResH_05.Location = New System.Drawing.Point(259, 20)
      Me.lbl_ResH_05.Name = "lbl_ResH_05"
      Me.lbl_ResH_05.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResH_05.TabIndex = 394
      Me.lbl_ResH_05.Text = "1"
      Me.lbl_ResH_05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResH_34
      '
      Me.lbl_ResH_34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResH_34.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResH_34.Location = New System.Drawing.Point(210, 83)
      Me.lbl_ResH_34.Name = "lbl_ResH_34"
      Me.lbl_ResH_34.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResH_34.TabIndex = 402
      Me.lbl_ResH_34.Text = "1"
      Me.lbl_ResH_34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResH_33
      '
      Me.lbl_ResH_33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResH_33.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResH_33.Location = New System.Drawing.Point(160, 83)
      Me.lbl_ResH_33.Name = "lbl_ResH_33"
      Me.lbl_ResH_33.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResH_33.TabIndex = 401
      Me.lbl_ResH_33.Text = "1"
      Me.lbl_ResH_33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResH_24
      '
      Me.lbl_ResH_24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResH_24.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResH_24.Location = New System.Drawing.Point(210, 62)
      Me.lbl_ResH_24.Name = "lbl_ResH_24"
      Me.lbl_ResH_24.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResH_24.TabIndex = 399
      Me.lbl_ResH_24.Text = "1"
      Me.lbl_ResH_24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResH_23
      '
      Me.lbl_ResH_23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResH_23.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResH_23.Location = New System.Drawing.Point(160, 62)
      Me.lbl_ResH_23.Name = "lbl_ResH_23"
      Me.lbl_ResH_23.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResH_23.TabIndex = 398
      Me.lbl_ResH_23.Text = "1"
      Me.lbl_ResH_23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResH_14
      '
      Me.lbl_ResH_14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResH_14.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResH_14.Location = New System.Drawing.Point(210, 41)
      Me.lbl_ResH_14.Name = "lbl_ResH_14"
      Me.lbl_ResH_14.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResH_14.TabIndex = 396
      Me.lbl_ResH_14.Text = "1"
      Me.lbl_ResH_14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResH_13
      '
      Me.lbl_ResH_13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResH_13.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResH_13.Location = New System.Drawing.Point(160, 41)
      Me.lbl_ResH_13.Name = "lbl_ResH_13"
      Me.lbl_ResH_13.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResH_13.TabIndex = 395
      Me.lbl_ResH_13.Text = "1"
      Me.lbl_ResH_13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResH_04
      '
      Me.lbl_ResH_04.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResH_04.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResH_04.Location = New System.Drawing.Point(210, 20)
      Me.lbl_ResH_04.Name = "lbl_ResH_04"
      Me.lbl_ResH_04.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResH_04.TabIndex = 393
      Me.lbl_ResH_04.Text = "1"
      Me.lbl_ResH_04.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResH_03
      '
      Me.lbl_ResH_03.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResH_03.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResH_03.Location = New System.Drawing.Point(160, 20)
      Me.lbl_ResH_03.Name = "lbl_ResH_03"
      Me.lbl_ResH_03.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResH_03.TabIndex = 392
      Me.lbl_ResH_03.Text = "1"
      Me.lbl_ResH_03.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResH_52
      '
      Me.lbl_ResH_52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResH_52.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResH_52.Location = New System.Drawing.Point(110, 125)
      Me.lbl_ResH_52.Name = "lbl_ResH_52"
      Me.lbl_ResH_52.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResH_52.TabIndex = 391
      Me.lbl_ResH_52.Text = "1"
      Me.lbl_ResH_52.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResH_51
      '
      Me.lbl_ResH_51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResH_51.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResH_51.Location = New System.Drawing.Point(60, 125)
      Me.lbl_ResH_51.Name = "lbl_ResH_51"
      Me.lbl_ResH_51.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResH_51.TabIndex = 390
      Me.lbl_ResH_51.Text = "1"
      Me.lbl_ResH_51.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResH_50
      '
      Me.lbl_ResH_50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResH_50.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResH_50.Location = New System.Drawing.Point(10, 125)
      Me.lbl_ResH_50.Name = "lbl_ResH_50"
      Me.lbl_ResH_50.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResH_50.TabIndex = 389
      Me.lbl_ResH_50.Text = "1"
      Me.lbl_ResH_50.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResH_42
      '
      Me.lbl_ResH_42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResH_42.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResH_42.Location = New System.Drawing.Point(110, 104)
      Me.lbl_ResH_42.Name = "lbl_ResH_42"
      Me.lbl_ResH_42.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResH_42.TabIndex = 388
      Me.lbl_ResH_42.Text = "1"
      Me.lbl_ResH_42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResH_41
      '
      Me.lbl_ResH_41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResH_41.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResH_41.Location = New System.Drawing.Point(60, 104)
      Me.lbl_ResH_41.Name = "lbl_ResH_41"
      Me.lbl_ResH_41.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResH_41.TabIndex = 387
      Me.lbl_ResH_41.Text = "1"
      Me.lbl_ResH_41.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResH_40
      '
      Me.lbl_ResH_40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResH_40.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResH_40.Location = New System.Drawing.Point(10, 104)
      Me.lbl_ResH_40.Name = "lbl_ResH_40"
      Me.lbl_ResH_40.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResH_40.TabIndex = 386
      Me.lbl_ResH_40.Text = "1"
      Me.lbl_ResH_40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResH_32
      '
      Me.lbl_ResH_32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResH_32.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResH_32.Location = New System.Drawing.Point(110, 83)
      Me.lbl_ResH_32.Name = "lbl_ResH_32"
      Me.lbl_ResH_32.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResH_32.TabIndex = 385
      Me.lbl_ResH_32.Text = "1"
      Me.lbl_ResH_32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResH_31
      '
      Me.lbl_ResH_31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResH_31.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResH_31.Location = New System.Drawing.Point(60, 83)
      Me.lbl_ResH_31.Name = "lbl_ResH_31"
      Me.lbl_ResH_31.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResH_31.TabIndex = 384
      Me.lbl_ResH_31.Text = "1"
      Me.lbl_ResH_31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResH_30
      '
      Me.lbl_ResH_30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResH_30.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResH_30.Location = New System.Drawing.Point(10, 83)
      Me.lbl_ResH_30.Name = "lbl_ResH_30"
      Me.lbl_ResH_30.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResH_30.TabIndex = 383
      Me.lbl_ResH_30.Text = "1"
      Me.lbl_ResH_30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResH_22
      '
      Me.lbl_ResH_22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResH_22.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResH_22.Location = New System.Drawing.Point(110, 62)
      Me.lbl_ResH_22.Name = "lbl_ResH_22"
      Me.lbl_ResH_22.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResH_22.TabIndex = 341
      Me.lbl_ResH_22.Text = "1"
      Me.lbl_ResH_22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResH_21
      '
      Me.lbl_ResH_21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResH_21.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResH_21.Location = New System.Drawing.Point(60, 62)
      Me.lbl_ResH_21.Name = "lbl_ResH_21"
      Me.lbl_ResH_21.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResH_21.TabIndex = 340
      Me.lbl_ResH_21.Text = "1"
      Me.lbl_ResH_21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResH_20
      '
      Me.lbl_ResH_20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResH_20.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResH_20.Location = New System.Drawing.Point(10, 62)
      Me.lbl_ResH_20.Name = "lbl_ResH_20"
      Me.lbl_ResH_20.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResH_20.TabIndex = 339
      Me.lbl_ResH_20.Text = "1"
      Me.lbl_ResH_20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResH_12
      '
      Me.lbl_ResH_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResH_12.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResH_12.Location = New System.Drawing.Point(110, 41)
      Me.lbl_ResH_12.Name = "lbl_ResH_12"
      Me.lbl_ResH_12.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResH_12.TabIndex = 338
      Me.lbl_ResH_12.Text = "1"
      Me.lbl_ResH_12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResH_11
      '
      Me.lbl_ResH_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResH_11.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResH_11.Location = New System.Drawing.Point(60, 41)
      Me.lbl_ResH_11.Name = "lbl_ResH_11"
      Me.lbl_ResH_11.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResH_11.TabIndex = 337
      Me.lbl_ResH_11.Text = "1"
      Me.lbl_ResH_11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResH_10
      '
      Me.lbl_ResH_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResH_10.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResH_10.Location = New System.Drawing.Point(10, 41)
      Me.lbl_ResH_10.Name = "lbl_ResH_10"
      Me.lbl_ResH_10.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResH_10.TabIndex = 336
      Me.lbl_ResH_10.Text = "1"
      Me.lbl_ResH_10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResH_02
      '
      Me.lbl_ResH_02.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResH_02.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResH_02.Location = New System.Drawing.Point(110, 20)
      Me.lbl_ResH_02.Name = "lbl_ResH_02"
      Me.lbl_ResH_02.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResH_02.TabIndex = 335
      Me.lbl_ResH_02.Text = "1"
      Me.lbl_ResH_02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResH_01
      '
      Me.lbl_ResH_01.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResH_01.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResH_01.Location = New System.Drawing.Point(60, 20)
      Me.lbl_ResH_01.Name = "lbl_ResH_01"
      Me.lbl_ResH_01.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResH_01.TabIndex = 334
      Me.lbl_ResH_01.Text = "1"
      Me.lbl_ResH_01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResH_00
      '
      Me.lbl_ResH_00.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResH_00.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResH_00.Location = New System.Drawing.Point(10, 20)
      Me.lbl_ResH_00.Name = "lbl_ResH_00"
      Me.lbl_ResH_00.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResH_00.TabIndex = 333
      Me.lbl_ResH_00.Text = "1"
      Me.lbl_ResH_00.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'GroupBoxReuss
      '
      Me.GroupBoxReuss.Controls.Add(Me.lbl_ResR_55)
      Me.GroupBoxReuss.Controls.Add(Me.lbl_ResR_45)
      Me.GroupBoxReuss.Controls.Add(Me.lbl_ResR_54)
      Me.GroupBoxReuss.Controls.Add(Me.lbl_ResR_35)
      Me.GroupBoxReuss.Controls.Add(Me.lbl_ResR_53)
      Me.GroupBoxReuss.Controls.Add(Me.lbl_ResR_25)
      Me.GroupBoxReuss.Controls.Add(Me.lbl_ResR_44)
      Me.GroupBoxReuss.Controls.Add(Me.lbl_ResR_15)
      Me.GroupBoxReuss.Controls.Add(Me.lbl_ResR_43)
      Me.GroupBoxReuss.Controls.Add(Me.lbl_ResR_05)
      Me.GroupBoxReuss.Controls.Add(Me.lbl_ResR_34)
      Me.GroupBoxReuss.Controls.Add(Me.lbl_ResR_33)
      Me.GroupBoxReuss.Controls.Add(Me.lbl_ResR_24)
      Me.GroupBoxReuss.Controls.Add(Me.lbl_ResR_23)
      Me.GroupBoxReuss.Controls.Add(Me.lbl_ResR_14)
      Me.GroupBoxReuss.Controls.Add(Me.lbl_ResR_13)
      Me.GroupBoxReuss.Controls.Add(Me.lbl_ResR_04)
      Me.GroupBoxReuss.Controls.Add(Me.lbl_ResR_03)
      Me.GroupBoxReuss.Controls.Add(Me.lbl_ResR_52)
      Me.GroupBoxReuss.Controls.Add(Me.lbl_ResR_51)
      Me.GroupBoxReuss.Controls.Add(Me.lbl_ResR_50)
      Me.GroupBoxReuss.Controls.Add(Me.lbl_ResR_42)
      Me.GroupBoxReuss.Controls.Add(Me.lbl_ResR_41)
      Me.GroupBoxReuss.Controls.Add(Me.lbl_ResR_40)
      Me.GroupBoxReuss.Controls.Add(Me.lbl_ResR_32)
      Me.GroupBoxReuss.Controls.Add(Me.lbl_ResR_31)
      Me.GroupBoxReuss.Controls.Add(Me.lbl_ResR_30)
      Me.GroupBoxReuss.Controls.Add(Me.lbl_ResR_22)
      Me.GroupBoxReuss.Controls.Add(Me.lbl_ResR_21)
      Me.GroupBoxReuss.Controls.Add(Me.lbl_ResR_20)
      Me.GroupBoxReuss.Controls.Add(Me.lbl_ResR_12)
      Me.GroupBoxReuss.Controls.Add(Me.lbl_ResR_11)
      Me.GroupBoxReuss.Controls.Add(Me.lbl_ResR_10)
      Me.GroupBoxReuss.Controls.Add(Me.lbl_ResR_02)
      Me.GroupBoxReuss.Controls.Add(Me.lbl_ResR_01)
      Me.GroupBoxReuss.Controls.Add(Me.lbl_ResR_00)
      Me.GroupBoxReuss.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.GroupBoxReuss.ForeColor = System.Drawing.Color.DodgerBlue
      Me.GroupBoxReuss.Location = New System.Drawing.Point(56, 205)
      Me.GroupBoxReuss.Name = "GroupBoxReuss"
      Me.GroupBoxReuss.Size = New System.Drawing.Size(320, 157)
      Me.GroupBoxReuss.TabIndex = 450
      Me.GroupBoxReuss.TabStop = False
      Me.GroupBoxReuss.Text = " Reuss "
      Me.GroupBoxReuss.Visible = False
      '
      'lbl_ResR_55
      '
      Me.lbl_ResR_55.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResR_55.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResR_55.Location = New System.Drawing.Point(259, 125)
      Me.lbl_ResR_55.Name = "lbl_ResR_55"
      Me.lbl_ResR_55.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResR_55.TabIndex = 409
      Me.lbl_ResR_55.Text = "1"
      Me.lbl_ResR_55.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResR_45
      '
      Me.lbl_ResR_45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResR_45.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResR_45.Location = New System.Drawing.Point(259, 104)
      Me.lbl_ResR_45.Name = "lbl_ResR_45"
      Me.lbl_ResR_45.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResR_45.TabIndex = 406
      Me.lbl_ResR_45.Text = "1"
      Me.lbl_ResR_45.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResR_54
      '
      Me.lbl_ResR_54.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResR_54.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResR_54.Location = New System.Drawing.Point(210, 125)
      Me.lbl_ResR_54.Name = "lbl_ResR_54"
      Me.lbl_ResR_54.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResR_54.TabIndex = 408
      Me.lbl_ResR_54.Text = "1"
      Me.lbl_ResR_54.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResR_35
      '
      Me.lbl_ResR_35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResR_35.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResR_35.Location = New System.Drawing.Point(259, 83)
      Me.lbl_ResR_35.Name = "lbl_ResR_35"
      Me.lbl_ResR_35.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResR_35.TabIndex = 403
      Me.lbl_ResR_35.Text = "1"
      Me.lbl_ResR_35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResR_53
      '
      Me.lbl_ResR_53.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResR_53.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResR_53.Location = New System.Drawing.Point(160, 125)
      Me.lbl_ResR_53.Name = "lbl_ResR_53"
      Me.lbl_ResR_53.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResR_53.TabIndex = 407
      Me.lbl_ResR_53.Text = "1"
      Me.lbl_ResR_53.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResR_25
      '
      Me.lbl_ResR_25.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResR_25.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResR_25.Location = New System.Drawing.Point(259, 62)
      Me.lbl_ResR_25.Name = "lbl_ResR_25"
      Me.lbl_ResR_25.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResR_25.TabIndex = 400
      Me.lbl_ResR_25.Text = "1"
      Me.lbl_ResR_25.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResR_44
      '
      Me.lbl_ResR_44.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResR_44.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResR_44.Location = New System.Drawing.Point(210, 104)
      Me.lbl_ResR_44.Name = "lbl_ResR_44"
      Me.lbl_ResR_44.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResR_44.TabIndex = 405
      Me.lbl_ResR_44.Text = "1"
      Me.lbl_ResR_44.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResR_15
      '
      Me.lbl_ResR_15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResR_15.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResR_15.Location = New System.Drawing.Point(259, 41)
      Me.lbl_ResR_15.Name = "lbl_ResR_15"
      Me.lbl_ResR_15.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResR_15.TabIndex = 397
      Me.lbl_ResR_15.Text = "1"
      Me.lbl_ResR_15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResR_43
      '
      Me.lbl_ResR_43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResR_43.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResR_43.Location = New System.Drawing.Point(160, 104)
      Me.lbl_ResR_43.Name = "lbl_ResR_43"
      Me.lbl_ResR_43.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResR_43.TabIndex = 404
      Me.lbl_ResR_43.Text = "1"
      Me.lbl_ResR_43.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResR_05
      '
      Me.lbl_ResR_05.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResR_05.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResR_05.Location = New System.Drawing.Point(259, 20)
      Me.lbl_ResR_05.Name = "lbl_ResR_05"
      Me.lbl_ResR_05.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResR_05.TabIndex = 394
      Me.lbl_ResR_05.Text = "1"
      Me.lbl_ResR_05.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResR_34
      '
      Me.lbl_ResR_34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResR_34.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResR_34.Location = New System.Drawing.Point(210, 83)
      Me.lbl_ResR_34.Name = "lbl_ResR_34"
      Me.lbl_ResR_34.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResR_34.TabIndex = 402
      Me.lbl_ResR_34.Text = "1"
      Me.lbl_ResR_34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResR_33
      '
      Me.lbl_ResR_33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResR_33.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResR_33.Location = New System.Drawing.Point(160, 83)
      Me.lbl_ResR_33.Name = "lbl_ResR_33"
      Me.lbl_ResR_33.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResR_33.TabIndex = 401
      Me.lbl_ResR_33.Text = "1"
      Me.lbl_ResR_33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResR_24
      '
      Me.lbl_ResR_24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResR_24.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResR_24.Location = New System.Drawing.Point(210, 62)
      Me.lbl_ResR_24.Name = "lbl_ResR_24"
      Me.lbl_ResR_24.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResR_24.TabIndex = 399
      Me.lbl_ResR_24.Text = "1"
      Me.lbl_ResR_24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResR_23
      '
      Me.lbl_ResR_23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResR_23.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResR_23.Location = New System.Drawing.Point(160, 62)
      Me.lbl_ResR_23.Name = "lbl_ResR_23"
      Me.lbl_ResR_23.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResR_23.TabIndex = 398
      Me.lbl_ResR_23.Text = "1"
      Me.lbl_ResR_23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResR_14
      '
      Me.lbl_ResR_14.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResR_14.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResR_14.Location = New System.Drawing.Point(210, 41)
      Me.lbl_ResR_14.Name = "lbl_ResR_14"
      Me.lbl_ResR_14.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResR_14.TabIndex = 396
      Me.lbl_ResR_14.Text = "1"
      Me.lbl_ResR_14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResR_13
      '
      Me.lbl_ResR_13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResR_13.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResR_13.Location = New System.Drawing.Point(160, 41)
      Me.lbl_ResR_13.Name = "lbl_ResR_13"
      Me.lbl_ResR_13.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResR_13.TabIndex = 395
      Me.lbl_ResR_13.Text = "1"
      Me.lbl_ResR_13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResR_04
      '
      Me.lbl_ResR_04.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResR_04.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResR_04.Location = New System.Drawing.Point(210, 20)
      Me.lbl_ResR_04.Name = "lbl_ResR_04"
      Me.lbl_ResR_04.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResR_04.TabIndex = 393
      Me.lbl_ResR_04.Text = "1"
      Me.lbl_ResR_04.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResR_03
      '
      Me.lbl_ResR_03.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResR_03.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResR_03.Location = New System.Drawing.Point(160, 20)
      Me.lbl_ResR_03.Name = "lbl_ResR_03"
      Me.lbl_ResR_03.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResR_03.TabIndex = 392
      Me.lbl_ResR_03.Text = "1"
      Me.lbl_ResR_03.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResR_52
      '
      Me.lbl_ResR_52.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResR_52.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResR_52.Location = New System.Drawing.Point(110, 125)
      Me.lbl_ResR_52.Name = "lbl_ResR_52"
      Me.lbl_ResR_52.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResR_52.TabIndex = 391
      Me.lbl_ResR_52.Text = "1"
      Me.lbl_ResR_52.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResR_51
      '
      Me.lbl_ResR_51.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResR_51.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResR_51.Location = New System.Drawing.Point(60, 125)
      Me.lbl_ResR_51.Name = "lbl_ResR_51"
      Me.lbl_ResR_51.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResR_51.TabIndex = 390
      Me.lbl_ResR_51.Text = "1"
      Me.lbl_ResR_51.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResR_50
      '
      Me.lbl_ResR_50.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResR_50.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResR_50.Location = New System.Drawing.Point(10, 125)
      Me.lbl_ResR_50.Name = "lbl_ResR_50"
      Me.lbl_ResR_50.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResR_50.TabIndex = 389
      Me.lbl_ResR_50.Text = "1"
      Me.lbl_ResR_50.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResR_42
      '
      Me.lbl_ResR_42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResR_42.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResR_42.Location = New System.Drawing.Point(110, 104)
      Me.lbl_ResR_42.Name = "lbl_ResR_42"
      Me.lbl_ResR_42.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResR_42.TabIndex = 388
      Me.lbl_ResR_42.Text = "1"
      Me.lbl_ResR_42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResR_41
      '
      Me.lbl_ResR_41.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResR_41.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResR_41.Location = New System.Drawing.Point(60, 104)
      Me.lbl_ResR_41.Name = "lbl_ResR_41"
      Me.lbl_ResR_41.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResR_41.TabIndex = 387
      Me.lbl_ResR_41.Text = "1"
      Me.lbl_ResR_41.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResR_40
      '
      Me.lbl_ResR_40.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResR_40.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResR_40.Location = New System.Drawing.Point(10, 104)
      Me.lbl_ResR_40.Name = "lbl_ResR_40"
      Me.lbl_ResR_40.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResR_40.TabIndex = 386
      Me.lbl_ResR_40.Text = "1"
      Me.lbl_ResR_40.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResR_32
      '
      Me.lbl_ResR_32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResR_32.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResR_32.Location = New System.Drawing.Point(110, 83)
      Me.lbl_ResR_32.Name = "lbl_ResR_32"
      Me.lbl_ResR_32.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResR_32.TabIndex = 385
      Me.lbl_ResR_32.Text = "1"
      Me.lbl_ResR_32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResR_31
      '
      Me.lbl_ResR_31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResR_31.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResR_31.Location = New System.Drawing.Point(60, 83)
      Me.lbl_ResR_31.Name = "lbl_ResR_31"
      Me.lbl_ResR_31.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResR_31.TabIndex = 384
      Me.lbl_ResR_31.Text = "1"
      Me.lbl_ResR_31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResR_30
      '
      Me.lbl_ResR_30.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResR_30.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResR_30.Location = New System.Drawing.Point(10, 83)
      Me.lbl_ResR_30.Name = "lbl_ResR_30"
      Me.lbl_ResR_30.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResR_30.TabIndex = 383
      Me.lbl_ResR_30.Text = "1"
      Me.lbl_ResR_30.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResR_22
      '
      Me.lbl_ResR_22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResR_22.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResR_22.Location = New System.Drawing.Point(110, 62)
      Me.lbl_ResR_22.Name = "lbl_ResR_22"
      Me.lbl_ResR_22.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResR_22.TabIndex = 341
      Me.lbl_ResR_22.Text = "1"
      Me.lbl_ResR_22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResR_21
      '
      Me.lbl_ResR_21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResR_21.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResR_21.Location = New System.Drawing.Point(60, 62)
      Me.lbl_ResR_21.Name = "lbl_ResR_21"
      Me.lbl_ResR_21.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResR_21.TabIndex = 340
      Me.lbl_ResR_21.Text = "1"
      Me.lbl_ResR_21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResR_20
      '
      Me.lbl_ResR_20.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResR_20.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResR_20.Location = New System.Drawing.Point(10, 62)
      Me.lbl_ResR_20.Name = "lbl_ResR_20"
      Me.lbl_ResR_20.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResR_20.TabIndex = 339
      Me.lbl_ResR_20.Text = "1"
      Me.lbl_ResR_20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResR_12
      '
      Me.lbl_ResR_12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResR_12.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResR_12.Location = New System.Drawing.Point(110, 41)
      Me.lbl_ResR_12.Name = "lbl_ResR_12"
      Me.lbl_ResR_12.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResR_12.TabIndex = 338
      Me.lbl_ResR_12.Text = "1"
      Me.lbl_ResR_12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResR_11
      '
      Me.lbl_ResR_11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResR_11.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResR_11.Location = New System.Drawing.Point(60, 41)
      Me.lbl_ResR_11.Name = "lbl_ResR_11"
      Me.lbl_ResR_11.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResR_11.TabIndex = 337
      Me.lbl_ResR_11.Text = "1"
      Me.lbl_ResR_11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResR_10
      '
      Me.lbl_ResR_10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResR_10.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResR_10.Location = New System.Drawing.Point(10, 41)
      Me.lbl_ResR_10.Name = "lbl_ResR_10"
      Me.lbl_ResR_10.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResR_10.TabIndex = 336
      Me.lbl_ResR_10.Text = "1"
      Me.lbl_ResR_10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResR_02
      '
      Me.lbl_ResR_02.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResR_02.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResR_02.Location = New System.Drawing.Point(110, 20)
      Me.lbl_ResR_02.Name = "lbl_ResR_02"
      Me.lbl_ResR_02.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResR_02.TabIndex = 335
      Me.lbl_ResR_02.Text = "1"
      Me.lbl_ResR_02.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResR_01
      '
      Me.lbl_ResR_01.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResR_01.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResR_01.Location = New System.Drawing.Point(60, 20)
      Me.lbl_ResR_01.Name = "lbl_ResR_01"
      Me.lbl_ResR_01.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResR_01.TabIndex = 334
      Me.lbl_ResR_01.Text = "1"
      Me.lbl_ResR_01.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'lbl_ResR_00
      '
      Me.lbl_ResR_00.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.lbl_ResR_00.ForeColor = System.Drawing.Color.DodgerBlue
      Me.lbl_ResR_00.Location = New System.Drawing.Point(10, 20)
      Me.lbl_ResR_00.Name = "lbl_ResR_00"
      Me.lbl_ResR_00.Size = New System.Drawing.Size(50, 15)
      Me.lbl_ResR_00.TabIndex = 333
      Me.lbl_ResR_00.Text = "1"
      Me.lbl_ResR_00.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'Label7
      '
      Me.Label7.AutoSize = True
      Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
      Me.Label7.Location = New System.Drawing.Point(340, 183)
      Me.Label7.Name = "Label7"
      Me.Label7.Size = New System.Drawing.Size(19, 13)
      Me.Label7.TabIndex = 449
      Me.Label7.Text = "12"
      Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'Label8
      '
      Me.Label8.AutoSize = True
      Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
      Me.Label8.Location = New System.Drawing.Point(287, 183)
      Me.Label8.Name = "Label8"
      Me.Label8.Size = New System.Drawing.Size(19, 13)
      Me.Label8.TabIndex = 448
      Me.Label8.Text = "31"
      Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'Label9
      '
      Me.Label9.AutoSize = True
      Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label9.ForeColor = System.Drawing.Color.DodgerBlue
      Me.Label9.Location = New System.Drawing.Point(234, 183)
      Me.Label9.Name = "Label9"
      Me.Label9.Size = New System.Drawing.Size(19, 13)
      Me.Label9.TabIndex = 447
      Me.Label9.Text = "23"
      Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'NUD_prop_2
      '
      Me.NUD_prop_2.BackColor = System.Drawing.Color.DodgerBlue
      Me.NUD_prop_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
      Me.NUD_prop_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
      Me.NUD_prop_2.Location = New System.Drawing.Point(510, 55)
      Me.NUD_prop_2.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
      Me.NUD_prop_2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
      Me.NUD_prop_2.Name = "NUD_prop_2"
      Me.NUD_prop_2.Size = New System.Drawing.Size(47, 20)
      Me.NUD_prop_2.TabIndex = 418
      Me.NUD_prop_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
      Me.NUD_prop_2.Value = New Decimal(New Integer() {1, 0, 0, 0})
      '
      'Label10
      '
      Me.Label10.AutoSize = True
      Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
      Me.Label10.Location = New System.Drawing.Point(181, 183)
      Me.Label10.Name = "Label10"
      Me.Label10.Size = New System.Drawing.Size(19, 13)
      Me.Label10.TabIndex = 446
      Me.Label10.Text = "33"
      Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'Label11
      '
      Me.Label11.AutoSize = True
      Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
      Me.Label11.Location = New System.Drawing.Point(128, 183)
      Me.Label11.Name = "Label11"
      Me.Label11.Size = New System.Drawing.Size(19, 13)
      Me.Label11.TabIndex = 445
      Me.Label11.Text = "22"
      Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'NUD_prop_1
      '
      Me.NUD_prop_1.BackColor = System.Drawing.Color.DodgerBlue
      Me.NUD_prop_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
      Me.NUD_prop_1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
      Me.NUD_prop_1.Location = New System.Drawing.Point(457, 55)
      Me.NUD_prop_1.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
      Me.NUD_prop_1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
      Me.NUD_prop_1.Name = "NUD_prop_1"
      Me.NUD_prop_1.Size = New System.Drawing.Size(47, 20)
      Me.NUD_prop_1.TabIndex = 417
      Me.NUD_prop_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
      Me.NUD_prop_1.Value = New Decimal(New Integer() {1, 0, 0, 0})
      '
      'Label12
      '
      Me.Label12.AutoSize = True
      Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
      Me.Label12.Location = New System.Drawing.Point(74, 183)
      Me.Label12.Name = "Label12"
      Me.Label12.Size = New System.Drawing.Size(19, 13)
      Me.Label12.TabIndex = 444
      Me.Label12.Text = "11"
      Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'Label6
      '
      Me.Label6.AutoSize = True
      Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
      Me.Label6.Location = New System.Drawing.Point(35, 163)
      Me.Label6.Name = "Label6"
      Me.Label6.Size = New System.Drawing.Size(19, 13)
      Me.Label6.TabIndex = 443
      Me.Label6.Text = "12"
      Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'Label5
      '
      Me.Label5.AutoSize = True
      Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
      Me.Label5.Location = New System.Drawing.Point(35, 142)
      Me.Label5.Name = "Label5"
      Me.Label5.Size = New System.Drawing.Size(19, 13)
      Me.Label5.TabIndex = 442
      Me.Label5.Text = "31"
      Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'Label4
      '
      Me.Label4.AutoSize = True
      Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
      Me.Label4.Location = New System.Drawing.Point(35, 121)
      Me.Label4.Name = "Label4"
      Me.Label4.Size = New System.Drawing.Size(19, 13)
      Me.Label4.TabIndex = 441
      Me.Label4.Text = "23"
      Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'Label1
      '
      Me.Label1.AutoSize = True
      Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
      Me.Label1.Location = New System.Drawing.Point(35, 100)
      Me.Label1.Name = "Label1"
      Me.Label1.Size = New System.Drawing.Size(19, 13)
      Me.Label1.TabIndex = 440
      Me.Label1.Text = "33"
      Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'Label2
      '
      Me.Label2.AutoSize = True
      Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
      Me.Label2.Location = New System.Drawing.Point(35, 79)
      Me.Label2.Name = "Label2"
      Me.Label2.Size = New System.Drawing.Size(19, 13)
      Me.Label2.TabIndex = 439
      Me.Label2.Text = "22"
      Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'Label13
      '
      Me.Label13.AutoSize = True
      Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
      Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
      Me.Label13.Location = New System.Drawing.Point(35, 58)
      Me.Label13.Name = "Label13"
      Me.Label13.Size = New System.Drawing.Size(19, 13)
      Me.Label13.TabIndex = 438
      Me.Label13.Text = "11"
      Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
      '
      'Label14
      '
      Me.Label14.AutoSize = True
   End Sub
End Class
