<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FitTab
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FitTab))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.NUD_ROIFrom = New System.Windows.Forms.NumericUpDown()
        Me.NUD_ROITo = New System.Windows.Forms.NumericUpDown()
        Me.ComboBox_DomainSelector = New System.Windows.Forms.ComboBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Button_FitAll = New System.Windows.Forms.Button()
        Me.Button_ResetAllParam = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel_FitModel = New System.Windows.Forms.FlowLayoutPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label = New System.Windows.Forms.Label()
        Me.Label_Energy = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel_FitChart = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel_DisplayOptions = New System.Windows.Forms.TableLayoutPanel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label_YChartValue = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label_XChartValue = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button_ResetZoomChart = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.NUD_ROIFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_ROITo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel_DisplayOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Panel1.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel1.Controls.Add(Me.ComboBox_DomainSelector)
        Me.Panel1.Controls.Add(Me.Label67)
        Me.Panel1.Controls.Add(Me.FlowLayoutPanel1)
        Me.Panel1.Controls.Add(Me.FlowLayoutPanel_FitModel)
        Me.Panel1.Controls.Add(Me.TableLayoutPanel1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(302, 702)
        Me.Panel1.TabIndex = 1
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 4
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label13, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.NUD_ROIFrom, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.NUD_ROITo, 3, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(7, 89)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(261, 24)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label3.Location = New System.Drawing.Point(133, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 24)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "To"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label13.Location = New System.Drawing.Point(3, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(46, 24)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = "From"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NUD_ROIFrom
        '
        Me.NUD_ROIFrom.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_ROIFrom.DecimalPlaces = 4
        Me.NUD_ROIFrom.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_ROIFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_ROIFrom.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_ROIFrom.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NUD_ROIFrom.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_ROIFrom.Location = New System.Drawing.Point(55, 3)
        Me.NUD_ROIFrom.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_ROIFrom.Name = "NUD_ROIFrom"
        Me.NUD_ROIFrom.Size = New System.Drawing.Size(72, 20)
        Me.NUD_ROIFrom.TabIndex = 3
        Me.NUD_ROIFrom.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_ROITo
        '
        Me.NUD_ROITo.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_ROITo.DecimalPlaces = 4
        Me.NUD_ROITo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_ROITo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_ROITo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_ROITo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NUD_ROITo.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_ROITo.Location = New System.Drawing.Point(185, 3)
        Me.NUD_ROITo.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_ROITo.Name = "NUD_ROITo"
        Me.NUD_ROITo.Size = New System.Drawing.Size(73, 20)
        Me.NUD_ROITo.TabIndex = 4
        Me.NUD_ROITo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ComboBox_DomainSelector
        '
        Me.ComboBox_DomainSelector.BackColor = System.Drawing.Color.DodgerBlue
        Me.ComboBox_DomainSelector.Dock = System.Windows.Forms.DockStyle.Top
        Me.ComboBox_DomainSelector.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_DomainSelector.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox_DomainSelector.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox_DomainSelector.FormattingEnabled = True
        Me.ComboBox_DomainSelector.Location = New System.Drawing.Point(0, 25)
        Me.ComboBox_DomainSelector.Name = "ComboBox_DomainSelector"
        Me.ComboBox_DomainSelector.Size = New System.Drawing.Size(302, 21)
        Me.ComboBox_DomainSelector.TabIndex = 47
        '
        'Label67
        '
        Me.Label67.BackColor = System.Drawing.Color.Transparent
        Me.Label67.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label67.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label67.Location = New System.Drawing.Point(0, 0)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(302, 25)
        Me.Label67.TabIndex = 561
        Me.Label67.Text = "Domain Selection"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.Button_FitAll)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button_ResetAllParam)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label4)
        Me.FlowLayoutPanel1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(6, 117)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(265, 22)
        Me.FlowLayoutPanel1.TabIndex = 48
        '
        'Button_FitAll
        '
        Me.Button_FitAll.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button_FitAll.BackgroundImage = My.Resources.Resources.play3_ghost
        Me.Button_FitAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_FitAll.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_FitAll.FlatAppearance.BorderSize = 0
        Me.Button_FitAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_FitAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_FitAll.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button_FitAll.Location = New System.Drawing.Point(247, 3)
        Me.Button_FitAll.Name = "Button_FitAll"
        Me.Button_FitAll.Size = New System.Drawing.Size(15, 15)
        Me.Button_FitAll.TabIndex = 26
        Me.Button_FitAll.UseVisualStyleBackColor = False
        '
        'Button_ResetAllParam
        '
        Me.Button_ResetAllParam.BackColor = System.Drawing.Color.Transparent
        Me.Button_ResetAllParam.BackgroundImage = CType(resources.GetObject("Button_ResetAllParam.BackgroundImage"), System.Drawing.Image)
        Me.Button_ResetAllParam.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_ResetAllParam.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_ResetAllParam.FlatAppearance.BorderSize = 0
        Me.Button_ResetAllParam.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button_ResetAllParam.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_ResetAllParam.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_ResetAllParam.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button_ResetAllParam.Location = New System.Drawing.Point(226, 3)
        Me.Button_ResetAllParam.Name = "Button_ResetAllParam"
        Me.Button_ResetAllParam.Size = New System.Drawing.Size(15, 15)
        Me.Button_ResetAllParam.TabIndex = 25
        Me.Button_ResetAllParam.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label4.Location = New System.Drawing.Point(117, 3)
        Me.Label4.Margin = New System.Windows.Forms.Padding(0, 3, 5, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(101, 15)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "Run all model(s) :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FlowLayoutPanel_FitModel
        '
        Me.FlowLayoutPanel_FitModel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel_FitModel.AutoScroll = True
        Me.FlowLayoutPanel_FitModel.BackColor = System.Drawing.Color.Transparent
        Me.FlowLayoutPanel_FitModel.Location = New System.Drawing.Point(6, 145)
        Me.FlowLayoutPanel_FitModel.Name = "FlowLayoutPanel_FitModel"
        Me.FlowLayoutPanel_FitModel.Size = New System.Drawing.Size(293, 551)
        Me.FlowLayoutPanel_FitModel.TabIndex = 46
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_Energy, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label8, 2, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 44)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(244, 29)
        Me.TableLayoutPanel1.TabIndex = 563
        '
        'Label
        '
        Me.Label.BackColor = System.Drawing.Color.Transparent
        Me.Label.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label.Location = New System.Drawing.Point(3, 0)
        Me.Label.Name = "Label"
        Me.Label.Size = New System.Drawing.Size(116, 29)
        Me.Label.TabIndex = 562
        Me.Label.Text = "Domain energy :"
        Me.Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_Energy
        '
        Me.Label_Energy.BackColor = System.Drawing.Color.Transparent
        Me.Label_Energy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_Energy.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Energy.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label_Energy.Location = New System.Drawing.Point(125, 0)
        Me.Label_Energy.Name = "Label_Energy"
        Me.Label_Energy.Size = New System.Drawing.Size(67, 29)
        Me.Label_Energy.TabIndex = 562
        Me.Label_Energy.Text = "xxx.xxx"
        Me.Label_Energy.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Location = New System.Drawing.Point(198, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(43, 29)
        Me.Label8.TabIndex = 562
        Me.Label8.Text = "J/mm²"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.Panel_FitChart)
        Me.Panel2.Controls.Add(Me.TableLayoutPanel_DisplayOptions)
        Me.Panel2.Location = New System.Drawing.Point(308, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(753, 696)
        Me.Panel2.TabIndex = 1
        '
        'Panel_FitChart
        '
        Me.Panel_FitChart.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_FitChart.Location = New System.Drawing.Point(4, 3)
        Me.Panel_FitChart.Name = "Panel_FitChart"
        Me.Panel_FitChart.Size = New System.Drawing.Size(746, 655)
        Me.Panel_FitChart.TabIndex = 576
        '
        'TableLayoutPanel_DisplayOptions
        '
        Me.TableLayoutPanel_DisplayOptions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel_DisplayOptions.ColumnCount = 7
        Me.TableLayoutPanel_DisplayOptions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel_DisplayOptions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel_DisplayOptions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel_DisplayOptions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel_DisplayOptions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 70.0!))
        Me.TableLayoutPanel_DisplayOptions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel_DisplayOptions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel_DisplayOptions.Controls.Add(Me.Label7, 5, 0)
        Me.TableLayoutPanel_DisplayOptions.Controls.Add(Me.Label_YChartValue, 4, 0)
        Me.TableLayoutPanel_DisplayOptions.Controls.Add(Me.Label5, 2, 0)
        Me.TableLayoutPanel_DisplayOptions.Controls.Add(Me.Label_XChartValue, 1, 0)
        Me.TableLayoutPanel_DisplayOptions.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel_DisplayOptions.Controls.Add(Me.Label2, 3, 0)
        Me.TableLayoutPanel_DisplayOptions.Controls.Add(Me.Button_ResetZoomChart, 6, 0)
        Me.TableLayoutPanel_DisplayOptions.Location = New System.Drawing.Point(0, 661)
        Me.TableLayoutPanel_DisplayOptions.Name = "TableLayoutPanel_DisplayOptions"
        Me.TableLayoutPanel_DisplayOptions.RowCount = 1
        Me.TableLayoutPanel_DisplayOptions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_DisplayOptions.Size = New System.Drawing.Size(753, 35)
        Me.TableLayoutPanel_DisplayOptions.TabIndex = 575
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Location = New System.Drawing.Point(261, 1)
        Me.Label7.Margin = New System.Windows.Forms.Padding(1)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 33)
        Me.Label7.TabIndex = 17
        Me.Label7.Text = "MPa"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_YChartValue
        '
        Me.Label_YChartValue.AutoSize = True
        Me.Label_YChartValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_YChartValue.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_YChartValue.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label_YChartValue.Location = New System.Drawing.Point(191, 1)
        Me.Label_YChartValue.Margin = New System.Windows.Forms.Padding(1)
        Me.Label_YChartValue.Name = "Label_YChartValue"
        Me.Label_YChartValue.Size = New System.Drawing.Size(68, 33)
        Me.Label_YChartValue.TabIndex = 16
        Me.Label_YChartValue.Text = "XXX.XX"
        Me.Label_YChartValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(121, 1)
        Me.Label5.Margin = New System.Windows.Forms.Padding(1)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(18, 33)
        Me.Label5.TabIndex = 15
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_XChartValue
        '
        Me.Label_XChartValue.AutoSize = True
        Me.Label_XChartValue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_XChartValue.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_XChartValue.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label_XChartValue.Location = New System.Drawing.Point(51, 1)
        Me.Label_XChartValue.Margin = New System.Windows.Forms.Padding(1)
        Me.Label_XChartValue.Name = "Label_XChartValue"
        Me.Label_XChartValue.Size = New System.Drawing.Size(68, 33)
        Me.Label_XChartValue.TabIndex = 14
        Me.Label_XChartValue.Text = "XXX.XX"
        Me.Label_XChartValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(1, 1)
        Me.Label1.Margin = New System.Windows.Forms.Padding(1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 33)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Strain :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(141, 1)
        Me.Label2.Margin = New System.Windows.Forms.Padding(1)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 33)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Stress :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button_ResetZoomChart
        '
        Me.Button_ResetZoomChart.BackColor = System.Drawing.Color.Transparent
        Me.Button_ResetZoomChart.BackgroundImage = My.Resources.Resources.zoom_out
        Me.Button_ResetZoomChart.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_ResetZoomChart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_ResetZoomChart.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button_ResetZoomChart.FlatAppearance.BorderSize = 0
        Me.Button_ResetZoomChart.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_ResetZoomChart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_ResetZoomChart.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button_ResetZoomChart.Location = New System.Drawing.Point(729, 3)
        Me.Button_ResetZoomChart.Name = "Button_ResetZoomChart"
        Me.Button_ResetZoomChart.Padding = New System.Windows.Forms.Padding(0, 0, 10, 0)
        Me.Button_ResetZoomChart.Size = New System.Drawing.Size(21, 29)
        Me.Button_ResetZoomChart.TabIndex = 13
        Me.Button_ResetZoomChart.UseVisualStyleBackColor = False
        '
        'FitTab
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "FitTab"
        Me.Size = New System.Drawing.Size(1064, 702)
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.NUD_ROIFrom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_ROITo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.TableLayoutPanel_DisplayOptions.ResumeLayout(False)
        Me.TableLayoutPanel_DisplayOptions.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Panel1 As Panel
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents FlowLayoutPanel_FitModel As FlowLayoutPanel
    Friend WithEvents ComboBox_DomainSelector As ComboBox
    Friend WithEvents TableLayoutPanel_DisplayOptions As TableLayoutPanel
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Button_ResetZoomChart As Button
    Friend WithEvents NUD_ROIFrom As NumericUpDown
    Friend WithEvents NUD_ROITo As NumericUpDown
    Friend WithEvents Label3 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label_YChartValue As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label_XChartValue As Label
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents Button_FitAll As Button
    Friend WithEvents Button_ResetAllParam As Button
    Friend WithEvents Label67 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Panel_FitChart As Panel
    Friend WithEvents Label As Label
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Label_Energy As Label
    Friend WithEvents Label8 As Label
End Class
