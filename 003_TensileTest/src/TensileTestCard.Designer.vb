<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class TensileTestCard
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
        Me.TableLayoutPanel_TensileTestCard = New System.Windows.Forms.TableLayoutPanel()
        Me.Button_ShowHideCurve = New System.Windows.Forms.Button()
        Me.Button_SampleColor = New System.Windows.Forms.Button()
        Me.Label_SampleName = New System.Windows.Forms.Label()
        Me.Button_TensileTestProp = New System.Windows.Forms.Button()
        Me.ColorDialog = New System.Windows.Forms.ColorDialog()
        Me.TableLayoutPanel_TensileTestCard.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel_TensileTestCard
        '
        Me.TableLayoutPanel_TensileTestCard.AutoSize = True
        Me.TableLayoutPanel_TensileTestCard.ColumnCount = 4
        Me.TableLayoutPanel_TensileTestCard.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.35407!))
        Me.TableLayoutPanel_TensileTestCard.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 85.64593!))
        Me.TableLayoutPanel_TensileTestCard.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel_TensileTestCard.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel_TensileTestCard.Controls.Add(Me.Button_ShowHideCurve, 2, 0)
        Me.TableLayoutPanel_TensileTestCard.Controls.Add(Me.Button_SampleColor, 0, 0)
        Me.TableLayoutPanel_TensileTestCard.Controls.Add(Me.Label_SampleName, 1, 0)
        Me.TableLayoutPanel_TensileTestCard.Controls.Add(Me.Button_TensileTestProp, 3, 0)
        Me.TableLayoutPanel_TensileTestCard.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel_TensileTestCard.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel_TensileTestCard.Margin = New System.Windows.Forms.Padding(3, 3, 3, 10)
        Me.TableLayoutPanel_TensileTestCard.Name = "TableLayoutPanel_TensileTestCard"
        Me.TableLayoutPanel_TensileTestCard.RowCount = 1
        Me.TableLayoutPanel_TensileTestCard.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_TensileTestCard.Size = New System.Drawing.Size(243, 31)
        Me.TableLayoutPanel_TensileTestCard.TabIndex = 0
        '
        'Button_ShowHideCurve
        '
        Me.Button_ShowHideCurve.BackColor = System.Drawing.Color.Transparent
        Me.Button_ShowHideCurve.BackgroundImage = My.Resources.Resources.eye_bleu
        Me.Button_ShowHideCurve.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_ShowHideCurve.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_ShowHideCurve.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_ShowHideCurve.FlatAppearance.BorderSize = 0
        Me.Button_ShowHideCurve.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button_ShowHideCurve.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_ShowHideCurve.Location = New System.Drawing.Point(188, 6)
        Me.Button_ShowHideCurve.Margin = New System.Windows.Forms.Padding(6)
        Me.Button_ShowHideCurve.Name = "Button_ShowHideCurve"
        Me.Button_ShowHideCurve.Size = New System.Drawing.Size(18, 19)
        Me.Button_ShowHideCurve.TabIndex = 27
        Me.Button_ShowHideCurve.UseVisualStyleBackColor = False
        '
        'Button_SampleColor
        '
        Me.Button_SampleColor.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button_SampleColor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_SampleColor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_SampleColor.FlatAppearance.BorderSize = 0
        Me.Button_SampleColor.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_SampleColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_SampleColor.ForeColor = System.Drawing.Color.Gold
        Me.Button_SampleColor.Location = New System.Drawing.Point(6, 6)
        Me.Button_SampleColor.Margin = New System.Windows.Forms.Padding(6)
        Me.Button_SampleColor.Name = "Button_SampleColor"
        Me.Button_SampleColor.Size = New System.Drawing.Size(14, 19)
        Me.Button_SampleColor.TabIndex = 24
        Me.Button_SampleColor.UseVisualStyleBackColor = False
        '
        'Label_SampleName
        '
        Me.Label_SampleName.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_SampleName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label_SampleName.Font = New System.Drawing.Font("Segoe UI", 8.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_SampleName.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label_SampleName.Location = New System.Drawing.Point(26, 2)
        Me.Label_SampleName.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.Label_SampleName.Name = "Label_SampleName"
        Me.Label_SampleName.Size = New System.Drawing.Size(156, 27)
        Me.Label_SampleName.TabIndex = 25
        Me.Label_SampleName.Text = "Sample Name"
        Me.Label_SampleName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button_TensileTestProp
        '
        Me.Button_TensileTestProp.BackColor = System.Drawing.Color.Transparent
        Me.Button_TensileTestProp.BackgroundImage = My.Resources.Resources.info_gb
        Me.Button_TensileTestProp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Button_TensileTestProp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Button_TensileTestProp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_TensileTestProp.FlatAppearance.BorderSize = 0
        Me.Button_TensileTestProp.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.Button_TensileTestProp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_TensileTestProp.Location = New System.Drawing.Point(218, 6)
        Me.Button_TensileTestProp.Margin = New System.Windows.Forms.Padding(6)
        Me.Button_TensileTestProp.Name = "Button_TensileTestProp"
        Me.Button_TensileTestProp.Size = New System.Drawing.Size(19, 19)
        Me.Button_TensileTestProp.TabIndex = 26
        Me.Button_TensileTestProp.UseVisualStyleBackColor = False
        '
        'TensileTestCard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Controls.Add(Me.TableLayoutPanel_TensileTestCard)
        Me.Margin = New System.Windows.Forms.Padding(0, 2, 0, 2)
        Me.MaximumSize = New System.Drawing.Size(244, 0)
        Me.Name = "TensileTestCard"
        Me.Size = New System.Drawing.Size(243, 31)
        Me.TableLayoutPanel_TensileTestCard.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TableLayoutPanel_TensileTestCard As TableLayoutPanel
    Friend WithEvents Button_SampleColor As Button
    Friend WithEvents Label_SampleName As Label
    Friend WithEvents Button_TensileTestProp As Button
    Friend WithEvents ColorDialog As ColorDialog
    Friend WithEvents Button_ShowHideCurve As Button
End Class
