<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class AllCurveTab
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'Nota: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.FlowLayoutPanel_Display = New System.Windows.Forms.FlowLayoutPanel()
        Me.Button_1x1 = New System.Windows.Forms.Button()
        Me.Button_1x2 = New System.Windows.Forms.Button()
        Me.Button_2x1 = New System.Windows.Forms.Button()
        Me.Button_21x2 = New System.Windows.Forms.Button()
        Me.Button_2x12 = New System.Windows.Forms.Button()
        Me.Button_2x2 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel_Charts = New System.Windows.Forms.TableLayoutPanel()
        Me.FlowLayoutPanel_Display.SuspendLayout()
        Me.SuspendLayout()
        '
        'FlowLayoutPanel_Display
        '
        Me.FlowLayoutPanel_Display.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.FlowLayoutPanel_Display.Controls.Add(Me.Button_1x1)
        Me.FlowLayoutPanel_Display.Controls.Add(Me.Button_1x2)
        Me.FlowLayoutPanel_Display.Controls.Add(Me.Button_2x1)
        Me.FlowLayoutPanel_Display.Controls.Add(Me.Button_21x2)
        Me.FlowLayoutPanel_Display.Controls.Add(Me.Button_2x12)
        Me.FlowLayoutPanel_Display.Controls.Add(Me.Button_2x2)
        Me.FlowLayoutPanel_Display.Dock = System.Windows.Forms.DockStyle.Left
        Me.FlowLayoutPanel_Display.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel_Display.Name = "FlowLayoutPanel_Display"
        Me.FlowLayoutPanel_Display.Size = New System.Drawing.Size(30, 652)
        Me.FlowLayoutPanel_Display.TabIndex = 4
        '
        'Button_1x1
        '
        Me.Button_1x1.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button_1x1.BackgroundImage = My.Resources.Resources.GRID_1x1V
        Me.Button_1x1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_1x1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_1x1.FlatAppearance.BorderSize = 0
        Me.Button_1x1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_1x1.Location = New System.Drawing.Point(5, 5)
        Me.Button_1x1.Margin = New System.Windows.Forms.Padding(5)
        Me.Button_1x1.Name = "Button_1x1"
        Me.Button_1x1.Size = New System.Drawing.Size(20, 20)
        Me.Button_1x1.TabIndex = 0
        Me.Button_1x1.UseVisualStyleBackColor = False
        '
        'Button_1x2
        '
        Me.Button_1x2.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button_1x2.BackgroundImage = My.Resources.Resources.GRID_1x2
        Me.Button_1x2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_1x2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_1x2.FlatAppearance.BorderSize = 0
        Me.Button_1x2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_1x2.Location = New System.Drawing.Point(5, 35)
        Me.Button_1x2.Margin = New System.Windows.Forms.Padding(5)
        Me.Button_1x2.Name = "Button_1x2"
        Me.Button_1x2.Size = New System.Drawing.Size(20, 20)
        Me.Button_1x2.TabIndex = 0
        Me.Button_1x2.UseVisualStyleBackColor = False
        '
        'Button_2x1
        '
        Me.Button_2x1.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button_2x1.BackgroundImage = My.Resources.Resources.GRID_2x1
        Me.Button_2x1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_2x1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_2x1.FlatAppearance.BorderSize = 0
        Me.Button_2x1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_2x1.Location = New System.Drawing.Point(5, 65)
        Me.Button_2x1.Margin = New System.Windows.Forms.Padding(5)
        Me.Button_2x1.Name = "Button_2x1"
        Me.Button_2x1.Size = New System.Drawing.Size(20, 20)
        Me.Button_2x1.TabIndex = 1
        Me.Button_2x1.UseVisualStyleBackColor = False
        '
        'Button_21x2
        '
        Me.Button_21x2.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button_21x2.BackgroundImage = My.Resources.Resources.GRID_21x2
        Me.Button_21x2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_21x2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_21x2.FlatAppearance.BorderSize = 0
        Me.Button_21x2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_21x2.Location = New System.Drawing.Point(5, 95)
        Me.Button_21x2.Margin = New System.Windows.Forms.Padding(5)
        Me.Button_21x2.Name = "Button_21x2"
        Me.Button_21x2.Size = New System.Drawing.Size(20, 20)
        Me.Button_21x2.TabIndex = 2
        Me.Button_21x2.UseVisualStyleBackColor = False
        '
        'Button_2x12
        '
        Me.Button_2x12.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button_2x12.BackgroundImage = My.Resources.Resources.GRID_2x12
        Me.Button_2x12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_2x12.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_2x12.FlatAppearance.BorderSize = 0
        Me.Button_2x12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_2x12.Location = New System.Drawing.Point(5, 125)
        Me.Button_2x12.Margin = New System.Windows.Forms.Padding(5)
        Me.Button_2x12.Name = "Button_2x12"
        Me.Button_2x12.Size = New System.Drawing.Size(20, 20)
        Me.Button_2x12.TabIndex = 3
        Me.Button_2x12.UseVisualStyleBackColor = False
        '
        'Button_2x2
        '
        Me.Button_2x2.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Button_2x2.BackgroundImage = My.Resources.Resources.GRID_2x2
        Me.Button_2x2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_2x2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_2x2.FlatAppearance.BorderSize = 0
        Me.Button_2x2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_2x2.Location = New System.Drawing.Point(5, 155)
        Me.Button_2x2.Margin = New System.Windows.Forms.Padding(5)
        Me.Button_2x2.Name = "Button_2x2"
        Me.Button_2x2.Size = New System.Drawing.Size(20, 20)
        Me.Button_2x2.TabIndex = 4
        Me.Button_2x2.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel_Charts
        '
        Me.TableLayoutPanel_Charts.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TableLayoutPanel_Charts.ColumnCount = 1
        Me.TableLayoutPanel_Charts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel_Charts.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel_Charts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel_Charts.Location = New System.Drawing.Point(30, 0)
        Me.TableLayoutPanel_Charts.Name = "TableLayoutPanel_Charts"
        Me.TableLayoutPanel_Charts.RowCount = 1
        Me.TableLayoutPanel_Charts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel_Charts.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel_Charts.Size = New System.Drawing.Size(1079, 652)
        Me.TableLayoutPanel_Charts.TabIndex = 5
        '
        'AllCurveTab
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Controls.Add(Me.TableLayoutPanel_Charts)
        Me.Controls.Add(Me.FlowLayoutPanel_Display)
        Me.Name = "AllCurveTab"
        Me.Size = New System.Drawing.Size(1109, 652)
        Me.FlowLayoutPanel_Display.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents FlowLayoutPanel_Display As Windows.Forms.FlowLayoutPanel
    Friend WithEvents Button_1x1 As Windows.Forms.Button
    Friend WithEvents Button_1x2 As Windows.Forms.Button
    Friend WithEvents TableLayoutPanel_Charts As Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_2x1 As Windows.Forms.Button
    Friend WithEvents Button_21x2 As Windows.Forms.Button
    Friend WithEvents Button_2x12 As Windows.Forms.Button
    Friend WithEvents Button_2x2 As Windows.Forms.Button
End Class
