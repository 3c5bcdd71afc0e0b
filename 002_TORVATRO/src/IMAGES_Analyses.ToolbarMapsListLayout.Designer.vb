Partial Class IMAGES_Analyses
    Inherits System.Windows.Forms.Form

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(IMAGES_Analyses))

        Panel_TabControl_EBSD.Controls.Add(FlowLayoutPanel10)
        Panel_TabControl_EBSD.Controls.Add(Panel_cache)
        Panel_TabControl_EBSD.Controls.Add(Panel76)
        Panel_TabControl_EBSD.Controls.Add(Tab_Control_OPTI)

        Panel_TabControl_EBSD.Location = New System.Drawing.Point(5, 35)
        Panel_TabControl_EBSD.Name = "Panel_TabControl_EBSD"
        Panel_TabControl_EBSD.Size = New System.Drawing.Size(458, 760)
        Panel_TabControl_EBSD.TabIndex = 572
        '
        'FlowLayoutPanel10
        '
        FlowLayoutPanel10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        FlowLayoutPanel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))

        FlowLayoutPanel10.Controls.Add(Btn_menu_Sample)
        FlowLayoutPanel10.Controls.Add(Btn_menu_Treatement)
        FlowLayoutPanel10.Controls.Add(Btn_menu_Analysis)
        FlowLayoutPanel10.Controls.Add(Btn_menu_Results)
        FlowLayoutPanel10.Controls.Add(Btn_menu_Miscellaneous)

        FlowLayoutPanel10.ForeColor = System.Drawing.Color.DimGray
        FlowLayoutPanel10.Location = New System.Drawing.Point(1, 1)
        FlowLayoutPanel10.Name = "FlowLayoutPanel10"
        FlowLayoutPanel10.Size = New System.Drawing.Size(140, 759)
        FlowLayoutPanel10.TabIndex = 544
        '
        'ToolStripBtnGrid
        '
        ToolStripBtnGrid.AutoSize = False
        ToolStripBtnGrid.BackColor = System.Drawing.Color.Transparent
        ToolStripBtnGrid.BackgroundImage = CType(resources.GetObject("ToolStripBtnGrid.BackgroundImage"), System.Drawing.Image)
        ToolStripBtnGrid.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        ToolStripBtnGrid.CheckOnClick = True
        ToolStripBtnGrid.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        ToolStripBtnGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ToolStripBtnGrid.ForeColor = System.Drawing.Color.GreenYellow
        ToolStripBtnGrid.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        ToolStripBtnGrid.ImageTransparentColor = System.Drawing.Color.Magenta
        ToolStripBtnGrid.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        ToolStripBtnGrid.Name = "ToolStripBtnGrid"
        ToolStripBtnGrid.Size = New System.Drawing.Size(25, 25)
        ToolStripBtnGrid.ToolTipText = "Show Grid"
        ToolStripBtnGrid.Visible = False
        '
        'ToolStripBtn_Grain_ID
        '
        ToolStripBtn_Grain_ID.AutoSize = False
        ToolStripBtn_Grain_ID.BackgroundImage = My.Resources.Resources.quill
        ToolStripBtn_Grain_ID.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        ToolStripBtn_Grain_ID.CheckOnClick = True
        ToolStripBtn_Grain_ID.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        ToolStripBtn_Grain_ID.ImageTransparentColor = System.Drawing.Color.Magenta
        ToolStripBtn_Grain_ID.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        ToolStripBtn_Grain_ID.Name = "ToolStripBtn_Grain_ID"
        ToolStripBtn_Grain_ID.Size = New System.Drawing.Size(25, 25)
        ToolStripBtn_Grain_ID.Text = "ToolStripBtn_calc"
        ToolStripBtn_Grain_ID.ToolTipText = "Gives the grain ID number when click on it."
        '
        'ToolStripBtnLegend
        '
        ToolStripBtnLegend.AutoSize = False
        ToolStripBtnLegend.BackColor = System.Drawing.Color.Transparent
        ToolStripBtnLegend.BackgroundImage = CType(resources.GetObject("ToolStripBtnLegend.BackgroundImage"), System.Drawing.Image)
        ToolStripBtnLegend.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        ToolStripBtnLegend.Checked = True
        ToolStripBtnLegend.CheckOnClick = True
        ToolStripBtnLegend.CheckState = System.Windows.Forms.CheckState.Checked
        ToolStripBtnLegend.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        ToolStripBtnLegend.Font = New System.Drawing.Font("Webdings", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        ToolStripBtnLegend.ForeColor = System.Drawing.Color.GreenYellow
        ToolStripBtnLegend.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        ToolStripBtnLegend.ImageTransparentColor = System.Drawing.Color.Magenta
        ToolStripBtnLegend.Margin = New System.Windows.Forms.Padding(0, 8, 0, 5)
        ToolStripBtnLegend.Name = "ToolStripBtnLegend"
        ToolStripBtnLegend.Size = New System.Drawing.Size(25, 25)
        ToolStripBtnLegend.ToolTipText = "Show/Hide Legend"
        ToolStripBtnLegend.Visible = False
        '
        'ToolStripSeparator8
        '
        ToolStripSeparator8.Name = "ToolStripSeparator8"
        ToolStripSeparator8.Size = New System.Drawing.Size(33, 6)
        '
        'ToolStripBtnSuper
        '
        ToolStripBtnSuper.AutoSize = False
        ToolStripBtnSuper.BackColor = System.Drawing.Color.Transparent
        ToolStripBtnSuper.BackgroundImage = CType(resources.GetObject("ToolStripBtnSuper.BackgroundImage"), System.Drawing.Image)
        ToolStripBtnSuper.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        ToolStripBtnSuper.CheckOnClick = True
        ToolStripBtnSuper.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        ToolStripBtnSuper.ImageTransparentColor = System.Drawing.Color.Magenta
        ToolStripBtnSuper.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        ToolStripBtnSuper.Name = "ToolStripBtnSuper"
        ToolStripBtnSuper.Size = New System.Drawing.Size(25, 25)
        ToolStripBtnSuper.ToolTipText = "Superimpose maps"
        '
        'ToolStripGlasses
        '
        ToolStripGlasses.AutoSize = False
        ToolStripGlasses.BackColor = System.Drawing.Color.Transparent
        ToolStripGlasses.BackgroundImage = CType(resources.GetObject("ToolStripGlasses.BackgroundImage"), System.Drawing.Image)
        ToolStripGlasses.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        ToolStripGlasses.CheckOnClick = True
        ToolStripGlasses.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        ToolStripGlasses.ImageTransparentColor = System.Drawing.Color.Magenta
        ToolStripGlasses.Name = "ToolStripGlasses"
        ToolStripGlasses.Size = New System.Drawing.Size(25, 25)
        ToolStripGlasses.Text = "ToolStripGlasses"
        ToolStripGlasses.ToolTipText = "Glasses to zoom in"
        '
        'ToolStripBtnResize
        '
        ToolStripBtnResize.AutoSize = False
        ToolStripBtnResize.BackColor = System.Drawing.Color.Transparent
        ToolStripBtnResize.BackgroundImage = CType(resources.GetObject("ToolStripBtnResize.BackgroundImage"), System.Drawing.Image)
        ToolStripBtnResize.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        ToolStripBtnResize.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        ToolStripBtnResize.Font = New System.Drawing.Font("Webdings", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        ToolStripBtnResize.ForeColor = System.Drawing.Color.GreenYellow
        ToolStripBtnResize.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        ToolStripBtnResize.ImageTransparentColor = System.Drawing.Color.Magenta
        ToolStripBtnResize.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        ToolStripBtnResize.Name = "ToolStripBtnResize"
        ToolStripBtnResize.RightToLeft = System.Windows.Forms.RightToLeft.No
        ToolStripBtnResize.Size = New System.Drawing.Size(25, 25)
        ToolStripBtnResize.Text = ""
        ToolStripBtnResize.ToolTipText = "Resize back to original size"
        '
        'ToolStripBtnZoomMoins
        '
        ToolStripBtnZoomMoins.AutoSize = False
        ToolStripBtnZoomMoins.BackColor = System.Drawing.Color.Transparent
        ToolStripBtnZoomMoins.BackgroundImage = CType(resources.GetObject("ToolStripBtnZoomMoins.BackgroundImage"), System.Drawing.Image)
        ToolStripBtnZoomMoins.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        ToolStripBtnZoomMoins.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        ToolStripBtnZoomMoins.Font = New System.Drawing.Font("Webdings", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        ToolStripBtnZoomMoins.ForeColor = System.Drawing.Color.GreenYellow
        ToolStripBtnZoomMoins.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        ToolStripBtnZoomMoins.ImageTransparentColor = System.Drawing.Color.Magenta
        ToolStripBtnZoomMoins.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        ToolStripBtnZoomMoins.Name = "ToolStripBtnZoomMoins"
        ToolStripBtnZoomMoins.Size = New System.Drawing.Size(25, 25)
        ToolStripBtnZoomMoins.Text = ""
        ToolStripBtnZoomMoins.TextAlign = System.Drawing.ContentAlignment.TopCenter
        ToolStripBtnZoomMoins.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical90
        ToolStripBtnZoomMoins.ToolTipText = "Zoom Out"
        '
        'ToolStripBtnZoomPlus
        '
        ToolStripBtnZoomPlus.AutoSize = False
        ToolStripBtnZoomPlus.BackColor = System.Drawing.Color.Transparent
        ToolStripBtnZoomPlus.BackgroundImage = CType(resources.GetObject("ToolStripBtnZoomPlus.BackgroundImage"), System.Drawing.Image)
        ToolStripBtnZoomPlus.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        ToolStripBtnZoomPlus.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        ToolStripBtnZoomPlus.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        ToolStripBtnZoomPlus.ImageTransparentColor = System.Drawing.Color.Magenta
        ToolStripBtnZoomPlus.Margin = New System.Windows.Forms.Padding(0, 10, 0, 5)
        ToolStripBtnZoomPlus.Name = "ToolStripBtnZoomPlus"
        ToolStripBtnZoomPlus.Size = New System.Drawing.Size(25, 25)
        ToolStripBtnZoomPlus.Text = "ToolStripButton1"
        ToolStripBtnZoomPlus.TextAlign = System.Drawing.ContentAlignment.TopCenter
        ToolStripBtnZoomPlus.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical90
        ToolStripBtnZoomPlus.ToolTipText = "Zoom In"
        '
        'ToolStripBtnRedo
        '
        ToolStripBtnRedo.AutoSize = False
        ToolStripBtnRedo.BackColor = System.Drawing.Color.Transparent
        ToolStripBtnRedo.BackgroundImage = My.Resources.Resources.redo_bleu
        ToolStripBtnRedo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        ToolStripBtnRedo.CheckOnClick = True
        ToolStripBtnRedo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        ToolStripBtnRedo.ImageTransparentColor = System.Drawing.Color.Magenta
        ToolStripBtnRedo.Name = "ToolStripBtnRedo"
        ToolStripBtnRedo.Size = New System.Drawing.Size(25, 25)
        ToolStripBtnRedo.ToolTipText = "Reset the image to original one"
        '
        'Histogram1
        '
        Histogram1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Histogram1.Color = System.Drawing.Color.Gray
        Histogram1.ForeColor = System.Drawing.SystemColors.ControlText
        Histogram1.Location = New System.Drawing.Point(8, 606)
        Histogram1.Name = "Histogram1"
        Histogram1.Size = New System.Drawing.Size(211, 91)
        Histogram1.TabIndex = 427
        Histogram1.Text = "0"
        Histogram1.Values = Nothing
        '
        'ToolStrip1
        '
        ToolStrip1.AutoSize = False
        ToolStrip1.BackColor = System.Drawing.Color.Transparent
        ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        ToolStrip1.GripMargin = New System.Windows.Forms.Padding(0)
        ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {ToolStripBtnRedo, ToolStripBtnZoomPlus, ToolStripBtnZoomMoins, ToolStripBtnResize, ToolStripGlasses, ToolStripBtnSuper, ToolStripSeparator8, ToolStripBtnLegend, ToolStripBtn_Grain_ID, ToolStripMeasure, ToolStripBtnGrid, ToolStripBtn_Scale_Bar, ToolStripSeparator9, ToolStripBtnInstantPlot, ToolStripButton_3D_EBSDmap, ToolStrip_btnshowmax, ToolStripSeparator12, ToolStripBT_Crop, ToolStripButton_Edit_Trait, ToolStripBtn_Grains})
        ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        ToolStrip1.Location = New System.Drawing.Point(0, 4)
        ToolStrip1.Name = "ToolStrip1"
        ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        ToolStrip1.RightToLeft = System.Windows.Forms.RightToLeft.No
        ToolStrip1.Size = New System.Drawing.Size(35, 5937)
        ToolStrip1.TabIndex = 30
        ToolStrip1.Text = "ToolStrip1"

        '
        'ToolStripMeasure
        '
        ToolStripMeasure.AutoSize = False
        ToolStripMeasure.BackColor = System.Drawing.Color.Transparent
        ToolStripMeasure.BackgroundImage = CType(resources.GetObject("ToolStripMeasure.BackgroundImage"), System.Drawing.Image)
        ToolStripMeasure.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        ToolStripMeasure.CheckOnClick = True
        ToolStripMeasure.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        ToolStripMeasure.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        ToolStripMeasure.ForeColor = System.Drawing.Color.GreenYellow
        ToolStripMeasure.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        ToolStripMeasure.ImageTransparentColor = System.Drawing.Color.Magenta
        ToolStripMeasure.Margin = New System.Windows.Forms.Padding(0, 8, 0, 5)
        ToolStripMeasure.Name = "ToolStripMeasure"
        ToolStripMeasure.Size = New System.Drawing.Size(25, 25)
        ToolStripMeasure.Text = ""
        ToolStripMeasure.ToolTipText = "Measure Length"
        '
        'ToolStripBtn_Scale_Bar
        '
        ToolStripBtn_Scale_Bar.AutoSize = False
        ToolStripBtn_Scale_Bar.BackColor = System.Drawing.Color.Transparent
        ToolStripBtn_Scale_Bar.BackgroundImage = My.Resources.Resources.ScaleBar
        ToolStripBtn_Scale_Bar.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        ToolStripBtn_Scale_Bar.Checked = True
        ToolStripBtn_Scale_Bar.CheckOnClick = True
        ToolStripBtn_Scale_Bar.CheckState = System.Windows.Forms.CheckState.Checked
        ToolStripBtn_Scale_Bar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        ToolStripBtn_Scale_Bar.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        ToolStripBtn_Scale_Bar.ForeColor = System.Drawing.Color.GreenYellow
        ToolStripBtn_Scale_Bar.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        ToolStripBtn_Scale_Bar.ImageTransparentColor = System.Drawing.Color.Magenta
        ToolStripBtn_Scale_Bar.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        ToolStripBtn_Scale_Bar.Name = "ToolStripBtn_Scale_Bar"
        ToolStripBtn_Scale_Bar.Size = New System.Drawing.Size(25, 25)
        ToolStripBtn_Scale_Bar.Text = ""
        ToolStripBtn_Scale_Bar.ToolTipText = "Show Scale bar"
        '
        'ToolStripSeparator9
        '
        ToolStripSeparator9.Name = "ToolStripSeparator9"
        ToolStripSeparator9.Size = New System.Drawing.Size(33, 6)
        '
        'ToolStripBtnInstantPlot
        '
        ToolStripBtnInstantPlot.AutoSize = False
        ToolStripBtnInstantPlot.BackColor = System.Drawing.Color.Transparent
        ToolStripBtnInstantPlot.BackgroundImage = My.Resources.Resources.stats_dots_bleu
        ToolStripBtnInstantPlot.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        ToolStripBtnInstantPlot.CheckOnClick = True
        ToolStripBtnInstantPlot.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        ToolStripBtnInstantPlot.ImageTransparentColor = System.Drawing.Color.Magenta
        ToolStripBtnInstantPlot.Margin = New System.Windows.Forms.Padding(0, 8, 0, 5)
        ToolStripBtnInstantPlot.Name = "ToolStripBtnInstantPlot"
        ToolStripBtnInstantPlot.Size = New System.Drawing.Size(25, 25)
        ToolStripBtnInstantPlot.ToolTipText = "Plot Profile"
        '
        'ToolStripButton_3D_EBSDmap
        '
        ToolStripButton_3D_EBSDmap.AutoSize = False
        ToolStripButton_3D_EBSDmap.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        ToolStripButton_3D_EBSDmap.Font = New System.Drawing.Font("Arial Rounded MT Bold", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ToolStripButton_3D_EBSDmap.ForeColor = System.Drawing.Color.DodgerBlue
        ToolStripButton_3D_EBSDmap.ImageTransparentColor = System.Drawing.Color.Magenta
        ToolStripButton_3D_EBSDmap.Name = "ToolStripButton_3D_EBSDmap"
        ToolStripButton_3D_EBSDmap.Size = New System.Drawing.Size(33, 33)
        ToolStripButton_3D_EBSDmap.Text = "3D"
        ToolStripButton_3D_EBSDmap.ToolTipText = "Image displayed in a 3D vue"
        '
        'ToolStrip_btnshowmax
        '
        ToolStrip_btnshowmax.AutoSize = False
        ToolStrip_btnshowmax.BackColor = System.Drawing.Color.Transparent
        ToolStrip_btnshowmax.BackgroundImage = CType(resources.GetObject("ToolStrip_btnshowmax.BackgroundImage"), System.Drawing.Image)
        ToolStrip_btnshowmax.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        ToolStrip_btnshowmax.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        ToolStrip_btnshowmax.ImageTransparentColor = System.Drawing.Color.Magenta
        ToolStrip_btnshowmax.Name = "ToolStrip_btnshowmax"
        ToolStrip_btnshowmax.Size = New System.Drawing.Size(25, 25)
        ToolStrip_btnshowmax.Text = "ToolStripButton1"
        ToolStrip_btnshowmax.ToolTipText = "Show Grain gravity center"
        '
        'ToolStripSeparator12
        '
        ToolStripSeparator12.Name = "ToolStripSeparator12"
        ToolStripSeparator12.Size = New System.Drawing.Size(33, 6)
        '
        'ToolStripBT_Crop
        '
        ToolStripBT_Crop.AutoSize = False
        ToolStripBT_Crop.BackColor = System.Drawing.Color.Transparent
        ToolStripBT_Crop.BackgroundImage = My.Resources.Resources.scissors_bleu
        ToolStripBT_Crop.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        ToolStripBT_Crop.CheckOnClick = True
        ToolStripBT_Crop.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        ToolStripBT_Crop.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        ToolStripBT_Crop.ForeColor = System.Drawing.Color.GreenYellow
        ToolStripBT_Crop.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        ToolStripBT_Crop.ImageTransparentColor = System.Drawing.Color.Magenta
        ToolStripBT_Crop.Margin = New System.Windows.Forms.Padding(0, 8, 0, 5)
        ToolStripBT_Crop.Name = "ToolStripBT_Crop"
        ToolStripBT_Crop.Size = New System.Drawing.Size(25, 25)
        ToolStripBT_Crop.Text = ""
        ToolStripBT_Crop.ToolTipText = "Crop the image"
        '
        'ToolStripButton_Edit_Trait
        '
        ToolStripButton_Edit_Trait.AutoSize = False
        ToolStripButton_Edit_Trait.BackColor = System.Drawing.Color.Transparent
        ToolStripButton_Edit_Trait.BackgroundImage = My.Resources.Resources.pencil2_bleu
        ToolStripButton_Edit_Trait.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        ToolStripButton_Edit_Trait.CheckOnClick = True
        ToolStripButton_Edit_Trait.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        ToolStripButton_Edit_Trait.ImageTransparentColor = System.Drawing.Color.Magenta
        ToolStripButton_Edit_Trait.Name = "ToolStripButton_Edit_Trait"
        ToolStripButton_Edit_Trait.Size = New System.Drawing.Size(25, 25)
        ToolStripButton_Edit_Trait.Text = "ToolStripButton1"
        ToolStripButton_Edit_Trait.ToolTipText = "A pen to fill gaps."
        '
        'ToolStripBtn_Grains
        '
        ToolStripBtn_Grains.AutoSize = False
        ToolStripBtn_Grains.BackgroundImage = My.Resources.Resources.EBSD_40p
        ToolStripBtn_Grains.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        ToolStripBtn_Grains.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        ToolStripBtn_Grains.ImageTransparentColor = System.Drawing.Color.Magenta
        ToolStripBtn_Grains.Name = "ToolStripBtn_Grains"
        ToolStripBtn_Grains.Size = New System.Drawing.Size(25, 25)
        ToolStripBtn_Grains.Text = "ToolStripButton1"
        ToolStripBtn_Grains.ToolTipText = "detect the grains interior"
        '
        'ListView1
        '
        ListView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ListView1.AutoArrange = False
        ListView1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        ListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        ListView1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ListView1.ForeColor = System.Drawing.Color.GhostWhite
        ListView1.HideSelection = False
        ListView1.LabelEdit = True
        ListView1.Location = New System.Drawing.Point(13, 7)
        ListView1.MultiSelect = False
        ListView1.Name = "ListView1"
        ListView1.Size = New System.Drawing.Size(203, 593)
        ListView1.TabIndex = 129
        ListView1.UseCompatibleStateImageBehavior = False
        ListView1.View = System.Windows.Forms.View.SmallIcon
        '
        'LblOpacity
        '
        LblOpacity.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        LblOpacity.AutoSize = True
        LblOpacity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LblOpacity.ForeColor = System.Drawing.Color.DodgerBlue
        LblOpacity.Location = New System.Drawing.Point(1745, 1128)
        LblOpacity.Name = "LblOpacity"
        LblOpacity.Size = New System.Drawing.Size(23, 13)
        LblOpacity.TabIndex = 386
        LblOpacity.Text = "0%"
        LblOpacity.Visible = False
        '
        'Panel_des_maps
        '
        Panel_des_maps.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Panel_des_maps.Controls.Add(Histogram1)
        Panel_des_maps.Controls.Add(ListView1)
        Panel_des_maps.Dock = System.Windows.Forms.DockStyle.Right
        Panel_des_maps.Location = New System.Drawing.Point(848, 0)
        Panel_des_maps.Name = "Panel_des_maps"
        Panel_des_maps.Size = New System.Drawing.Size(219, 697)
        Panel_des_maps.TabIndex = 137
        '
        'pic_zoom
        '
        pic_zoom.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        pic_zoom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        pic_zoom.Location = New System.Drawing.Point(66, 90)
        pic_zoom.Name = "pic_zoom"
        pic_zoom.Size = New System.Drawing.Size(137, 113)
        pic_zoom.TabIndex = 1
        pic_zoom.TabStop = False
        pic_zoom.Visible = False
        '
        'lblGrInfo
        '
        lblGrInfo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        lblGrInfo.AutoSize = True
        lblGrInfo.BackColor = System.Drawing.Color.Transparent
        lblGrInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblGrInfo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        lblGrInfo.Location = New System.Drawing.Point(14, 26433)
        lblGrInfo.Name = "lblGrInfo"
        lblGrInfo.Size = New System.Drawing.Size(45, 104)
        lblGrInfo.TabIndex = 383
        lblGrInfo.Text = "Label1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "kkk" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "mmm" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "llll" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "llll" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "llll" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "llll" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "mmmm"
        lblGrInfo.Visible = False
        '
        'PictureBox1
        '
        PictureBox1.BackColor = System.Drawing.Color.Transparent
        PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        PictureBox1.Location = New System.Drawing.Point(13, 40)
        PictureBox1.Margin = New System.Windows.Forms.Padding(0)
        PictureBox1.Name = "PictureBox1"
        PictureBox1.Size = New System.Drawing.Size(795, 371)
        PictureBox1.TabIndex = 0
        PictureBox1.TabStop = False
        '
        'Panel_Image
        '
        Panel_Image.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Panel_Image.AutoScroll = True
        Panel_Image.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Panel_Image.Controls.Add(pic_zoom)
        Panel_Image.Controls.Add(lblGrInfo)
        Panel_Image.Controls.Add(PictureBox1)
        Panel_Image.Location = New System.Drawing.Point(35, 7)
        Panel_Image.Margin = New System.Windows.Forms.Padding(0)
        Panel_Image.Name = "Panel_Image"
        Panel_Image.Size = New System.Drawing.Size(810, 690)
        Panel_Image.TabIndex = 138
        '
        'Lbl_LocalVal
        '
        Lbl_LocalVal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Lbl_LocalVal.AutoSize = True
        Lbl_LocalVal.BackColor = System.Drawing.Color.Transparent
        Lbl_LocalVal.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_LocalVal.ForeColor = System.Drawing.Color.GhostWhite
        Lbl_LocalVal.Location = New System.Drawing.Point(1343, 772)
        Lbl_LocalVal.Name = "Lbl_LocalVal"
        Lbl_LocalVal.Size = New System.Drawing.Size(64, 18)
        Lbl_LocalVal.TabIndex = 562
        Lbl_LocalVal.Text = "Actions : "
        Lbl_LocalVal.Visible = False
        '
        'Panel_Maps
        '
        Panel_Maps.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Panel_Maps.BackColor = System.Drawing.Color.Lime
        Panel_Maps.Controls.Add(Panel_Image)
        Panel_Maps.Controls.Add(LblOpacity)
        Panel_Maps.Controls.Add(Panel_des_maps)
        Panel_Maps.Controls.Add(ToolStrip1)
        Panel_Maps.Location = New System.Drawing.Point(473, 70)
        Panel_Maps.Name = "Panel_Maps"
        Panel_Maps.Size = New System.Drawing.Size(1067, 697)
        Panel_Maps.TabIndex = 563
        '
        'ToolTip_Hardness
        '
        ToolTip_Hardness.BackColor = System.Drawing.Color.GhostWhite
        ToolTip_Hardness.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        ToolTip_Hardness.ToolTipTitle = "Hardness"
        '
        'btn_save_maps
        '
        btn_save_maps.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        btn_save_maps.BackColor = System.Drawing.Color.DodgerBlue
        btn_save_maps.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        btn_save_maps.FlatAppearance.BorderSize = 0
        btn_save_maps.FlatAppearance.MouseDownBackColor = System.Drawing.Color.GreenYellow
        btn_save_maps.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(133, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(7, Byte), Integer))
        btn_save_maps.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        btn_save_maps.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btn_save_maps.ForeColor = System.Drawing.Color.GhostWhite
        btn_save_maps.Location = New System.Drawing.Point(1018, 4)
        btn_save_maps.Name = "btn_save_maps"
        btn_save_maps.Size = New System.Drawing.Size(125, 25)
        btn_save_maps.TabIndex = 554
        btn_save_maps.Text = "Export Image"
        ToolTip_Image.SetToolTip(btn_save_maps, "Export the current image as TIFF file")
        btn_save_maps.UseVisualStyleBackColor = False
        '
        'lbl_mymaps
        '
        lbl_mymaps.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        lbl_mymaps.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        lbl_mymaps.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold)
        lbl_mymaps.ForeColor = System.Drawing.Color.GreenYellow
        lbl_mymaps.Location = New System.Drawing.Point(1325, 36)
        lbl_mymaps.Name = "lbl_mymaps"
        lbl_mymaps.Size = New System.Drawing.Size(214, 24)
        lbl_mymaps.TabIndex = 553
        lbl_mymaps.Text = "My Images"
        lbl_mymaps.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_load_maps
        '
        btn_load_maps.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        btn_load_maps.BackColor = System.Drawing.Color.DodgerBlue
        btn_load_maps.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        btn_load_maps.FlatAppearance.BorderSize = 0
        btn_load_maps.FlatAppearance.MouseDownBackColor = System.Drawing.Color.GreenYellow
        btn_load_maps.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(133, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(7, Byte), Integer))
        btn_load_maps.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        btn_load_maps.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        btn_load_maps.ForeColor = System.Drawing.Color.GhostWhite
        btn_load_maps.Location = New System.Drawing.Point(886, 4)
        btn_load_maps.Name = "btn_load_maps"
        btn_load_maps.Size = New System.Drawing.Size(125, 25)
        btn_load_maps.TabIndex = 555
        btn_load_maps.Text = "Import Image"
        ToolTip_Image.SetToolTip(btn_load_maps, "Import an image")
        btn_load_maps.UseVisualStyleBackColor = False
        '
        'TrackBar_superimposed
        '
        TrackBar_superimposed.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        TrackBar_superimposed.AutoSize = False
        TrackBar_superimposed.Location = New System.Drawing.Point(508, 766)
        TrackBar_superimposed.Maximum = 100
        TrackBar_superimposed.Name = "TrackBar_superimposed"
        TrackBar_superimposed.Size = New System.Drawing.Size(810, 29)
        TrackBar_superimposed.TabIndex = 565
        TrackBar_superimposed.Visible = False
        '
        'Lbl_Info_Image
        '
        Lbl_Info_Image.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Lbl_Info_Image.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Lbl_Info_Image.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Lbl_Info_Image.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Info_Image.ForeColor = System.Drawing.Color.GreenYellow
        Lbl_Info_Image.Location = New System.Drawing.Point(469, 36)
        Lbl_Info_Image.Name = "Lbl_Info_Image"
        Lbl_Info_Image.Size = New System.Drawing.Size(850, 24)
        Lbl_Info_Image.TabIndex = 564
        Lbl_Info_Image.Text = "Current Image"
        Lbl_Info_Image.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_open
        '
        btn_open.BackColor = System.Drawing.Color.DodgerBlue
        btn_open.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        btn_open.FlatAppearance.BorderSize = 0
        btn_open.FlatAppearance.MouseDownBackColor = System.Drawing.Color.GreenYellow
        btn_open.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(133, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(7, Byte), Integer))
        btn_open.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        btn_open.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        btn_open.ForeColor = System.Drawing.Color.White
        btn_open.Location = New System.Drawing.Point(561, 4)
        btn_open.Name = "btn_open"
        btn_open.Size = New System.Drawing.Size(125, 25)
        btn_open.TabIndex = 561
        btn_open.Text = "Open *.opti"
        ToolTip_Image.SetToolTip(btn_open, "Open *.opti.torvatro  file.")
        btn_open.UseVisualStyleBackColor = False
        '
        'btn_save
        '
        btn_save.BackColor = System.Drawing.Color.DodgerBlue
        btn_save.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        btn_save.FlatAppearance.BorderSize = 0
        btn_save.FlatAppearance.MouseDownBackColor = System.Drawing.Color.GreenYellow
        btn_save.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(133, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(7, Byte), Integer))
        btn_save.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        btn_save.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        btn_save.ForeColor = System.Drawing.Color.White
        btn_save.Location = New System.Drawing.Point(692, 4)
        btn_save.Name = "btn_save"
        btn_save.Size = New System.Drawing.Size(125, 25)
        btn_save.TabIndex = 556
        btn_save.TabStop = False
        btn_save.Text = "Save *.opti"
        ToolTip_Image.SetToolTip(btn_save, "Save *.opti.torvatro file.")
        btn_save.UseVisualStyleBackColor = False
        '
        'ToolTip_Traitement
        '
        ToolTip_Traitement.BackColor = System.Drawing.Color.GhostWhite
        ToolTip_Traitement.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        ToolTip_Traitement.ToolTipTitle = "Image Processing"
        '
        'OpenFileDialogMicroscope
        '
        OpenFileDialogMicroscope.FileName = "OpenFileDialog1"
        '
        'Panel6
        '
        Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Panel6.Location = New System.Drawing.Point(1, 802)
        Panel6.Name = "Panel6"
        Panel6.Size = New System.Drawing.Size(1548, 1)
        Panel6.TabIndex = 560
        '
        'Panel4
        '
        Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Panel4.Location = New System.Drawing.Point(1, 803)
        Panel4.Name = "Panel4"
        Panel4.Size = New System.Drawing.Size(1548, 1)
        Panel4.TabIndex = 559
        '
        'Panel5
        '
        Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Panel5.Location = New System.Drawing.Point(0, 0)
        Panel5.Name = "Panel5"
        Panel5.Size = New System.Drawing.Size(1, 804)
        Panel5.TabIndex = 558
        '
        'Panel7
        '
        Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Panel7.Location = New System.Drawing.Point(1549, 0)
        Panel7.Name = "Panel7"
        Panel7.Size = New System.Drawing.Size(1, 804)
        Panel7.TabIndex = 557
        '
        'Lbl_Panel_Image
        '
        Lbl_Panel_Image.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Lbl_Panel_Image.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Lbl_Panel_Image.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Lbl_Panel_Image.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Panel_Image.ForeColor = System.Drawing.Color.GreenYellow
        Lbl_Panel_Image.Location = New System.Drawing.Point(1338, 790)
        Lbl_Panel_Image.Name = "Lbl_Panel_Image"
        Lbl_Panel_Image.Size = New System.Drawing.Size(170, 27)
        Lbl_Panel_Image.TabIndex = 552
        Lbl_Panel_Image.Text = "Camera"
        Lbl_Panel_Image.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Lbl_Panel_Image.Visible = False
        '
        'ToolStriplocalvaluecurrentmap
        '
        ToolStriplocalvaluecurrentmap.AutoSize = False
        ToolStriplocalvaluecurrentmap.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ToolStriplocalvaluecurrentmap.ForeColor = System.Drawing.Color.GreenYellow
        ToolStriplocalvaluecurrentmap.Name = "ToolStriplocalvaluecurrentmap"
        ToolStriplocalvaluecurrentmap.Size = New System.Drawing.Size(300, 17)
        ToolStriplocalvaluecurrentmap.Text = " "
        ToolStriplocalvaluecurrentmap.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'ToolStripStatusEuler
        '
        ToolStripStatusEuler.AutoSize = False
        ToolStripStatusEuler.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ToolStripStatusEuler.ForeColor = System.Drawing.Color.GhostWhite
        ToolStripStatusEuler.Name = "ToolStripStatusEuler"
        ToolStripStatusEuler.Size = New System.Drawing.Size(180, 17)
        ToolStripStatusEuler.Text = " "
        ToolStripStatusEuler.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ToolStripStatusEuler.ToolTipText = "Point crystallographic orientation"
        '
        'ToolStripStatusMousePos
        '
        ToolStripStatusMousePos.AutoSize = False
        ToolStripStatusMousePos.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ToolStripStatusMousePos.ForeColor = System.Drawing.Color.GhostWhite
        ToolStripStatusMousePos.Name = "ToolStripStatusMousePos"
        ToolStripStatusMousePos.Size = New System.Drawing.Size(230, 17)
        ToolStripStatusMousePos.Text = " "
        ToolStripStatusMousePos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ToolStripStatusMousePos.ToolTipText = "Point position"
        '
        'ToolStripStatusBS
        '
        ToolStripStatusBS.AutoSize = False
        ToolStripStatusBS.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ToolStripStatusBS.ForeColor = System.Drawing.Color.GhostWhite
        ToolStripStatusBS.Name = "ToolStripStatusBS"
        ToolStripStatusBS.Size = New System.Drawing.Size(60, 17)
        ToolStripStatusBS.Text = " "
        ToolStripStatusBS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ToolStripStatusBS.ToolTipText = "Point band slope"
        '
        'ToolStripStatusBC
        '
        ToolStripStatusBC.AutoSize = False
        ToolStripStatusBC.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ToolStripStatusBC.ForeColor = System.Drawing.Color.GhostWhite
        ToolStripStatusBC.Name = "ToolStripStatusBC"
        ToolStripStatusBC.Size = New System.Drawing.Size(60, 17)
        ToolStripStatusBC.Text = " "
        ToolStripStatusBC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ToolStripStatusBC.ToolTipText = "Point band contrast"
        '
        'ToolStripStatusMAD
        '
        ToolStripStatusMAD.AutoSize = False
        ToolStripStatusMAD.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ToolStripStatusMAD.ForeColor = System.Drawing.Color.GhostWhite
        ToolStripStatusMAD.Name = "ToolStripStatusMAD"
        ToolStripStatusMAD.Size = New System.Drawing.Size(75, 17)
        ToolStripStatusMAD.Text = " "
        ToolStripStatusMAD.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ToolStripStatusMAD.ToolTipText = "Point MAD"
        '
        'ToolStripStatusPhase
        '
        ToolStripStatusPhase.AutoSize = False
        ToolStripStatusPhase.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ToolStripStatusPhase.ForeColor = System.Drawing.Color.GreenYellow
        ToolStripStatusPhase.Name = "ToolStripStatusPhase"
        ToolStripStatusPhase.Size = New System.Drawing.Size(1300, 17)
        ToolStripStatusPhase.Text = " "
        ToolStripStatusPhase.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ToolStripStatusPhase.ToolTipText = "Point phase"
        '
        'ToolStripStatusMapSize
        '
        ToolStripStatusMapSize.AutoSize = False
        ToolStripStatusMapSize.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ToolStripStatusMapSize.ForeColor = System.Drawing.Color.GhostWhite
        ToolStripStatusMapSize.Name = "ToolStripStatusMapSize"
        ToolStripStatusMapSize.Size = New System.Drawing.Size(220, 17)
        ToolStripStatusMapSize.Text = " "
        ToolStripStatusMapSize.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        ToolStripStatusMapSize.ToolTipText = "Map size"
        '
        'StatusStripDataFile
        '
        StatusStripDataFile.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        StatusStripDataFile.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        StatusStripDataFile.ImageScalingSize = New System.Drawing.Size(20, 20)
        StatusStripDataFile.Items.AddRange(New System.Windows.Forms.ToolStripItem() {ToolStripStatusMapSize, ToolStripStatusPhase, ToolStripStatusMAD, ToolStripStatusBC, ToolStripStatusBS, ToolStripStatusMousePos, ToolStripStatusEuler, ToolStriplocalvaluecurrentmap})
        StatusStripDataFile.Location = New System.Drawing.Point(0, 804)
        StatusStripDataFile.Name = "StatusStripDataFile"
        StatusStripDataFile.Size = New System.Drawing.Size(1550, 22)
        StatusStripDataFile.TabIndex = 569
        StatusStripDataFile.Text = "38; 46; 54"
        '
        'Btn_Update_Image
        '
        Btn_Update_Image.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Btn_Update_Image.BackColor = System.Drawing.Color.DodgerBlue
        Btn_Update_Image.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Btn_Update_Image.FlatAppearance.BorderSize = 0
        Btn_Update_Image.FlatAppearance.MouseDownBackColor = System.Drawing.Color.GreenYellow
        Btn_Update_Image.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(133, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(7, Byte), Integer))
        Btn_Update_Image.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Btn_Update_Image.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Btn_Update_Image.ForeColor = System.Drawing.Color.GhostWhite
        Btn_Update_Image.Location = New System.Drawing.Point(1414, 4)
        Btn_Update_Image.Name = "Btn_Update_Image"
        Btn_Update_Image.Size = New System.Drawing.Size(125, 25)
        Btn_Update_Image.TabIndex = 568
        Btn_Update_Image.Text = "Update Image"
        ToolTip_Image.SetToolTip(Btn_Update_Image, "Update the image in the list with the current image")
        Btn_Update_Image.UseVisualStyleBackColor = False
        '
        'Btn_Add_to_List
        '
        Btn_Add_to_List.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Btn_Add_to_List.BackColor = System.Drawing.Color.DodgerBlue
    End Sub


End Class
