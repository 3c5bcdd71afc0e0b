<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TensileTestInfo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TensileTestInfo))
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox_TensileTestName = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label_MaterialType = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label_SpecimenSectionUnit = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label_MaterialGrade = New System.Windows.Forms.Label()
        Me.Label_GaugeSection = New System.Windows.Forms.Label()
        Me.Label_GaugeLength = New System.Windows.Forms.Label()
        Me.Label_Technician = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label_DataLineCount = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label_DataFileName = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel_AcquisitionParams = New System.Windows.Forms.TableLayoutPanel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label_InfoTemperature = New System.Windows.Forms.Label()
        Me.Label_InfoStrainRate = New System.Windows.Forms.Label()
        Me.Label_InfoPressure = New System.Windows.Forms.Label()
        Me.TableLayoutPanel_AcquisitionProps = New System.Windows.Forms.TableLayoutPanel()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel_AcquisitionParams.SuspendLayout()
        Me.SuspendLayout()
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.FlowLayoutPanel1.Controls.Add(Me.Label3)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox_TensileTestName)
        Me.FlowLayoutPanel1.Controls.Add(Me.TableLayoutPanel2)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label29)
        Me.FlowLayoutPanel1.Controls.Add(Me.TableLayoutPanel1)
        Me.FlowLayoutPanel1.Controls.Add(Me.TableLayoutPanel_AcquisitionParams)
        Me.FlowLayoutPanel1.Controls.Add(Me.TableLayoutPanel_AcquisitionProps)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(384, 652)
        Me.FlowLayoutPanel1.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label3.Location = New System.Drawing.Point(2, 2)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(370, 19)
        Me.Label3.TabIndex = 47
        Me.Label3.Text = "Specimen"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox_TensileTestName
        '
        Me.TextBox_TensileTestName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_TensileTestName.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox_TensileTestName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_TensileTestName.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.TextBox_TensileTestName.ForeColor = System.Drawing.Color.Black
        Me.TextBox_TensileTestName.Location = New System.Drawing.Point(3, 26)
        Me.TextBox_TensileTestName.Name = "TextBox_TensileTestName"
        Me.TextBox_TensileTestName.Size = New System.Drawing.Size(369, 23)
        Me.TextBox_TensileTestName.TabIndex = 46
        Me.TextBox_TensileTestName.Text = "Name"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.AutoSize = True
        Me.TableLayoutPanel2.ColumnCount = 3
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label_MaterialType, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label7, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label_SpecimenSectionUnit, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label9, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label8, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label11, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label4, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Label_MaterialGrade, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label_GaugeSection, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Label_GaugeLength, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.Label_Technician, 1, 4)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 55)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(3, 3, 3, 20)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 5
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(378, 130)
        Me.TableLayoutPanel2.TabIndex = 48
        '
        'Label_MaterialType
        '
        Me.Label_MaterialType.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_MaterialType.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_MaterialType.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_MaterialType.ForeColor = System.Drawing.Color.White
        Me.Label_MaterialType.Location = New System.Drawing.Point(154, 1)
        Me.Label_MaterialType.Margin = New System.Windows.Forms.Padding(3, 1, 20, 1)
        Me.Label_MaterialType.Name = "Label_MaterialType"
        Me.Label_MaterialType.Size = New System.Drawing.Size(128, 24)
        Me.Label_MaterialType.TabIndex = 47
        Me.Label_MaterialType.Text = "< Material Type >"
        Me.Label_MaterialType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(3, 53)
        Me.Label7.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(123, 22)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Gauge Section"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.White
        Me.Label5.Location = New System.Drawing.Point(3, 79)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(123, 22)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Gauge Length"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_SpecimenSectionUnit
        '
        Me.Label_SpecimenSectionUnit.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_SpecimenSectionUnit.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_SpecimenSectionUnit.ForeColor = System.Drawing.Color.White
        Me.Label_SpecimenSectionUnit.Location = New System.Drawing.Point(305, 53)
        Me.Label_SpecimenSectionUnit.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.Label_SpecimenSectionUnit.Name = "Label_SpecimenSectionUnit"
        Me.Label_SpecimenSectionUnit.Size = New System.Drawing.Size(32, 22)
        Me.Label_SpecimenSectionUnit.TabIndex = 5
        Me.Label_SpecimenSectionUnit.Text = "mm²"
        Me.Label_SpecimenSectionUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(305, 79)
        Me.Label9.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(32, 22)
        Me.Label9.TabIndex = 6
        Me.Label9.Text = "mm"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(3, 1)
        Me.Label8.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(123, 22)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Type"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(3, 27)
        Me.Label11.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(123, 22)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Grade"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(3, 105)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(123, 22)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Technician"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_MaterialGrade
        '
        Me.Label_MaterialGrade.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_MaterialGrade.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_MaterialGrade.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_MaterialGrade.ForeColor = System.Drawing.Color.White
        Me.Label_MaterialGrade.Location = New System.Drawing.Point(154, 27)
        Me.Label_MaterialGrade.Margin = New System.Windows.Forms.Padding(3, 1, 20, 1)
        Me.Label_MaterialGrade.Name = "Label_MaterialGrade"
        Me.Label_MaterialGrade.Size = New System.Drawing.Size(128, 24)
        Me.Label_MaterialGrade.TabIndex = 47
        Me.Label_MaterialGrade.Text = "< Material Grade >"
        Me.Label_MaterialGrade.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_GaugeSection
        '
        Me.Label_GaugeSection.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_GaugeSection.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_GaugeSection.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_GaugeSection.ForeColor = System.Drawing.Color.White
        Me.Label_GaugeSection.Location = New System.Drawing.Point(154, 53)
        Me.Label_GaugeSection.Margin = New System.Windows.Forms.Padding(3, 1, 20, 1)
        Me.Label_GaugeSection.Name = "Label_GaugeSection"
        Me.Label_GaugeSection.Size = New System.Drawing.Size(128, 24)
        Me.Label_GaugeSection.TabIndex = 47
        Me.Label_GaugeSection.Text = "< Gauge Section >"
        Me.Label_GaugeSection.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_GaugeLength
        '
        Me.Label_GaugeLength.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_GaugeLength.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_GaugeLength.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_GaugeLength.ForeColor = System.Drawing.Color.White
        Me.Label_GaugeLength.Location = New System.Drawing.Point(154, 79)
        Me.Label_GaugeLength.Margin = New System.Windows.Forms.Padding(3, 1, 20, 1)
        Me.Label_GaugeLength.Name = "Label_GaugeLength"
        Me.Label_GaugeLength.Size = New System.Drawing.Size(128, 24)
        Me.Label_GaugeLength.TabIndex = 47
        Me.Label_GaugeLength.Text = "< Gauge Length >"
        Me.Label_GaugeLength.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Technician
        '
        Me.Label_Technician.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_Technician.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_Technician.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Technician.ForeColor = System.Drawing.Color.White
        Me.Label_Technician.Location = New System.Drawing.Point(154, 105)
        Me.Label_Technician.Margin = New System.Windows.Forms.Padding(3, 1, 20, 1)
        Me.Label_Technician.Name = "Label_Technician"
        Me.Label_Technician.Size = New System.Drawing.Size(128, 24)
        Me.Label_Technician.TabIndex = 47
        Me.Label_Technician.Text = "< Technician >"
        Me.Label_Technician.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label29
        '
        Me.Label29.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label29.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label29.Location = New System.Drawing.Point(2, 207)
        Me.Label29.Margin = New System.Windows.Forms.Padding(2)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(370, 19)
        Me.Label29.TabIndex = 49
        Me.Label29.Text = "Acquisition"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.AutoSize = True
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label19, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_DataLineCount, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_DataFileName, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 231)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(3, 3, 3, 20)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(370, 42)
        Me.TableLayoutPanel1.TabIndex = 48
        '
        'Label19
        '
        Me.Label19.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label19.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label19.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(299, 22)
        Me.Label19.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(68, 19)
        Me.Label19.TabIndex = 8
        Me.Label19.Text = "lines"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_DataLineCount
        '
        Me.Label_DataLineCount.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_DataLineCount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_DataLineCount.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_DataLineCount.ForeColor = System.Drawing.Color.White
        Me.Label_DataLineCount.Location = New System.Drawing.Point(151, 24)
        Me.Label_DataLineCount.Margin = New System.Windows.Forms.Padding(3)
        Me.Label_DataLineCount.Name = "Label_DataLineCount"
        Me.Label_DataLineCount.Size = New System.Drawing.Size(142, 15)
        Me.Label_DataLineCount.TabIndex = 4
        Me.Label_DataLineCount.Text = "<File Name>"
        Me.Label_DataLineCount.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(3, 22)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(142, 19)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Data Count"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_DataFileName
        '
        Me.Label_DataFileName.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_DataFileName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_DataFileName.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_DataFileName.ForeColor = System.Drawing.Color.White
        Me.Label_DataFileName.Location = New System.Drawing.Point(151, 3)
        Me.Label_DataFileName.Margin = New System.Windows.Forms.Padding(3)
        Me.Label_DataFileName.Name = "Label_DataFileName"
        Me.Label_DataFileName.Size = New System.Drawing.Size(142, 15)
        Me.Label_DataFileName.TabIndex = 2
        Me.Label_DataFileName.Text = "<File Name>"
        Me.Label_DataFileName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(3, 1)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(142, 19)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "File Name"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TableLayoutPanel_AcquisitionParams
        '
        Me.TableLayoutPanel_AcquisitionParams.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel_AcquisitionParams.AutoSize = True
        Me.TableLayoutPanel_AcquisitionParams.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel_AcquisitionParams.ColumnCount = 3
        Me.TableLayoutPanel_AcquisitionParams.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel_AcquisitionParams.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel_AcquisitionParams.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel_AcquisitionParams.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel_AcquisitionParams.Controls.Add(Me.Label15, 2, 1)
        Me.TableLayoutPanel_AcquisitionParams.Controls.Add(Me.Label13, 2, 0)
        Me.TableLayoutPanel_AcquisitionParams.Controls.Add(Me.Label6, 0, 0)
        Me.TableLayoutPanel_AcquisitionParams.Controls.Add(Me.Label10, 0, 1)
        Me.TableLayoutPanel_AcquisitionParams.Controls.Add(Me.Label12, 0, 2)
        Me.TableLayoutPanel_AcquisitionParams.Controls.Add(Me.Label14, 2, 2)
        Me.TableLayoutPanel_AcquisitionParams.Controls.Add(Me.Label_InfoTemperature, 1, 0)
        Me.TableLayoutPanel_AcquisitionParams.Controls.Add(Me.Label_InfoStrainRate, 1, 1)
        Me.TableLayoutPanel_AcquisitionParams.Controls.Add(Me.Label_InfoPressure, 1, 2)
        Me.TableLayoutPanel_AcquisitionParams.Location = New System.Drawing.Point(3, 296)
        Me.TableLayoutPanel_AcquisitionParams.Margin = New System.Windows.Forms.Padding(3, 3, 3, 20)
        Me.TableLayoutPanel_AcquisitionParams.MaximumSize = New System.Drawing.Size(369, 0)
        Me.TableLayoutPanel_AcquisitionParams.MinimumSize = New System.Drawing.Size(369, 19)
        Me.TableLayoutPanel_AcquisitionParams.Name = "TableLayoutPanel_AcquisitionParams"
        Me.TableLayoutPanel_AcquisitionParams.RowCount = 3
        Me.TableLayoutPanel_AcquisitionParams.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel_AcquisitionParams.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel_AcquisitionParams.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel_AcquisitionParams.Size = New System.Drawing.Size(369, 78)
        Me.TableLayoutPanel_AcquisitionParams.TabIndex = 48
        '
        'Label15
        '
        Me.Label15.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label15.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(297, 27)
        Me.Label15.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(32, 22)
        Me.Label15.TabIndex = 19
        Me.Label15.Text = "s-1"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label13
        '
        Me.Label13.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label13.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(297, 1)
        Me.Label13.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(32, 22)
        Me.Label13.TabIndex = 17
        Me.Label13.Text = "°C"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(3, 1)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(123, 22)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Temperature"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(3, 27)
        Me.Label10.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(123, 22)
        Me.Label10.TabIndex = 3
        Me.Label10.Text = "Strain Rate"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label12.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(3, 53)
        Me.Label12.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(123, 22)
        Me.Label12.TabIndex = 4
        Me.Label12.Text = "Pressure"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label14.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(297, 53)
        Me.Label14.Margin = New System.Windows.Forms.Padding(3, 1, 3, 1)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(32, 22)
        Me.Label14.TabIndex = 18
        Me.Label14.Text = "bar"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_InfoTemperature
        '
        Me.Label_InfoTemperature.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_InfoTemperature.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_InfoTemperature.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_InfoTemperature.ForeColor = System.Drawing.Color.White
        Me.Label_InfoTemperature.Location = New System.Drawing.Point(150, 1)
        Me.Label_InfoTemperature.Margin = New System.Windows.Forms.Padding(3, 1, 20, 1)
        Me.Label_InfoTemperature.Name = "Label_InfoTemperature"
        Me.Label_InfoTemperature.Size = New System.Drawing.Size(124, 24)
        Me.Label_InfoTemperature.TabIndex = 47
        Me.Label_InfoTemperature.Text = "< Temperature >"
        Me.Label_InfoTemperature.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_InfoStrainRate
        '
        Me.Label_InfoStrainRate.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_InfoStrainRate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_InfoStrainRate.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_InfoStrainRate.ForeColor = System.Drawing.Color.White
        Me.Label_InfoStrainRate.Location = New System.Drawing.Point(150, 27)
        Me.Label_InfoStrainRate.Margin = New System.Windows.Forms.Padding(3, 1, 20, 1)
        Me.Label_InfoStrainRate.Name = "Label_InfoStrainRate"
        Me.Label_InfoStrainRate.Size = New System.Drawing.Size(124, 24)
        Me.Label_InfoStrainRate.TabIndex = 47
        Me.Label_InfoStrainRate.Text = "< Strain Rate >"
        Me.Label_InfoStrainRate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_InfoPressure
        '
        Me.Label_InfoPressure.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label_InfoPressure.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_InfoPressure.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_InfoPressure.ForeColor = System.Drawing.Color.White
        Me.Label_InfoPressure.Location = New System.Drawing.Point(150, 53)
        Me.Label_InfoPressure.Margin = New System.Windows.Forms.Padding(3, 1, 20, 1)
        Me.Label_InfoPressure.Name = "Label_InfoPressure"
        Me.Label_InfoPressure.Size = New System.Drawing.Size(124, 24)
        Me.Label_InfoPressure.TabIndex = 47
        Me.Label_InfoPressure.Text = "< Pressure >"
        Me.Label_InfoPressure.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel_AcquisitionProps
        '
        Me.TableLayoutPanel_AcquisitionProps.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or (System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right)), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel_AcquisitionProps.AutoSize = True
        Me.TableLayoutPanel_AcquisitionProps.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel_AcquisitionProps.ColumnCount = 3
        Me.TableLayoutPanel_AcquisitionProps.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel_AcquisitionProps.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel_AcquisitionProps.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel_AcquisitionProps.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel_AcquisitionProps.Location = New System.Drawing.Point(3, 397)
        Me.TableLayoutPanel_AcquisitionProps.Margin = New System.Windows.Forms.Padding(3, 3, 3, 20)
        Me.TableLayoutPanel_AcquisitionProps.MaximumSize = New System.Drawing.Size(369, 0)
        Me.TableLayoutPanel_AcquisitionProps.MinimumSize = New System.Drawing.Size(369, 19)
        Me.TableLayoutPanel_AcquisitionProps.Name = "TableLayoutPanel_AcquisitionProps"
        Me.TableLayoutPanel_AcquisitionProps.RowCount = 1
        Me.TableLayoutPanel_AcquisitionProps.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_AcquisitionProps.Size = New System.Drawing.Size(369, 19)
        Me.TableLayoutPanel_AcquisitionProps.TabIndex = 48
        '
        'TensileTestInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(384, 652)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(400, 2000)
        Me.MinimumSize = New System.Drawing.Size(400, 39)
        Me.Name = "TensileTestInfo"
        Me.Text = "Tensile Test Informations"
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel_AcquisitionParams.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents TextBox_TensileTestName As TextBox
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Label_DataLineCount As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label_DataFileName As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents Label9 As Label
    Friend WithEvents Label_SpecimenSectionUnit As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents TableLayoutPanel_AcquisitionProps As TableLayoutPanel
    Friend WithEvents Label8 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Label_MaterialType As Label
    Friend WithEvents TableLayoutPanel_AcquisitionParams As TableLayoutPanel
    Friend WithEvents Label4 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label_MaterialGrade As Label
    Friend WithEvents Label_GaugeSection As Label
    Friend WithEvents Label_GaugeLength As Label
    Friend WithEvents Label_Technician As Label
    Friend WithEvents Label_InfoTemperature As Label
    Friend WithEvents Label_InfoStrainRate As Label
    Friend WithEvents Label_InfoPressure As Label
End Class
