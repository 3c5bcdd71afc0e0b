<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HardeningTab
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
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.CheckBox_XAsStress = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Chart_Curve = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ContextMenuStripData = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SaveAsImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToClipboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Chart_Hardening = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ContextMenuStripHardening = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.Chart_Curve, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStripData.SuspendLayout()
        CType(Me.Chart_Hardening, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStripHardening.SuspendLayout()
        Me.SuspendLayout()
        '
        'CheckBox_XAsStress
        '
        Me.CheckBox_XAsStress.AutoSize = True
        Me.CheckBox_XAsStress.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CheckBox_XAsStress.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_XAsStress.ForeColor = System.Drawing.Color.GreenYellow
        Me.CheckBox_XAsStress.Location = New System.Drawing.Point(10, 711)
        Me.CheckBox_XAsStress.Margin = New System.Windows.Forms.Padding(10, 3, 3, 3)
        Me.CheckBox_XAsStress.Name = "CheckBox_XAsStress"
        Me.CheckBox_XAsStress.Size = New System.Drawing.Size(926, 36)
        Me.CheckBox_XAsStress.TabIndex = 569
        Me.CheckBox_XAsStress.Text = "X as Stress"
        Me.CheckBox_XAsStress.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel
        '
        Me.TableLayoutPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TableLayoutPanel.ColumnCount = 1
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel.Controls.Add(Me.CheckBox_XAsStress, 0, 1)
        Me.TableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel.Name = "TableLayoutPanel"
        Me.TableLayoutPanel.RowCount = 2
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 94.4!))
        Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 5.6!))
        Me.TableLayoutPanel.Size = New System.Drawing.Size(939, 750)
        Me.TableLayoutPanel.TabIndex = 1
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Chart_Curve, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Chart_Hardening, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(939, 708)
        Me.TableLayoutPanel2.TabIndex = 3
        '
        'Chart_Curve
        '
        Me.Chart_Curve.BackColor = System.Drawing.Color.WhiteSmoke
        ChartArea1.CursorX.Interval = 0.005R
        ChartArea1.Name = "ChartArea1"
        Me.Chart_Curve.ChartAreas.Add(ChartArea1)
        Me.Chart_Curve.ContextMenuStrip = Me.ContextMenuStripData
        Me.Chart_Curve.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Chart_Curve.Location = New System.Drawing.Point(3, 3)
        Me.Chart_Curve.Name = "Chart_Curve"
        Series1.ChartArea = "ChartArea1"
        Series1.Name = "Series1"
        Me.Chart_Curve.Series.Add(Series1)
        Me.Chart_Curve.Size = New System.Drawing.Size(933, 348)
        Me.Chart_Curve.TabIndex = 0
        Me.Chart_Curve.Text = "Chart1"
        '
        'ContextMenuStripData
        '
        Me.ContextMenuStripData.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveAsImageToolStripMenuItem, Me.CopyToClipboardToolStripMenuItem, Me.ExportDataToolStripMenuItem})
        Me.ContextMenuStripData.Name = "ContextMenuStripData"
        Me.ContextMenuStripData.Size = New System.Drawing.Size(174, 70)
        '
        'SaveAsImageToolStripMenuItem
        '
        Me.SaveAsImageToolStripMenuItem.Name = "SaveAsImageToolStripMenuItem"
        Me.SaveAsImageToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.SaveAsImageToolStripMenuItem.Text = "Save As Image"
        '
        'CopyToClipboardToolStripMenuItem
        '
        Me.CopyToClipboardToolStripMenuItem.Name = "CopyToClipboardToolStripMenuItem"
        Me.CopyToClipboardToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.CopyToClipboardToolStripMenuItem.Text = "Copy To ClipBoard"
        '
        'ExportDataToolStripMenuItem
        '
        Me.ExportDataToolStripMenuItem.Name = "ExportDataToolStripMenuItem"
        Me.ExportDataToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.ExportDataToolStripMenuItem.Text = "Export Data"
        '
        'Chart_Hardening
        '
        ChartArea2.CursorX.Interval = 0.005R
        ChartArea2.Name = "ChartArea1"
        Me.Chart_Hardening.ChartAreas.Add(ChartArea2)
        Me.Chart_Hardening.ContextMenuStrip = Me.ContextMenuStripHardening
        Me.Chart_Hardening.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Chart_Hardening.Location = New System.Drawing.Point(3, 357)
        Me.Chart_Hardening.Name = "Chart_Hardening"
        Series2.ChartArea = "ChartArea1"
        Series2.Name = "Series1"
        Me.Chart_Hardening.Series.Add(Series2)
        Me.Chart_Hardening.Size = New System.Drawing.Size(933, 348)
        Me.Chart_Hardening.TabIndex = 1
        Me.Chart_Hardening.Text = "Chart2"
        '
        'ContextMenuStripHardening
        '
        Me.ContextMenuStripHardening.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3})
        Me.ContextMenuStripHardening.Name = "ContextMenuStripData"
        Me.ContextMenuStripHardening.Size = New System.Drawing.Size(174, 70)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(173, 22)
        Me.ToolStripMenuItem1.Text = "Save As Image"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(173, 22)
        Me.ToolStripMenuItem2.Text = "Copy To ClipBoard"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(173, 22)
        Me.ToolStripMenuItem3.Text = "Export Data"
        '
        'HardeningTab
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel)
        Me.Name = "HardeningTab"
        Me.Size = New System.Drawing.Size(939, 750)
        Me.TableLayoutPanel.ResumeLayout(False)
        Me.TableLayoutPanel.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.Chart_Curve, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStripData.ResumeLayout(False)
        CType(Me.Chart_Hardening, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStripHardening.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel As TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents Chart_Curve As DataVisualization.Charting.Chart
    Friend WithEvents Chart_Hardening As DataVisualization.Charting.Chart
    Friend WithEvents CheckBox_XAsStress As CheckBox
    Friend WithEvents ContextMenuStripData As ContextMenuStrip
    Friend WithEvents SaveAsImageToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CopyToClipboardToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ExportDataToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ContextMenuStripHardening As ContextMenuStrip
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As ToolStripMenuItem
End Class
