<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Registration_formulaire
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TB_nom = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TB_prenom = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TB_from = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TB_place = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TB_email = New System.Windows.Forms.TextBox()
        Me.btn_register = New System.Windows.Forms.Button()
        Me.btn_cancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label1.Location = New System.Drawing.Point(15, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Name"
        '
        'TB_nom
        '
        Me.TB_nom.Location = New System.Drawing.Point(220, 15)
        Me.TB_nom.Name = "TB_nom"
        Me.TB_nom.Size = New System.Drawing.Size(150, 22)
        Me.TB_nom.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label2.Location = New System.Drawing.Point(15, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(200, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "First name"
        '
        'TB_prenom
        '
        Me.TB_prenom.Location = New System.Drawing.Point(220, 45)
        Me.TB_prenom.Name = "TB_prenom"
        Me.TB_prenom.Size = New System.Drawing.Size(150, 22)
        Me.TB_prenom.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label3.Location = New System.Drawing.Point(15, 78)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(200, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Institution / company"
        '
        'TB_from
        '
        Me.TB_from.Location = New System.Drawing.Point(220, 75)
        Me.TB_from.Name = "TB_from"
        Me.TB_from.Size = New System.Drawing.Size(150, 22)
        Me.TB_from.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label4.Location = New System.Drawing.Point(15, 108)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(200, 20)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Place (town, country)"
        '
        'TB_place
        '
        Me.TB_place.Location = New System.Drawing.Point(220, 105)
        Me.TB_place.Name = "TB_place"
        Me.TB_place.Size = New System.Drawing.Size(150, 22)
        Me.TB_place.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label5.Location = New System.Drawing.Point(15, 138)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(200, 20)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "E-mail"
        '
        'TB_email
        '
        Me.TB_email.Location = New System.Drawing.Point(220, 135)
        Me.TB_email.Name = "TB_email"
        Me.TB_email.Size = New System.Drawing.Size(150, 22)
        Me.TB_email.TabIndex = 9
        '
        'btn_register
        '
        Me.btn_register.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_register.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_register.Location = New System.Drawing.Point(15, 170)
        Me.btn_register.Name = "btn_register"
        Me.btn_register.Size = New System.Drawing.Size(120, 30)
        Me.btn_register.TabIndex = 10
        Me.btn_register.Text = "Register"
        '
        'btn_cancel
        '
        Me.btn_cancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_cancel.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_cancel.Location = New System.Drawing.Point(145, 170)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(120, 30)
        Me.btn_cancel.TabIndex = 11
        Me.btn_cancel.Text = "Close"
        '
        'Registration_formulaire
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(400, 210)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TB_nom)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TB_prenom)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TB_from)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TB_place)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TB_email)
        Me.Controls.Add(Me.btn_register)
        Me.Controls.Add(Me.btn_cancel)
        Me.Name = "Registration_formulaire"
        Me.Text = "TORVATRO registration"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TB_nom As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TB_prenom As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TB_from As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TB_place As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TB_email As System.Windows.Forms.TextBox
    Friend WithEvents btn_register As System.Windows.Forms.Button
    Friend WithEvents btn_cancel As System.Windows.Forms.Button
End Class
