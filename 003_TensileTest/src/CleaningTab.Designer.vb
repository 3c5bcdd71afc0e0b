<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class CleaningTab
    Inherits System.Windows.Forms.UserControl

    'UserControl remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.TableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.NUD_SmoothIteration = New System.Windows.Forms.NumericUpDown()
        Me.NUD_SmoothLambda = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button_DoSmooth = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button_DeleteROIzone = New System.Windows.Forms.Button()
        Me.Button_AddROIzone = New System.Windows.Forms.Button()
        Me.TableLayoutPanel_FromToLabel = New System.Windows.Forms.TableLayoutPanel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel_ROIzone = New System.Windows.Forms.TableLayoutPanel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NUD_nPoints = New System.Windows.Forms.NumericUpDown()
        Me.Button_removeNPts = New System.Windows.Forms.Button()
        Me.Button_AddCleanedCurve = New System.Windows.Forms.Button()
        Me.Button_RemoveSlip = New System.Windows.Forms.Button()
        Me.TableLayoutPanel.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.NUD_SmoothIteration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_SmoothLambda, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel_FromToLabel.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.NUD_nPoints, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel
        '
        Me.TableLayoutPanel.ColumnCount = 2
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel.Controls.Add(Me.FlowLayoutPanel1, 0, 0)
        Me.TableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel.Name = "TableLayoutPanel"
        Me.TableLayoutPanel.RowCount = 1
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel.Size = New System.Drawing.Size(1018, 743)
        Me.TableLayoutPanel.TabIndex = 0
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Controls.Add(Me.Label67)
        Me.FlowLayoutPanel1.Controls.Add(Me.TableLayoutPanel1)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button_DoSmooth)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label3)
        Me.FlowLayoutPanel1.Controls.Add(Me.TableLayoutPanel3)
        Me.FlowLayoutPanel1.Controls.Add(Me.TableLayoutPanel_FromToLabel)
        Me.FlowLayoutPanel1.Controls.Add(Me.TableLayoutPanel_ROIzone)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label4)
        Me.FlowLayoutPanel1.Controls.Add(Me.TableLayoutPanel2)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button_removeNPts)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button_RemoveSlip)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button_AddCleanedCurve)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(200, 743)
        Me.FlowLayoutPanel1.TabIndex = 2
        '
        'Label67
        '
        Me.Label67.BackColor = System.Drawing.Color.Transparent
        Me.Label67.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label67.Location = New System.Drawing.Point(3, 0)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(197, 25)
        Me.Label67.TabIndex = 562
        Me.Label67.Text = "Smooth curve"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.NUD_SmoothIteration, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.NUD_SmoothLambda, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 0, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 28)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(197, 53)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'NUD_SmoothIteration
        '
        Me.NUD_SmoothIteration.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_SmoothIteration.DecimalPlaces = 2
        Me.NUD_SmoothIteration.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_SmoothIteration.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_SmoothIteration.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_SmoothIteration.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_SmoothIteration.Location = New System.Drawing.Point(101, 29)
        Me.NUD_SmoothIteration.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_SmoothIteration.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_SmoothIteration.Name = "NUD_SmoothIteration"
        Me.NUD_SmoothIteration.Size = New System.Drawing.Size(93, 20)
        Me.NUD_SmoothIteration.TabIndex = 14
        Me.NUD_SmoothIteration.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_SmoothIteration.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'NUD_SmoothLambda
        '
        Me.NUD_SmoothLambda.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_SmoothLambda.DecimalPlaces = 2
        Me.NUD_SmoothLambda.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_SmoothLambda.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_SmoothLambda.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_SmoothLambda.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_SmoothLambda.Location = New System.Drawing.Point(101, 3)
        Me.NUD_SmoothLambda.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_SmoothLambda.Name = "NUD_SmoothLambda"
        Me.NUD_SmoothLambda.Size = New System.Drawing.Size(93, 20)
        Me.NUD_SmoothLambda.TabIndex = 13
        Me.NUD_SmoothLambda.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_SmoothLambda.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(2, 2)
        Me.Label1.Margin = New System.Windows.Forms.Padding(2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 19)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Lambda"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(2, 28)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 19)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Iteration"
        '
        'Button_DoSmooth
        '
        Me.Button_DoSmooth.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button_DoSmooth.FlatAppearance.BorderSize = 0
        Me.Button_DoSmooth.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_DoSmooth.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_DoSmooth.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button_DoSmooth.Location = New System.Drawing.Point(3, 87)
        Me.Button_DoSmooth.Margin = New System.Windows.Forms.Padding(3, 3, 3, 25)
        Me.Button_DoSmooth.Name = "Button_DoSmooth"
        Me.Button_DoSmooth.Size = New System.Drawing.Size(194, 26)
        Me.Button_DoSmooth.TabIndex = 563
        Me.Button_DoSmooth.Text = "Do smooth"
        Me.Button_DoSmooth.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label3.Location = New System.Drawing.Point(3, 138)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(197, 25)
        Me.Label3.TabIndex = 564
        Me.Label3.Text = "Remove ROI"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Button_DeleteROIzone, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Button_AddROIzone, 0, 0)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(3, 166)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(3, 3, 3, 1)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(194, 31)
        Me.TableLayoutPanel3.TabIndex = 565
        '
        'Button_DeleteROIzone
        '
        Me.Button_DeleteROIzone.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button_DeleteROIzone.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_DeleteROIzone.FlatAppearance.BorderSize = 0
        Me.Button_DeleteROIzone.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_DeleteROIzone.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_DeleteROIzone.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button_DeleteROIzone.Location = New System.Drawing.Point(100, 3)
        Me.Button_DeleteROIzone.Name = "Button_DeleteROIzone"
        Me.Button_DeleteROIzone.Size = New System.Drawing.Size(91, 26)
        Me.Button_DeleteROIzone.TabIndex = 565
        Me.Button_DeleteROIzone.Text = "-"
        Me.Button_DeleteROIzone.UseVisualStyleBackColor = False
        '
        'Button_AddROIzone
        '
        Me.Button_AddROIzone.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button_AddROIzone.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_AddROIzone.FlatAppearance.BorderSize = 0
        Me.Button_AddROIzone.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_AddROIzone.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_AddROIzone.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button_AddROIzone.Location = New System.Drawing.Point(3, 3)
        Me.Button_AddROIzone.Name = "Button_AddROIzone"
        Me.Button_AddROIzone.Size = New System.Drawing.Size(91, 26)
        Me.Button_AddROIzone.TabIndex = 564
        Me.Button_AddROIzone.Text = "+"
        Me.Button_AddROIzone.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel_FromToLabel
        '
        Me.TableLayoutPanel_FromToLabel.AutoSize = True
        Me.TableLayoutPanel_FromToLabel.ColumnCount = 2
        Me.TableLayoutPanel_FromToLabel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel_FromToLabel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel_FromToLabel.Controls.Add(Me.Label6, 1, 0)
        Me.TableLayoutPanel_FromToLabel.Controls.Add(Me.Label7, 0, 0)
        Me.TableLayoutPanel_FromToLabel.Location = New System.Drawing.Point(3, 201)
        Me.TableLayoutPanel_FromToLabel.MinimumSize = New System.Drawing.Size(194, 0)
        Me.TableLayoutPanel_FromToLabel.Name = "TableLayoutPanel_FromToLabel"
        Me.TableLayoutPanel_FromToLabel.RowCount = 2
        Me.TableLayoutPanel_FromToLabel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_FromToLabel.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_FromToLabel.Size = New System.Drawing.Size(194, 23)
        Me.TableLayoutPanel_FromToLabel.TabIndex = 15
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(99, 2)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(23, 19)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "To"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Location = New System.Drawing.Point(2, 2)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(41, 19)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "From"
        '
        'TableLayoutPanel_ROIzone
        '
        Me.TableLayoutPanel_ROIzone.AutoSize = True
        Me.TableLayoutPanel_ROIzone.ColumnCount = 2
        Me.TableLayoutPanel_ROIzone.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel_ROIzone.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel_ROIzone.Location = New System.Drawing.Point(3, 230)
        Me.TableLayoutPanel_ROIzone.Margin = New System.Windows.Forms.Padding(3, 3, 3, 25)
        Me.TableLayoutPanel_ROIzone.MinimumSize = New System.Drawing.Size(194, 20)
        Me.TableLayoutPanel_ROIzone.Name = "TableLayoutPanel_ROIzone"
        Me.TableLayoutPanel_ROIzone.RowCount = 1
        Me.TableLayoutPanel_ROIzone.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel_ROIzone.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel_ROIzone.Size = New System.Drawing.Size(194, 20)
        Me.TableLayoutPanel_ROIzone.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label4.Location = New System.Drawing.Point(3, 275)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(197, 25)
        Me.Label4.TabIndex = 567
        Me.Label4.Text = "Remove every N Pts"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.NUD_nPoints, 1, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 303)
        Me.TableLayoutPanel2.MinimumSize = New System.Drawing.Size(194, 20)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 26.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(194, 26)
        Me.TableLayoutPanel2.TabIndex = 15
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(2, 2)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(93, 22)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "Step"
        '
        'NUD_nPoints
        '
        Me.NUD_nPoints.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_nPoints.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_nPoints.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_nPoints.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_nPoints.Location = New System.Drawing.Point(100, 3)
        Me.NUD_nPoints.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_nPoints.Name = "NUD_nPoints"
        Me.NUD_nPoints.Size = New System.Drawing.Size(91, 20)
        Me.NUD_nPoints.TabIndex = 15
        Me.NUD_nPoints.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_nPoints.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Button_removeNPts
        '
        Me.Button_removeNPts.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button_removeNPts.FlatAppearance.BorderSize = 0
        Me.Button_removeNPts.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_removeNPts.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_removeNPts.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button_removeNPts.Location = New System.Drawing.Point(3, 335)
        Me.Button_removeNPts.Margin = New System.Windows.Forms.Padding(3, 3, 3, 25)
        Me.Button_removeNPts.Name = "Button_removeNPts"
        Me.Button_removeNPts.Size = New System.Drawing.Size(194, 26)
        Me.Button_removeNPts.TabIndex = 568
        Me.Button_removeNPts.Text = "Remove"
        Me.Button_removeNPts.UseVisualStyleBackColor = False
        '
        'Button_AddCleanedCurve
        '
        Me.Button_AddCleanedCurve.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button_AddCleanedCurve.FlatAppearance.BorderSize = 0
        Me.Button_AddCleanedCurve.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_AddCleanedCurve.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_AddCleanedCurve.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button_AddCleanedCurve.Location = New System.Drawing.Point(3, 443)
        Me.Button_AddCleanedCurve.Margin = New System.Windows.Forms.Padding(3, 3, 3, 25)
        Me.Button_AddCleanedCurve.Name = "Button_AddCleanedCurve"
        Me.Button_AddCleanedCurve.Size = New System.Drawing.Size(194, 40)
        Me.Button_AddCleanedCurve.TabIndex = 566
        Me.Button_AddCleanedCurve.Text = "Add curve to project"
        Me.Button_AddCleanedCurve.UseVisualStyleBackColor = False
        '
        'Button_RemoveSlip
        '
        Me.Button_RemoveSlip.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button_RemoveSlip.FlatAppearance.BorderSize = 0
        Me.Button_RemoveSlip.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_RemoveSlip.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_RemoveSlip.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button_RemoveSlip.Location = New System.Drawing.Point(3, 389)
        Me.Button_RemoveSlip.Margin = New System.Windows.Forms.Padding(3, 3, 3, 25)
        Me.Button_RemoveSlip.Name = "Button_RemoveSlip"
        Me.Button_RemoveSlip.Size = New System.Drawing.Size(194, 26)
        Me.Button_RemoveSlip.TabIndex = 569
        Me.Button_RemoveSlip.Text = "Remove Slip"
        Me.Button_RemoveSlip.UseVisualStyleBackColor = False
        '
        'CleaningTab
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Controls.Add(Me.TableLayoutPanel)
        Me.Name = "CleaningTab"
        Me.Size = New System.Drawing.Size(1018, 743)
        Me.TableLayoutPanel.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.NUD_SmoothIteration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_SmoothLambda, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel_FromToLabel.ResumeLayout(False)
        Me.TableLayoutPanel_FromToLabel.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.NUD_nPoints, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel As TableLayoutPanel
    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Label67 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents NUD_SmoothIteration As NumericUpDown
    Friend WithEvents NUD_SmoothLambda As NumericUpDown
    Friend WithEvents Button_DoSmooth As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents TableLayoutPanel_ROIzone As TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents Button_DeleteROIzone As Button
    Friend WithEvents Button_AddROIzone As Button
    Friend WithEvents TableLayoutPanel_FromToLabel As TableLayoutPanel
    Friend WithEvents Label6 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Button_AddCleanedCurve As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents NUD_nPoints As NumericUpDown
    Friend WithEvents Label5 As Label
    Friend WithEvents Button_removeNPts As Button
    Friend WithEvents Button_RemoveSlip As Button
End Class
