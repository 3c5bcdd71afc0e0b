<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UserControl_Map
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UserControl_Map))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_add_carto = New System.Windows.Forms.Button()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.TBShowGrain = New System.Windows.Forms.TextBox()
        Me.LblOpacity = New System.Windows.Forms.Label()
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.lblGrInfo = New System.Windows.Forms.Label()
        Me.ToolStripBtnZoomPlus = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtnZoomMoins = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripGlasses = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtnResize = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDrag = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtnSuper = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtnLegend = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtnGrid = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripMeasure = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtnSavePic = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtnCell = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtnProj = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripResults = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip_btnshowmax = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtnInfoGrain = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtnNeigh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtnTriple = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripBtnEllipse = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_GRnumber = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TrackBar2 = New System.Windows.Forms.TrackBar()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.lbl_mymaps = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pic_zoom = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.pic_zoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Left
        Me.ToolStrip1.GripMargin = New System.Windows.Forms.Padding(0)
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripBtnZoomPlus, Me.ToolStripBtnZoomMoins, Me.ToolStripGlasses, Me.ToolStripBtnResize, Me.ToolStripDrag, Me.ToolStripBtnSuper, Me.ToolStripSeparator8, Me.ToolStripBtnLegend, Me.ToolStripBtnGrid, Me.ToolStripSeparator9, Me.ToolStripMeasure, Me.ToolStripBtnSavePic, Me.ToolStripSeparator10, Me.ToolStripBtnCell, Me.ToolStripBtnProj, Me.ToolStripResults, Me.ToolStrip_btnshowmax, Me.ToolStripSeparator12, Me.ToolStripBtnInfoGrain, Me.ToolStripBtnNeigh, Me.ToolStripBtnTriple, Me.ToolStripBtnEllipse, Me.ToolStripButton_GRnumber})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStrip1.Size = New System.Drawing.Size(35, 831)
        Me.ToolStrip1.TabIndex = 29
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(33, 6)
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(33, 6)
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(33, 6)
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(33, 6)
        '
        'btn_add_carto
        '
        Me.btn_add_carto.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_add_carto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_add_carto.FlatAppearance.BorderSize = 0
        Me.btn_add_carto.Location = New System.Drawing.Point(208, 163)
        Me.btn_add_carto.Name = "btn_add_carto"
        Me.btn_add_carto.Size = New System.Drawing.Size(25, 25)
        Me.btn_add_carto.TabIndex = 130
        Me.btn_add_carto.UseVisualStyleBackColor = False
        '
        'ListView1
        '
        Me.ListView1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.ListView1.AutoArrange = False
        Me.ListView1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ListView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListView1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView1.ForeColor = System.Drawing.Color.GhostWhite
        Me.ListView1.LabelEdit = True
        Me.ListView1.Location = New System.Drawing.Point(19, 219)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(216, 567)
        Me.ListView1.TabIndex = 129
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.SmallIcon
        '
        'TBShowGrain
        '
        Me.TBShowGrain.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TBShowGrain.BackColor = System.Drawing.Color.DodgerBlue
        Me.TBShowGrain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TBShowGrain.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TBShowGrain.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TBShowGrain.Location = New System.Drawing.Point(40, 701)
        Me.TBShowGrain.Name = "TBShowGrain"
        Me.TBShowGrain.Size = New System.Drawing.Size(52, 20)
        Me.TBShowGrain.TabIndex = 134
        Me.TBShowGrain.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TBShowGrain.Visible = False
        '
        'LblOpacity
        '
        Me.LblOpacity.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.LblOpacity.AutoSize = True
        Me.LblOpacity.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LblOpacity.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LblOpacity.Location = New System.Drawing.Point(646, 703)
        Me.LblOpacity.Name = "LblOpacity"
        Me.LblOpacity.Size = New System.Drawing.Size(23, 13)
        Me.LblOpacity.TabIndex = 133
        Me.LblOpacity.Text = "0%"
        Me.LblOpacity.Visible = False
        '
        'TrackBar1
        '
        Me.TrackBar1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TrackBar1.AutoSize = False
        Me.TrackBar1.LargeChange = 1
        Me.TrackBar1.Location = New System.Drawing.Point(95, 701)
        Me.TrackBar1.Margin = New System.Windows.Forms.Padding(0)
        Me.TrackBar1.Maximum = 100
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Size = New System.Drawing.Size(548, 24)
        Me.TrackBar1.TabIndex = 132
        Me.TrackBar1.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar1.Visible = False
        '
        'lblGrInfo
        '
        Me.lblGrInfo.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lblGrInfo.AutoSize = True
        Me.lblGrInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGrInfo.ForeColor = System.Drawing.Color.GreenYellow
        Me.lblGrInfo.Location = New System.Drawing.Point(98, 699)
        Me.lblGrInfo.Name = "lblGrInfo"
        Me.lblGrInfo.Size = New System.Drawing.Size(45, 13)
        Me.lblGrInfo.TabIndex = 131
        Me.lblGrInfo.Text = "Label1"
        Me.lblGrInfo.Visible = False
        '
        'ToolStripBtnZoomPlus
        '
        Me.ToolStripBtnZoomPlus.AutoSize = False
        Me.ToolStripBtnZoomPlus.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnZoomPlus.BackgroundImage = My.Resources.Resources.zoom_in
        Me.ToolStripBtnZoomPlus.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtnZoomPlus.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtnZoomPlus.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnZoomPlus.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnZoomPlus.Margin = New System.Windows.Forms.Padding(0, 10, 0, 5)
        Me.ToolStripBtnZoomPlus.Name = "ToolStripBtnZoomPlus"
        Me.ToolStripBtnZoomPlus.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtnZoomPlus.Text = "ToolStripButton1"
        Me.ToolStripBtnZoomPlus.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripBtnZoomPlus.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical90
        Me.ToolStripBtnZoomPlus.ToolTipText = "Zoom In"
        '
        'ToolStripBtnZoomMoins
        '
        Me.ToolStripBtnZoomMoins.AutoSize = False
        Me.ToolStripBtnZoomMoins.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnZoomMoins.BackgroundImage = My.Resources.Resources.zoom_out
        Me.ToolStripBtnZoomMoins.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtnZoomMoins.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtnZoomMoins.Font = New System.Drawing.Font("Webdings", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtnZoomMoins.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtnZoomMoins.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnZoomMoins.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnZoomMoins.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtnZoomMoins.Name = "ToolStripBtnZoomMoins"
        Me.ToolStripBtnZoomMoins.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtnZoomMoins.Text = ChrW(&HF07C)
        Me.ToolStripBtnZoomMoins.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolStripBtnZoomMoins.TextDirection = System.Windows.Forms.ToolStripTextDirection.Vertical90
        Me.ToolStripBtnZoomMoins.ToolTipText = "Zoom Out"
        '
        'ToolStripGlasses
        '
        Me.ToolStripGlasses.AutoSize = False
        Me.ToolStripGlasses.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripGlasses.BackgroundImage = My.Resources.Resources.binoculars
        Me.ToolStripGlasses.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripGlasses.CheckOnClick = True
        Me.ToolStripGlasses.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripGlasses.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripGlasses.Name = "ToolStripGlasses"
        Me.ToolStripGlasses.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripGlasses.Text = "ToolStripGlasses"
        Me.ToolStripGlasses.ToolTipText = "Glasses"
        '
        'ToolStripBtnResize
        '
        Me.ToolStripBtnResize.AutoSize = False
        Me.ToolStripBtnResize.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnResize.BackgroundImage = My.Resources.Resources.enlarge
        Me.ToolStripBtnResize.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtnResize.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtnResize.Font = New System.Drawing.Font("Webdings", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtnResize.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtnResize.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnResize.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnResize.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtnResize.Name = "ToolStripBtnResize"
        Me.ToolStripBtnResize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ToolStripBtnResize.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtnResize.Text = ChrW(&HF060)
        Me.ToolStripBtnResize.ToolTipText = "Resize"
        '
        'ToolStripDrag
        '
        Me.ToolStripDrag.AutoSize = False
        Me.ToolStripDrag.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripDrag.BackgroundImage = My.Resources.Resources.enlarge2
        Me.ToolStripDrag.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripDrag.CheckOnClick = True
        Me.ToolStripDrag.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripDrag.Font = New System.Drawing.Font("Wingdings 2", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripDrag.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripDrag.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripDrag.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDrag.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripDrag.Name = "ToolStripDrag"
        Me.ToolStripDrag.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripDrag.Text = ChrW(&HF04E)
        Me.ToolStripDrag.ToolTipText = "Drag Map"
        '
        'ToolStripBtnSuper
        '
        Me.ToolStripBtnSuper.AutoSize = False
        Me.ToolStripBtnSuper.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnSuper.BackgroundImage = My.Resources.Resources.stack
        Me.ToolStripBtnSuper.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtnSuper.CheckOnClick = True
        Me.ToolStripBtnSuper.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtnSuper.Image = CType(resources.GetObject("ToolStripBtnSuper.Image"), System.Drawing.Image)
        Me.ToolStripBtnSuper.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnSuper.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtnSuper.Name = "ToolStripBtnSuper"
        Me.ToolStripBtnSuper.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtnSuper.ToolTipText = "Superimpose maps"
        '
        'ToolStripBtnLegend
        '
        Me.ToolStripBtnLegend.AutoSize = False
        Me.ToolStripBtnLegend.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnLegend.BackgroundImage = My.Resources.Resources.info_gb
        Me.ToolStripBtnLegend.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtnLegend.Checked = True
        Me.ToolStripBtnLegend.CheckOnClick = True
        Me.ToolStripBtnLegend.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripBtnLegend.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtnLegend.Font = New System.Drawing.Font("Webdings", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtnLegend.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtnLegend.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnLegend.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnLegend.Margin = New System.Windows.Forms.Padding(0, 8, 0, 5)
        Me.ToolStripBtnLegend.Name = "ToolStripBtnLegend"
        Me.ToolStripBtnLegend.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtnLegend.ToolTipText = "Show/Hide Legend"
        '
        'ToolStripBtnGrid
        '
        Me.ToolStripBtnGrid.AutoSize = False
        Me.ToolStripBtnGrid.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnGrid.BackgroundImage = My.Resources.Resources.table2
        Me.ToolStripBtnGrid.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtnGrid.CheckOnClick = True
        Me.ToolStripBtnGrid.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtnGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripBtnGrid.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtnGrid.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnGrid.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnGrid.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtnGrid.Name = "ToolStripBtnGrid"
        Me.ToolStripBtnGrid.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtnGrid.ToolTipText = "Grid"
        '
        'ToolStripMeasure
        '
        Me.ToolStripMeasure.AutoSize = False
        Me.ToolStripMeasure.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripMeasure.BackgroundImage = My.Resources.Resources.tab
        Me.ToolStripMeasure.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripMeasure.CheckOnClick = True
        Me.ToolStripMeasure.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripMeasure.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripMeasure.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripMeasure.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripMeasure.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripMeasure.Margin = New System.Windows.Forms.Padding(0, 8, 0, 5)
        Me.ToolStripMeasure.Name = "ToolStripMeasure"
        Me.ToolStripMeasure.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripMeasure.Text = ChrW(&HF031)
        Me.ToolStripMeasure.ToolTipText = "Measure Length"
        '
        'ToolStripBtnSavePic
        '
        Me.ToolStripBtnSavePic.AutoSize = False
        Me.ToolStripBtnSavePic.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnSavePic.BackgroundImage = My.Resources.Resources.camera2
        Me.ToolStripBtnSavePic.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtnSavePic.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtnSavePic.Image = CType(resources.GetObject("ToolStripBtnSavePic.Image"), System.Drawing.Image)
        Me.ToolStripBtnSavePic.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnSavePic.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtnSavePic.Name = "ToolStripBtnSavePic"
        Me.ToolStripBtnSavePic.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtnSavePic.ToolTipText = "Save Image"
        '
        'ToolStripBtnCell
        '
        Me.ToolStripBtnCell.AutoSize = False
        Me.ToolStripBtnCell.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnCell.BackgroundImage = My.Resources.Resources.codepen
        Me.ToolStripBtnCell.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtnCell.CheckOnClick = True
        Me.ToolStripBtnCell.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtnCell.Image = CType(resources.GetObject("ToolStripBtnCell.Image"), System.Drawing.Image)
        Me.ToolStripBtnCell.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnCell.Margin = New System.Windows.Forms.Padding(0, 8, 0, 5)
        Me.ToolStripBtnCell.Name = "ToolStripBtnCell"
        Me.ToolStripBtnCell.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtnCell.ToolTipText = "Instant Plot"
        '
        'ToolStripBtnProj
        '
        Me.ToolStripBtnProj.AutoSize = False
        Me.ToolStripBtnProj.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnProj.BackgroundImage = My.Resources.Resources.world
        Me.ToolStripBtnProj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtnProj.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtnProj.Image = CType(resources.GetObject("ToolStripBtnProj.Image"), System.Drawing.Image)
        Me.ToolStripBtnProj.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnProj.Name = "ToolStripBtnProj"
        Me.ToolStripBtnProj.Size = New System.Drawing.Size(25, 25)
        '
        'ToolStripResults
        '
        Me.ToolStripResults.AutoSize = False
        Me.ToolStripResults.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripResults.BackgroundImage = My.Resources.Resources.file_text
        Me.ToolStripResults.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripResults.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripResults.Font = New System.Drawing.Font("Webdings", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripResults.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripResults.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripResults.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripResults.Name = "ToolStripResults"
        Me.ToolStripResults.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripResults.ToolTipText = "Show Main Results"
        '
        'ToolStrip_btnshowmax
        '
        Me.ToolStrip_btnshowmax.AutoSize = False
        Me.ToolStrip_btnshowmax.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip_btnshowmax.BackgroundImage = My.Resources.Resources.diamond_gb
        Me.ToolStrip_btnshowmax.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip_btnshowmax.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStrip_btnshowmax.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStrip_btnshowmax.Name = "ToolStrip_btnshowmax"
        Me.ToolStrip_btnshowmax.Size = New System.Drawing.Size(25, 25)
        Me.ToolStrip_btnshowmax.Text = "ToolStripButton1"
        Me.ToolStrip_btnshowmax.ToolTipText = "Show Max / Min of the map"
        '
        'ToolStripBtnInfoGrain
        '
        Me.ToolStripBtnInfoGrain.AutoSize = False
        Me.ToolStripBtnInfoGrain.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnInfoGrain.BackgroundImage = My.Resources.Resources.grains32_gb
        Me.ToolStripBtnInfoGrain.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtnInfoGrain.CheckOnClick = True
        Me.ToolStripBtnInfoGrain.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtnInfoGrain.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtnInfoGrain.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtnInfoGrain.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnInfoGrain.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnInfoGrain.Margin = New System.Windows.Forms.Padding(0, 8, 0, 5)
        Me.ToolStripBtnInfoGrain.Name = "ToolStripBtnInfoGrain"
        Me.ToolStripBtnInfoGrain.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtnInfoGrain.Text = ChrW(&HF031)
        '
        'ToolStripBtnNeigh
        '
        Me.ToolStripBtnNeigh.AutoSize = False
        Me.ToolStripBtnNeigh.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnNeigh.BackgroundImage = My.Resources.Resources.Tallaza32_gb
        Me.ToolStripBtnNeigh.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtnNeigh.CheckOnClick = True
        Me.ToolStripBtnNeigh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtnNeigh.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtnNeigh.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtnNeigh.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnNeigh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnNeigh.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtnNeigh.Name = "ToolStripBtnNeigh"
        Me.ToolStripBtnNeigh.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtnNeigh.Text = ChrW(&HF031)
        Me.ToolStripBtnNeigh.ToolTipText = "-"
        '
        'ToolStripBtnTriple
        '
        Me.ToolStripBtnTriple.AutoSize = False
        Me.ToolStripBtnTriple.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnTriple.BackgroundImage = My.Resources.Resources.Triple32_gb
        Me.ToolStripBtnTriple.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtnTriple.CheckOnClick = True
        Me.ToolStripBtnTriple.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtnTriple.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtnTriple.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtnTriple.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnTriple.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnTriple.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtnTriple.Name = "ToolStripBtnTriple"
        Me.ToolStripBtnTriple.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtnTriple.Text = ChrW(&HF031)
        '
        'ToolStripBtnEllipse
        '
        Me.ToolStripBtnEllipse.AutoSize = False
        Me.ToolStripBtnEllipse.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripBtnEllipse.BackgroundImage = My.Resources.Resources.Ellipse32_gb
        Me.ToolStripBtnEllipse.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripBtnEllipse.CheckOnClick = True
        Me.ToolStripBtnEllipse.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.None
        Me.ToolStripBtnEllipse.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.ToolStripBtnEllipse.ForeColor = System.Drawing.Color.GreenYellow
        Me.ToolStripBtnEllipse.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripBtnEllipse.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnEllipse.Margin = New System.Windows.Forms.Padding(0, 0, 0, 5)
        Me.ToolStripBtnEllipse.Name = "ToolStripBtnEllipse"
        Me.ToolStripBtnEllipse.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripBtnEllipse.Text = ChrW(&HF031)
        '
        'ToolStripButton_GRnumber
        '
        Me.ToolStripButton_GRnumber.AutoSize = False
        Me.ToolStripButton_GRnumber.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripButton_GRnumber.BackgroundImage = My.Resources.Resources.quill
        Me.ToolStripButton_GRnumber.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStripButton_GRnumber.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_GRnumber.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton_GRnumber.Name = "ToolStripButton_GRnumber"
        Me.ToolStripButton_GRnumber.Size = New System.Drawing.Size(25, 25)
        Me.ToolStripButton_GRnumber.Text = "ToolStripButton1"
        Me.ToolStripButton_GRnumber.ToolTipText = "Show Grains ID"
        '
        'Label1
        '
        Me.Label1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label1.Location = New System.Drawing.Point(98, 699)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(45, 13)
        Me.Label1.TabIndex = 131
        Me.Label1.Text = "Label1"
        Me.Label1.Visible = False
        '
        'TrackBar2
        '
        Me.TrackBar2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TrackBar2.AutoSize = False
        Me.TrackBar2.LargeChange = 1
        Me.TrackBar2.Location = New System.Drawing.Point(95, 701)
        Me.TrackBar2.Margin = New System.Windows.Forms.Padding(0)
        Me.TrackBar2.Maximum = 100
        Me.TrackBar2.Name = "TrackBar2"
        Me.TrackBar2.Size = New System.Drawing.Size(548, 24)
        Me.TrackBar2.TabIndex = 132
        Me.TrackBar2.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrackBar2.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.TextBox1.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TextBox1.Location = New System.Drawing.Point(40, 701)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(52, 20)
        Me.TextBox1.TabIndex = 134
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox1.Visible = False
        '
        'lbl_mymaps
        '
        Me.lbl_mymaps.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lbl_mymaps.BackColor = System.Drawing.Color.DodgerBlue
        Me.lbl_mymaps.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_mymaps.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.lbl_mymaps.Location = New System.Drawing.Point(19, 160)
        Me.lbl_mymaps.Name = "lbl_mymaps"
        Me.lbl_mymaps.Size = New System.Drawing.Size(216, 30)
        Me.lbl_mymaps.TabIndex = 128
        Me.lbl_mymaps.Text = "         My Maps"
        Me.lbl_mymaps.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Panel1.Controls.Add(Me.pic_zoom)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Location = New System.Drawing.Point(110, 21)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(615, 623)
        Me.Panel1.TabIndex = 135
        '
        'pic_zoom
        '
        Me.pic_zoom.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.pic_zoom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic_zoom.Location = New System.Drawing.Point(99, 103)
        Me.pic_zoom.Name = "pic_zoom"
        Me.pic_zoom.Size = New System.Drawing.Size(300, 300)
        Me.pic_zoom.TabIndex = 1
        Me.pic_zoom.TabStop = False
        Me.pic_zoom.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox1.Location = New System.Drawing.Point(70, 16)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(477, 596)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ListView1)
        Me.Panel2.Controls.Add(Me.lbl_mymaps)
        Me.Panel2.Controls.Add(Me.btn_add_carto)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel2.Location = New System.Drawing.Point(1010, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(258, 831)
        Me.Panel2.TabIndex = 136
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Panel1)
        Me.Panel3.Controls.Add(Me.TextBox1)
        Me.Panel3.Controls.Add(Me.TBShowGrain)
        Me.Panel3.Controls.Add(Me.LblOpacity)
        Me.Panel3.Controls.Add(Me.TrackBar2)
        Me.Panel3.Controls.Add(Me.TrackBar1)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.lblGrInfo)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(35, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(975, 781)
        Me.Panel3.TabIndex = 137
        '
        'UserControl_Map
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.DoubleBuffered = True
        Me.Name = "UserControl_Map"
        Me.Size = New System.Drawing.Size(1268, 831)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.pic_zoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents ToolStripBtnZoomPlus As ToolStripButton
    Friend WithEvents ToolStripBtnZoomMoins As ToolStripButton
    Friend WithEvents ToolStripGlasses As ToolStripButton
    Friend WithEvents ToolStripBtnResize As ToolStripButton
    Friend WithEvents ToolStripDrag As ToolStripButton
    Friend WithEvents ToolStripBtnSuper As ToolStripButton
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents ToolStripBtnLegend As ToolStripButton
    Friend WithEvents ToolStripBtnGrid As ToolStripButton
    Friend WithEvents ToolStripSeparator9 As ToolStripSeparator
    Friend WithEvents ToolStripMeasure As ToolStripButton
    Friend WithEvents ToolStripBtnSavePic As ToolStripButton
    Friend WithEvents ToolStripSeparator10 As ToolStripSeparator
    Friend WithEvents ToolStripBtnCell As ToolStripButton
    Friend WithEvents ToolStripBtnProj As ToolStripButton
    Friend WithEvents ToolStripResults As ToolStripButton
    Friend WithEvents ToolStrip_btnshowmax As ToolStripButton
    Friend WithEvents ToolStripSeparator12 As ToolStripSeparator
    Friend WithEvents ToolStripBtnInfoGrain As ToolStripButton
    Friend WithEvents ToolStripBtnNeigh As ToolStripButton
    Friend WithEvents ToolStripBtnTriple As ToolStripButton
    Friend WithEvents ToolStripBtnEllipse As ToolStripButton
    Friend WithEvents ToolStripButton_GRnumber As ToolStripButton
    Friend WithEvents btn_add_carto As Button
    Friend WithEvents ListView1 As ListView
    Friend WithEvents TBShowGrain As TextBox
    Friend WithEvents LblOpacity As Label
    Friend WithEvents TrackBar1 As TrackBar
    Friend WithEvents lblGrInfo As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents TrackBar2 As TrackBar
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents lbl_mymaps As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents pic_zoom As PictureBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel3 As Panel
End Class
