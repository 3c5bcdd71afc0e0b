<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AllCurvesChart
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
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.Chart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Panel_OverviewDisplayType = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel_DisplayOptions = New System.Windows.Forms.TableLayoutPanel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button_ResetZoomChart = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SaveAsImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToClipboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.Chart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_OverviewDisplayType.SuspendLayout()
        Me.TableLayoutPanel_DisplayOptions.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Chart
        '
        Me.Chart.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Chart.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        ChartArea1.AxisX.IsLabelAutoFit = False
        ChartArea1.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisX.LineColor = System.Drawing.Color.White
        ChartArea1.AxisX.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea1.AxisX.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea1.AxisX.MinorTickMark.LineColor = System.Drawing.Color.White
        ChartArea1.AxisX.TitleForeColor = System.Drawing.Color.White
        ChartArea1.AxisY.IsLabelAutoFit = False
        ChartArea1.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.LabelStyle.ForeColor = System.Drawing.Color.GhostWhite
        ChartArea1.AxisY.LineColor = System.Drawing.Color.White
        ChartArea1.AxisY.MajorGrid.LineColor = System.Drawing.Color.White
        ChartArea1.AxisY.MajorTickMark.LineColor = System.Drawing.Color.White
        ChartArea1.AxisY.TitleForeColor = System.Drawing.Color.White
        ChartArea1.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        ChartArea1.CursorX.Interval = 0.001R
        ChartArea1.Name = "ChartArea1"
        Me.Chart.ChartAreas.Add(ChartArea1)
        Me.Chart.ContextMenuStrip = Me.ContextMenuStrip1
        Legend1.Enabled = False
        Legend1.Name = "Legend1"
        Me.Chart.Legends.Add(Legend1)
        Me.Chart.Location = New System.Drawing.Point(0, 3)
        Me.Chart.Name = "Chart"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.Chart.Series.Add(Series1)
        Me.Chart.Size = New System.Drawing.Size(754, 342)
        Me.Chart.TabIndex = 573
        Me.Chart.Text = "Chart1"
        '
        'Panel_OverviewDisplayType
        '
        Me.Panel_OverviewDisplayType.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_OverviewDisplayType.Controls.Add(Me.TableLayoutPanel_DisplayOptions)
        Me.Panel_OverviewDisplayType.Controls.Add(Me.Label5)
        Me.Panel_OverviewDisplayType.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel_OverviewDisplayType.Location = New System.Drawing.Point(0, 368)
        Me.Panel_OverviewDisplayType.Name = "Panel_OverviewDisplayType"
        Me.Panel_OverviewDisplayType.Padding = New System.Windows.Forms.Padding(5)
        Me.Panel_OverviewDisplayType.Size = New System.Drawing.Size(792, 64)
        Me.Panel_OverviewDisplayType.TabIndex = 574
        '
        'TableLayoutPanel_DisplayOptions
        '
        Me.TableLayoutPanel_DisplayOptions.ColumnCount = 7
        Me.TableLayoutPanel_DisplayOptions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TableLayoutPanel_DisplayOptions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel_DisplayOptions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel_DisplayOptions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 5.0!))
        Me.TableLayoutPanel_DisplayOptions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel_DisplayOptions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel_DisplayOptions.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel_DisplayOptions.Controls.Add(Me.Label1, 0, 0)
        Me.TableLayoutPanel_DisplayOptions.Controls.Add(Me.Label2, 3, 0)
        Me.TableLayoutPanel_DisplayOptions.Controls.Add(Me.Button_ResetZoomChart, 6, 0)
        Me.TableLayoutPanel_DisplayOptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel_DisplayOptions.Location = New System.Drawing.Point(5, 24)
        Me.TableLayoutPanel_DisplayOptions.Name = "TableLayoutPanel_DisplayOptions"
        Me.TableLayoutPanel_DisplayOptions.RowCount = 1
        Me.TableLayoutPanel_DisplayOptions.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_DisplayOptions.Size = New System.Drawing.Size(782, 35)
        Me.TableLayoutPanel_DisplayOptions.TabIndex = 43
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(1, 1)
        Me.Label1.Margin = New System.Windows.Forms.Padding(1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 33)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "X :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(352, 1)
        Me.Label2.Margin = New System.Windows.Forms.Padding(1)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 33)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Y :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Button_ResetZoomChart
        '
        Me.Button_ResetZoomChart.BackColor = System.Drawing.Color.Transparent
        Me.Button_ResetZoomChart.BackgroundImage = Global.TensileTest.My.Resources.Resources.zoom_out
        Me.Button_ResetZoomChart.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_ResetZoomChart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_ResetZoomChart.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button_ResetZoomChart.FlatAppearance.BorderSize = 0
        Me.Button_ResetZoomChart.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_ResetZoomChart.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_ResetZoomChart.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button_ResetZoomChart.Location = New System.Drawing.Point(758, 3)
        Me.Button_ResetZoomChart.Name = "Button_ResetZoomChart"
        Me.Button_ResetZoomChart.Padding = New System.Windows.Forms.Padding(0, 0, 10, 0)
        Me.Button_ResetZoomChart.Size = New System.Drawing.Size(21, 29)
        Me.Button_ResetZoomChart.TabIndex = 13
        Me.Button_ResetZoomChart.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label5.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label5.Location = New System.Drawing.Point(5, 5)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(782, 19)
        Me.Label5.TabIndex = 42
        Me.Label5.Text = "Display Options"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveAsImageToolStripMenuItem, Me.CopyToClipboardToolStripMenuItem, Me.ExportDataToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(170, 70)
        '
        'SaveAsImageToolStripMenuItem
        '
        Me.SaveAsImageToolStripMenuItem.Name = "SaveAsImageToolStripMenuItem"
        Me.SaveAsImageToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.SaveAsImageToolStripMenuItem.Text = "Save as image"
        '
        'CopyToClipboardToolStripMenuItem
        '
        Me.CopyToClipboardToolStripMenuItem.Name = "CopyToClipboardToolStripMenuItem"
        Me.CopyToClipboardToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.CopyToClipboardToolStripMenuItem.Text = "Copy to clipboard"
        '
        'ExportDataToolStripMenuItem
        '
        Me.ExportDataToolStripMenuItem.Name = "ExportDataToolStripMenuItem"
        Me.ExportDataToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.ExportDataToolStripMenuItem.Text = "Export data"
        '
        'AllCurvesChart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Controls.Add(Me.Panel_OverviewDisplayType)
        Me.Controls.Add(Me.Chart)
        Me.Name = "AllCurvesChart"
        Me.Size = New System.Drawing.Size(792, 432)
        CType(Me.Chart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_OverviewDisplayType.ResumeLayout(False)
        Me.TableLayoutPanel_DisplayOptions.ResumeLayout(False)
        Me.TableLayoutPanel_DisplayOptions.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Chart As DataVisualization.Charting.Chart
    Friend WithEvents Panel_OverviewDisplayType As Panel
    Friend WithEvents Button_ResetZoomChart As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents TableLayoutPanel_DisplayOptions As TableLayoutPanel
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents SaveAsImageToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CopyToClipboardToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExportDataToolStripMenuItem As ToolStripMenuItem
End Class
