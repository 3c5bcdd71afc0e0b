<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TensileTestLoader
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TensileTestLoader))
        Me.Label_InputFile = New System.Windows.Forms.Label()
        Me.DataGridView_ParserHeader = New System.Windows.Forms.DataGridView()
        Me.TableLayoutPanel_ParserUnit = New System.Windows.Forms.TableLayoutPanel()
        Me.DataGridView_ParserData = New System.Windows.Forms.DataGridView()
        Me.Button_LoadTensileTest = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.NUD_Temperature = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Pressure = New System.Windows.Forms.NumericUpDown()
        Me.NUD_StrainRate = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.FlowLayoutPanel_TensileTestInfo = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label_Loader = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.NUD_LineDisplayed = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NUD_HeaderOffset = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox_Separator = New System.Windows.Forms.ComboBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.TextBox_Technician = New System.Windows.Forms.TextBox()
        Me.TextBox_TensileTestName = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.ComboBox_MaterialType = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NUD_SpecimenLength = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NUD_SpecimenSection = New System.Windows.Forms.NumericUpDown()
        Me.TextBox_MaterialGrade = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        CType(Me.DataGridView_ParserHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView_ParserData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.NUD_Temperature, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Pressure, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_StrainRate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel_TensileTestInfo.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.NUD_LineDisplayed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_HeaderOffset, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.NUD_SpecimenLength, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_SpecimenSection, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label_InputFile
        '
        Me.Label_InputFile.BackColor = System.Drawing.Color.Transparent
        Me.Label_InputFile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_InputFile.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_InputFile.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label_InputFile.Location = New System.Drawing.Point(2, 2)
        Me.Label_InputFile.Margin = New System.Windows.Forms.Padding(2, 2, 2, 20)
        Me.Label_InputFile.Name = "Label_InputFile"
        Me.Label_InputFile.Size = New System.Drawing.Size(745, 24)
        Me.Label_InputFile.TabIndex = 2
        Me.Label_InputFile.Text = "Input File: *"
        '
        'DataGridView_ParserHeader
        '
        Me.DataGridView_ParserHeader.AllowUserToAddRows = False
        Me.DataGridView_ParserHeader.AllowUserToDeleteRows = False
        Me.DataGridView_ParserHeader.AllowUserToResizeColumns = False
        Me.DataGridView_ParserHeader.AllowUserToResizeRows = False
        Me.DataGridView_ParserHeader.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView_ParserHeader.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.DataGridView_ParserHeader.ColumnHeadersVisible = False
        Me.DataGridView_ParserHeader.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_ParserHeader.Location = New System.Drawing.Point(3, 49)
        Me.DataGridView_ParserHeader.Margin = New System.Windows.Forms.Padding(3, 3, 3, 40)
        Me.DataGridView_ParserHeader.MultiSelect = False
        Me.DataGridView_ParserHeader.Name = "DataGridView_ParserHeader"
        Me.DataGridView_ParserHeader.ReadOnly = True
        Me.DataGridView_ParserHeader.RowHeadersVisible = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Gray
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.Color.Gray
        Me.DataGridView_ParserHeader.RowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView_ParserHeader.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.DataGridView_ParserHeader.Size = New System.Drawing.Size(743, 96)
        Me.DataGridView_ParserHeader.TabIndex = 0
        '
        'TableLayoutPanel_ParserUnit
        '
        Me.TableLayoutPanel_ParserUnit.ColumnCount = 1
        Me.TableLayoutPanel_ParserUnit.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel_ParserUnit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel_ParserUnit.Location = New System.Drawing.Point(0, 188)
        Me.TableLayoutPanel_ParserUnit.Margin = New System.Windows.Forms.Padding(0, 3, 0, 3)
        Me.TableLayoutPanel_ParserUnit.Name = "TableLayoutPanel_ParserUnit"
        Me.TableLayoutPanel_ParserUnit.RowCount = 2
        Me.TableLayoutPanel_ParserUnit.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel_ParserUnit.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel_ParserUnit.Size = New System.Drawing.Size(749, 55)
        Me.TableLayoutPanel_ParserUnit.TabIndex = 3
        '
        'DataGridView_ParserData
        '
        Me.DataGridView_ParserData.AllowUserToAddRows = False
        Me.DataGridView_ParserData.AllowUserToDeleteRows = False
        Me.DataGridView_ParserData.AllowUserToResizeColumns = False
        Me.DataGridView_ParserData.AllowUserToResizeRows = False
        Me.DataGridView_ParserData.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGridView_ParserData.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.DataGridView_ParserData.ColumnHeadersVisible = False
        Me.DataGridView_ParserData.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView_ParserData.Location = New System.Drawing.Point(3, 249)
        Me.DataGridView_ParserData.MultiSelect = False
        Me.DataGridView_ParserData.Name = "DataGridView_ParserData"
        Me.DataGridView_ParserData.ReadOnly = True
        Me.DataGridView_ParserData.RowHeadersVisible = False
        Me.DataGridView_ParserData.RowHeadersWidth = 4
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.DodgerBlue
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.DodgerBlue
        Me.DataGridView_ParserData.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView_ParserData.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView_ParserData.Size = New System.Drawing.Size(743, 510)
        Me.DataGridView_ParserData.TabIndex = 1
        '
        'Button_LoadTensileTest
        '
        Me.Button_LoadTensileTest.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button_LoadTensileTest.FlatAppearance.BorderSize = 0
        Me.Button_LoadTensileTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_LoadTensileTest.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_LoadTensileTest.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button_LoadTensileTest.Location = New System.Drawing.Point(3, 470)
        Me.Button_LoadTensileTest.Name = "Button_LoadTensileTest"
        Me.Button_LoadTensileTest.Size = New System.Drawing.Size(296, 61)
        Me.Button_LoadTensileTest.TabIndex = 47
        Me.Button_LoadTensileTest.Text = "Add to project"
        Me.Button_LoadTensileTest.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(2, 2)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(144, 21)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Temperature"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label11.Location = New System.Drawing.Point(2, 27)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(144, 21)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Strain rate"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.09091!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.90909!))
        Me.TableLayoutPanel3.Controls.Add(Me.NUD_Temperature, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label10, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label11, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.NUD_Pressure, 1, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.NUD_StrainRate, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label12, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Label13, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label14, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Label15, 2, 2)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(2, 380)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(2, 2, 2, 10)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 3
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(297, 77)
        Me.TableLayoutPanel3.TabIndex = 46
        '
        'NUD_Temperature
        '
        Me.NUD_Temperature.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Temperature.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_Temperature.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Temperature.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Temperature.Location = New System.Drawing.Point(151, 3)
        Me.NUD_Temperature.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_Temperature.Minimum = New Decimal(New Integer() {273, 0, 0, -2147483648})
        Me.NUD_Temperature.Name = "NUD_Temperature"
        Me.NUD_Temperature.Size = New System.Drawing.Size(95, 20)
        Me.NUD_Temperature.TabIndex = 12
        Me.NUD_Temperature.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Temperature.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'NUD_Pressure
        '
        Me.NUD_Pressure.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Pressure.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_Pressure.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Pressure.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Pressure.Location = New System.Drawing.Point(151, 53)
        Me.NUD_Pressure.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_Pressure.Name = "NUD_Pressure"
        Me.NUD_Pressure.Size = New System.Drawing.Size(95, 20)
        Me.NUD_Pressure.TabIndex = 14
        Me.NUD_Pressure.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_StrainRate
        '
        Me.NUD_StrainRate.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_StrainRate.DecimalPlaces = 3
        Me.NUD_StrainRate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_StrainRate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_StrainRate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_StrainRate.Location = New System.Drawing.Point(151, 28)
        Me.NUD_StrainRate.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_StrainRate.Name = "NUD_StrainRate"
        Me.NUD_StrainRate.Size = New System.Drawing.Size(95, 20)
        Me.NUD_StrainRate.TabIndex = 13
        Me.NUD_StrainRate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.Location = New System.Drawing.Point(2, 52)
        Me.Label12.Margin = New System.Windows.Forms.Padding(2)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(144, 23)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Pressure"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label13.Location = New System.Drawing.Point(251, 2)
        Me.Label13.Margin = New System.Windows.Forms.Padding(2)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(44, 21)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "°C"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label14.Location = New System.Drawing.Point(251, 27)
        Me.Label14.Margin = New System.Windows.Forms.Padding(2)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(44, 21)
        Me.Label14.TabIndex = 0
        Me.Label14.Text = "s-1"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label15.Location = New System.Drawing.Point(251, 52)
        Me.Label15.Margin = New System.Windows.Forms.Padding(2)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(44, 23)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "bar"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Location = New System.Drawing.Point(250, 58)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(45, 24)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "mm²"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label8.Location = New System.Drawing.Point(250, 86)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(45, 25)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "mm"
        '
        'FlowLayoutPanel_TensileTestInfo
        '
        Me.FlowLayoutPanel_TensileTestInfo.Controls.Add(Me.Label_Loader)
        Me.FlowLayoutPanel_TensileTestInfo.Controls.Add(Me.TableLayoutPanel1)
        Me.FlowLayoutPanel_TensileTestInfo.Controls.Add(Me.Label16)
        Me.FlowLayoutPanel_TensileTestInfo.Controls.Add(Me.TableLayoutPanel5)
        Me.FlowLayoutPanel_TensileTestInfo.Controls.Add(Me.TableLayoutPanel2)
        Me.FlowLayoutPanel_TensileTestInfo.Controls.Add(Me.Label17)
        Me.FlowLayoutPanel_TensileTestInfo.Controls.Add(Me.TableLayoutPanel3)
        Me.FlowLayoutPanel_TensileTestInfo.Controls.Add(Me.Button_LoadTensileTest)
        Me.FlowLayoutPanel_TensileTestInfo.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.FlowLayoutPanel_TensileTestInfo.Location = New System.Drawing.Point(10, 9)
        Me.FlowLayoutPanel_TensileTestInfo.Name = "FlowLayoutPanel_TensileTestInfo"
        Me.FlowLayoutPanel_TensileTestInfo.Size = New System.Drawing.Size(299, 693)
        Me.FlowLayoutPanel_TensileTestInfo.TabIndex = 4
        '
        'Label_Loader
        '
        Me.Label_Loader.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_Loader.BackColor = System.Drawing.Color.Transparent
        Me.Label_Loader.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Loader.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_Loader.Location = New System.Drawing.Point(2, 2)
        Me.Label_Loader.Margin = New System.Windows.Forms.Padding(2)
        Me.Label_Loader.Name = "Label_Loader"
        Me.Label_Loader.Size = New System.Drawing.Size(298, 19)
        Me.Label_Loader.TabIndex = 48
        Me.Label_Loader.Text = "Loader Options"
        Me.Label_Loader.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.71212!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.28788!))
        Me.TableLayoutPanel1.Controls.Add(Me.NUD_LineDisplayed, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.NUD_HeaderOffset, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label3, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.ComboBox_Separator, 1, 2)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(2, 25)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 40)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(297, 79)
        Me.TableLayoutPanel1.TabIndex = 46
        '
        'NUD_LineDisplayed
        '
        Me.NUD_LineDisplayed.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_LineDisplayed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_LineDisplayed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_LineDisplayed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_LineDisplayed.Location = New System.Drawing.Point(151, 3)
        Me.NUD_LineDisplayed.Name = "NUD_LineDisplayed"
        Me.NUD_LineDisplayed.Size = New System.Drawing.Size(94, 20)
        Me.NUD_LineDisplayed.TabIndex = 2
        Me.NUD_LineDisplayed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(2, 2)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 19)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Line to display"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(2, 28)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(91, 19)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Header offset"
        '
        'NUD_HeaderOffset
        '
        Me.NUD_HeaderOffset.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_HeaderOffset.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_HeaderOffset.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_HeaderOffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_HeaderOffset.Location = New System.Drawing.Point(151, 29)
        Me.NUD_HeaderOffset.Name = "NUD_HeaderOffset"
        Me.NUD_HeaderOffset.Size = New System.Drawing.Size(94, 20)
        Me.NUD_HeaderOffset.TabIndex = 3
        Me.NUD_HeaderOffset.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label3.Location = New System.Drawing.Point(2, 54)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(68, 19)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Separator"
        '
        'ComboBox_Separator
        '
        Me.ComboBox_Separator.BackColor = System.Drawing.Color.DodgerBlue
        Me.ComboBox_Separator.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBox_Separator.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox_Separator.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox_Separator.FormattingEnabled = True
        Me.ComboBox_Separator.Location = New System.Drawing.Point(151, 55)
        Me.ComboBox_Separator.Name = "ComboBox_Separator"
        Me.ComboBox_Separator.Size = New System.Drawing.Size(94, 21)
        Me.ComboBox_Separator.TabIndex = 4
        '
        'Label16
        '
        Me.Label16.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label16.Location = New System.Drawing.Point(2, 146)
        Me.Label16.Margin = New System.Windows.Forms.Padding(2)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(298, 19)
        Me.Label16.TabIndex = 48
        Me.Label16.Text = "Tensile Test"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 26.59933!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 73.40067!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.TextBox_Technician, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.TextBox_TensileTestName, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label18, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Label19, 0, 1)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(2, 169)
        Me.TableLayoutPanel5.Margin = New System.Windows.Forms.Padding(2, 2, 2, 10)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 2
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(297, 51)
        Me.TableLayoutPanel5.TabIndex = 46
        '
        'TextBox_Technician
        '
        Me.TextBox_Technician.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox_Technician.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_Technician.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.TextBox_Technician.ForeColor = System.Drawing.Color.Black
        Me.TextBox_Technician.Location = New System.Drawing.Point(82, 28)
        Me.TextBox_Technician.Margin = New System.Windows.Forms.Padding(3, 3, 3, 10)
        Me.TextBox_Technician.Name = "TextBox_Technician"
        Me.TextBox_Technician.Size = New System.Drawing.Size(212, 20)
        Me.TextBox_Technician.TabIndex = 47
        Me.TextBox_Technician.Text = "N/A"
        '
        'TextBox_TensileTestName
        '
        Me.TextBox_TensileTestName.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox_TensileTestName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_TensileTestName.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox_TensileTestName.ForeColor = System.Drawing.Color.Black
        Me.TextBox_TensileTestName.Location = New System.Drawing.Point(82, 3)
        Me.TextBox_TensileTestName.Name = "TextBox_TensileTestName"
        Me.TextBox_TensileTestName.Size = New System.Drawing.Size(212, 23)
        Me.TextBox_TensileTestName.TabIndex = 46
        Me.TextBox_TensileTestName.Text = "My Tensile Test"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label18.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label18.Location = New System.Drawing.Point(2, 2)
        Me.Label18.Margin = New System.Windows.Forms.Padding(2)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(75, 21)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "Name"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label19.Location = New System.Drawing.Point(2, 27)
        Me.Label19.Margin = New System.Windows.Forms.Padding(2)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(75, 22)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "Technician"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.71212!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.28788!))
        Me.TableLayoutPanel2.Controls.Add(Me.ComboBox_MaterialType, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.NUD_SpecimenLength, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label7, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.NUD_SpecimenSection, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.TextBox_MaterialGrade, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label9, 0, 1)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(2, 232)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 10)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 4
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(297, 113)
        Me.TableLayoutPanel2.TabIndex = 46
        '
        'ComboBox_MaterialType
        '
        Me.ComboBox_MaterialType.BackColor = System.Drawing.Color.DodgerBlue
        Me.ComboBox_MaterialType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ComboBox_MaterialType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_MaterialType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox_MaterialType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox_MaterialType.FormattingEnabled = True
        Me.ComboBox_MaterialType.Location = New System.Drawing.Point(151, 3)
        Me.ComboBox_MaterialType.Name = "ComboBox_MaterialType"
        Me.ComboBox_MaterialType.Size = New System.Drawing.Size(94, 21)
        Me.ComboBox_MaterialType.TabIndex = 46
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(2, 2)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(144, 24)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Material"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(2, 86)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(144, 25)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Gauge length"
        '
        'NUD_SpecimenLength
        '
        Me.NUD_SpecimenLength.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_SpecimenLength.DecimalPlaces = 2
        Me.NUD_SpecimenLength.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_SpecimenLength.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_SpecimenLength.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_SpecimenLength.Location = New System.Drawing.Point(151, 87)
        Me.NUD_SpecimenLength.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_SpecimenLength.Name = "NUD_SpecimenLength"
        Me.NUD_SpecimenLength.Size = New System.Drawing.Size(94, 20)
        Me.NUD_SpecimenLength.TabIndex = 13
        Me.NUD_SpecimenLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(2, 58)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(144, 24)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Gauge section"
        '
        'NUD_SpecimenSection
        '
        Me.NUD_SpecimenSection.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_SpecimenSection.DecimalPlaces = 2
        Me.NUD_SpecimenSection.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_SpecimenSection.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_SpecimenSection.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_SpecimenSection.Location = New System.Drawing.Point(151, 59)
        Me.NUD_SpecimenSection.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_SpecimenSection.Name = "NUD_SpecimenSection"
        Me.NUD_SpecimenSection.Size = New System.Drawing.Size(94, 20)
        Me.NUD_SpecimenSection.TabIndex = 12
        Me.NUD_SpecimenSection.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_MaterialGrade
        '
        Me.TextBox_MaterialGrade.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox_MaterialGrade.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_MaterialGrade.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox_MaterialGrade.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.TextBox_MaterialGrade.ForeColor = System.Drawing.Color.Black
        Me.TextBox_MaterialGrade.Location = New System.Drawing.Point(151, 31)
        Me.TextBox_MaterialGrade.Margin = New System.Windows.Forms.Padding(3, 3, 3, 10)
        Me.TextBox_MaterialGrade.Name = "TextBox_MaterialGrade"
        Me.TextBox_MaterialGrade.Size = New System.Drawing.Size(94, 20)
        Me.TextBox_MaterialGrade.TabIndex = 45
        Me.TextBox_MaterialGrade.Text = "N/A"
        Me.TextBox_MaterialGrade.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label9.Location = New System.Drawing.Point(2, 30)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(144, 24)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Grade"
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label17.Location = New System.Drawing.Point(2, 357)
        Me.Label17.Margin = New System.Windows.Forms.Padding(2)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(298, 19)
        Me.Label17.TabIndex = 48
        Me.Label17.Text = "Acquisition Info"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TableLayoutPanel4.ColumnCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel_ParserUnit, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.DataGridView_ParserData, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.DataGridView_ParserHeader, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Label_InputFile, 0, 0)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(315, 12)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 4
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(749, 725)
        Me.TableLayoutPanel4.TabIndex = 6
        '
        'TensileTestLoader
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1076, 749)
        Me.Controls.Add(Me.TableLayoutPanel4)
        Me.Controls.Add(Me.FlowLayoutPanel_TensileTestInfo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "TensileTestLoader"
        Me.Text = "Tensiler Test Loader"
        CType(Me.DataGridView_ParserHeader, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView_ParserData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.NUD_Temperature, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Pressure, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_StrainRate, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel_TensileTestInfo.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.NUD_LineDisplayed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_HeaderOffset, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.NUD_SpecimenLength, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_SpecimenSection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label_InputFile As Label
    Friend WithEvents DataGridView_ParserHeader As DataGridView
    Friend WithEvents DataGridView_ParserData As DataGridView
    Friend WithEvents Button_LoadTensileTest As Button
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents NUD_Temperature As NumericUpDown
    Friend WithEvents NUD_Pressure As NumericUpDown
    Friend WithEvents NUD_StrainRate As NumericUpDown
    Friend WithEvents Label12 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents FlowLayoutPanel_TensileTestInfo As FlowLayoutPanel
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents NUD_LineDisplayed As NumericUpDown
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents NUD_HeaderOffset As NumericUpDown
    Friend WithEvents Label3 As Label
    Friend WithEvents ComboBox_Separator As ComboBox
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents NUD_SpecimenLength As NumericUpDown
    Friend WithEvents NUD_SpecimenSection As NumericUpDown
    Friend WithEvents TableLayoutPanel_ParserUnit As TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents TextBox_MaterialGrade As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents ComboBox_MaterialType As ComboBox
    Friend WithEvents Label9 As Label
    Friend WithEvents Label_Loader As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents TableLayoutPanel5 As TableLayoutPanel
    Friend WithEvents Label18 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents TextBox_Technician As TextBox
    Friend WithEvents TextBox_TensileTestName As TextBox
End Class
