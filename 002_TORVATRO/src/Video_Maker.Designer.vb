<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Video_Maker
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
        Me.ListBox_images = New System.Windows.Forms.ListBox()
        Me.btn_add_images = New System.Windows.Forms.Button()
        Me.btn_clear = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NUD_FPS = New System.Windows.Forms.NumericUpDown()
        Me.btn_make_movie = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ListBox_images
        '
        Me.ListBox_images.BackColor = System.Drawing.Color.FromArgb(CType(CType(56, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ListBox_images.ForeColor = System.Drawing.Color.GhostWhite
        Me.ListBox_images.Location = New System.Drawing.Point(15, 15)
        Me.ListBox_images.Name = "ListBox_images"
        Me.ListBox_images.Size = New System.Drawing.Size(400, 200)
        Me.ListBox_images.TabIndex = 0
        '
        'btn_add_images
        '
        Me.btn_add_images.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_add_images.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_add_images.Location = New System.Drawing.Point(15, 225)
        Me.btn_add_images.Name = "btn_add_images"
        Me.btn_add_images.Size = New System.Drawing.Size(120, 30)
        Me.btn_add_images.TabIndex = 1
        Me.btn_add_images.Text = "Add images"
        '
        'btn_clear
        '
        Me.btn_clear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_clear.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_clear.Location = New System.Drawing.Point(145, 225)
        Me.btn_clear.Name = "btn_clear"
        Me.btn_clear.Size = New System.Drawing.Size(120, 30)
        Me.btn_clear.TabIndex = 2
        Me.btn_clear.Text = "Clear"
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label1.Location = New System.Drawing.Point(15, 268)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 20)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Frames per second"
        '
        'NUD_FPS
        '
        Me.NUD_FPS.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_FPS.Value = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_FPS.Location = New System.Drawing.Point(150, 265)
        Me.NUD_FPS.Name = "NUD_FPS"
        Me.NUD_FPS.Size = New System.Drawing.Size(60, 22)
        Me.NUD_FPS.TabIndex = 4
        '
        'btn_make_movie
        '
        Me.btn_make_movie.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_make_movie.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_make_movie.Location = New System.Drawing.Point(275, 260)
        Me.btn_make_movie.Name = "btn_make_movie"
        Me.btn_make_movie.Size = New System.Drawing.Size(140, 30)
        Me.btn_make_movie.TabIndex = 5
        Me.btn_make_movie.Text = "Make the movie"
        '
        'Video_Maker
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(430, 305)
        Me.Controls.Add(Me.ListBox_images)
        Me.Controls.Add(Me.btn_add_images)
        Me.Controls.Add(Me.btn_clear)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.NUD_FPS)
        Me.Controls.Add(Me.btn_make_movie)
        Me.Name = "Video_Maker"
        Me.Text = "Movie Maker"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ListBox_images As System.Windows.Forms.ListBox
    Friend WithEvents btn_add_images As System.Windows.Forms.Button
    Friend WithEvents btn_clear As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents NUD_FPS As System.Windows.Forms.NumericUpDown
    Friend WithEvents btn_make_movie As System.Windows.Forms.Button
End Class
