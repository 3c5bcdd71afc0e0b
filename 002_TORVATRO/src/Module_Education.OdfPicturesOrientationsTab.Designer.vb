Partial Class Module_Education
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Forms
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThroughAttribute()> _
    Private Sub InitializeComponentPart3()
        Me.Pict_ODF_41.Location = New System.Drawing.Point(3, 451)
        Me.Pict_ODF_41.Name = "Pict_ODF_41"
        Me.Pict_ODF_41.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_41.TabIndex = 387
        Me.Pict_ODF_41.TabStop = False
        '
        'Pict_ODF_42
        '
        Me.Pict_ODF_42.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_42.Location = New System.Drawing.Point(109, 451)
        Me.Pict_ODF_42.Name = "Pict_ODF_42"
        Me.Pict_ODF_42.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_42.TabIndex = 388
        Me.Pict_ODF_42.TabStop = False
        '
        'Pict_ODF_43
        '
        Me.Pict_ODF_43.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_43.Location = New System.Drawing.Point(215, 451)
        Me.Pict_ODF_43.Name = "Pict_ODF_43"
        Me.Pict_ODF_43.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_43.TabIndex = 389
        Me.Pict_ODF_43.TabStop = False
        '
        'Pict_ODF_44
        '
        Me.Pict_ODF_44.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_44.Location = New System.Drawing.Point(321, 451)
        Me.Pict_ODF_44.Name = "Pict_ODF_44"
        Me.Pict_ODF_44.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_44.TabIndex = 390
        Me.Pict_ODF_44.TabStop = False
        '
        'Pict_ODF_45
        '
        Me.Pict_ODF_45.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_45.Location = New System.Drawing.Point(427, 451)
        Me.Pict_ODF_45.Name = "Pict_ODF_45"
        Me.Pict_ODF_45.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_45.TabIndex = 391
        Me.Pict_ODF_45.TabStop = False
        '
        'Pict_ODF_46
        '
        Me.Pict_ODF_46.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_46.Location = New System.Drawing.Point(3, 507)
        Me.Pict_ODF_46.Name = "Pict_ODF_46"
        Me.Pict_ODF_46.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_46.TabIndex = 392
        Me.Pict_ODF_46.TabStop = False
        '
        'Pict_ODF_47
        '
        Me.Pict_ODF_47.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_47.Location = New System.Drawing.Point(109, 507)
        Me.Pict_ODF_47.Name = "Pict_ODF_47"
        Me.Pict_ODF_47.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_47.TabIndex = 393
        Me.Pict_ODF_47.TabStop = False
        '
        'Pict_ODF_48
        '
        Me.Pict_ODF_48.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_48.Location = New System.Drawing.Point(215, 507)
        Me.Pict_ODF_48.Name = "Pict_ODF_48"
        Me.Pict_ODF_48.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_48.TabIndex = 394
        Me.Pict_ODF_48.TabStop = False
        '
        'Pict_ODF_49
        '
        Me.Pict_ODF_49.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_49.Location = New System.Drawing.Point(321, 507)
        Me.Pict_ODF_49.Name = "Pict_ODF_49"
        Me.Pict_ODF_49.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_49.TabIndex = 395
        Me.Pict_ODF_49.TabStop = False
        '
        'Pict_ODF_50
        '
        Me.Pict_ODF_50.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_50.Location = New System.Drawing.Point(427, 507)
        Me.Pict_ODF_50.Name = "Pict_ODF_50"
        Me.Pict_ODF_50.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_50.TabIndex = 396
        Me.Pict_ODF_50.TabStop = False
        '
        'Pict_ODF_51
        '
        Me.Pict_ODF_51.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_51.Location = New System.Drawing.Point(3, 563)
        Me.Pict_ODF_51.Name = "Pict_ODF_51"
        Me.Pict_ODF_51.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_51.TabIndex = 397
        Me.Pict_ODF_51.TabStop = False
        '
        'Pict_ODF_52
        '
        Me.Pict_ODF_52.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_52.Location = New System.Drawing.Point(109, 563)
        Me.Pict_ODF_52.Name = "Pict_ODF_52"
        Me.Pict_ODF_52.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_52.TabIndex = 398
        Me.Pict_ODF_52.TabStop = False
        '
        'Pict_ODF_53
        '
        Me.Pict_ODF_53.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_53.Location = New System.Drawing.Point(215, 563)
        Me.Pict_ODF_53.Name = "Pict_ODF_53"
        Me.Pict_ODF_53.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_53.TabIndex = 399
        Me.Pict_ODF_53.TabStop = False
        '
        'Pict_ODF_54
        '
        Me.Pict_ODF_54.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_54.Location = New System.Drawing.Point(321, 563)
        Me.Pict_ODF_54.Name = "Pict_ODF_54"
        Me.Pict_ODF_54.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_54.TabIndex = 400
        Me.Pict_ODF_54.TabStop = False
        '
        'Pict_ODF_55
        '
        Me.Pict_ODF_55.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_55.Location = New System.Drawing.Point(427, 563)
        Me.Pict_ODF_55.Name = "Pict_ODF_55"
        Me.Pict_ODF_55.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_55.TabIndex = 401
        Me.Pict_ODF_55.TabStop = False
        '
        'Pict_ODF_56
        '
        Me.Pict_ODF_56.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_56.Location = New System.Drawing.Point(3, 619)
        Me.Pict_ODF_56.Name = "Pict_ODF_56"
        Me.Pict_ODF_56.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_56.TabIndex = 402
        Me.Pict_ODF_56.TabStop = False
        '
        'Pict_ODF_57
        '
        Me.Pict_ODF_57.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_57.Location = New System.Drawing.Point(109, 619)
        Me.Pict_ODF_57.Name = "Pict_ODF_57"
        Me.Pict_ODF_57.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_57.TabIndex = 403
        Me.Pict_ODF_57.TabStop = False
        '
        'Pict_ODF_58
        '
        Me.Pict_ODF_58.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_58.Location = New System.Drawing.Point(215, 619)
        Me.Pict_ODF_58.Name = "Pict_ODF_58"
        Me.Pict_ODF_58.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_58.TabIndex = 404
        Me.Pict_ODF_58.TabStop = False
        '
        'Pict_ODF_59
        '
        Me.Pict_ODF_59.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_59.Location = New System.Drawing.Point(321, 619)
        Me.Pict_ODF_59.Name = "Pict_ODF_59"
        Me.Pict_ODF_59.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_59.TabIndex = 405
        Me.Pict_ODF_59.TabStop = False
        '
        'Pict_ODF_60
        '
        Me.Pict_ODF_60.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_60.Location = New System.Drawing.Point(427, 619)
        Me.Pict_ODF_60.Name = "Pict_ODF_60"
        Me.Pict_ODF_60.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_60.TabIndex = 406
        Me.Pict_ODF_60.TabStop = False
        '
        'Pict_ODF_61
        '
        Me.Pict_ODF_61.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_61.Location = New System.Drawing.Point(3, 675)
        Me.Pict_ODF_61.Name = "Pict_ODF_61"
        Me.Pict_ODF_61.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_61.TabIndex = 407
        Me.Pict_ODF_61.TabStop = False
        '
        'Pict_ODF_62
        '
        Me.Pict_ODF_62.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_62.Location = New System.Drawing.Point(109, 675)
        Me.Pict_ODF_62.Name = "Pict_ODF_62"
        Me.Pict_ODF_62.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_62.TabIndex = 408
        Me.Pict_ODF_62.TabStop = False
        '
        'Pict_ODF_63
        '
        Me.Pict_ODF_63.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_63.Location = New System.Drawing.Point(215, 675)
        Me.Pict_ODF_63.Name = "Pict_ODF_63"
        Me.Pict_ODF_63.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_63.TabIndex = 409
        Me.Pict_ODF_63.TabStop = False
        '
        'Pict_ODF_64
        '
        Me.Pict_ODF_64.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_64.Location = New System.Drawing.Point(321, 675)
        Me.Pict_ODF_64.Name = "Pict_ODF_64"
        Me.Pict_ODF_64.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_64.TabIndex = 410
        Me.Pict_ODF_64.TabStop = False
        '
        'Pict_ODF_65
        '
        Me.Pict_ODF_65.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_65.Location = New System.Drawing.Point(427, 675)
        Me.Pict_ODF_65.Name = "Pict_ODF_65"
        Me.Pict_ODF_65.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_65.TabIndex = 411
        Me.Pict_ODF_65.TabStop = False
        '
        'Pict_ODF_66
        '
        Me.Pict_ODF_66.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_66.Location = New System.Drawing.Point(3, 731)
        Me.Pict_ODF_66.Name = "Pict_ODF_66"
        Me.Pict_ODF_66.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_66.TabIndex = 412
        Me.Pict_ODF_66.TabStop = False
        '
        'Pict_ODF_67
        '
        Me.Pict_ODF_67.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_67.Location = New System.Drawing.Point(109, 731)
        Me.Pict_ODF_67.Name = "Pict_ODF_67"
        Me.Pict_ODF_67.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_67.TabIndex = 413
        Me.Pict_ODF_67.TabStop = False
        '
        'Pict_ODF_68
        '
        Me.Pict_ODF_68.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_68.Location = New System.Drawing.Point(215, 731)
        Me.Pict_ODF_68.Name = "Pict_ODF_68"
        Me.Pict_ODF_68.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_68.TabIndex = 414
        Me.Pict_ODF_68.TabStop = False
        '
        'Pict_ODF_69
        '
        Me.Pict_ODF_69.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_69.Location = New System.Drawing.Point(321, 731)
        Me.Pict_ODF_69.Name = "Pict_ODF_69"
        Me.Pict_ODF_69.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_69.TabIndex = 415
        Me.Pict_ODF_69.TabStop = False
        '
        'Pict_ODF_70
        '
        Me.Pict_ODF_70.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_70.Location = New System.Drawing.Point(427, 731)
        Me.Pict_ODF_70.Name = "Pict_ODF_70"
        Me.Pict_ODF_70.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_70.TabIndex = 416
        Me.Pict_ODF_70.TabStop = False
        '
        'Pict_ODF_71
        '
        Me.Pict_ODF_71.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_71.Location = New System.Drawing.Point(3, 787)
        Me.Pict_ODF_71.Name = "Pict_ODF_71"
        Me.Pict_ODF_71.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_71.TabIndex = 417
        Me.Pict_ODF_71.TabStop = False
        '
        'Pict_ODF_72
        '
        Me.Pict_ODF_72.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_72.Location = New System.Drawing.Point(109, 787)
        Me.Pict_ODF_72.Name = "Pict_ODF_72"
        Me.Pict_ODF_72.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_72.TabIndex = 418
        Me.Pict_ODF_72.TabStop = False
        '
        'Pict_ODF_73
        '
        Me.Pict_ODF_73.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_73.Location = New System.Drawing.Point(215, 787)
        Me.Pict_ODF_73.Name = "Pict_ODF_73"
        Me.Pict_ODF_73.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_73.TabIndex = 419
        Me.Pict_ODF_73.TabStop = False
        '
        'Pict_ODF_74
        '
        Me.Pict_ODF_74.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_74.Location = New System.Drawing.Point(321, 787)
        Me.Pict_ODF_74.Name = "Pict_ODF_74"
        Me.Pict_ODF_74.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_74.TabIndex = 420
        Me.Pict_ODF_74.TabStop = False
        '
        'Pict_ODF_75
        '
        Me.Pict_ODF_75.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_75.Location = New System.Drawing.Point(427, 787)
        Me.Pict_ODF_75.Name = "Pict_ODF_75"
        Me.Pict_ODF_75.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_75.TabIndex = 421
        Me.Pict_ODF_75.TabStop = False
        '
        'Pict_ODF_76
        '
        Me.Pict_ODF_76.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_76.Location = New System.Drawing.Point(3, 843)
        Me.Pict_ODF_76.Name = "Pict_ODF_76"
        Me.Pict_ODF_76.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_76.TabIndex = 422
        Me.Pict_ODF_76.TabStop = False
        '
        'Pict_ODF_77
        '
        Me.Pict_ODF_77.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_77.Location = New System.Drawing.Point(109, 843)
        Me.Pict_ODF_77.Name = "Pict_ODF_77"
        Me.Pict_ODF_77.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_77.TabIndex = 423
        Me.Pict_ODF_77.TabStop = False
        '
        'Pict_ODF_78
        '
        Me.Pict_ODF_78.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_78.Location = New System.Drawing.Point(215, 843)
        Me.Pict_ODF_78.Name = "Pict_ODF_78"
        Me.Pict_ODF_78.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_78.TabIndex = 424
        Me.Pict_ODF_78.TabStop = False
        '
        'Pict_ODF_79
        '
        Me.Pict_ODF_79.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_79.Location = New System.Drawing.Point(321, 843)
        Me.Pict_ODF_79.Name = "Pict_ODF_79"
        Me.Pict_ODF_79.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_79.TabIndex = 425
        Me.Pict_ODF_79.TabStop = False
        '
        'Pict_ODF_80
        '
        Me.Pict_ODF_80.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_80.Location = New System.Drawing.Point(427, 843)
        Me.Pict_ODF_80.Name = "Pict_ODF_80"
        Me.Pict_ODF_80.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_80.TabIndex = 426
        Me.Pict_ODF_80.TabStop = False
        '
        'Pict_ODF_81
        '
        Me.Pict_ODF_81.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_81.Location = New System.Drawing.Point(3, 899)
        Me.Pict_ODF_81.Name = "Pict_ODF_81"
        Me.Pict_ODF_81.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_81.TabIndex = 427
        Me.Pict_ODF_81.TabStop = False
        '
        'Pict_ODF_82
        '
        Me.Pict_ODF_82.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_82.Location = New System.Drawing.Point(109, 899)
        Me.Pict_ODF_82.Name = "Pict_ODF_82"
        Me.Pict_ODF_82.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_82.TabIndex = 428
        Me.Pict_ODF_82.TabStop = False
        '
        'Pict_ODF_83
        '
        Me.Pict_ODF_83.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_83.Location = New System.Drawing.Point(215, 899)
        Me.Pict_ODF_83.Name = "Pict_ODF_83"
        Me.Pict_ODF_83.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_83.TabIndex = 429
        Me.Pict_ODF_83.TabStop = False
        '
        'Pict_ODF_84
        '
        Me.Pict_ODF_84.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_84.Location = New System.Drawing.Point(321, 899)
        Me.Pict_ODF_84.Name = "Pict_ODF_84"
        Me.Pict_ODF_84.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_84.TabIndex = 430
        Me.Pict_ODF_84.TabStop = False
        '
        'Pict_ODF_85
        '
        Me.Pict_ODF_85.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_85.Location = New System.Drawing.Point(427, 899)
        Me.Pict_ODF_85.Name = "Pict_ODF_85"
        Me.Pict_ODF_85.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_85.TabIndex = 431
        Me.Pict_ODF_85.TabStop = False
        '
        'Pict_ODF_86
        '
        Me.Pict_ODF_86.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_86.Location = New System.Drawing.Point(3, 955)
        Me.Pict_ODF_86.Name = "Pict_ODF_86"
        Me.Pict_ODF_86.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_86.TabIndex = 432
        Me.Pict_ODF_86.TabStop = False
        '
        'Pict_ODF_87
        '
        Me.Pict_ODF_87.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_87.Location = New System.Drawing.Point(109, 955)
        Me.Pict_ODF_87.Name = "Pict_ODF_87"
        Me.Pict_ODF_87.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_87.TabIndex = 433
        Me.Pict_ODF_87.TabStop = False
        '
        'Pict_ODF_88
        '
        Me.Pict_ODF_88.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_88.Location = New System.Drawing.Point(215, 955)
        Me.Pict_ODF_88.Name = "Pict_ODF_88"
        Me.Pict_ODF_88.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_88.TabIndex = 434
        Me.Pict_ODF_88.TabStop = False
        '
        'Pict_ODF_89
        '
        Me.Pict_ODF_89.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_89.Location = New System.Drawing.Point(321, 955)
        Me.Pict_ODF_89.Name = "Pict_ODF_89"
        Me.Pict_ODF_89.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_89.TabIndex = 435
        Me.Pict_ODF_89.TabStop = False
        '
        'Pict_ODF_90
        '
        Me.Pict_ODF_90.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_90.Location = New System.Drawing.Point(427, 955)
        Me.Pict_ODF_90.Name = "Pict_ODF_90"
        Me.Pict_ODF_90.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_90.TabIndex = 436
        Me.Pict_ODF_90.TabStop = False
        '
        'Pict_ODF_91
        '
        Me.Pict_ODF_91.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_91.Location = New System.Drawing.Point(3, 1011)
        Me.Pict_ODF_91.Name = "Pict_ODF_91"
        Me.Pict_ODF_91.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_91.TabIndex = 437
        Me.Pict_ODF_91.TabStop = False
        '
        'Pict_ODF_92
        '
        Me.Pict_ODF_92.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_92.Location = New System.Drawing.Point(109, 1011)
        Me.Pict_ODF_92.Name = "Pict_ODF_92"
        Me.Pict_ODF_92.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_92.TabIndex = 438
        Me.Pict_ODF_92.TabStop = False
        '
        'Pict_ODF_93
        '
        Me.Pict_ODF_93.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_93.Location = New System.Drawing.Point(215, 1011)
        Me.Pict_ODF_93.Name = "Pict_ODF_93"
        Me.Pict_ODF_93.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_93.TabIndex = 439
        Me.Pict_ODF_93.TabStop = False
        '
        'Pict_ODF_94
        '
        Me.Pict_ODF_94.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_94.Location = New System.Drawing.Point(321, 1011)
        Me.Pict_ODF_94.Name = "Pict_ODF_94"
        Me.Pict_ODF_94.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_94.TabIndex = 440
        Me.Pict_ODF_94.TabStop = False
        '
        'Pict_ODF_95
        '
        Me.Pict_ODF_95.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_95.Location = New System.Drawing.Point(427, 1011)
        Me.Pict_ODF_95.Name = "Pict_ODF_95"
        Me.Pict_ODF_95.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_95.TabIndex = 441
        Me.Pict_ODF_95.TabStop = False
        '
        'Pict_ODF_96
        '
        Me.Pict_ODF_96.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_96.Location = New System.Drawing.Point(3, 1067)
        Me.Pict_ODF_96.Name = "Pict_ODF_96"
        Me.Pict_ODF_96.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_96.TabIndex = 442
        Me.Pict_ODF_96.TabStop = False
        '
        'Pict_ODF_97
        '
        Me.Pict_ODF_97.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_97.Location = New System.Drawing.Point(109, 1067)
        Me.Pict_ODF_97.Name = "Pict_ODF_97"
        Me.Pict_ODF_97.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_97.TabIndex = 443
        Me.Pict_ODF_97.TabStop = False
        '
        'Pict_ODF_98
        '
        Me.Pict_ODF_98.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_98.Location = New System.Drawing.Point(215, 1067)
        Me.Pict_ODF_98.Name = "Pict_ODF_98"
        Me.Pict_ODF_98.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_98.TabIndex = 444
        Me.Pict_ODF_98.TabStop = False
        '
        'Pict_ODF_99
        '
        Me.Pict_ODF_99.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_99.Location = New System.Drawing.Point(321, 1067)
        Me.Pict_ODF_99.Name = "Pict_ODF_99"
        Me.Pict_ODF_99.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_99.TabIndex = 445
        Me.Pict_ODF_99.TabStop = False
        '
        'Pict_ODF_100
        '
        Me.Pict_ODF_100.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_100.Location = New System.Drawing.Point(427, 1067)
        Me.Pict_ODF_100.Name = "Pict_ODF_100"
        Me.Pict_ODF_100.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_100.TabIndex = 446
        Me.Pict_ODF_100.TabStop = False
        '
        'Pict_ODF_101
        '
        Me.Pict_ODF_101.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_101.Location = New System.Drawing.Point(3, 1123)
        Me.Pict_ODF_101.Name = "Pict_ODF_101"
        Me.Pict_ODF_101.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_101.TabIndex = 447
        Me.Pict_ODF_101.TabStop = False
        '
        'Pict_ODF_102
        '
        Me.Pict_ODF_102.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_102.Location = New System.Drawing.Point(109, 1123)
        Me.Pict_ODF_102.Name = "Pict_ODF_102"
        Me.Pict_ODF_102.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_102.TabIndex = 448
        Me.Pict_ODF_102.TabStop = False
        '
        'Pict_ODF_103
        '
        Me.Pict_ODF_103.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_103.Location = New System.Drawing.Point(215, 1123)
        Me.Pict_ODF_103.Name = "Pict_ODF_103"
        Me.Pict_ODF_103.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_103.TabIndex = 449
        Me.Pict_ODF_103.TabStop = False
        '
        'Pict_ODF_104
        '
        Me.Pict_ODF_104.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_104.Location = New System.Drawing.Point(321, 1123)
        Me.Pict_ODF_104.Name = "Pict_ODF_104"
        Me.Pict_ODF_104.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_104.TabIndex = 450
        Me.Pict_ODF_104.TabStop = False
        '
        'Pict_ODF_105
        '
        Me.Pict_ODF_105.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_105.Location = New System.Drawing.Point(427, 1123)
        Me.Pict_ODF_105.Name = "Pict_ODF_105"
        Me.Pict_ODF_105.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_105.TabIndex = 451
        Me.Pict_ODF_105.TabStop = False
        '
        'Pict_ODF_106
        '
        Me.Pict_ODF_106.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_106.Location = New System.Drawing.Point(3, 1179)
        Me.Pict_ODF_106.Name = "Pict_ODF_106"
        Me.Pict_ODF_106.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_106.TabIndex = 452
        Me.Pict_ODF_106.TabStop = False
        '
        'Pict_ODF_107
        '
        Me.Pict_ODF_107.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_107.Location = New System.Drawing.Point(109, 1179)
        Me.Pict_ODF_107.Name = "Pict_ODF_107"
        Me.Pict_ODF_107.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_107.TabIndex = 453
        Me.Pict_ODF_107.TabStop = False
        '
        'Pict_ODF_108
        '
        Me.Pict_ODF_108.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_108.Location = New System.Drawing.Point(215, 1179)
        Me.Pict_ODF_108.Name = "Pict_ODF_108"
        Me.Pict_ODF_108.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_108.TabIndex = 454
        Me.Pict_ODF_108.TabStop = False
        '
        'Pict_ODF_109
        '
        Me.Pict_ODF_109.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_109.Location = New System.Drawing.Point(321, 1179)
        Me.Pict_ODF_109.Name = "Pict_ODF_109"
        Me.Pict_ODF_109.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_109.TabIndex = 455
        Me.Pict_ODF_109.TabStop = False
        '
        'Pict_ODF_110
        '
        Me.Pict_ODF_110.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_110.Location = New System.Drawing.Point(427, 1179)
        Me.Pict_ODF_110.Name = "Pict_ODF_110"
        Me.Pict_ODF_110.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_110.TabIndex = 456
        Me.Pict_ODF_110.TabStop = False
        '
        'Pict_ODF_111
        '
        Me.Pict_ODF_111.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_111.Location = New System.Drawing.Point(3, 1235)
        Me.Pict_ODF_111.Name = "Pict_ODF_111"
        Me.Pict_ODF_111.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_111.TabIndex = 457
        Me.Pict_ODF_111.TabStop = False
        '
        'Pict_ODF_112
        '
        Me.Pict_ODF_112.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_112.Location = New System.Drawing.Point(109, 1235)
        Me.Pict_ODF_112.Name = "Pict_ODF_112"
        Me.Pict_ODF_112.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_112.TabIndex = 458
        Me.Pict_ODF_112.TabStop = False
        '
        'Pict_ODF_113
        '
        Me.Pict_ODF_113.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_113.Location = New System.Drawing.Point(215, 1235)
        Me.Pict_ODF_113.Name = "Pict_ODF_113"
        Me.Pict_ODF_113.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_113.TabIndex = 459
        Me.Pict_ODF_113.TabStop = False
        '
        'Pict_ODF_114
        '
        Me.Pict_ODF_114.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_114.Location = New System.Drawing.Point(321, 1235)
        Me.Pict_ODF_114.Name = "Pict_ODF_114"
        Me.Pict_ODF_114.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_114.TabIndex = 460
        Me.Pict_ODF_114.TabStop = False
        '
        'Pict_ODF_115
        '
        Me.Pict_ODF_115.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_115.Location = New System.Drawing.Point(427, 1235)
        Me.Pict_ODF_115.Name = "Pict_ODF_115"
        Me.Pict_ODF_115.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_115.TabIndex = 461
        Me.Pict_ODF_115.TabStop = False
        '
        'Pict_ODF_116
        '
        Me.Pict_ODF_116.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_116.Location = New System.Drawing.Point(3, 1291)
        Me.Pict_ODF_116.Name = "Pict_ODF_116"
        Me.Pict_ODF_116.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_116.TabIndex = 462
        Me.Pict_ODF_116.TabStop = False
        '
        'Pict_ODF_117
        '
        Me.Pict_ODF_117.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_117.Location = New System.Drawing.Point(109, 1291)
        Me.Pict_ODF_117.Name = "Pict_ODF_117"
        Me.Pict_ODF_117.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_117.TabIndex = 463
        Me.Pict_ODF_117.TabStop = False
        '
        'Pict_ODF_118
        '
        Me.Pict_ODF_118.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_118.Location = New System.Drawing.Point(215, 1291)
        Me.Pict_ODF_118.Name = "Pict_ODF_118"
        Me.Pict_ODF_118.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_118.TabIndex = 464
        Me.Pict_ODF_118.TabStop = False
        '
        'Pict_ODF_119
        '
        Me.Pict_ODF_119.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_119.Location = New System.Drawing.Point(321, 1291)
        Me.Pict_ODF_119.Name = "Pict_ODF_119"
        Me.Pict_ODF_119.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_119.TabIndex = 465
        Me.Pict_ODF_119.TabStop = False
        '
        'Pict_ODF_120
        '
        Me.Pict_ODF_120.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_120.Location = New System.Drawing.Point(427, 1291)
        Me.Pict_ODF_120.Name = "Pict_ODF_120"
        Me.Pict_ODF_120.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_120.TabIndex = 466
        Me.Pict_ODF_120.TabStop = False
        '
        'Pict_ODF_121
        '
        Me.Pict_ODF_121.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_121.Location = New System.Drawing.Point(3, 1347)
        Me.Pict_ODF_121.Name = "Pict_ODF_121"
        Me.Pict_ODF_121.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_121.TabIndex = 467
        Me.Pict_ODF_121.TabStop = False
        '
        'Pict_ODF_122
        '
        Me.Pict_ODF_122.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_122.Location = New System.Drawing.Point(109, 1347)
        Me.Pict_ODF_122.Name = "Pict_ODF_122"
        Me.Pict_ODF_122.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_122.TabIndex = 469
        Me.Pict_ODF_122.TabStop = False
        '
        'Pict_ODF_Ref_Sys
        '
        Me.Pict_ODF_Ref_Sys.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pict_ODF_Ref_Sys.Location = New System.Drawing.Point(215, 1347)
        Me.Pict_ODF_Ref_Sys.Name = "Pict_ODF_Ref_Sys"
        Me.Pict_ODF_Ref_Sys.Size = New System.Drawing.Size(100, 50)
        Me.Pict_ODF_Ref_Sys.TabIndex = 468
        Me.Pict_ODF_Ref_Sys.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.Label256)
        Me.Panel1.Controls.Add(Me.btn_6_XD_YB_ZR)
        Me.Panel1.Controls.Add(Me.btn_4_XH_YG_ZS)
        Me.Panel1.Controls.Add(Me.btn_8_XG_YH_ZR)
        Me.Panel1.Controls.Add(Me.btn_3_XD_YH_ZS)
        Me.Panel1.Controls.Add(Me.btn_5_XB_YG_ZR)
        Me.Panel1.Controls.Add(Me.btn_1_XG_YB_ZS)
        Me.Panel1.Controls.Add(Me.btn_2_XB_YD_ZS)
        Me.Panel1.Controls.Add(Me.btn_7_XH_YD_ZR)
        Me.Panel1.Location = New System.Drawing.Point(3, 122)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(419, 134)
        Me.Panel1.TabIndex = 531
        '
        'Label256
        '
        Me.Label256.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label256.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label256.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label256.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label256.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label256.Location = New System.Drawing.Point(0, 0)
        Me.Label256.Name = "Label256"
        Me.Label256.Size = New System.Drawing.Size(419, 19)
        Me.Label256.TabIndex = 42
        Me.Label256.Text = "Reference System"
        '
        'btn_6_XD_YB_ZR
        '
        Me.btn_6_XD_YB_ZR.BackColor = System.Drawing.Color.Transparent
        Me.btn_6_XD_YB_ZR.BackgroundImage = My.Resources.Resources._1_XD_YB_ZR_BLEU
        Me.btn_6_XD_YB_ZR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_6_XD_YB_ZR.FlatAppearance.BorderSize = 0
        Me.btn_6_XD_YB_ZR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_6_XD_YB_ZR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_6_XD_YB_ZR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_6_XD_YB_ZR.Location = New System.Drawing.Point(83, 80)
        Me.btn_6_XD_YB_ZR.Name = "btn_6_XD_YB_ZR"
        Me.btn_6_XD_YB_ZR.Size = New System.Drawing.Size(40, 40)
        Me.btn_6_XD_YB_ZR.TabIndex = 0
        Me.btn_6_XD_YB_ZR.UseVisualStyleBackColor = False
        '
        'btn_4_XH_YG_ZS
        '
        Me.btn_4_XH_YG_ZS.BackColor = System.Drawing.Color.Transparent
        Me.btn_4_XH_YG_ZS.BackgroundImage = My.Resources.Resources._8_XH_YG_ZS_BLEU
        Me.btn_4_XH_YG_ZS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_4_XH_YG_ZS.FlatAppearance.BorderSize = 0
        Me.btn_4_XH_YG_ZS.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_4_XH_YG_ZS.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_4_XH_YG_ZS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_4_XH_YG_ZS.Location = New System.Drawing.Point(203, 29)
        Me.btn_4_XH_YG_ZS.Name = "btn_4_XH_YG_ZS"
        Me.btn_4_XH_YG_ZS.Size = New System.Drawing.Size(40, 40)
        Me.btn_4_XH_YG_ZS.TabIndex = 0
        Me.btn_4_XH_YG_ZS.UseVisualStyleBackColor = False
        '
        'btn_8_XG_YH_ZR
        '
        Me.btn_8_XG_YH_ZR.BackColor = System.Drawing.Color.Transparent
        Me.btn_8_XG_YH_ZR.BackgroundImage = My.Resources.Resources._4_XG_YH_ZR_BLEU
        Me.btn_8_XG_YH_ZR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_8_XG_YH_ZR.FlatAppearance.BorderSize = 0
        Me.btn_8_XG_YH_ZR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_8_XG_YH_ZR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_8_XG_YH_ZR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_8_XG_YH_ZR.Location = New System.Drawing.Point(203, 80)
        Me.btn_8_XG_YH_ZR.Name = "btn_8_XG_YH_ZR"
        Me.btn_8_XG_YH_ZR.Size = New System.Drawing.Size(40, 40)
        Me.btn_8_XG_YH_ZR.TabIndex = 0
        Me.btn_8_XG_YH_ZR.UseVisualStyleBackColor = False
        '
        'btn_3_XD_YH_ZS
        '
        Me.btn_3_XD_YH_ZS.BackColor = System.Drawing.Color.Transparent
        Me.btn_3_XD_YH_ZS.BackgroundImage = My.Resources.Resources._7_XD_YH_ZS_BLEU
        Me.btn_3_XD_YH_ZS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_3_XD_YH_ZS.FlatAppearance.BorderSize = 0
        Me.btn_3_XD_YH_ZS.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_3_XD_YH_ZS.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_3_XD_YH_ZS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_3_XD_YH_ZS.Location = New System.Drawing.Point(143, 29)
        Me.btn_3_XD_YH_ZS.Name = "btn_3_XD_YH_ZS"
        Me.btn_3_XD_YH_ZS.Size = New System.Drawing.Size(40, 40)
        Me.btn_3_XD_YH_ZS.TabIndex = 0
        Me.btn_3_XD_YH_ZS.UseVisualStyleBackColor = False
        '
        'btn_5_XB_YG_ZR
        '
        Me.btn_5_XB_YG_ZR.BackColor = System.Drawing.Color.Transparent
        Me.btn_5_XB_YG_ZR.BackgroundImage = My.Resources.Resources._2_XB_YD_ZR_BLEU
        Me.btn_5_XB_YG_ZR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_5_XB_YG_ZR.FlatAppearance.BorderSize = 0
        Me.btn_5_XB_YG_ZR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_5_XB_YG_ZR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_5_XB_YG_ZR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_5_XB_YG_ZR.Location = New System.Drawing.Point(23, 80)
        Me.btn_5_XB_YG_ZR.Name = "btn_5_XB_YG_ZR"
        Me.btn_5_XB_YG_ZR.Size = New System.Drawing.Size(40, 40)
        Me.btn_5_XB_YG_ZR.TabIndex = 0
        Me.btn_5_XB_YG_ZR.UseVisualStyleBackColor = False
        '
        'btn_1_XG_YB_ZS
        '
        Me.btn_1_XG_YB_ZS.BackColor = System.Drawing.Color.Transparent
        Me.btn_1_XG_YB_ZS.BackgroundImage = My.Resources.Resources._6_XG_YB_ZS_VERT
        Me.btn_1_XG_YB_ZS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_1_XG_YB_ZS.FlatAppearance.BorderSize = 0
        Me.btn_1_XG_YB_ZS.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_1_XG_YB_ZS.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_1_XG_YB_ZS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_1_XG_YB_ZS.Location = New System.Drawing.Point(23, 29)
        Me.btn_1_XG_YB_ZS.Name = "btn_1_XG_YB_ZS"
        Me.btn_1_XG_YB_ZS.Size = New System.Drawing.Size(40, 40)
        Me.btn_1_XG_YB_ZS.TabIndex = 0
        Me.btn_1_XG_YB_ZS.UseVisualStyleBackColor = False
        '
        'btn_2_XB_YD_ZS
        '
        Me.btn_2_XB_YD_ZS.BackColor = System.Drawing.Color.Transparent
        Me.btn_2_XB_YD_ZS.BackgroundImage = My.Resources.Resources._5_XB_YD_ZS_BLEU
        Me.btn_2_XB_YD_ZS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_2_XB_YD_ZS.FlatAppearance.BorderSize = 0
        Me.btn_2_XB_YD_ZS.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_2_XB_YD_ZS.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_2_XB_YD_ZS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_2_XB_YD_ZS.Location = New System.Drawing.Point(83, 29)
        Me.btn_2_XB_YD_ZS.Name = "btn_2_XB_YD_ZS"
        Me.btn_2_XB_YD_ZS.Size = New System.Drawing.Size(40, 40)
        Me.btn_2_XB_YD_ZS.TabIndex = 0
        Me.btn_2_XB_YD_ZS.UseVisualStyleBackColor = False
        '
        'btn_7_XH_YD_ZR
        '
        Me.btn_7_XH_YD_ZR.BackColor = System.Drawing.Color.Transparent
        Me.btn_7_XH_YD_ZR.BackgroundImage = My.Resources.Resources._3_XH_YD_ZR_BLEU
        Me.btn_7_XH_YD_ZR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_7_XH_YD_ZR.FlatAppearance.BorderSize = 0
        Me.btn_7_XH_YD_ZR.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_7_XH_YD_ZR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.btn_7_XH_YD_ZR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_7_XH_YD_ZR.Location = New System.Drawing.Point(143, 80)
        Me.btn_7_XH_YD_ZR.Name = "btn_7_XH_YD_ZR"
        Me.btn_7_XH_YD_ZR.Size = New System.Drawing.Size(40, 40)
        Me.btn_7_XH_YD_ZR.TabIndex = 0
        Me.btn_7_XH_YD_ZR.UseVisualStyleBackColor = False
        '
        'Panel3D
        '
        Me.Panel3D.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel3D.Controls.Add(Me.TrB_Zoom)
        Me.Panel3D.Controls.Add(Me.TrB_Alpha)
        Me.Panel3D.Controls.Add(Me.ElementHost1)
        Me.Panel3D.Controls.Add(Me.lbl_HROT)
        Me.Panel3D.Controls.Add(Me.lbl_ZOOM)
        Me.Panel3D.Controls.Add(Me.Label7)
        Me.Panel3D.Controls.Add(Me.TrB_Theta)
        Me.Panel3D.Controls.Add(Me.Label1)
        Me.Panel3D.Controls.Add(Me.lbl_VROT)
        Me.Panel3D.Controls.Add(Me.Label2)
        Me.Panel3D.Controls.Add(Me.Label3)
        Me.Panel3D.Location = New System.Drawing.Point(5, 625)
        Me.Panel3D.Name = "Panel3D"
        Me.Panel3D.Size = New System.Drawing.Size(432, 334)
        Me.Panel3D.TabIndex = 588
        '
        'TabControl_Education
        '
        Me.TabControl_Education.Controls.Add(Me.Tab_General)
        Me.TabControl_Education.Controls.Add(Me.Tab_Phase)
        Me.TabControl_Education.Controls.Add(Me.Tab_FDP)
        Me.TabControl_Education.Controls.Add(Me.Tab_IPF)
        Me.TabControl_Education.Controls.Add(Me.Tab_Euler)
        Me.TabControl_Education.Controls.Add(Me.Tab_3Dview)
        Me.TabControl_Education.Location = New System.Drawing.Point(4, 31)
        Me.TabControl_Education.Name = "TabControl_Education"
        Me.TabControl_Education.SelectedIndex = 0
        Me.TabControl_Education.Size = New System.Drawing.Size(433, 592)
        Me.TabControl_Education.TabIndex = 531
        '
        'Tab_General
        '
        Me.Tab_General.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Tab_General.Controls.Add(Me.Panel_second_or)
        Me.Tab_General.Controls.Add(Me.Panel_from_disor)
        Me.Tab_General.Controls.Add(Me.CB_from_disor)
        Me.Tab_General.Controls.Add(Me.Label42)
        Me.Tab_General.Controls.Add(Me.CB_add_second_orientation)
        Me.Tab_General.Controls.Add(Me.Panel_From_Miller)
        Me.Tab_General.Controls.Add(Me.Panel_From_Quat)
        Me.Tab_General.Controls.Add(Me.Panel_from_axisangle)
        Me.Tab_General.Controls.Add(Me.Panel_from_Euler)
        Me.Tab_General.Controls.Add(Me.RB_FROM_AXISANGLE)
        Me.Tab_General.Controls.Add(Me.RB_FROM_MILLER)
        Me.Tab_General.Controls.Add(Me.RB_FROM_EULER)
        Me.Tab_General.Controls.Add(Me.RB_FROM_QUAT)
        Me.Tab_General.Location = New System.Drawing.Point(4, 22)
        Me.Tab_General.Name = "Tab_General"
        Me.Tab_General.Padding = New System.Windows.Forms.Padding(3)
        Me.Tab_General.Size = New System.Drawing.Size(425, 566)
        Me.Tab_General.TabIndex = 0
        Me.Tab_General.Text = "Orientations"
        '
        'Panel_second_or
        '
        Me.Panel_second_or.Controls.Add(Me.Panel_from_axisangle_2)
        Me.Panel_second_or.Controls.Add(Me.Panel_From_Quat_2)
        Me.Panel_second_or.Controls.Add(Me.Panel_From_Miller_2)
        Me.Panel_second_or.Controls.Add(Me.Panel_from_Euler_2)
        Me.Panel_second_or.Location = New System.Drawing.Point(9, 402)
        Me.Panel_second_or.Name = "Panel_second_or"
        Me.Panel_second_or.Size = New System.Drawing.Size(426, 260)
        Me.Panel_second_or.TabIndex = 589
        '
        'Panel_from_axisangle_2
        '
        Me.Panel_from_axisangle_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_from_axisangle_2.Controls.Add(Me.lbl_from_axisangle_2)
        Me.Panel_from_axisangle_2.Controls.Add(Me.NUD_AA1_2)
        Me.Panel_from_axisangle_2.Controls.Add(Me.NUD_AA3_2)
        Me.Panel_from_axisangle_2.Controls.Add(Me.NUD_AA2_2)
        Me.Panel_from_axisangle_2.Controls.Add(Me.NUD_AA4_2)
        Me.Panel_from_axisangle_2.Enabled = False
        Me.Panel_from_axisangle_2.Location = New System.Drawing.Point(4, 207)
        Me.Panel_from_axisangle_2.Name = "Panel_from_axisangle_2"
        Me.Panel_from_axisangle_2.Size = New System.Drawing.Size(419, 53)
        Me.Panel_from_axisangle_2.TabIndex = 547
        '
        'lbl_from_axisangle_2
        '
        Me.lbl_from_axisangle_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lbl_from_axisangle_2.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_from_axisangle_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_from_axisangle_2.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_from_axisangle_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_from_axisangle_2.Location = New System.Drawing.Point(0, 0)
        Me.lbl_from_axisangle_2.Name = "lbl_from_axisangle_2"
        Me.lbl_from_axisangle_2.Size = New System.Drawing.Size(419, 19)
        Me.lbl_from_axisangle_2.TabIndex = 42
        Me.lbl_from_axisangle_2.Text = "x, y, z, angle(°):"
        Me.lbl_from_axisangle_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUD_AA1_2
        '
        Me.NUD_AA1_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_AA1_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_AA1_2.DecimalPlaces = 3
        Me.NUD_AA1_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_AA1_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_AA1_2.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_AA1_2.Location = New System.Drawing.Point(9, 26)
        Me.NUD_AA1_2.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_AA1_2.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NUD_AA1_2.Name = "NUD_AA1_2"
        Me.NUD_AA1_2.Size = New System.Drawing.Size(90, 20)
        Me.NUD_AA1_2.TabIndex = 154
        Me.NUD_AA1_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_AA3_2
        '
        Me.NUD_AA3_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_AA3_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_AA3_2.DecimalPlaces = 3
        Me.NUD_AA3_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_AA3_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_AA3_2.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_AA3_2.Location = New System.Drawing.Point(199, 26)
        Me.NUD_AA3_2.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_AA3_2.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NUD_AA3_2.Name = "NUD_AA3_2"
        Me.NUD_AA3_2.Size = New System.Drawing.Size(90, 20)
        Me.NUD_AA3_2.TabIndex = 153
        Me.NUD_AA3_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_AA2_2
        '
        Me.NUD_AA2_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_AA2_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_AA2_2.DecimalPlaces = 3
        Me.NUD_AA2_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_AA2_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_AA2_2.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_AA2_2.Location = New System.Drawing.Point(104, 26)
        Me.NUD_AA2_2.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_AA2_2.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NUD_AA2_2.Name = "NUD_AA2_2"
        Me.NUD_AA2_2.Size = New System.Drawing.Size(90, 20)
        Me.NUD_AA2_2.TabIndex = 152
        Me.NUD_AA2_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_AA4_2
        '
        Me.NUD_AA4_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_AA4_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_AA4_2.DecimalPlaces = 3
        Me.NUD_AA4_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_AA4_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_AA4_2.Location = New System.Drawing.Point(294, 26)
        Me.NUD_AA4_2.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_AA4_2.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NUD_AA4_2.Name = "NUD_AA4_2"
        Me.NUD_AA4_2.Size = New System.Drawing.Size(90, 20)
        Me.NUD_AA4_2.TabIndex = 153
        Me.NUD_AA4_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel_From_Quat_2
        '
        Me.Panel_From_Quat_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_From_Quat_2.Controls.Add(Me.lbl_from_quat_2)
        Me.Panel_From_Quat_2.Controls.Add(Me.NUD_q4_2)
        Me.Panel_From_Quat_2.Controls.Add(Me.NUD_q1_2)
        Me.Panel_From_Quat_2.Controls.Add(Me.NUD_q3_2)
        Me.Panel_From_Quat_2.Controls.Add(Me.NUD_q2_2)
        Me.Panel_From_Quat_2.Enabled = False
        Me.Panel_From_Quat_2.Location = New System.Drawing.Point(4, 152)
        Me.Panel_From_Quat_2.Name = "Panel_From_Quat_2"
        Me.Panel_From_Quat_2.Size = New System.Drawing.Size(419, 53)
        Me.Panel_From_Quat_2.TabIndex = 548
        '
        'lbl_from_quat_2
        '
        Me.lbl_from_quat_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lbl_from_quat_2.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_from_quat_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_from_quat_2.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_from_quat_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_from_quat_2.Location = New System.Drawing.Point(0, 0)
        Me.lbl_from_quat_2.Name = "lbl_from_quat_2"
        Me.lbl_from_quat_2.Size = New System.Drawing.Size(419, 19)
        Me.lbl_from_quat_2.TabIndex = 42
        Me.lbl_from_quat_2.Text = "q0, q1, q2, q3:"
        Me.lbl_from_quat_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUD_q4_2
        '
        Me.NUD_q4_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_q4_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_q4_2.DecimalPlaces = 3
        Me.NUD_q4_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_q4_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_q4_2.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_q4_2.Location = New System.Drawing.Point(294, 26)
        Me.NUD_q4_2.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_q4_2.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NUD_q4_2.Name = "NUD_q4_2"
        Me.NUD_q4_2.Size = New System.Drawing.Size(90, 20)
        Me.NUD_q4_2.TabIndex = 154
        Me.NUD_q4_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_q1_2
        '
        Me.NUD_q1_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_q1_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_q1_2.DecimalPlaces = 3
        Me.NUD_q1_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_q1_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_q1_2.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_q1_2.Location = New System.Drawing.Point(9, 26)
        Me.NUD_q1_2.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_q1_2.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NUD_q1_2.Name = "NUD_q1_2"
        Me.NUD_q1_2.Size = New System.Drawing.Size(90, 20)
        Me.NUD_q1_2.TabIndex = 152
        Me.NUD_q1_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_q3_2
        '
        Me.NUD_q3_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_q3_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_q3_2.DecimalPlaces = 3
        Me.NUD_q3_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_q3_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_q3_2.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_q3_2.Location = New System.Drawing.Point(199, 26)
        Me.NUD_q3_2.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_q3_2.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NUD_q3_2.Name = "NUD_q3_2"
        Me.NUD_q3_2.Size = New System.Drawing.Size(90, 20)
        Me.NUD_q3_2.TabIndex = 154
        Me.NUD_q3_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_q2_2
        '
        Me.NUD_q2_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_q2_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_q2_2.DecimalPlaces = 3
        Me.NUD_q2_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_q2_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_q2_2.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_q2_2.Location = New System.Drawing.Point(104, 26)
        Me.NUD_q2_2.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_q2_2.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NUD_q2_2.Name = "NUD_q2_2"
        Me.NUD_q2_2.Size = New System.Drawing.Size(90, 20)
        Me.NUD_q2_2.TabIndex = 153
        Me.NUD_q2_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel_From_Miller_2
        '
        Me.Panel_From_Miller_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_From_Miller_2.Controls.Add(Me.lbl_uvw_2)
        Me.Panel_From_Miller_2.Controls.Add(Me.lbl_from_miller_2)
        Me.Panel_From_Miller_2.Controls.Add(Me.lbl_hkl_2)
        Me.Panel_From_Miller_2.Controls.Add(Me.NUD_Mh_2)
        Me.Panel_From_Miller_2.Controls.Add(Me.NUD_Mw_2)
        Me.Panel_From_Miller_2.Controls.Add(Me.NUD_Ml_2)
        Me.Panel_From_Miller_2.Controls.Add(Me.NUD_Mv_2)
        Me.Panel_From_Miller_2.Controls.Add(Me.NUD_Mu_2)
        Me.Panel_From_Miller_2.Controls.Add(Me.NUD_Mk_2)
        Me.Panel_From_Miller_2.Enabled = False
        Me.Panel_From_Miller_2.Location = New System.Drawing.Point(4, 58)
        Me.Panel_From_Miller_2.Name = "Panel_From_Miller_2"
        Me.Panel_From_Miller_2.Size = New System.Drawing.Size(419, 92)
        Me.Panel_From_Miller_2.TabIndex = 549
        '
        'lbl_uvw_2
        '
        Me.lbl_uvw_2.AutoSize = True
        Me.lbl_uvw_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_uvw_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_uvw_2.Location = New System.Drawing.Point(15, 58)
        Me.lbl_uvw_2.Name = "lbl_uvw_2"
        Me.lbl_uvw_2.Size = New System.Drawing.Size(67, 15)
        Me.lbl_uvw_2.TabIndex = 517
        Me.lbl_uvw_2.Text = "[u, v, w] // x:"
        '
        'lbl_from_miller_2
        '
        Me.lbl_from_miller_2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lbl_from_miller_2.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_from_miller_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_from_miller_2.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_from_miller_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_from_miller_2.Location = New System.Drawing.Point(0, 0)
        Me.lbl_from_miller_2.Name = "lbl_from_miller_2"
        Me.lbl_from_miller_2.Size = New System.Drawing.Size(419, 19)
        Me.lbl_from_miller_2.TabIndex = 42
        Me.lbl_from_miller_2.Text = "n (h, k, l) // z and [u, v, w] // x"
        Me.lbl_from_miller_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_hkl_2
        '
        Me.lbl_hkl_2.AutoSize = True
        Me.lbl_hkl_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_hkl_2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_hkl_2.Location = New System.Drawing.Point(8, 32)
        Me.lbl_hkl_2.Name = "lbl_hkl_2"
        Me.lbl_hkl_2.Size = New System.Drawing.Size(74, 15)
        Me.lbl_hkl_2.TabIndex = 518
        Me.lbl_hkl_2.Text = "n (h, k, l) // z:"
        '
        'NUD_Mh_2
        '
        Me.NUD_Mh_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Mh_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Mh_2.DecimalPlaces = 2
        Me.NUD_Mh_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Mh_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Mh_2.Location = New System.Drawing.Point(85, 30)
        Me.NUD_Mh_2.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_Mh_2.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NUD_Mh_2.Name = "NUD_Mh_2"
        Me.NUD_Mh_2.Size = New System.Drawing.Size(90, 20)
        Me.NUD_Mh_2.TabIndex = 154
        Me.NUD_Mh_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_Mw_2
        '
        Me.NUD_Mw_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Mw_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Mw_2.DecimalPlaces = 2
        Me.NUD_Mw_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Mw_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Mw_2.Location = New System.Drawing.Point(275, 56)
        Me.NUD_Mw_2.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_Mw_2.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NUD_Mw_2.Name = "NUD_Mw_2"
        Me.NUD_Mw_2.Size = New System.Drawing.Size(90, 20)
        Me.NUD_Mw_2.TabIndex = 154
        Me.NUD_Mw_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_Ml_2
        '
        Me.NUD_Ml_2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Ml_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Ml_2.DecimalPlaces = 2
        Me.NUD_Ml_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Ml_2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Ml_2.Location = New System.Drawing.Point(275, 30)
        Me.NUD_Ml_2.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
    End Sub

End Class
