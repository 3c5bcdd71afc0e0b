<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class GIFpopup
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GIFpopup))
        Me.lbl_message = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Btn_Small_Exit = New System.Windows.Forms.Button()
        Me.PictureBox66 = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox66, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_message
        '
        Me.lbl_message.AutoSize = True
        Me.lbl_message.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_message.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_message.Location = New System.Drawing.Point(4, 4)
        Me.lbl_message.Name = "lbl_message"
        Me.lbl_message.Size = New System.Drawing.Size(87, 18)
        Me.lbl_message.TabIndex = 412
        Me.lbl_message.Text = "lbl_message"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackgroundImage = Global.TORVATRO.My.Resources.Resources.logohenon_bleu_noir
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Location = New System.Drawing.Point(442, 7)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(40, 14)
        Me.PictureBox1.TabIndex = 411
        Me.PictureBox1.TabStop = False
        '
        'Btn_Small_Exit
        '
        Me.Btn_Small_Exit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Small_Exit.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Small_Exit.BackgroundImage = CType(resources.GetObject("Btn_Small_Exit.BackgroundImage"), System.Drawing.Image)
        Me.Btn_Small_Exit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Small_Exit.FlatAppearance.BorderSize = 0
        Me.Btn_Small_Exit.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Small_Exit.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(48, Byte), Integer), CType(CType(56, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Btn_Small_Exit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Small_Exit.Location = New System.Drawing.Point(488, 5)
        Me.Btn_Small_Exit.Name = "Btn_Small_Exit"
        Me.Btn_Small_Exit.Size = New System.Drawing.Size(17, 17)
        Me.Btn_Small_Exit.TabIndex = 410
        Me.Btn_Small_Exit.UseVisualStyleBackColor = False
        '
        'PictureBox66
        '
        Me.PictureBox66.Image = Global.TORVATRO.My.Resources.Resources.fusee
        Me.PictureBox66.Location = New System.Drawing.Point(0, 25)
        Me.PictureBox66.Name = "PictureBox66"
        Me.PictureBox66.Size = New System.Drawing.Size(492, 274)
        Me.PictureBox66.TabIndex = 409
        Me.PictureBox66.TabStop = False
        '
        'GIFpopup
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.GreenYellow
        Me.ClientSize = New System.Drawing.Size(509, 308)
        Me.Controls.Add(Me.lbl_message)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Btn_Small_Exit)
        Me.Controls.Add(Me.PictureBox66)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "GIFpopup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox66, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox66 As System.Windows.Forms.PictureBox
    Friend WithEvents Btn_Small_Exit As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_message As System.Windows.Forms.Label
End Class
