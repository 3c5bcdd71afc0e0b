<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FitModelCard
    Inherits System.Windows.Forms.UserControl

    'UserControl remplace la méthode Disposeafin de nettoyer la liste des composants.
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FitModelCard))
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Button_FitCurveColor = New System.Windows.Forms.Button
        Me.Label_FitModelName = New System.Windows.Forms.Label
        Me.Label_FitModelR2 = New System.Windows.Forms.Label
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel
        Me.Panel_RefinementFitStatus = New System.Windows.Forms.Panel
        Me.Panel_InitializationFitStatus = New System.Windows.Forms.Panel
        Me.Label_ModelLaw = New System.Windows.Forms.Label
        Me.TableLayoutPanel_ModelParams = New System.Windows.Forms.TableLayoutPanel
        Me.NUD_Param9 = New System.Windows.Forms.NumericUpDown
        Me.NUD_Param8 = New System.Windows.Forms.NumericUpDown
        Me.NUD_Param7 = New System.Windows.Forms.NumericUpDown
        Me.NUD_Param6 = New System.Windows.Forms.NumericUpDown
        Me.NUD_Param5 = New System.Windows.Forms.NumericUpDown
        Me.NUD_Param4 = New System.Windows.Forms.NumericUpDown
        Me.NUD_Param3 = New System.Windows.Forms.NumericUpDown
        Me.NUD_Param2 = New System.Windows.Forms.NumericUpDown
        Me.NUD_Param1 = New System.Windows.Forms.NumericUpDown
        Me.NUD_Param0 = New System.Windows.Forms.NumericUpDown
        Me.Label_Param9 = New System.Windows.Forms.Label
        Me.Label_Param8 = New System.Windows.Forms.Label
        Me.Label_Param7 = New System.Windows.Forms.Label
        Me.Label_Param6 = New System.Windows.Forms.Label
        Me.Label_Param5 = New System.Windows.Forms.Label
        Me.Label_Param4 = New System.Windows.Forms.Label
        Me.Label_Param3 = New System.Windows.Forms.Label
        Me.Label_Param2 = New System.Windows.Forms.Label
        Me.Label_Param1 = New System.Windows.Forms.Label
        Me.Label_Param0 = New System.Windows.Forms.Label
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel
        Me.Button_Fit = New System.Windows.Forms.Button
        Me.Button_PlotModel = New System.Windows.Forms.Button
        Me.Button_ResetParamFitModel = New System.Windows.Forms.Button
        Me.Button_ShowFitModelCurve = New System.Windows.Forms.Button
        Me.Button_Toggle = New System.Windows.Forms.Button
        Me.TableLayoutPanel_ModelSettings = New System.Windows.Forms.TableLayoutPanel
        Me.NUD_StepParam9 = New System.Windows.Forms.NumericUpDown
        Me.NUD_MaxParam9 = New System.Windows.Forms.NumericUpDown
        Me.NUD_MinParam9 = New System.Windows.Forms.NumericUpDown
        Me.NUD_StepParam8 = New System.Windows.Forms.NumericUpDown
        Me.NUD_MaxParam8 = New System.Windows.Forms.NumericUpDown
        Me.NUD_MinParam8 = New System.Windows.Forms.NumericUpDown
        Me.NUD_StepParam7 = New System.Windows.Forms.NumericUpDown
        Me.NUD_MaxParam7 = New System.Windows.Forms.NumericUpDown
        Me.NUD_MinParam7 = New System.Windows.Forms.NumericUpDown
        Me.NUD_StepParam6 = New System.Windows.Forms.NumericUpDown
        Me.NUD_MaxParam6 = New System.Windows.Forms.NumericUpDown
        Me.NUD_MinParam6 = New System.Windows.Forms.NumericUpDown
        Me.NUD_StepParam5 = New System.Windows.Forms.NumericUpDown
        Me.NUD_MaxParam5 = New System.Windows.Forms.NumericUpDown
        Me.NUD_MinParam5 = New System.Windows.Forms.NumericUpDown
        Me.NUD_StepParam4 = New System.Windows.Forms.NumericUpDown
        Me.NUD_MaxParam4 = New System.Windows.Forms.NumericUpDown
        Me.NUD_MinParam4 = New System.Windows.Forms.NumericUpDown
        Me.NUD_StepParam3 = New System.Windows.Forms.NumericUpDown
        Me.NUD_MaxParam3 = New System.Windows.Forms.NumericUpDown
        Me.NUD_MinParam3 = New System.Windows.Forms.NumericUpDown
        Me.NUD_StepParam2 = New System.Windows.Forms.NumericUpDown
        Me.NUD_MaxParam2 = New System.Windows.Forms.NumericUpDown
        Me.NUD_MinParam2 = New System.Windows.Forms.NumericUpDown
        Me.NUD_StepParam1 = New System.Windows.Forms.NumericUpDown
        Me.NUD_MaxParam1 = New System.Windows.Forms.NumericUpDown
        Me.NUD_MinParam1 = New System.Windows.Forms.NumericUpDown
        Me.NUD_StepParam0 = New System.Windows.Forms.NumericUpDown
        Me.NUD_MaxParam0 = New System.Windows.Forms.NumericUpDown
        Me.NUD_MinParam0 = New System.Windows.Forms.NumericUpDown
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.ToolTip_InitializationFitStatus = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip_RefinementFitStatus = New System.Windows.Forms.ToolTip(Me.components)
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel_ModelParams.SuspendLayout()
        CType(Me.NUD_Param9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Param8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Param7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Param6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Param5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Param4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Param3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Param2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Param1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Param0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel_ModelSettings.SuspendLayout()
        CType(Me.NUD_StepParam9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MaxParam9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MinParam9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_StepParam8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MaxParam8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MinParam8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_StepParam7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MaxParam7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MinParam7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_StepParam6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MaxParam6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MinParam6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_StepParam5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MaxParam5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MinParam5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_StepParam4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MaxParam4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MinParam4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_StepParam3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MaxParam3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MinParam3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_StepParam2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MaxParam2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MinParam2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_StepParam1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MaxParam1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MinParam1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_StepParam0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MaxParam0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MinParam0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.AutoSize = True
        Me.FlowLayoutPanel1.Controls.Add(Me.TableLayoutPanel1)
        Me.FlowLayoutPanel1.Controls.Add(Me.Label_ModelLaw)
        Me.FlowLayoutPanel1.Controls.Add(Me.TableLayoutPanel_ModelParams)
        Me.FlowLayoutPanel1.Controls.Add(Me.TableLayoutPanel2)
        Me.FlowLayoutPanel1.Controls.Add(Me.TableLayoutPanel_ModelSettings)
        Me.FlowLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(260, 665)
        Me.FlowLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 23.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 66.35071!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.64929!))
        Me.TableLayoutPanel1.Controls.Add(Me.Button_FitCurveColor, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_FitModelName, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_FitModelR2, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.FlowLayoutPanel3, 2, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 22.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 18.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(254, 40)
        Me.TableLayoutPanel1.TabIndex = 27
        '
        'Button_FitCurveColor
        '
        Me.Button_FitCurveColor.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button_FitCurveColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_FitCurveColor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_FitCurveColor.FlatAppearance.BorderSize = 0
        Me.Button_FitCurveColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_FitCurveColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_FitCurveColor.ForeColor = System.Drawing.Color.Gold
        Me.Button_FitCurveColor.Location = New System.Drawing.Point(3, 3)
        Me.Button_FitCurveColor.Name = "Button_FitCurveColor"
        Me.Button_FitCurveColor.Size = New System.Drawing.Size(17, 16)
        Me.Button_FitCurveColor.TabIndex = 23
        Me.Button_FitCurveColor.UseVisualStyleBackColor = False
        '
        'Label_FitModelName
        '
        Me.Label_FitModelName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_FitModelName.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_FitModelName.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label_FitModelName.Location = New System.Drawing.Point(26, 3)
        Me.Label_FitModelName.Margin = New System.Windows.Forms.Padding(3)
        Me.Label_FitModelName.Name = "Label_FitModelName"
        Me.Label_FitModelName.Size = New System.Drawing.Size(147, 16)
        Me.Label_FitModelName.TabIndex = 23
        Me.Label_FitModelName.Text = "FitModel Name"
        Me.Label_FitModelName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_FitModelR2
        '
        Me.Label_FitModelR2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_FitModelR2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_FitModelR2.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label_FitModelR2.Location = New System.Drawing.Point(179, 3)
        Me.Label_FitModelR2.Margin = New System.Windows.Forms.Padding(3)
        Me.Label_FitModelR2.Name = "Label_FitModelR2"
        Me.Label_FitModelR2.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.Label_FitModelR2.Size = New System.Drawing.Size(72, 16)
        Me.Label_FitModelR2.TabIndex = 24
        Me.Label_FitModelR2.Text = "R² = 0.0000"
        Me.Label_FitModelR2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.Controls.Add(Me.Panel_RefinementFitStatus)
        Me.FlowLayoutPanel3.Controls.Add(Me.Panel_InitializationFitStatus)
        Me.FlowLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel3.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(176, 22)
        Me.FlowLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(78, 18)
        Me.FlowLayoutPanel3.TabIndex = 25
        '
        'Panel_RefinementFitStatus
        '
        Me.Panel_RefinementFitStatus.Location = New System.Drawing.Point(64, 1)
        Me.Panel_RefinementFitStatus.Margin = New System.Windows.Forms.Padding(1, 1, 6, 1)
        Me.Panel_RefinementFitStatus.Name = "Panel_RefinementFitStatus"
        Me.Panel_RefinementFitStatus.Size = New System.Drawing.Size(8, 15)
        Me.Panel_RefinementFitStatus.TabIndex = 0
        '
        'Panel_InitializationFitStatus
        '
        Me.Panel_InitializationFitStatus.Location = New System.Drawing.Point(54, 1)
        Me.Panel_InitializationFitStatus.Margin = New System.Windows.Forms.Padding(1)
        Me.Panel_InitializationFitStatus.Name = "Panel_InitializationFitStatus"
        Me.Panel_InitializationFitStatus.Size = New System.Drawing.Size(8, 15)
        Me.Panel_InitializationFitStatus.TabIndex = 0
        Me.ToolTip_InitializationFitStatus.SetToolTip(Me.Panel_InitializationFitStatus, "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "")
        '
        'Label_ModelLaw
        '
        Me.Label_ModelLaw.BackColor = System.Drawing.Color.Transparent
        Me.Label_ModelLaw.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label_ModelLaw.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_ModelLaw.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label_ModelLaw.Location = New System.Drawing.Point(3, 49)
        Me.Label_ModelLaw.Margin = New System.Windows.Forms.Padding(3)
        Me.Label_ModelLaw.Name = "Label_ModelLaw"
        Me.Label_ModelLaw.Size = New System.Drawing.Size(254, 25)
        Me.Label_ModelLaw.TabIndex = 23
        Me.Label_ModelLaw.Text = "FitModel Law"
        Me.Label_ModelLaw.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel_ModelParams
        '
        Me.TableLayoutPanel_ModelParams.AutoSize = True
        Me.TableLayoutPanel_ModelParams.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel_ModelParams.ColumnCount = 2
        Me.TableLayoutPanel_ModelParams.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 23.91304!))
        Me.TableLayoutPanel_ModelParams.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 76.08696!))
        Me.TableLayoutPanel_ModelParams.Controls.Add(Me.NUD_Param9, 1, 9)
        Me.TableLayoutPanel_ModelParams.Controls.Add(Me.NUD_Param8, 1, 8)
        Me.TableLayoutPanel_ModelParams.Controls.Add(Me.NUD_Param7, 1, 7)
        Me.TableLayoutPanel_ModelParams.Controls.Add(Me.NUD_Param6, 1, 6)
        Me.TableLayoutPanel_ModelParams.Controls.Add(Me.NUD_Param5, 1, 5)
        Me.TableLayoutPanel_ModelParams.Controls.Add(Me.NUD_Param4, 1, 4)
        Me.TableLayoutPanel_ModelParams.Controls.Add(Me.NUD_Param3, 1, 3)
        Me.TableLayoutPanel_ModelParams.Controls.Add(Me.NUD_Param2, 1, 2)
        Me.TableLayoutPanel_ModelParams.Controls.Add(Me.NUD_Param1, 1, 1)
        Me.TableLayoutPanel_ModelParams.Controls.Add(Me.NUD_Param0, 1, 0)
        Me.TableLayoutPanel_ModelParams.Controls.Add(Me.Label_Param9, 0, 9)
        Me.TableLayoutPanel_ModelParams.Controls.Add(Me.Label_Param8, 0, 8)
        Me.TableLayoutPanel_ModelParams.Controls.Add(Me.Label_Param7, 0, 7)
        Me.TableLayoutPanel_ModelParams.Controls.Add(Me.Label_Param6, 0, 6)
        Me.TableLayoutPanel_ModelParams.Controls.Add(Me.Label_Param5, 0, 5)
        Me.TableLayoutPanel_ModelParams.Controls.Add(Me.Label_Param4, 0, 4)
        Me.TableLayoutPanel_ModelParams.Controls.Add(Me.Label_Param3, 0, 3)
        Me.TableLayoutPanel_ModelParams.Controls.Add(Me.Label_Param2, 0, 2)
        Me.TableLayoutPanel_ModelParams.Controls.Add(Me.Label_Param1, 0, 1)
        Me.TableLayoutPanel_ModelParams.Controls.Add(Me.Label_Param0, 0, 0)
        Me.TableLayoutPanel_ModelParams.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel_ModelParams.Location = New System.Drawing.Point(3, 80)
        Me.TableLayoutPanel_ModelParams.MinimumSize = New System.Drawing.Size(250, 20)
        Me.TableLayoutPanel_ModelParams.Name = "TableLayoutPanel_ModelParams"
        Me.TableLayoutPanel_ModelParams.RowCount = 10
        Me.TableLayoutPanel_ModelParams.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel_ModelParams.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel_ModelParams.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel_ModelParams.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel_ModelParams.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel_ModelParams.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel_ModelParams.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel_ModelParams.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel_ModelParams.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel_ModelParams.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel_ModelParams.Size = New System.Drawing.Size(251, 260)
        Me.TableLayoutPanel_ModelParams.TabIndex = 28
        '
        'NUD_Param9
        '
        Me.NUD_Param9.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Param9.DecimalPlaces = 4
        Me.NUD_Param9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_Param9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Param9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Param9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NUD_Param9.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_Param9.Location = New System.Drawing.Point(63, 237)
        Me.NUD_Param9.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_Param9.Name = "NUD_Param9"
        Me.NUD_Param9.Size = New System.Drawing.Size(185, 20)
        Me.NUD_Param9.TabIndex = 53
        Me.NUD_Param9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_Param8
        '
        Me.NUD_Param8.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Param8.DecimalPlaces = 4
        Me.NUD_Param8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_Param8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Param8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Param8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NUD_Param8.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_Param8.Location = New System.Drawing.Point(63, 211)
        Me.NUD_Param8.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_Param8.Name = "NUD_Param8"
        Me.NUD_Param8.Size = New System.Drawing.Size(185, 20)
        Me.NUD_Param8.TabIndex = 52
        Me.NUD_Param8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_Param7
        '
        Me.NUD_Param7.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Param7.DecimalPlaces = 4
        Me.NUD_Param7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_Param7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Param7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Param7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NUD_Param7.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_Param7.Location = New System.Drawing.Point(63, 185)
        Me.NUD_Param7.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_Param7.Name = "NUD_Param7"
        Me.NUD_Param7.Size = New System.Drawing.Size(185, 20)
        Me.NUD_Param7.TabIndex = 51
        Me.NUD_Param7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_Param6
        '
        Me.NUD_Param6.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Param6.DecimalPlaces = 4
        Me.NUD_Param6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_Param6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Param6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Param6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NUD_Param6.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_Param6.Location = New System.Drawing.Point(63, 159)
        Me.NUD_Param6.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_Param6.Name = "NUD_Param6"
        Me.NUD_Param6.Size = New System.Drawing.Size(185, 20)
        Me.NUD_Param6.TabIndex = 50
        Me.NUD_Param6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_Param5
        '
        Me.NUD_Param5.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Param5.DecimalPlaces = 4
        Me.NUD_Param5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_Param5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Param5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Param5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NUD_Param5.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_Param5.Location = New System.Drawing.Point(63, 133)
        Me.NUD_Param5.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_Param5.Name = "NUD_Param5"
        Me.NUD_Param5.Size = New System.Drawing.Size(185, 20)
        Me.NUD_Param5.TabIndex = 49
        Me.NUD_Param5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_Param4
        '
        Me.NUD_Param4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Param4.DecimalPlaces = 4
        Me.NUD_Param4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_Param4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Param4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Param4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NUD_Param4.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_Param4.Location = New System.Drawing.Point(63, 107)
        Me.NUD_Param4.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_Param4.Name = "NUD_Param4"
        Me.NUD_Param4.Size = New System.Drawing.Size(185, 20)
        Me.NUD_Param4.TabIndex = 48
        Me.NUD_Param4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_Param3
        '
        Me.NUD_Param3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Param3.DecimalPlaces = 4
        Me.NUD_Param3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_Param3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Param3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Param3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NUD_Param3.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_Param3.Location = New System.Drawing.Point(63, 81)
        Me.NUD_Param3.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_Param3.Name = "NUD_Param3"
        Me.NUD_Param3.Size = New System.Drawing.Size(185, 20)
        Me.NUD_Param3.TabIndex = 47
        Me.NUD_Param3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_Param2
        '
        Me.NUD_Param2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Param2.DecimalPlaces = 4
        Me.NUD_Param2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_Param2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Param2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Param2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NUD_Param2.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_Param2.Location = New System.Drawing.Point(63, 55)
        Me.NUD_Param2.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_Param2.Name = "NUD_Param2"
        Me.NUD_Param2.Size = New System.Drawing.Size(185, 20)
        Me.NUD_Param2.TabIndex = 46
        Me.NUD_Param2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_Param1
        '
        Me.NUD_Param1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Param1.DecimalPlaces = 4
        Me.NUD_Param1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_Param1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Param1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Param1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NUD_Param1.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_Param1.Location = New System.Drawing.Point(63, 29)
        Me.NUD_Param1.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_Param1.Name = "NUD_Param1"
        Me.NUD_Param1.Size = New System.Drawing.Size(185, 20)
        Me.NUD_Param1.TabIndex = 45
        Me.NUD_Param1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_Param0
        '
        Me.NUD_Param0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Param0.DecimalPlaces = 4
        Me.NUD_Param0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_Param0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Param0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Param0.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NUD_Param0.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_Param0.Location = New System.Drawing.Point(63, 3)
        Me.NUD_Param0.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_Param0.Name = "NUD_Param0"
        Me.NUD_Param0.Size = New System.Drawing.Size(185, 20)
        Me.NUD_Param0.TabIndex = 44
        Me.NUD_Param0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_Param9
        '
        Me.Label_Param9.AutoSize = True
        Me.Label_Param9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_Param9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Param9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label_Param9.Location = New System.Drawing.Point(3, 237)
        Me.Label_Param9.Margin = New System.Windows.Forms.Padding(3)
        Me.Label_Param9.Name = "Label_Param9"
        Me.Label_Param9.Size = New System.Drawing.Size(54, 20)
        Me.Label_Param9.TabIndex = 43
        Me.Label_Param9.Text = "Param9"
        Me.Label_Param9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Param8
        '
        Me.Label_Param8.AutoSize = True
        Me.Label_Param8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_Param8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Param8.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label_Param8.Location = New System.Drawing.Point(3, 211)
        Me.Label_Param8.Margin = New System.Windows.Forms.Padding(3)
        Me.Label_Param8.Name = "Label_Param8"
        Me.Label_Param8.Size = New System.Drawing.Size(54, 20)
        Me.Label_Param8.TabIndex = 41
        Me.Label_Param8.Text = "Param8"
        Me.Label_Param8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Param7
        '
        Me.Label_Param7.AutoSize = True
        Me.Label_Param7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_Param7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Param7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label_Param7.Location = New System.Drawing.Point(3, 185)
        Me.Label_Param7.Margin = New System.Windows.Forms.Padding(3)
        Me.Label_Param7.Name = "Label_Param7"
        Me.Label_Param7.Size = New System.Drawing.Size(54, 20)
        Me.Label_Param7.TabIndex = 39
        Me.Label_Param7.Text = "Param7"
        Me.Label_Param7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Param6
        '
        Me.Label_Param6.AutoSize = True
        Me.Label_Param6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_Param6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Param6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label_Param6.Location = New System.Drawing.Point(3, 159)
        Me.Label_Param6.Margin = New System.Windows.Forms.Padding(3)
        Me.Label_Param6.Name = "Label_Param6"
        Me.Label_Param6.Size = New System.Drawing.Size(54, 20)
        Me.Label_Param6.TabIndex = 37
        Me.Label_Param6.Text = "Param6"
        Me.Label_Param6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Param5
        '
        Me.Label_Param5.AutoSize = True
        Me.Label_Param5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_Param5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Param5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label_Param5.Location = New System.Drawing.Point(3, 133)
        Me.Label_Param5.Margin = New System.Windows.Forms.Padding(3)
        Me.Label_Param5.Name = "Label_Param5"
        Me.Label_Param5.Size = New System.Drawing.Size(54, 20)
        Me.Label_Param5.TabIndex = 35
        Me.Label_Param5.Text = "Param5"
        Me.Label_Param5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Param4
        '
        Me.Label_Param4.AutoSize = True
        Me.Label_Param4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_Param4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Param4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label_Param4.Location = New System.Drawing.Point(3, 107)
        Me.Label_Param4.Margin = New System.Windows.Forms.Padding(3)
        Me.Label_Param4.Name = "Label_Param4"
        Me.Label_Param4.Size = New System.Drawing.Size(54, 20)
        Me.Label_Param4.TabIndex = 33
        Me.Label_Param4.Text = "Param4"
        Me.Label_Param4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Param3
        '
        Me.Label_Param3.AutoSize = True
        Me.Label_Param3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_Param3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Param3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label_Param3.Location = New System.Drawing.Point(3, 81)
        Me.Label_Param3.Margin = New System.Windows.Forms.Padding(3)
        Me.Label_Param3.Name = "Label_Param3"
        Me.Label_Param3.Size = New System.Drawing.Size(54, 20)
        Me.Label_Param3.TabIndex = 31
        Me.Label_Param3.Text = "Param3"
        Me.Label_Param3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Param2
        '
        Me.Label_Param2.AutoSize = True
        Me.Label_Param2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_Param2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Param2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label_Param2.Location = New System.Drawing.Point(3, 55)
        Me.Label_Param2.Margin = New System.Windows.Forms.Padding(3)
        Me.Label_Param2.Name = "Label_Param2"
        Me.Label_Param2.Size = New System.Drawing.Size(54, 20)
        Me.Label_Param2.TabIndex = 29
        Me.Label_Param2.Text = "Param2"
        Me.Label_Param2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Param1
        '
        Me.Label_Param1.AutoSize = True
        Me.Label_Param1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_Param1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Param1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label_Param1.Location = New System.Drawing.Point(3, 29)
        Me.Label_Param1.Margin = New System.Windows.Forms.Padding(3)
        Me.Label_Param1.Name = "Label_Param1"
        Me.Label_Param1.Size = New System.Drawing.Size(54, 20)
        Me.Label_Param1.TabIndex = 27
        Me.Label_Param1.Text = "Param1"
        Me.Label_Param1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label_Param0
        '
        Me.Label_Param0.AutoSize = True
        Me.Label_Param0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_Param0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Param0.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label_Param0.Location = New System.Drawing.Point(3, 3)
        Me.Label_Param0.Margin = New System.Windows.Forms.Padding(3)
        Me.Label_Param0.Name = "Label_Param0"
        Me.Label_Param0.Size = New System.Drawing.Size(54, 20)
        Me.Label_Param0.TabIndex = 25
        Me.Label_Param0.Text = "Param0"
        Me.Label_Param0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer), CType(CType(40, Byte), Integer))
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 11.11111!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 88.88889!))
        Me.TableLayoutPanel2.Controls.Add(Me.FlowLayoutPanel2, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Button_Toggle, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 346)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(250, 25)
        Me.TableLayoutPanel2.TabIndex = 29
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.BackColor = System.Drawing.Color.Transparent
        Me.FlowLayoutPanel2.Controls.Add(Me.Button_Fit)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button_PlotModel)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button_ResetParamFitModel)
        Me.FlowLayoutPanel2.Controls.Add(Me.Button_ShowFitModelCurve)
        Me.FlowLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FlowLayoutPanel2.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(30, 3)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(217, 19)
        Me.FlowLayoutPanel2.TabIndex = 29
        '
        'Button_Fit
        '
        Me.Button_Fit.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button_Fit.BackgroundImage = Global.TensileTest.My.Resources.Resources.play3_ghost
        Me.Button_Fit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_Fit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Fit.FlatAppearance.BorderSize = 0
        Me.Button_Fit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Fit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Fit.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button_Fit.Location = New System.Drawing.Point(199, 3)
        Me.Button_Fit.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.Button_Fit.Name = "Button_Fit"
        Me.Button_Fit.Size = New System.Drawing.Size(15, 15)
        Me.Button_Fit.TabIndex = 26
        Me.Button_Fit.UseVisualStyleBackColor = False
        '
        'Button_PlotModel
        '
        Me.Button_PlotModel.BackColor = System.Drawing.Color.Transparent
        Me.Button_PlotModel.BackgroundImage = Global.TensileTest.My.Resources.Resources.pencil2_bleu
        Me.Button_PlotModel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_PlotModel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_PlotModel.FlatAppearance.BorderSize = 0
        Me.Button_PlotModel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_PlotModel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_PlotModel.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button_PlotModel.Location = New System.Drawing.Point(161, 3)
        Me.Button_PlotModel.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
        Me.Button_PlotModel.Name = "Button_PlotModel"
        Me.Button_PlotModel.Size = New System.Drawing.Size(15, 15)
        Me.Button_PlotModel.TabIndex = 25
        Me.Button_PlotModel.UseVisualStyleBackColor = False
        '
        'Button_ResetParamFitModel
        '
        Me.Button_ResetParamFitModel.BackColor = System.Drawing.Color.Transparent
        Me.Button_ResetParamFitModel.BackgroundImage = CType(resources.GetObject("Button_ResetParamFitModel.BackgroundImage"), System.Drawing.Image)
        Me.Button_ResetParamFitModel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_ResetParamFitModel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_ResetParamFitModel.FlatAppearance.BorderSize = 0
        Me.Button_ResetParamFitModel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_ResetParamFitModel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_ResetParamFitModel.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button_ResetParamFitModel.Location = New System.Drawing.Point(140, 3)
        Me.Button_ResetParamFitModel.Name = "Button_ResetParamFitModel"
        Me.Button_ResetParamFitModel.Size = New System.Drawing.Size(15, 15)
        Me.Button_ResetParamFitModel.TabIndex = 25
        Me.Button_ResetParamFitModel.UseVisualStyleBackColor = False
        '
        'Button_ShowFitModelCurve
        '
        Me.Button_ShowFitModelCurve.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Button_ShowFitModelCurve.BackColor = System.Drawing.Color.Transparent
        Me.Button_ShowFitModelCurve.BackgroundImage = CType(resources.GetObject("Button_ShowFitModelCurve.BackgroundImage"), System.Drawing.Image)
        Me.Button_ShowFitModelCurve.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_ShowFitModelCurve.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_ShowFitModelCurve.FlatAppearance.BorderSize = 0
        Me.Button_ShowFitModelCurve.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_ShowFitModelCurve.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_ShowFitModelCurve.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button_ShowFitModelCurve.Location = New System.Drawing.Point(119, 3)
        Me.Button_ShowFitModelCurve.Name = "Button_ShowFitModelCurve"
        Me.Button_ShowFitModelCurve.Size = New System.Drawing.Size(15, 15)
        Me.Button_ShowFitModelCurve.TabIndex = 24
        Me.Button_ShowFitModelCurve.UseVisualStyleBackColor = False
        '
        'Button_Toggle
        '
        Me.Button_Toggle.BackColor = System.Drawing.Color.Transparent
        Me.Button_Toggle.BackgroundImage = Global.TensileTest.My.Resources.Resources.circle_down_bleu
        Me.Button_Toggle.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_Toggle.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_Toggle.FlatAppearance.BorderSize = 0
        Me.Button_Toggle.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Toggle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Toggle.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button_Toggle.Location = New System.Drawing.Point(3, 3)
        Me.Button_Toggle.Name = "Button_Toggle"
        Me.Button_Toggle.Size = New System.Drawing.Size(19, 19)
        Me.Button_Toggle.TabIndex = 28
        Me.Button_Toggle.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel_ModelSettings
        '
        Me.TableLayoutPanel_ModelSettings.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel_ModelSettings.ColumnCount = 3
        Me.TableLayoutPanel_ModelSettings.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel_ModelSettings.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel_ModelSettings.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel_ModelSettings.Controls.Add(Me.NUD_StepParam9, 2, 10)
        Me.TableLayoutPanel_ModelSettings.Controls.Add(Me.NUD_MaxParam9, 1, 10)
        Me.TableLayoutPanel_ModelSettings.Controls.Add(Me.NUD_MinParam9, 0, 10)
        Me.TableLayoutPanel_ModelSettings.Controls.Add(Me.NUD_StepParam8, 2, 9)
        Me.TableLayoutPanel_ModelSettings.Controls.Add(Me.NUD_MaxParam8, 1, 9)
        Me.TableLayoutPanel_ModelSettings.Controls.Add(Me.NUD_MinParam8, 0, 9)
        Me.TableLayoutPanel_ModelSettings.Controls.Add(Me.NUD_StepParam7, 2, 8)
        Me.TableLayoutPanel_ModelSettings.Controls.Add(Me.NUD_MaxParam7, 1, 8)
        Me.TableLayoutPanel_ModelSettings.Controls.Add(Me.NUD_MinParam7, 0, 8)
        Me.TableLayoutPanel_ModelSettings.Controls.Add(Me.NUD_StepParam6, 2, 7)
        Me.TableLayoutPanel_ModelSettings.Controls.Add(Me.NUD_MaxParam6, 1, 7)
        Me.TableLayoutPanel_ModelSettings.Controls.Add(Me.NUD_MinParam6, 0, 7)
        Me.TableLayoutPanel_ModelSettings.Controls.Add(Me.NUD_StepParam5, 2, 6)
        Me.TableLayoutPanel_ModelSettings.Controls.Add(Me.NUD_MaxParam5, 1, 6)
        Me.TableLayoutPanel_ModelSettings.Controls.Add(Me.NUD_MinParam5, 0, 6)
        Me.TableLayoutPanel_ModelSettings.Controls.Add(Me.NUD_StepParam4, 2, 5)
        Me.TableLayoutPanel_ModelSettings.Controls.Add(Me.NUD_MaxParam4, 1, 5)
        Me.TableLayoutPanel_ModelSettings.Controls.Add(Me.NUD_MinParam4, 0, 5)
        Me.TableLayoutPanel_ModelSettings.Controls.Add(Me.NUD_StepParam3, 2, 4)
        Me.TableLayoutPanel_ModelSettings.Controls.Add(Me.NUD_MaxParam3, 1, 4)
        Me.TableLayoutPanel_ModelSettings.Controls.Add(Me.NUD_MinParam3, 0, 4)
        Me.TableLayoutPanel_ModelSettings.Controls.Add(Me.NUD_StepParam2, 2, 3)
        Me.TableLayoutPanel_ModelSettings.Controls.Add(Me.NUD_MaxParam2, 1, 3)
        Me.TableLayoutPanel_ModelSettings.Controls.Add(Me.NUD_MinParam2, 0, 3)
        Me.TableLayoutPanel_ModelSettings.Controls.Add(Me.NUD_StepParam1, 2, 2)
        Me.TableLayoutPanel_ModelSettings.Controls.Add(Me.NUD_MaxParam1, 1, 2)
        Me.TableLayoutPanel_ModelSettings.Controls.Add(Me.NUD_MinParam1, 0, 2)
        Me.TableLayoutPanel_ModelSettings.Controls.Add(Me.NUD_StepParam0, 2, 1)
        Me.TableLayoutPanel_ModelSettings.Controls.Add(Me.NUD_MaxParam0, 1, 1)
        Me.TableLayoutPanel_ModelSettings.Controls.Add(Me.NUD_MinParam0, 0, 1)
        Me.TableLayoutPanel_ModelSettings.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel_ModelSettings.Controls.Add(Me.Label2, 1, 0)
        Me.TableLayoutPanel_ModelSettings.Controls.Add(Me.Label3, 2, 0)
        Me.TableLayoutPanel_ModelSettings.Dock = System.Windows.Forms.DockStyle.Top
        Me.TableLayoutPanel_ModelSettings.Location = New System.Drawing.Point(3, 377)
        Me.TableLayoutPanel_ModelSettings.MinimumSize = New System.Drawing.Size(0, 50)
        Me.TableLayoutPanel_ModelSettings.Name = "TableLayoutPanel_ModelSettings"
        Me.TableLayoutPanel_ModelSettings.RowCount = 11
        Me.TableLayoutPanel_ModelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel_ModelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel_ModelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel_ModelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel_ModelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel_ModelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel_ModelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel_ModelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel_ModelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel_ModelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle)
        Me.TableLayoutPanel_ModelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel_ModelSettings.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel_ModelSettings.Size = New System.Drawing.Size(250, 282)
        Me.TableLayoutPanel_ModelSettings.TabIndex = 30
        '
        'NUD_StepParam9
        '
        Me.NUD_StepParam9.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_StepParam9.DecimalPlaces = 4
        Me.NUD_StepParam9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_StepParam9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_StepParam9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_StepParam9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NUD_StepParam9.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_StepParam9.Location = New System.Drawing.Point(169, 256)
        Me.NUD_StepParam9.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_StepParam9.Name = "NUD_StepParam9"
        Me.NUD_StepParam9.Size = New System.Drawing.Size(78, 20)
        Me.NUD_StepParam9.TabIndex = 74
        Me.NUD_StepParam9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_MaxParam9
        '
        Me.NUD_MaxParam9.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MaxParam9.DecimalPlaces = 4
        Me.NUD_MaxParam9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_MaxParam9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_MaxParam9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MaxParam9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NUD_MaxParam9.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_MaxParam9.Location = New System.Drawing.Point(86, 256)
        Me.NUD_MaxParam9.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_MaxParam9.Name = "NUD_MaxParam9"
        Me.NUD_MaxParam9.Size = New System.Drawing.Size(77, 20)
        Me.NUD_MaxParam9.TabIndex = 73
        Me.NUD_MaxParam9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_MinParam9
        '
        Me.NUD_MinParam9.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MinParam9.DecimalPlaces = 4
        Me.NUD_MinParam9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_MinParam9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_MinParam9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MinParam9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NUD_MinParam9.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_MinParam9.Location = New System.Drawing.Point(3, 256)
        Me.NUD_MinParam9.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_MinParam9.Name = "NUD_MinParam9"
        Me.NUD_MinParam9.Size = New System.Drawing.Size(77, 20)
        Me.NUD_MinParam9.TabIndex = 72
        Me.NUD_MinParam9.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_StepParam8
        '
        Me.NUD_StepParam8.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_StepParam8.DecimalPlaces = 4
        Me.NUD_StepParam8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_StepParam8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_StepParam8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_StepParam8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NUD_StepParam8.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_StepParam8.Location = New System.Drawing.Point(169, 230)
        Me.NUD_StepParam8.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_StepParam8.Name = "NUD_StepParam8"
        Me.NUD_StepParam8.Size = New System.Drawing.Size(78, 20)
        Me.NUD_StepParam8.TabIndex = 71
        Me.NUD_StepParam8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_MaxParam8
        '
        Me.NUD_MaxParam8.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MaxParam8.DecimalPlaces = 4
        Me.NUD_MaxParam8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_MaxParam8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_MaxParam8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MaxParam8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NUD_MaxParam8.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_MaxParam8.Location = New System.Drawing.Point(86, 230)
        Me.NUD_MaxParam8.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_MaxParam8.Name = "NUD_MaxParam8"
        Me.NUD_MaxParam8.Size = New System.Drawing.Size(77, 20)
        Me.NUD_MaxParam8.TabIndex = 70
        Me.NUD_MaxParam8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_MinParam8
        '
        Me.NUD_MinParam8.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MinParam8.DecimalPlaces = 4
        Me.NUD_MinParam8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_MinParam8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_MinParam8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MinParam8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NUD_MinParam8.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_MinParam8.Location = New System.Drawing.Point(3, 230)
        Me.NUD_MinParam8.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_MinParam8.Name = "NUD_MinParam8"
        Me.NUD_MinParam8.Size = New System.Drawing.Size(77, 20)
        Me.NUD_MinParam8.TabIndex = 69
        Me.NUD_MinParam8.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_StepParam7
        '
        Me.NUD_StepParam7.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_StepParam7.DecimalPlaces = 4
        Me.NUD_StepParam7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_StepParam7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_StepParam7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_StepParam7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NUD_StepParam7.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_StepParam7.Location = New System.Drawing.Point(169, 204)
        Me.NUD_StepParam7.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_StepParam7.Name = "NUD_StepParam7"
        Me.NUD_StepParam7.Size = New System.Drawing.Size(78, 20)
        Me.NUD_StepParam7.TabIndex = 68
        Me.NUD_StepParam7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_MaxParam7
        '
        Me.NUD_MaxParam7.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MaxParam7.DecimalPlaces = 4
        Me.NUD_MaxParam7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_MaxParam7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_MaxParam7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MaxParam7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NUD_MaxParam7.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_MaxParam7.Location = New System.Drawing.Point(86, 204)
        Me.NUD_MaxParam7.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_MaxParam7.Name = "NUD_MaxParam7"
        Me.NUD_MaxParam7.Size = New System.Drawing.Size(77, 20)
        Me.NUD_MaxParam7.TabIndex = 67
        Me.NUD_MaxParam7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_MinParam7
        '
        Me.NUD_MinParam7.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MinParam7.DecimalPlaces = 4
        Me.NUD_MinParam7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_MinParam7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_MinParam7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MinParam7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NUD_MinParam7.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_MinParam7.Location = New System.Drawing.Point(3, 204)
        Me.NUD_MinParam7.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_MinParam7.Name = "NUD_MinParam7"
        Me.NUD_MinParam7.Size = New System.Drawing.Size(77, 20)
        Me.NUD_MinParam7.TabIndex = 66
        Me.NUD_MinParam7.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_StepParam6
        '
        Me.NUD_StepParam6.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_StepParam6.DecimalPlaces = 4
        Me.NUD_StepParam6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_StepParam6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_StepParam6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_StepParam6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NUD_StepParam6.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_StepParam6.Location = New System.Drawing.Point(169, 178)
        Me.NUD_StepParam6.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_StepParam6.Name = "NUD_StepParam6"
        Me.NUD_StepParam6.Size = New System.Drawing.Size(78, 20)
        Me.NUD_StepParam6.TabIndex = 65
        Me.NUD_StepParam6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_MaxParam6
        '
        Me.NUD_MaxParam6.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MaxParam6.DecimalPlaces = 4
        Me.NUD_MaxParam6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_MaxParam6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_MaxParam6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MaxParam6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NUD_MaxParam6.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_MaxParam6.Location = New System.Drawing.Point(86, 178)
        Me.NUD_MaxParam6.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_MaxParam6.Name = "NUD_MaxParam6"
        Me.NUD_MaxParam6.Size = New System.Drawing.Size(77, 20)
        Me.NUD_MaxParam6.TabIndex = 64
        Me.NUD_MaxParam6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_MinParam6
        '
        Me.NUD_MinParam6.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MinParam6.DecimalPlaces = 4
        Me.NUD_MinParam6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_MinParam6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_MinParam6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MinParam6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NUD_MinParam6.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_MinParam6.Location = New System.Drawing.Point(3, 178)
        Me.NUD_MinParam6.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_MinParam6.Name = "NUD_MinParam6"
        Me.NUD_MinParam6.Size = New System.Drawing.Size(77, 20)
        Me.NUD_MinParam6.TabIndex = 63
        Me.NUD_MinParam6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_StepParam5
        '
        Me.NUD_StepParam5.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_StepParam5.DecimalPlaces = 4
        Me.NUD_StepParam5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_StepParam5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_StepParam5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_StepParam5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NUD_StepParam5.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_StepParam5.Location = New System.Drawing.Point(169, 152)
        Me.NUD_StepParam5.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_StepParam5.Name = "NUD_StepParam5"
        Me.NUD_StepParam5.Size = New System.Drawing.Size(78, 20)
        Me.NUD_StepParam5.TabIndex = 62
        Me.NUD_StepParam5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_MaxParam5
        '
        Me.NUD_MaxParam5.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MaxParam5.DecimalPlaces = 4
        Me.NUD_MaxParam5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_MaxParam5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_MaxParam5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MaxParam5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NUD_MaxParam5.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_MaxParam5.Location = New System.Drawing.Point(86, 152)
        Me.NUD_MaxParam5.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_MaxParam5.Name = "NUD_MaxParam5"
        Me.NUD_MaxParam5.Size = New System.Drawing.Size(77, 20)
        Me.NUD_MaxParam5.TabIndex = 61
        Me.NUD_MaxParam5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_MinParam5
        '
        Me.NUD_MinParam5.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MinParam5.DecimalPlaces = 4
        Me.NUD_MinParam5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_MinParam5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_MinParam5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MinParam5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NUD_MinParam5.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_MinParam5.Location = New System.Drawing.Point(3, 152)
        Me.NUD_MinParam5.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_MinParam5.Name = "NUD_MinParam5"
        Me.NUD_MinParam5.Size = New System.Drawing.Size(77, 20)
        Me.NUD_MinParam5.TabIndex = 60
        Me.NUD_MinParam5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_StepParam4
        '
        Me.NUD_StepParam4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_StepParam4.DecimalPlaces = 4
        Me.NUD_StepParam4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_StepParam4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_StepParam4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_StepParam4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NUD_StepParam4.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_StepParam4.Location = New System.Drawing.Point(169, 126)
        Me.NUD_StepParam4.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_StepParam4.Name = "NUD_StepParam4"
        Me.NUD_StepParam4.Size = New System.Drawing.Size(78, 20)
        Me.NUD_StepParam4.TabIndex = 59
        Me.NUD_StepParam4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_MaxParam4
        '
        Me.NUD_MaxParam4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MaxParam4.DecimalPlaces = 4
        Me.NUD_MaxParam4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_MaxParam4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_MaxParam4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MaxParam4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NUD_MaxParam4.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_MaxParam4.Location = New System.Drawing.Point(86, 126)
        Me.NUD_MaxParam4.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_MaxParam4.Name = "NUD_MaxParam4"
        Me.NUD_MaxParam4.Size = New System.Drawing.Size(77, 20)
        Me.NUD_MaxParam4.TabIndex = 58
        Me.NUD_MaxParam4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_MinParam4
        '
        Me.NUD_MinParam4.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MinParam4.DecimalPlaces = 4
        Me.NUD_MinParam4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_MinParam4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_MinParam4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MinParam4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NUD_MinParam4.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_MinParam4.Location = New System.Drawing.Point(3, 126)
        Me.NUD_MinParam4.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_MinParam4.Name = "NUD_MinParam4"
        Me.NUD_MinParam4.Size = New System.Drawing.Size(77, 20)
        Me.NUD_MinParam4.TabIndex = 57
        Me.NUD_MinParam4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_StepParam3
        '
        Me.NUD_StepParam3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_StepParam3.DecimalPlaces = 4
        Me.NUD_StepParam3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_StepParam3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_StepParam3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_StepParam3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NUD_StepParam3.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_StepParam3.Location = New System.Drawing.Point(169, 100)
        Me.NUD_StepParam3.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_StepParam3.Name = "NUD_StepParam3"
        Me.NUD_StepParam3.Size = New System.Drawing.Size(78, 20)
        Me.NUD_StepParam3.TabIndex = 56
        Me.NUD_StepParam3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_MaxParam3
        '
        Me.NUD_MaxParam3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MaxParam3.DecimalPlaces = 4
        Me.NUD_MaxParam3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_MaxParam3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_MaxParam3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MaxParam3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NUD_MaxParam3.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_MaxParam3.Location = New System.Drawing.Point(86, 100)
        Me.NUD_MaxParam3.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_MaxParam3.Name = "NUD_MaxParam3"
        Me.NUD_MaxParam3.Size = New System.Drawing.Size(77, 20)
        Me.NUD_MaxParam3.TabIndex = 55
        Me.NUD_MaxParam3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_MinParam3
        '
        Me.NUD_MinParam3.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MinParam3.DecimalPlaces = 4
        Me.NUD_MinParam3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_MinParam3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_MinParam3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MinParam3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NUD_MinParam3.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_MinParam3.Location = New System.Drawing.Point(3, 100)
        Me.NUD_MinParam3.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_MinParam3.Name = "NUD_MinParam3"
        Me.NUD_MinParam3.Size = New System.Drawing.Size(77, 20)
        Me.NUD_MinParam3.TabIndex = 54
        Me.NUD_MinParam3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_StepParam2
        '
        Me.NUD_StepParam2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_StepParam2.DecimalPlaces = 4
        Me.NUD_StepParam2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_StepParam2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_StepParam2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_StepParam2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NUD_StepParam2.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_StepParam2.Location = New System.Drawing.Point(169, 74)
        Me.NUD_StepParam2.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_StepParam2.Name = "NUD_StepParam2"
        Me.NUD_StepParam2.Size = New System.Drawing.Size(78, 20)
        Me.NUD_StepParam2.TabIndex = 53
        Me.NUD_StepParam2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_MaxParam2
        '
        Me.NUD_MaxParam2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MaxParam2.DecimalPlaces = 4
        Me.NUD_MaxParam2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_MaxParam2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_MaxParam2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MaxParam2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NUD_MaxParam2.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_MaxParam2.Location = New System.Drawing.Point(86, 74)
        Me.NUD_MaxParam2.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_MaxParam2.Name = "NUD_MaxParam2"
        Me.NUD_MaxParam2.Size = New System.Drawing.Size(77, 20)
        Me.NUD_MaxParam2.TabIndex = 52
        Me.NUD_MaxParam2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_MinParam2
        '
        Me.NUD_MinParam2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MinParam2.DecimalPlaces = 4
        Me.NUD_MinParam2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_MinParam2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_MinParam2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MinParam2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NUD_MinParam2.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_MinParam2.Location = New System.Drawing.Point(3, 74)
        Me.NUD_MinParam2.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_MinParam2.Name = "NUD_MinParam2"
        Me.NUD_MinParam2.Size = New System.Drawing.Size(77, 20)
        Me.NUD_MinParam2.TabIndex = 51
        Me.NUD_MinParam2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_StepParam1
        '
        Me.NUD_StepParam1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_StepParam1.DecimalPlaces = 4
        Me.NUD_StepParam1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_StepParam1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_StepParam1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_StepParam1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NUD_StepParam1.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_StepParam1.Location = New System.Drawing.Point(169, 48)
        Me.NUD_StepParam1.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_StepParam1.Name = "NUD_StepParam1"
        Me.NUD_StepParam1.Size = New System.Drawing.Size(78, 20)
        Me.NUD_StepParam1.TabIndex = 50
        Me.NUD_StepParam1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_MaxParam1
        '
        Me.NUD_MaxParam1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MaxParam1.DecimalPlaces = 4
        Me.NUD_MaxParam1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_MaxParam1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_MaxParam1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MaxParam1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NUD_MaxParam1.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_MaxParam1.Location = New System.Drawing.Point(86, 48)
        Me.NUD_MaxParam1.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_MaxParam1.Name = "NUD_MaxParam1"
        Me.NUD_MaxParam1.Size = New System.Drawing.Size(77, 20)
        Me.NUD_MaxParam1.TabIndex = 49
        Me.NUD_MaxParam1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_MinParam1
        '
        Me.NUD_MinParam1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MinParam1.DecimalPlaces = 4
        Me.NUD_MinParam1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_MinParam1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_MinParam1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MinParam1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NUD_MinParam1.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_MinParam1.Location = New System.Drawing.Point(3, 48)
        Me.NUD_MinParam1.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_MinParam1.Name = "NUD_MinParam1"
        Me.NUD_MinParam1.Size = New System.Drawing.Size(77, 20)
        Me.NUD_MinParam1.TabIndex = 48
        Me.NUD_MinParam1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_StepParam0
        '
        Me.NUD_StepParam0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_StepParam0.DecimalPlaces = 4
        Me.NUD_StepParam0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_StepParam0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_StepParam0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_StepParam0.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NUD_StepParam0.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_StepParam0.Location = New System.Drawing.Point(169, 22)
        Me.NUD_StepParam0.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_StepParam0.Name = "NUD_StepParam0"
        Me.NUD_StepParam0.Size = New System.Drawing.Size(78, 20)
        Me.NUD_StepParam0.TabIndex = 47
        Me.NUD_StepParam0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_MaxParam0
        '
        Me.NUD_MaxParam0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MaxParam0.DecimalPlaces = 4
        Me.NUD_MaxParam0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_MaxParam0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_MaxParam0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MaxParam0.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NUD_MaxParam0.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_MaxParam0.Location = New System.Drawing.Point(86, 22)
        Me.NUD_MaxParam0.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_MaxParam0.Name = "NUD_MaxParam0"
        Me.NUD_MaxParam0.Size = New System.Drawing.Size(77, 20)
        Me.NUD_MaxParam0.TabIndex = 46
        Me.NUD_MaxParam0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'NUD_MinParam0
        '
        Me.NUD_MinParam0.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MinParam0.DecimalPlaces = 4
        Me.NUD_MinParam0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NUD_MinParam0.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_MinParam0.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MinParam0.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.NUD_MinParam0.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_MinParam0.Location = New System.Drawing.Point(3, 22)
        Me.NUD_MinParam0.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_MinParam0.Name = "NUD_MinParam0"
        Me.NUD_MinParam0.Size = New System.Drawing.Size(77, 20)
        Me.NUD_MinParam0.TabIndex = 45
        Me.NUD_MinParam0.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(3, 3)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 13)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Min"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(86, 3)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 13)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Max"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label3.Location = New System.Drawing.Point(169, 3)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 13)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Step"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FitModelCard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Name = "FitModelCard"
        Me.Size = New System.Drawing.Size(260, 665)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel_ModelParams.ResumeLayout(False)
        Me.TableLayoutPanel_ModelParams.PerformLayout()
        CType(Me.NUD_Param9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Param8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Param7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Param6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Param5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Param4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Param3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Param2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Param1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Param0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel_ModelSettings.ResumeLayout(False)
        Me.TableLayoutPanel_ModelSettings.PerformLayout()
        CType(Me.NUD_StepParam9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_MaxParam9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_MinParam9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_StepParam8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_MaxParam8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_MinParam8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_StepParam7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_MaxParam7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_MinParam7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_StepParam6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_MaxParam6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_MinParam6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_StepParam5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_MaxParam5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_MinParam5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_StepParam4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_MaxParam4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_MinParam4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_StepParam3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_MaxParam3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_MinParam3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_StepParam2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_MaxParam2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_MinParam2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_StepParam1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_MaxParam1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_MinParam1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_StepParam0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_MaxParam0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_MinParam0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_FitCurveColor As System.Windows.Forms.Button
    Friend WithEvents Label_FitModelName As System.Windows.Forms.Label
    Friend WithEvents Label_FitModelR2 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel_ModelParams As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_Toggle As System.Windows.Forms.Button
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Button_Fit As System.Windows.Forms.Button
    Friend WithEvents Button_PlotModel As System.Windows.Forms.Button
    Friend WithEvents Button_ResetParamFitModel As System.Windows.Forms.Button
    Friend WithEvents Button_ShowFitModelCurve As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel_ModelSettings As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label_Param9 As System.Windows.Forms.Label
    Friend WithEvents Label_Param8 As System.Windows.Forms.Label
    Friend WithEvents Label_Param7 As System.Windows.Forms.Label
    Friend WithEvents Label_Param6 As System.Windows.Forms.Label
    Friend WithEvents Label_Param5 As System.Windows.Forms.Label
    Friend WithEvents Label_Param4 As System.Windows.Forms.Label
    Friend WithEvents Label_Param3 As System.Windows.Forms.Label
    Friend WithEvents Label_Param2 As System.Windows.Forms.Label
    Friend WithEvents Label_Param1 As System.Windows.Forms.Label
    Friend WithEvents Label_Param0 As System.Windows.Forms.Label
    Friend WithEvents NUD_Param9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Param8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Param7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Param6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Param5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Param4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Param3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Param2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Param1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Param0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_StepParam8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_MaxParam8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_MinParam8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_StepParam7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_MaxParam7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_MinParam7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_StepParam6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_MaxParam6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_MinParam6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_StepParam5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_MaxParam5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_MinParam5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_StepParam4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_MaxParam4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_MinParam4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_StepParam3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_MaxParam3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_MinParam3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_StepParam2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_MaxParam2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_MinParam2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_StepParam1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_MaxParam1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_MinParam1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_StepParam0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_MaxParam0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_MinParam0 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_StepParam9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_MaxParam9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_MinParam9 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FlowLayoutPanel3 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Panel_RefinementFitStatus As System.Windows.Forms.Panel
    Friend WithEvents Panel_InitializationFitStatus As System.Windows.Forms.Panel
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents ToolTip_InitializationFitStatus As System.Windows.Forms.ToolTip
    Friend WithEvents ToolTip_RefinementFitStatus As System.Windows.Forms.ToolTip
    Friend WithEvents Label_ModelLaw As System.Windows.Forms.Label

End Class
