<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Plotter
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.btn_open = New System.Windows.Forms.Button()
        Me.lbl_file = New System.Windows.Forms.Label()
        Me.PictureBox_plot = New System.Windows.Forms.PictureBox()
        Me.SuspendLayout()
        '
        'btn_open
        '
        Me.btn_open.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_open.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_open.Location = New System.Drawing.Point(15, 10)
        Me.btn_open.Name = "btn_open"
        Me.btn_open.Size = New System.Drawing.Size(150, 30)
        Me.btn_open.TabIndex = 0
        Me.btn_open.Text = "Open data file..."
        '
        'lbl_file
        '
        Me.lbl_file.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_file.Location = New System.Drawing.Point(175, 17)
        Me.lbl_file.Name = "lbl_file"
        Me.lbl_file.Size = New System.Drawing.Size(480, 20)
        Me.lbl_file.TabIndex = 1
        Me.lbl_file.Text = ""
        '
        'PictureBox_plot
        '
        Me.PictureBox_plot.Location = New System.Drawing.Point(15, 50)
        Me.PictureBox_plot.Name = "PictureBox_plot"
        Me.PictureBox_plot.Size = New System.Drawing.Size(640, 420)
        Me.PictureBox_plot.TabIndex = 2
        '
        'Plotter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(670, 485)
        Me.Controls.Add(Me.btn_open)
        Me.Controls.Add(Me.lbl_file)
        Me.Controls.Add(Me.PictureBox_plot)
        Me.Name = "Plotter"
        Me.Text = "Plotter"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btn_open As System.Windows.Forms.Button
    Friend WithEvents lbl_file As System.Windows.Forms.Label
    Friend WithEvents PictureBox_plot As System.Windows.Forms.PictureBox
End Class
