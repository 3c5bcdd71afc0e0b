Partial Class XRAY_PF
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée en utilisant le Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XRAY_PF))
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem4 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem5 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem6 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem7 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem8 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem9 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem10 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem11 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem12 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem13 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem14 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem15 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem16 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem17 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem18 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem19 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem20 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem21 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem22 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem23 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem24 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem25 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem26 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem27 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem28 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem29 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem30 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem31 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem32 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem33 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem34 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem35 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem36 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem37 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem38 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem39 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem40 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem41 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem42 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem43 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem44 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem45 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem46 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem47 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem48 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem49 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem50 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem51 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem52 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem53 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem54 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem55 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem56 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem57 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem58 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem59 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem60 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem61 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem62 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem63 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem64 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem65 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem66 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem67 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem68 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem69 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem70 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem71 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim ListViewItem72 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("360°")
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolStrip_MinMax.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStrip_MinMax.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStrip_MinMax.Font = New System.Drawing.Font("Wingdings 2", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStrip_MinMax.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStrip_MinMax.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStrip_MinMax.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_MinMax.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStrip_MinMax.Name = "ToolStrip_MinMax"
        Me.ToolStrip_MinMax.Size = New System.Drawing.Size(25, 25)
        Me.ToolStrip_MinMax.Text = ChrW(&HF04E)
        Me.ToolStrip_MinMax.ToolTipText = "Show/Hide Info"
        '
        'ToolStripBtn_colorbar
        '
        Me.ToolStripBtn_colorbar.AutoSize = False
        Me.ToolStripBtn_colorbar.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtn_colorbar.BackgroundImage = CType(resources.GetObject("ToolStripBtn_colorbar.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripBtn_colorbar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ToolStripBtn_colorbar.Checked = True
        Me.ToolStripBtn_colorbar.CheckOnClick = True
        Me.ToolStripBtn_colorbar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripBtn_colorbar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtn_colorbar.Font = New System.Drawing.Font("Wingdings 2", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtn_colorbar.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtn_colorbar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtn_colorbar.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtn_colorbar.Name = "ToolStripBtn_colorbar"
        Me.ToolStripBtn_colorbar.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtn_colorbar.Text = ChrW(&HF050)
        Me.ToolStripBtn_colorbar.ToolTipText = "Show/Hide Colorbar"
        '
        'ToolStripBtn_axes
        '
        Me.ToolStripBtn_axes.AutoSize = False
        Me.ToolStripBtn_axes.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtn_axes.BackgroundImage = CType(resources.GetObject("ToolStripBtn_axes.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripBtn_axes.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtn_axes.Checked = True
        Me.ToolStripBtn_axes.CheckOnClick = True
        Me.ToolStripBtn_axes.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripBtn_axes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtn_axes.Font = New System.Drawing.Font("Webdings", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtn_axes.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtn_axes.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtn_axes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtn_axes.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtn_axes.Name = "ToolStripBtn_axes"
        Me.ToolStripBtn_axes.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtn_axes.ToolTipText = "Show/Hide Axes"
        '
        'ToolStripBtn_Wulf
        '
        Me.ToolStripBtn_Wulf.AutoSize = False
        Me.ToolStripBtn_Wulf.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtn_Wulf.BackgroundImage = CType(resources.GetObject("ToolStripBtn_Wulf.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripBtn_Wulf.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtn_Wulf.Checked = True
        Me.ToolStripBtn_Wulf.CheckOnClick = True
        Me.ToolStripBtn_Wulf.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripBtn_Wulf.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtn_Wulf.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripBtn_Wulf.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtn_Wulf.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtn_Wulf.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtn_Wulf.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtn_Wulf.Name = "ToolStripBtn_Wulf"
        Me.ToolStripBtn_Wulf.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtn_Wulf.ToolTipText = "Show/Hide Wulf Net"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(33, 6)
        '
        'ToolStrip_Compo
        '
        Me.ToolStrip_Compo.AutoSize = False
        Me.ToolStrip_Compo.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip_Compo.BackgroundImage = CType(resources.GetObject("ToolStrip_Compo.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip_Compo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip_Compo.CheckOnClick = True
        Me.ToolStrip_Compo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStrip_Compo.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStrip_Compo.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStrip_Compo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStrip_Compo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_Compo.Margin = New System.Windows.Forms.Padding(0, 5, 0, 5)
        Me.ToolStrip_Compo.Name = "ToolStrip_Compo"
        Me.ToolStrip_Compo.Size = New System.Drawing.Size(25, 25)
        Me.ToolStrip_Compo.Text = ChrW(&HF031)
        Me.ToolStrip_Compo.ToolTipText = "Show/Hide Components"
        '
        'ToolStripBtn_FindOr
        '
        Me.ToolStripBtn_FindOr.AutoSize = False
        Me.ToolStripBtn_FindOr.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtn_FindOr.BackgroundImage = CType(resources.GetObject("ToolStripBtn_FindOr.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripBtn_FindOr.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtn_FindOr.CheckOnClick = True
        Me.ToolStripBtn_FindOr.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtn_FindOr.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtn_FindOr.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtn_FindOr.Name = "ToolStripBtn_FindOr"
        Me.ToolStripBtn_FindOr.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtn_FindOr.ToolTipText = "Not yet available"
        Me.ToolStripBtn_FindOr.Visible = False
        '
        'ToolStripBtn_help
        '
        Me.ToolStripBtn_help.AutoSize = False
        Me.ToolStripBtn_help.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtn_help.BackgroundImage = CType(resources.GetObject("ToolStripBtn_help.BackgroundImage"), System.Drawing.Image)
        Me.ToolStripBtn_help.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtn_help.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtn_help.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtn_help.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtn_help.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtn_help.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtn_help.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtn_help.Name = "ToolStripBtn_help"
        Me.ToolStripBtn_help.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtn_help.Text = ChrW(&HF031)
        Me.ToolStripBtn_help.ToolTipText = "Not yet available"
        Me.ToolStripBtn_help.Visible = False
        '
        'ToolStrip_InstantPlot
        '
        Me.ToolStrip_InstantPlot.AutoSize = False
        Me.ToolStrip_InstantPlot.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip_InstantPlot.BackgroundImage = CType(resources.GetObject("ToolStrip_InstantPlot.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip_InstantPlot.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip_InstantPlot.CheckOnClick = True
        Me.ToolStrip_InstantPlot.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStrip_InstantPlot.Font = New System.Drawing.Font("Webdings", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStrip_InstantPlot.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStrip_InstantPlot.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_InstantPlot.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStrip_InstantPlot.Name = "ToolStrip_InstantPlot"
        Me.ToolStrip_InstantPlot.Size = New System.Drawing.Size(25, 25)
        Me.ToolStrip_InstantPlot.ToolTipText = "Plot values along a line/cricle"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(33, 6)
        '
        'FlowPanel_XIPF
        '
        Me.FlowPanel_XIPF.AllowDrop = True
        Me.FlowPanel_XIPF.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.FlowPanel_XIPF.AutoScroll = True
        Me.FlowPanel_XIPF.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.FlowPanel_XIPF.Controls.Add(Me.XRay_PF_1)
        Me.FlowPanel_XIPF.Controls.Add(Me.XRay_PF_2)
        Me.FlowPanel_XIPF.Controls.Add(Me.XRay_PF_3)
        Me.FlowPanel_XIPF.Controls.Add(Me.XRay_PF_4)
        Me.FlowPanel_XIPF.Controls.Add(Me.XRay_PF_5)
        Me.FlowPanel_XIPF.Controls.Add(Me.XRay_PF_6)
        Me.FlowPanel_XIPF.Controls.Add(Me.XRay_PF_7)
        Me.FlowPanel_XIPF.Controls.Add(Me.XRay_PF_8)
        Me.FlowPanel_XIPF.Controls.Add(Me.XRay_PF_9)
        Me.FlowPanel_XIPF.Controls.Add(Me.XRay_PF_10)
        Me.FlowPanel_XIPF.Controls.Add(Me.XRay_PF_11)
        Me.FlowPanel_XIPF.Controls.Add(Me.XRay_PF_12)
        Me.FlowPanel_XIPF.Controls.Add(Me.XRay_PF_13)
        Me.FlowPanel_XIPF.Controls.Add(Me.XRay_PF_14)
        Me.FlowPanel_XIPF.Controls.Add(Me.XRay_PF_15)
        Me.FlowPanel_XIPF.Controls.Add(Me.XRay_PF_16)
        Me.FlowPanel_XIPF.Controls.Add(Me.XRay_PF_17)
        Me.FlowPanel_XIPF.Controls.Add(Me.XRay_PF_18)
        Me.FlowPanel_XIPF.Controls.Add(Me.XRay_PF_19)
        Me.FlowPanel_XIPF.Controls.Add(Me.XRay_PF_20)
        Me.FlowPanel_XIPF.Controls.Add(Me.XRay_PF_21)
        Me.FlowPanel_XIPF.Controls.Add(Me.XRay_PF_22)
        Me.FlowPanel_XIPF.Controls.Add(Me.XRay_PF_23)
        Me.FlowPanel_XIPF.Controls.Add(Me.XRay_PF_24)
        Me.FlowPanel_XIPF.Controls.Add(Me.XRay_PF_25)
        Me.FlowPanel_XIPF.Controls.Add(Me.XRay_PF_26)
        Me.FlowPanel_XIPF.Controls.Add(Me.XRay_PF_27)
        Me.FlowPanel_XIPF.Controls.Add(Me.XRay_PF_28)
        Me.FlowPanel_XIPF.Controls.Add(Me.XRay_PF_29)
        Me.FlowPanel_XIPF.Controls.Add(Me.XRay_PF_30)
        Me.FlowPanel_XIPF.Controls.Add(Me.XRay_PF_31)
        Me.FlowPanel_XIPF.Controls.Add(Me.XRay_PF_32)
        Me.FlowPanel_XIPF.Controls.Add(Me.XRay_PF_33)
        Me.FlowPanel_XIPF.Controls.Add(Me.XRay_PF_34)
        Me.FlowPanel_XIPF.Controls.Add(Me.XRay_PF_35)
        Me.FlowPanel_XIPF.Controls.Add(Me.XRay_PF_36)
        Me.FlowPanel_XIPF.Controls.Add(Me.XRay_PF_37)
        Me.FlowPanel_XIPF.Controls.Add(Me.XRay_PF_38)
        Me.FlowPanel_XIPF.Controls.Add(Me.XRay_PF_39)
        Me.FlowPanel_XIPF.Controls.Add(Me.XRay_PF_40)
        Me.FlowPanel_XIPF.Location = New System.Drawing.Point(38, 3)
        Me.FlowPanel_XIPF.Name = "FlowPanel_XIPF"
        Me.FlowPanel_XIPF.Size = New System.Drawing.Size(883, 740)
        Me.FlowPanel_XIPF.TabIndex = 396
        '
        'XRay_PF_1
        '
        Me.XRay_PF_1.BackColor = System.Drawing.Color.Transparent
        Me.XRay_PF_1.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.XRay_PF_1.Location = New System.Drawing.Point(3, 3)
        Me.XRay_PF_1.Name = "XRay_PF_1"
        Me.XRay_PF_1.Size = New System.Drawing.Size(100, 50)
        Me.XRay_PF_1.TabIndex = 346
        Me.XRay_PF_1.TabStop = False
        '
        'XRay_PF_2
        '
        Me.XRay_PF_2.BackColor = System.Drawing.Color.Transparent
        Me.XRay_PF_2.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.XRay_PF_2.Location = New System.Drawing.Point(109, 3)
        Me.XRay_PF_2.Name = "XRay_PF_2"
        Me.XRay_PF_2.Size = New System.Drawing.Size(100, 50)
        Me.XRay_PF_2.TabIndex = 347
        Me.XRay_PF_2.TabStop = False
        '
        'XRay_PF_3
        '
        Me.XRay_PF_3.BackColor = System.Drawing.Color.Transparent
        Me.XRay_PF_3.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.XRay_PF_3.Location = New System.Drawing.Point(215, 3)
        Me.XRay_PF_3.Name = "XRay_PF_3"
        Me.XRay_PF_3.Size = New System.Drawing.Size(100, 50)
        Me.XRay_PF_3.TabIndex = 348
        Me.XRay_PF_3.TabStop = False
        '
        'XRay_PF_4
        '
        Me.XRay_PF_4.BackColor = System.Drawing.Color.Transparent
        Me.XRay_PF_4.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.XRay_PF_4.Location = New System.Drawing.Point(321, 3)
        Me.XRay_PF_4.Name = "XRay_PF_4"
        Me.XRay_PF_4.Size = New System.Drawing.Size(100, 50)
        Me.XRay_PF_4.TabIndex = 349
        Me.XRay_PF_4.TabStop = False
        '
        'XRay_PF_5
        '
        Me.XRay_PF_5.BackColor = System.Drawing.Color.Transparent
        Me.XRay_PF_5.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.XRay_PF_5.Location = New System.Drawing.Point(427, 3)
        Me.XRay_PF_5.Name = "XRay_PF_5"
        Me.XRay_PF_5.Size = New System.Drawing.Size(100, 50)
        Me.XRay_PF_5.TabIndex = 350
        Me.XRay_PF_5.TabStop = False
        '
        'XRay_PF_6
        '
        Me.XRay_PF_6.BackColor = System.Drawing.Color.Transparent
        Me.XRay_PF_6.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.XRay_PF_6.Location = New System.Drawing.Point(533, 3)
        Me.XRay_PF_6.Name = "XRay_PF_6"
        Me.XRay_PF_6.Size = New System.Drawing.Size(100, 50)
        Me.XRay_PF_6.TabIndex = 351
        Me.XRay_PF_6.TabStop = False
        '
        'XRay_PF_7
        '
        Me.XRay_PF_7.BackColor = System.Drawing.Color.Transparent
        Me.XRay_PF_7.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.XRay_PF_7.Location = New System.Drawing.Point(639, 3)
        Me.XRay_PF_7.Name = "XRay_PF_7"
        Me.XRay_PF_7.Size = New System.Drawing.Size(100, 50)
        Me.XRay_PF_7.TabIndex = 352
        Me.XRay_PF_7.TabStop = False
        '
        'XRay_PF_8
        '
        Me.XRay_PF_8.BackColor = System.Drawing.Color.Transparent
        Me.XRay_PF_8.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.XRay_PF_8.Location = New System.Drawing.Point(745, 3)
        Me.XRay_PF_8.Name = "XRay_PF_8"
        Me.XRay_PF_8.Size = New System.Drawing.Size(100, 50)
        Me.XRay_PF_8.TabIndex = 353
        Me.XRay_PF_8.TabStop = False
        '
        'XRay_PF_9
        '
        Me.XRay_PF_9.BackColor = System.Drawing.Color.Transparent
        Me.XRay_PF_9.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.XRay_PF_9.Location = New System.Drawing.Point(3, 59)
        Me.XRay_PF_9.Name = "XRay_PF_9"
        Me.XRay_PF_9.Size = New System.Drawing.Size(100, 50)
        Me.XRay_PF_9.TabIndex = 354
        Me.XRay_PF_9.TabStop = False
        '
        'XRay_PF_10
        '
        Me.XRay_PF_10.BackColor = System.Drawing.Color.Transparent
        Me.XRay_PF_10.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.XRay_PF_10.Location = New System.Drawing.Point(109, 59)
        Me.XRay_PF_10.Name = "XRay_PF_10"
        Me.XRay_PF_10.Size = New System.Drawing.Size(100, 50)
        Me.XRay_PF_10.TabIndex = 355
        Me.XRay_PF_10.TabStop = False
        '
        'XRay_PF_11
        '
        Me.XRay_PF_11.BackColor = System.Drawing.Color.Transparent
        Me.XRay_PF_11.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.XRay_PF_11.Location = New System.Drawing.Point(215, 59)
        Me.XRay_PF_11.Name = "XRay_PF_11"
        Me.XRay_PF_11.Size = New System.Drawing.Size(100, 50)
        Me.XRay_PF_11.TabIndex = 356
        Me.XRay_PF_11.TabStop = False
        '
        'XRay_PF_12
        '
        Me.XRay_PF_12.BackColor = System.Drawing.Color.Transparent
        Me.XRay_PF_12.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.XRay_PF_12.Location = New System.Drawing.Point(321, 59)
        Me.XRay_PF_12.Name = "XRay_PF_12"
        Me.XRay_PF_12.Size = New System.Drawing.Size(100, 50)
        Me.XRay_PF_12.TabIndex = 357
        Me.XRay_PF_12.TabStop = False
        '
        'XRay_PF_13
        '
        Me.XRay_PF_13.BackColor = System.Drawing.Color.Transparent
        Me.XRay_PF_13.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.XRay_PF_13.Location = New System.Drawing.Point(427, 59)
        Me.XRay_PF_13.Name = "XRay_PF_13"
        Me.XRay_PF_13.Size = New System.Drawing.Size(100, 50)
        Me.XRay_PF_13.TabIndex = 358
        Me.XRay_PF_13.TabStop = False
        '
        'XRay_PF_14
        '
        Me.XRay_PF_14.BackColor = System.Drawing.Color.Transparent
        Me.XRay_PF_14.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.XRay_PF_14.Location = New System.Drawing.Point(533, 59)
        Me.XRay_PF_14.Name = "XRay_PF_14"
        Me.XRay_PF_14.Size = New System.Drawing.Size(100, 50)
        Me.XRay_PF_14.TabIndex = 359
        Me.XRay_PF_14.TabStop = False
        '
        'XRay_PF_15
        '
        Me.XRay_PF_15.BackColor = System.Drawing.Color.Transparent
        Me.XRay_PF_15.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.XRay_PF_15.Location = New System.Drawing.Point(639, 59)
        Me.XRay_PF_15.Name = "XRay_PF_15"
        Me.XRay_PF_15.Size = New System.Drawing.Size(100, 50)
        Me.XRay_PF_15.TabIndex = 360
        Me.XRay_PF_15.TabStop = False
        '
        'XRay_PF_16
        '
        Me.XRay_PF_16.BackColor = System.Drawing.Color.Transparent
        Me.XRay_PF_16.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.XRay_PF_16.Location = New System.Drawing.Point(745, 59)
        Me.XRay_PF_16.Name = "XRay_PF_16"
        Me.XRay_PF_16.Size = New System.Drawing.Size(100, 50)
        Me.XRay_PF_16.TabIndex = 361
        Me.XRay_PF_16.TabStop = False
        '
        'XRay_PF_17
        '
        Me.XRay_PF_17.BackColor = System.Drawing.Color.Transparent
        Me.XRay_PF_17.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.XRay_PF_17.Location = New System.Drawing.Point(3, 115)
        Me.XRay_PF_17.Name = "XRay_PF_17"
        Me.XRay_PF_17.Size = New System.Drawing.Size(100, 50)
        Me.XRay_PF_17.TabIndex = 362
        Me.XRay_PF_17.TabStop = False
        '
        'XRay_PF_18
        '
        Me.XRay_PF_18.BackColor = System.Drawing.Color.Transparent
        Me.XRay_PF_18.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.XRay_PF_18.Location = New System.Drawing.Point(109, 115)
        Me.XRay_PF_18.Name = "XRay_PF_18"
        Me.XRay_PF_18.Size = New System.Drawing.Size(100, 50)
        Me.XRay_PF_18.TabIndex = 363
        Me.XRay_PF_18.TabStop = False
        '
        'XRay_PF_19
        '
        Me.XRay_PF_19.BackColor = System.Drawing.Color.Transparent
        Me.XRay_PF_19.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.XRay_PF_19.Location = New System.Drawing.Point(215, 115)
        Me.XRay_PF_19.Name = "XRay_PF_19"
        Me.XRay_PF_19.Size = New System.Drawing.Size(100, 50)
        Me.XRay_PF_19.TabIndex = 364
        Me.XRay_PF_19.TabStop = False
        '
        'XRay_PF_20
        '
        Me.XRay_PF_20.BackColor = System.Drawing.Color.Transparent
        Me.XRay_PF_20.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.XRay_PF_20.Location = New System.Drawing.Point(321, 115)
        Me.XRay_PF_20.Name = "XRay_PF_20"
        Me.XRay_PF_20.Size = New System.Drawing.Size(100, 50)
        Me.XRay_PF_20.TabIndex = 365
        Me.XRay_PF_20.TabStop = False
        '
        'XRay_PF_21
        '
        Me.XRay_PF_21.BackColor = System.Drawing.Color.Transparent
        Me.XRay_PF_21.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.XRay_PF_21.Location = New System.Drawing.Point(427, 115)
        Me.XRay_PF_21.Name = "XRay_PF_21"
        Me.XRay_PF_21.Size = New System.Drawing.Size(100, 50)
        Me.XRay_PF_21.TabIndex = 366
        Me.XRay_PF_21.TabStop = False
        '
        'XRay_PF_22
        '
        Me.XRay_PF_22.BackColor = System.Drawing.Color.Transparent
        Me.XRay_PF_22.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.XRay_PF_22.Location = New System.Drawing.Point(533, 115)
        Me.XRay_PF_22.Name = "XRay_PF_22"
        Me.XRay_PF_22.Size = New System.Drawing.Size(100, 50)
        Me.XRay_PF_22.TabIndex = 367
        Me.XRay_PF_22.TabStop = False
        '
        'XRay_PF_23
        '
        Me.XRay_PF_23.BackColor = System.Drawing.Color.Transparent
        Me.XRay_PF_23.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.XRay_PF_23.Location = New System.Drawing.Point(639, 115)
        Me.XRay_PF_23.Name = "XRay_PF_23"
        Me.XRay_PF_23.Size = New System.Drawing.Size(100, 50)
        Me.XRay_PF_23.TabIndex = 368
        Me.XRay_PF_23.TabStop = False
        '
        'XRay_PF_24
        '
        Me.XRay_PF_24.BackColor = System.Drawing.Color.Transparent
        Me.XRay_PF_24.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.XRay_PF_24.Location = New System.Drawing.Point(745, 115)
        Me.XRay_PF_24.Name = "XRay_PF_24"
        Me.XRay_PF_24.Size = New System.Drawing.Size(100, 50)
        Me.XRay_PF_24.TabIndex = 369
        Me.XRay_PF_24.TabStop = False
        '
        'XRay_PF_25
        '
        Me.XRay_PF_25.BackColor = System.Drawing.Color.Transparent
        Me.XRay_PF_25.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.XRay_PF_25.Location = New System.Drawing.Point(3, 171)
        Me.XRay_PF_25.Name = "XRay_PF_25"
        Me.XRay_PF_25.Size = New System.Drawing.Size(100, 50)
        Me.XRay_PF_25.TabIndex = 370
        Me.XRay_PF_25.TabStop = False
        '
        'XRay_PF_26
        '
        Me.XRay_PF_26.BackColor = System.Drawing.Color.Transparent
        Me.XRay_PF_26.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.XRay_PF_26.Location = New System.Drawing.Point(109, 171)
        Me.XRay_PF_26.Name = "XRay_PF_26"
        Me.XRay_PF_26.Size = New System.Drawing.Size(100, 50)
        Me.XRay_PF_26.TabIndex = 371
        Me.XRay_PF_26.TabStop = False
        '
        'XRay_PF_27
        '
        Me.XRay_PF_27.BackColor = System.Drawing.Color.Transparent
        Me.XRay_PF_27.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.XRay_PF_27.Location = New System.Drawing.Point(215, 171)
        Me.XRay_PF_27.Name = "XRay_PF_27"
        Me.XRay_PF_27.Size = New System.Drawing.Size(100, 50)
        Me.XRay_PF_27.TabIndex = 372
        Me.XRay_PF_27.TabStop = False
        '
        'XRay_PF_28
        '
        Me.XRay_PF_28.BackColor = System.Drawing.Color.Transparent
        Me.XRay_PF_28.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.XRay_PF_28.Location = New System.Drawing.Point(321, 171)
        Me.XRay_PF_28.Name = "XRay_PF_28"
        Me.XRay_PF_28.Size = New System.Drawing.Size(100, 50)
        Me.XRay_PF_28.TabIndex = 373
        Me.XRay_PF_28.TabStop = False
        '
        'XRay_PF_29
        '
        Me.XRay_PF_29.BackColor = System.Drawing.Color.Transparent
        Me.XRay_PF_29.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.XRay_PF_29.Location = New System.Drawing.Point(427, 171)
        Me.XRay_PF_29.Name = "XRay_PF_29"
        Me.XRay_PF_29.Size = New System.Drawing.Size(100, 50)
        Me.XRay_PF_29.TabIndex = 374
        Me.XRay_PF_29.TabStop = False
        '
        'XRay_PF_30
        '
        Me.XRay_PF_30.BackColor = System.Drawing.Color.Transparent
        Me.XRay_PF_30.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.XRay_PF_30.Location = New System.Drawing.Point(533, 171)
        Me.XRay_PF_30.Name = "XRay_PF_30"
        Me.XRay_PF_30.Size = New System.Drawing.Size(100, 50)
        Me.XRay_PF_30.TabIndex = 375
        Me.XRay_PF_30.TabStop = False
        '
        'XRay_PF_31
        '
        Me.XRay_PF_31.BackColor = System.Drawing.Color.Transparent
        Me.XRay_PF_31.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.XRay_PF_31.Location = New System.Drawing.Point(639, 171)
        Me.XRay_PF_31.Name = "XRay_PF_31"
        Me.XRay_PF_31.Size = New System.Drawing.Size(100, 50)
        Me.XRay_PF_31.TabIndex = 376
        Me.XRay_PF_31.TabStop = False
        '
        'XRay_PF_32
        '
        Me.XRay_PF_32.BackColor = System.Drawing.Color.Transparent
        Me.XRay_PF_32.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.XRay_PF_32.Location = New System.Drawing.Point(745, 171)
        Me.XRay_PF_32.Name = "XRay_PF_32"
        Me.XRay_PF_32.Size = New System.Drawing.Size(100, 50)
        Me.XRay_PF_32.TabIndex = 377
        Me.XRay_PF_32.TabStop = False
        '
        'XRay_PF_33
        '
        Me.XRay_PF_33.BackColor = System.Drawing.Color.Transparent
        Me.XRay_PF_33.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.XRay_PF_33.Location = New System.Drawing.Point(3, 227)
        Me.XRay_PF_33.Name = "XRay_PF_33"
        Me.XRay_PF_33.Size = New System.Drawing.Size(100, 50)
        Me.XRay_PF_33.TabIndex = 378
        Me.XRay_PF_33.TabStop = False
        '
        'XRay_PF_34
        '
        Me.XRay_PF_34.BackColor = System.Drawing.Color.Transparent
        Me.XRay_PF_34.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.XRay_PF_34.Location = New System.Drawing.Point(109, 227)
        Me.XRay_PF_34.Name = "XRay_PF_34"
        Me.XRay_PF_34.Size = New System.Drawing.Size(100, 50)
        Me.XRay_PF_34.TabIndex = 379
        Me.XRay_PF_34.TabStop = False
        '
        'XRay_PF_35
        '
        Me.XRay_PF_35.BackColor = System.Drawing.Color.Transparent
        Me.XRay_PF_35.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.XRay_PF_35.Location = New System.Drawing.Point(215, 227)
        Me.XRay_PF_35.Name = "XRay_PF_35"
        Me.XRay_PF_35.Size = New System.Drawing.Size(100, 50)
        Me.XRay_PF_35.TabIndex = 380
        Me.XRay_PF_35.TabStop = False
        '
        'XRay_PF_36
        '
        Me.XRay_PF_36.BackColor = System.Drawing.Color.Transparent
        Me.XRay_PF_36.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.XRay_PF_36.Location = New System.Drawing.Point(321, 227)
        Me.XRay_PF_36.Name = "XRay_PF_36"
        Me.XRay_PF_36.Size = New System.Drawing.Size(100, 50)
        Me.XRay_PF_36.TabIndex = 381
        Me.XRay_PF_36.TabStop = False
        '
        'XRay_PF_37
        '
        Me.XRay_PF_37.BackColor = System.Drawing.Color.Transparent
        Me.XRay_PF_37.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.XRay_PF_37.Location = New System.Drawing.Point(427, 227)
        Me.XRay_PF_37.Name = "XRay_PF_37"
        Me.XRay_PF_37.Size = New System.Drawing.Size(100, 50)
        Me.XRay_PF_37.TabIndex = 382
        Me.XRay_PF_37.TabStop = False
        '
        'XRay_PF_38
        '
        Me.XRay_PF_38.BackColor = System.Drawing.Color.Transparent
        Me.XRay_PF_38.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.XRay_PF_38.Location = New System.Drawing.Point(533, 227)
        Me.XRay_PF_38.Name = "XRay_PF_38"
        Me.XRay_PF_38.Size = New System.Drawing.Size(100, 50)
        Me.XRay_PF_38.TabIndex = 383
        Me.XRay_PF_38.TabStop = False
        '
        'XRay_PF_39
        '
        Me.XRay_PF_39.BackColor = System.Drawing.Color.Transparent
        Me.XRay_PF_39.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.XRay_PF_39.Location = New System.Drawing.Point(639, 227)
        Me.XRay_PF_39.Name = "XRay_PF_39"
        Me.XRay_PF_39.Size = New System.Drawing.Size(100, 50)
        Me.XRay_PF_39.TabIndex = 384
        Me.XRay_PF_39.TabStop = False
        '
        'XRay_PF_40
        '
        Me.XRay_PF_40.BackColor = System.Drawing.Color.Transparent
        Me.XRay_PF_40.ContextMenuStrip = Me.ContextMenuStrip_XRay
        Me.XRay_PF_40.Location = New System.Drawing.Point(745, 227)
        Me.XRay_PF_40.Name = "XRay_PF_40"
        Me.XRay_PF_40.Size = New System.Drawing.Size(100, 50)
        Me.XRay_PF_40.TabIndex = 385
        Me.XRay_PF_40.TabStop = False
        '
        'lbl_title
        '
        Me.lbl_title.AutoSize = True
        Me.lbl_title.BackColor = System.Drawing.Color.Transparent
        Me.lbl_title.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_title.ForeColor = System.Drawing.Color.Honeydew
        Me.lbl_title.Location = New System.Drawing.Point(440, 37)
        Me.lbl_title.Name = "lbl_title"
        Me.lbl_title.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_title.Size = New System.Drawing.Size(105, 26)
        Me.lbl_title.TabIndex = 444
        Me.lbl_title.Text = "Label Title"
        Me.lbl_title.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolTip_Correction
        '
        Me.ToolTip_Correction.ToolTipTitle = "Pole figures correction"
        '
        'CmB_Pole_figure_selection
        '
        Me.CmB_Pole_figure_selection.BackColor = System.Drawing.Color.DodgerBlue
        Me.CmB_Pole_figure_selection.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmB_Pole_figure_selection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CmB_Pole_figure_selection.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CmB_Pole_figure_selection.FormattingEnabled = True
        Me.CmB_Pole_figure_selection.Location = New System.Drawing.Point(197, 31)
        Me.CmB_Pole_figure_selection.Name = "CmB_Pole_figure_selection"
        Me.CmB_Pole_figure_selection.Size = New System.Drawing.Size(56, 21)
        Me.CmB_Pole_figure_selection.TabIndex = 347
        Me.ToolTip_Correction.SetToolTip(Me.CmB_Pole_figure_selection, "Select the pole figure")
        '
        'btn_detect_rotZ
        '
        Me.btn_detect_rotZ.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_detect_rotZ.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_detect_rotZ.Font = New System.Drawing.Font("Candara", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_detect_rotZ.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_detect_rotZ.Location = New System.Drawing.Point(197, 66)
        Me.btn_detect_rotZ.Name = "btn_detect_rotZ"
        Me.btn_detect_rotZ.Size = New System.Drawing.Size(68, 21)
        Me.btn_detect_rotZ.TabIndex = 489
        Me.btn_detect_rotZ.Text = "Detect Rotation"
        Me.ToolTip_Correction.SetToolTip(Me.btn_detect_rotZ, "Try to find the rotation angle/Z axis automatically")
        Me.btn_detect_rotZ.UseVisualStyleBackColor = False
        '
        'NUD_Rotation_Z
        '
        Me.NUD_Rotation_Z.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Rotation_Z.DecimalPlaces = 1
        Me.NUD_Rotation_Z.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.NUD_Rotation_Z.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Rotation_Z.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Rotation_Z.Location = New System.Drawing.Point(131, 67)
        Me.NUD_Rotation_Z.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.NUD_Rotation_Z.Minimum = New Decimal(New Integer() {180, 0, 0, -2147483648})
        Me.NUD_Rotation_Z.Name = "NUD_Rotation_Z"
        Me.NUD_Rotation_Z.Size = New System.Drawing.Size(55, 20)
        Me.NUD_Rotation_Z.TabIndex = 355
        Me.NUD_Rotation_Z.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Correction.SetToolTip(Me.NUD_Rotation_Z, "Enter the rotation angle/Z axis")
        '
        'CB_SampleSym
        '
        Me.CB_SampleSym.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_SampleSym.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_SampleSym.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.CB_SampleSym.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_SampleSym.FormattingEnabled = True
        Me.CB_SampleSym.Items.AddRange(New Object() {"None", "Monoclinic / X", "Monoclinic / Y", "Monoclinic / Z", "Orthorhombic", "Axisymmetric / Z"})
        Me.CB_SampleSym.Location = New System.Drawing.Point(133, 31)
        Me.CB_SampleSym.Name = "CB_SampleSym"
        Me.CB_SampleSym.Size = New System.Drawing.Size(132, 21)
        Me.CB_SampleSym.TabIndex = 106
        Me.ToolTip_Correction.SetToolTip(Me.CB_SampleSym, "Select the imposed sample symmetry")
        '
        'ToolTip_Analyse
        '
        Me.ToolTip_Analyse.ToolTipTitle = "ODF calculation"
        '
        'ListView_xray_exp
        '
        Me.ListView_xray_exp.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.ListView_xray_exp.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView_xray_exp.CheckBoxes = True
        Me.ListView_xray_exp.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1})
        Me.ListView_xray_exp.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView_xray_exp.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ListView_xray_exp.HideSelection = False
        ListViewItem1.StateImageIndex = 0
        ListViewItem2.StateImageIndex = 0
        ListViewItem3.StateImageIndex = 0
        ListViewItem4.StateImageIndex = 0
        ListViewItem5.StateImageIndex = 0
        ListViewItem6.StateImageIndex = 0
        ListViewItem7.StateImageIndex = 0
        ListViewItem8.StateImageIndex = 0
        ListViewItem9.StateImageIndex = 0
        ListViewItem10.StateImageIndex = 0
        ListViewItem11.StateImageIndex = 0
        ListViewItem12.StateImageIndex = 0
        ListViewItem13.StateImageIndex = 0
        ListViewItem14.StateImageIndex = 0
        ListViewItem15.StateImageIndex = 0
        ListViewItem16.StateImageIndex = 0
        ListViewItem17.StateImageIndex = 0
        ListViewItem18.StateImageIndex = 0
        ListViewItem19.StateImageIndex = 0
        ListViewItem20.StateImageIndex = 0
        ListViewItem21.StateImageIndex = 0
        ListViewItem22.StateImageIndex = 0
        ListViewItem23.StateImageIndex = 0
        ListViewItem24.StateImageIndex = 0
        ListViewItem25.StateImageIndex = 0
        ListViewItem26.StateImageIndex = 0
        ListViewItem27.StateImageIndex = 0
        ListViewItem28.StateImageIndex = 0
        ListViewItem29.StateImageIndex = 0
        ListViewItem30.StateImageIndex = 0
        ListViewItem31.StateImageIndex = 0
        ListViewItem32.StateImageIndex = 0
        ListViewItem33.StateImageIndex = 0
        ListViewItem34.StateImageIndex = 0
        ListViewItem35.StateImageIndex = 0
        ListViewItem36.StateImageIndex = 0
        ListViewItem37.StateImageIndex = 0
        ListViewItem38.StateImageIndex = 0
        ListViewItem39.StateImageIndex = 0
        ListViewItem40.StateImageIndex = 0
        ListViewItem41.StateImageIndex = 0
        ListViewItem42.StateImageIndex = 0
        ListViewItem43.StateImageIndex = 0
        ListViewItem44.StateImageIndex = 0
        ListViewItem45.StateImageIndex = 0
        ListViewItem46.StateImageIndex = 0
        ListViewItem47.StateImageIndex = 0
        ListViewItem48.StateImageIndex = 0
        ListViewItem49.StateImageIndex = 0
        ListViewItem50.StateImageIndex = 0
        ListViewItem51.StateImageIndex = 0
        ListViewItem52.StateImageIndex = 0
        ListViewItem53.StateImageIndex = 0
        ListViewItem54.StateImageIndex = 0
        ListViewItem55.StateImageIndex = 0
        ListViewItem56.StateImageIndex = 0
        ListViewItem57.StateImageIndex = 0
        ListViewItem58.StateImageIndex = 0
        ListViewItem59.StateImageIndex = 0
        ListViewItem60.StateImageIndex = 0
        ListViewItem61.StateImageIndex = 0
        ListViewItem62.StateImageIndex = 0
        ListViewItem63.StateImageIndex = 0
        ListViewItem64.StateImageIndex = 0
        ListViewItem65.StateImageIndex = 0
        ListViewItem66.StateImageIndex = 0
        ListViewItem67.StateImageIndex = 0
        ListViewItem68.StateImageIndex = 0
        ListViewItem69.StateImageIndex = 0
        ListViewItem70.StateImageIndex = 0
        ListViewItem71.StateImageIndex = 0
        ListViewItem72.StateImageIndex = 0
        Me.ListView_xray_exp.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem2, ListViewItem3, ListViewItem4, ListViewItem5, ListViewItem6, ListViewItem7, ListViewItem8, ListViewItem9, ListViewItem10, ListViewItem11, ListViewItem12, ListViewItem13, ListViewItem14, ListViewItem15, ListViewItem16, ListViewItem17, ListViewItem18, ListViewItem19, ListViewItem20, ListViewItem21, ListViewItem22, ListViewItem23, ListViewItem24, ListViewItem25, ListViewItem26, ListViewItem27, ListViewItem28, ListViewItem29, ListViewItem30, ListViewItem31, ListViewItem32, ListViewItem33, ListViewItem34, ListViewItem35, ListViewItem36, ListViewItem37, ListViewItem38, ListViewItem39, ListViewItem40, ListViewItem41, ListViewItem42, ListViewItem43, ListViewItem44, ListViewItem45, ListViewItem46, ListViewItem47, ListViewItem48, ListViewItem49, ListViewItem50, ListViewItem51, ListViewItem52, ListViewItem53, ListViewItem54, ListViewItem55, ListViewItem56, ListViewItem57, ListViewItem58, ListViewItem59, ListViewItem60, ListViewItem61, ListViewItem62, ListViewItem63, ListViewItem64, ListViewItem65, ListViewItem66, ListViewItem67, ListViewItem68, ListViewItem69, ListViewItem70, ListViewItem71, ListViewItem72})
        Me.ListView_xray_exp.Location = New System.Drawing.Point(6, 22)
        Me.ListView_xray_exp.Name = "ListView_xray_exp"
        Me.ListView_xray_exp.Size = New System.Drawing.Size(261, 69)
        Me.ListView_xray_exp.TabIndex = 250
        Me.ToolTip_Analyse.SetToolTip(Me.ListView_xray_exp, "Select the pole figure set used for the analysis")
        Me.ListView_xray_exp.UseCompatibleStateImageBehavior = False
        Me.ListView_xray_exp.View = System.Windows.Forms.View.List
        '
        'RB_apy
        '
        Me.RB_apy.AutoSize = True
        Me.RB_apy.Cursor = System.Windows.Forms.Cursors.Default
        Me.RB_apy.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_apy.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_apy.Location = New System.Drawing.Point(228, 26)
        Me.RB_apy.Name = "RB_apy"
        Me.RB_apy.Size = New System.Drawing.Size(31, 19)
        Me.RB_apy.TabIndex = 120
        Me.RB_apy.Text = "y"
        Me.ToolTip_Analyse.SetToolTip(Me.RB_apy, "a-crystal axis // Y-sample axis")
        Me.RB_apy.UseVisualStyleBackColor = True
        '
        'RB_apx
        '
        Me.RB_apx.AutoSize = True
        Me.RB_apx.Checked = True
        Me.RB_apx.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_apx.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_apx.Location = New System.Drawing.Point(192, 26)
        Me.RB_apx.Name = "RB_apx"
        Me.RB_apx.Size = New System.Drawing.Size(32, 19)
        Me.RB_apx.TabIndex = 119
        Me.RB_apx.TabStop = True
        Me.RB_apx.Text = "x"
        Me.ToolTip_Analyse.SetToolTip(Me.RB_apx, "a-crystal axis // X-sample axis")
        Me.RB_apx.UseVisualStyleBackColor = True
        '
        'DataGridView_PoleFig
        '
        Me.DataGridView_PoleFig.AllowUserToAddRows = False
        Me.DataGridView_PoleFig.AllowUserToDeleteRows = False
        Me.DataGridView_PoleFig.AllowUserToResizeColumns = False
        Me.DataGridView_PoleFig.AllowUserToResizeRows = False
        Me.DataGridView_PoleFig.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.DataGridView_PoleFig.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGridView_PoleFig.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.Raised
        Me.DataGridView_PoleFig.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_PoleFig.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView_PoleFig.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_PoleFig.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn15})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(53, Byte), Integer), CType(CType(64, Byte), Integer))
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView_PoleFig.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView_PoleFig.EnableHeadersVisualStyles = False
        Me.DataGridView_PoleFig.GridColor = System.Drawing.Color.White
        Me.DataGridView_PoleFig.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.DataGridView_PoleFig.Location = New System.Drawing.Point(2, 4)
        Me.DataGridView_PoleFig.Name = "DataGridView_PoleFig"
        Me.DataGridView_PoleFig.RowHeadersVisible = False
        Me.DataGridView_PoleFig.RowHeadersWidth = 28
        Me.DataGridView_PoleFig.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView_PoleFig.Size = New System.Drawing.Size(255, 121)
        Me.DataGridView_PoleFig.TabIndex = 115
        Me.ToolTip_Analyse.SetToolTip(Me.DataGridView_PoleFig, "Enter the recalculated pole figure")
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "#1"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.Width = 50
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "#2"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.Width = 50
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = "#3"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.Width = 50
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.HeaderText = "#4"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.Width = 50
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.HeaderText = "#5"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.Width = 50
        '
        'NUD_Isotropic_Part
        '
        Me.NUD_Isotropic_Part.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Isotropic_Part.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_Isotropic_Part.DecimalPlaces = 2
        Me.NUD_Isotropic_Part.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Isotropic_Part.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Isotropic_Part.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_Isotropic_Part.Location = New System.Drawing.Point(187, 27)
        Me.NUD_Isotropic_Part.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Isotropic_Part.Name = "NUD_Isotropic_Part"
        Me.NUD_Isotropic_Part.Size = New System.Drawing.Size(48, 20)
        Me.NUD_Isotropic_Part.TabIndex = 107
        Me.NUD_Isotropic_Part.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Analyse.SetToolTip(Me.NUD_Isotropic_Part, "Enter the guessed isotropic part of the ODF")
        '
        'NUD_rang1b
        '
        Me.NUD_rang1b.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_rang1b.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_rang1b.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_rang1b.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_rang1b.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_rang1b.Location = New System.Drawing.Point(187, 82)
        Me.NUD_rang1b.Maximum = New Decimal(New Integer() {46, 0, 0, 0})
        Me.NUD_rang1b.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NUD_rang1b.Name = "NUD_rang1b"
        Me.NUD_rang1b.Size = New System.Drawing.Size(48, 20)
        Me.NUD_rang1b.TabIndex = 104
        Me.NUD_rang1b.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Analyse.SetToolTip(Me.NUD_rang1b, "Enter the extended rang of series expansion")
        Me.NUD_rang1b.Value = New Decimal(New Integer() {18, 0, 0, 0})
        '
        'NUD_rang1a
        '
        Me.NUD_rang1a.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_rang1a.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_rang1a.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_rang1a.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_rang1a.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_rang1a.Location = New System.Drawing.Point(187, 55)
        Me.NUD_rang1a.Maximum = New Decimal(New Integer() {46, 0, 0, 0})
        Me.NUD_rang1a.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.NUD_rang1a.Name = "NUD_rang1a"
        Me.NUD_rang1a.Size = New System.Drawing.Size(48, 20)
        Me.NUD_rang1a.TabIndex = 103
        Me.NUD_rang1a.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Analyse.SetToolTip(Me.NUD_rang1a, "Enter the initial rang of series expansion")
        Me.NUD_rang1a.Value = New Decimal(New Integer() {16, 0, 0, 0})
        '
        'NUD_rang2
        '
        Me.NUD_rang2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_rang2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_rang2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_rang2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_rang2.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_rang2.Location = New System.Drawing.Point(187, 109)
        Me.NUD_rang2.Maximum = New Decimal(New Integer() {45, 0, 0, 0})
        Me.NUD_rang2.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.NUD_rang2.Name = "NUD_rang2"
        Me.NUD_rang2.Size = New System.Drawing.Size(48, 20)
        Me.NUD_rang2.TabIndex = 103
        Me.NUD_rang2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Analyse.SetToolTip(Me.NUD_rang2, "Enter the odd rang of series expansion")
        Me.NUD_rang2.Value = New Decimal(New Integer() {17, 0, 0, 0})
        '
        'NUD_MaxDecli
        '
        Me.NUD_MaxDecli.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MaxDecli.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_MaxDecli.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_MaxDecli.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MaxDecli.Location = New System.Drawing.Point(187, 136)
        Me.NUD_MaxDecli.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.NUD_MaxDecli.Name = "NUD_MaxDecli"
        Me.NUD_MaxDecli.Size = New System.Drawing.Size(48, 20)
        Me.NUD_MaxDecli.TabIndex = 103
        Me.NUD_MaxDecli.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ToolTip_Analyse.SetToolTip(Me.NUD_MaxDecli, "Enter the maximal tilt angle used for the analysis")
        Me.NUD_MaxDecli.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'ToolTip_Plotting
        '
        Me.ToolTip_Plotting.ToolTipTitle = "Plotting"
        '
        'CB_All_Same_Level_Rec
        '
        Me.CB_All_Same_Level_Rec.AutoSize = True
        Me.CB_All_Same_Level_Rec.BackColor = System.Drawing.Color.Transparent
        Me.CB_All_Same_Level_Rec.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_All_Same_Level_Rec.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_All_Same_Level_Rec.Location = New System.Drawing.Point(11, 86)
        Me.CB_All_Same_Level_Rec.Name = "CB_All_Same_Level_Rec"
        Me.CB_All_Same_Level_Rec.Size = New System.Drawing.Size(111, 19)
        Me.CB_All_Same_Level_Rec.TabIndex = 346
        Me.CB_All_Same_Level_Rec.Text = "All Same Levels"
        Me.ToolTip_Plotting.SetToolTip(Me.CB_All_Same_Level_Rec, "apply the same values of isolines for all experimental pole figures")
        Me.CB_All_Same_Level_Rec.UseVisualStyleBackColor = False
        '
        'CB_Rec_circle
        '
        Me.CB_Rec_circle.AutoSize = True
        Me.CB_Rec_circle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Rec_circle.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Rec_circle.Location = New System.Drawing.Point(143, 29)
        Me.CB_Rec_circle.Name = "CB_Rec_circle"
        Me.CB_Rec_circle.Size = New System.Drawing.Size(63, 19)
        Me.CB_Rec_circle.TabIndex = 342
        Me.CB_Rec_circle.Text = "Circles"
        Me.ToolTip_Plotting.SetToolTip(Me.CB_Rec_circle, "plot a circle at each node of the pole figure")
        Me.CB_Rec_circle.UseVisualStyleBackColor = True
        '
        'CB_Rec_Isolines
        '
        Me.CB_Rec_Isolines.AutoSize = True
        Me.CB_Rec_Isolines.Checked = True
        Me.CB_Rec_Isolines.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_Rec_Isolines.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Rec_Isolines.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Rec_Isolines.Location = New System.Drawing.Point(71, 29)
        Me.CB_Rec_Isolines.Name = "CB_Rec_Isolines"
        Me.CB_Rec_Isolines.Size = New System.Drawing.Size(68, 19)
        Me.CB_Rec_Isolines.TabIndex = 343
        Me.CB_Rec_Isolines.Text = "Isolines"
        Me.ToolTip_Plotting.SetToolTip(Me.CB_Rec_Isolines, "Plot the contour levels")
        Me.CB_Rec_Isolines.UseVisualStyleBackColor = True
        '
        'CB_Rec_Filled
        '
        Me.CB_Rec_Filled.AutoSize = True
        Me.CB_Rec_Filled.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_Rec_Filled.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Rec_Filled.Location = New System.Drawing.Point(11, 29)
        Me.CB_Rec_Filled.Name = "CB_Rec_Filled"
        Me.CB_Rec_Filled.Size = New System.Drawing.Size(56, 19)
        Me.CB_Rec_Filled.TabIndex = 344
        Me.CB_Rec_Filled.Text = "Filled"
        '
    End Sub

End Class
