<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FentaRen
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
        Me.btn_lankford = New System.Windows.Forms.Button()
        Me.Panel_SS = New System.Windows.Forms.Panel()
        Me.Label133 = New System.Windows.Forms.Label()
        Me.CB_123 = New System.Windows.Forms.CheckBox()
        Me.CB_112 = New System.Windows.Forms.CheckBox()
        Me.CB_110 = New System.Windows.Forms.CheckBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Panel_SS.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_lankford
        '
        Me.btn_lankford.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_lankford.FlatAppearance.BorderSize = 0
        Me.btn_lankford.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_lankford.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_lankford.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_lankford.Location = New System.Drawing.Point(55, 36)
        Me.btn_lankford.Name = "btn_lankford"
        Me.btn_lankford.Size = New System.Drawing.Size(279, 34)
        Me.btn_lankford.TabIndex = 505
        Me.btn_lankford.Text = "Calculate Lankford"
        Me.btn_lankford.UseVisualStyleBackColor = False
        '
        'Panel_SS
        '
        Me.Panel_SS.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_SS.Controls.Add(Me.Label133)
        Me.Panel_SS.Controls.Add(Me.CB_123)
        Me.Panel_SS.Controls.Add(Me.CB_112)
        Me.Panel_SS.Controls.Add(Me.CB_110)
        Me.Panel_SS.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel_SS.Location = New System.Drawing.Point(375, 36)
        Me.Panel_SS.Name = "Panel_SS"
        Me.Panel_SS.Size = New System.Drawing.Size(279, 96)
        Me.Panel_SS.TabIndex = 506
        '
        'Label133
        '
        Me.Label133.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label133.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label133.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label133.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label133.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label133.Location = New System.Drawing.Point(0, 0)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(279, 19)
        Me.Label133.TabIndex = 42
        Me.Label133.Text = "Slip Systems Families"
        '
        'CB_123
        '
        Me.CB_123.AutoSize = True
        Me.CB_123.BackColor = System.Drawing.Color.Transparent
        Me.CB_123.Checked = True
        Me.CB_123.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_123.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_123.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_123.Location = New System.Drawing.Point(12, 69)
        Me.CB_123.Name = "CB_123"
        Me.CB_123.Size = New System.Drawing.Size(93, 19)
        Me.CB_123.TabIndex = 123
        Me.CB_123.Text = "{ 123 } [ 111 ]"
        Me.CB_123.UseVisualStyleBackColor = False
        '
        'CB_112
        '
        Me.CB_112.AutoSize = True
        Me.CB_112.BackColor = System.Drawing.Color.Transparent
        Me.CB_112.Checked = True
        Me.CB_112.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_112.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_112.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_112.Location = New System.Drawing.Point(12, 48)
        Me.CB_112.Name = "CB_112"
        Me.CB_112.Size = New System.Drawing.Size(92, 19)
        Me.CB_112.TabIndex = 123
        Me.CB_112.Text = "{ 112 } [ 111 ]"
        Me.CB_112.UseVisualStyleBackColor = False
        '
        'CB_110
        '
        Me.CB_110.AutoSize = True
        Me.CB_110.BackColor = System.Drawing.Color.Transparent
        Me.CB_110.Checked = True
        Me.CB_110.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_110.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_110.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_110.Location = New System.Drawing.Point(12, 27)
        Me.CB_110.Name = "CB_110"
        Me.CB_110.Size = New System.Drawing.Size(93, 19)
        Me.CB_110.TabIndex = 123
        Me.CB_110.Text = "{ 110 } [ 111 ]"
        Me.CB_110.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'FentaRen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1199, 615)
        Me.Controls.Add(Me.Panel_SS)
        Me.Controls.Add(Me.btn_lankford)
        Me.Name = "FentaRen"
        Me.Text = "FentaRen"
        Me.Panel_SS.ResumeLayout(False)
        Me.Panel_SS.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_lankford As Button
    Friend WithEvents Panel_SS As Panel
    Friend WithEvents Label133 As Label
    Friend WithEvents CB_123 As CheckBox
    Friend WithEvents CB_112 As CheckBox
    Friend WithEvents CB_110 As CheckBox
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
End Class
