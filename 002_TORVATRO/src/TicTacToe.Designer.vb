<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TicTacToe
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TicTacToe))
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label_victoire = New System.Windows.Forms.Label()
        Me.label_Joueur = New System.Windows.Forms.Label()
        Me.Case_9 = New System.Windows.Forms.PictureBox()
        Me.Case_8 = New System.Windows.Forms.PictureBox()
        Me.Case_7 = New System.Windows.Forms.PictureBox()
        Me.Case_6 = New System.Windows.Forms.PictureBox()
        Me.Case_5 = New System.Windows.Forms.PictureBox()
        Me.Case_4 = New System.Windows.Forms.PictureBox()
        Me.Case_3 = New System.Windows.Forms.PictureBox()
        Me.Case_2 = New System.Windows.Forms.PictureBox()
        Me.Case_1 = New System.Windows.Forms.PictureBox()
        Me.Btn_New_Game = New System.Windows.Forms.Button()
        Me.btn_start = New System.Windows.Forms.Button()
        CType(Me.Case_9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Case_8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Case_7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Case_6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Case_5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Case_4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Case_3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Case_2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Case_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel7.Location = New System.Drawing.Point(273, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1, 306)
        Me.Panel7.TabIndex = 400
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(0, 304)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(273, 1)
        Me.Panel6.TabIndex = 404
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(0, 305)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(273, 1)
        Me.Panel4.TabIndex = 403
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 304)
        Me.Panel5.TabIndex = 405
        '
        'Label_victoire
        '
        Me.Label_victoire.AutoSize = True
        Me.Label_victoire.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_victoire.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_victoire.Location = New System.Drawing.Point(40, 381)
        Me.Label_victoire.Name = "Label_victoire"
        Me.Label_victoire.Size = New System.Drawing.Size(139, 24)
        Me.Label_victoire.TabIndex = 416
        Me.Label_victoire.Text = "Label_victoire"
        Me.Label_victoire.Visible = False
        '
        'label_Joueur
        '
        Me.label_Joueur.BackColor = System.Drawing.Color.DodgerBlue
        Me.label_Joueur.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label_Joueur.ForeColor = System.Drawing.Color.GhostWhite
        Me.label_Joueur.Location = New System.Drawing.Point(0, 116)
        Me.label_Joueur.Name = "label_Joueur"
        Me.label_Joueur.Size = New System.Drawing.Size(274, 29)
        Me.label_Joueur.TabIndex = 415
        Me.label_Joueur.Text = "Label1"
        Me.label_Joueur.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.label_Joueur.Visible = False
        '
        'Case_9
        '
        Me.Case_9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Case_9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Case_9.Location = New System.Drawing.Point(183, 180)
        Me.Case_9.Name = "Case_9"
        Me.Case_9.Size = New System.Drawing.Size(80, 80)
        Me.Case_9.TabIndex = 414
        Me.Case_9.TabStop = False
        '
        'Case_8
        '
        Me.Case_8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Case_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Case_8.Location = New System.Drawing.Point(97, 180)
        Me.Case_8.Name = "Case_8"
        Me.Case_8.Size = New System.Drawing.Size(80, 80)
        Me.Case_8.TabIndex = 413
        Me.Case_8.TabStop = False
        '
        'Case_7
        '
        Me.Case_7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Case_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Case_7.Location = New System.Drawing.Point(11, 180)
        Me.Case_7.Name = "Case_7"
        Me.Case_7.Size = New System.Drawing.Size(80, 80)
        Me.Case_7.TabIndex = 412
        Me.Case_7.TabStop = False
        '
        'Case_6
        '
        Me.Case_6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Case_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Case_6.Location = New System.Drawing.Point(183, 94)
        Me.Case_6.Name = "Case_6"
        Me.Case_6.Size = New System.Drawing.Size(80, 80)
        Me.Case_6.TabIndex = 411
        Me.Case_6.TabStop = False
        '
        'Case_5
        '
        Me.Case_5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Case_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Case_5.Location = New System.Drawing.Point(97, 94)
        Me.Case_5.Name = "Case_5"
        Me.Case_5.Size = New System.Drawing.Size(80, 80)
        Me.Case_5.TabIndex = 410
        Me.Case_5.TabStop = False
        '
        'Case_4
        '
        Me.Case_4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Case_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Case_4.Location = New System.Drawing.Point(11, 94)
        Me.Case_4.Name = "Case_4"
        Me.Case_4.Size = New System.Drawing.Size(80, 80)
        Me.Case_4.TabIndex = 409
        Me.Case_4.TabStop = False
        '
        'Case_3
        '
        Me.Case_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Case_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Case_3.Location = New System.Drawing.Point(183, 8)
        Me.Case_3.Name = "Case_3"
        Me.Case_3.Size = New System.Drawing.Size(80, 80)
        Me.Case_3.TabIndex = 408
        Me.Case_3.TabStop = False
        '
        'Case_2
        '
        Me.Case_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Case_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Case_2.Location = New System.Drawing.Point(97, 8)
        Me.Case_2.Name = "Case_2"
        Me.Case_2.Size = New System.Drawing.Size(80, 80)
        Me.Case_2.TabIndex = 407
        Me.Case_2.TabStop = False
        '
        'Case_1
        '
        Me.Case_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Case_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Case_1.Location = New System.Drawing.Point(11, 8)
        Me.Case_1.Name = "Case_1"
        Me.Case_1.Size = New System.Drawing.Size(80, 80)
        Me.Case_1.TabIndex = 406
        Me.Case_1.TabStop = False
        '
        'Btn_New_Game
        '
        Me.Btn_New_Game.BackColor = System.Drawing.Color.GreenYellow
        Me.Btn_New_Game.FlatAppearance.BorderSize = 0
        Me.Btn_New_Game.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_New_Game.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_New_Game.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Btn_New_Game.Location = New System.Drawing.Point(11, 266)
        Me.Btn_New_Game.Name = "Btn_New_Game"
        Me.Btn_New_Game.Size = New System.Drawing.Size(123, 35)
        Me.Btn_New_Game.TabIndex = 510
        Me.Btn_New_Game.Text = "New Game"
        Me.Btn_New_Game.UseVisualStyleBackColor = False
        '
        'btn_start
        '
        Me.btn_start.BackColor = System.Drawing.Color.GreenYellow
        Me.btn_start.FlatAppearance.BorderSize = 0
        Me.btn_start.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_start.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_start.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_start.Location = New System.Drawing.Point(140, 266)
        Me.btn_start.Name = "btn_start"
        Me.btn_start.Size = New System.Drawing.Size(123, 35)
        Me.btn_start.TabIndex = 510
        Me.btn_start.Text = "TORVATRO Start"
        Me.btn_start.UseVisualStyleBackColor = False
        '
        'TicTacToe
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(274, 306)
        Me.Controls.Add(Me.btn_start)
        Me.Controls.Add(Me.Btn_New_Game)
        Me.Controls.Add(Me.Label_victoire)
        Me.Controls.Add(Me.label_Joueur)
        Me.Controls.Add(Me.Case_9)
        Me.Controls.Add(Me.Case_8)
        Me.Controls.Add(Me.Case_7)
        Me.Controls.Add(Me.Case_6)
        Me.Controls.Add(Me.Case_5)
        Me.Controls.Add(Me.Case_4)
        Me.Controls.Add(Me.Case_3)
        Me.Controls.Add(Me.Case_2)
        Me.Controls.Add(Me.Case_1)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel7)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "TicTacToe"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TORVATRO - Tic Tac Toe"
        CType(Me.Case_9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Case_8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Case_7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Case_6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Case_5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Case_4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Case_3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Case_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Case_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label_victoire As System.Windows.Forms.Label
    Friend WithEvents label_Joueur As System.Windows.Forms.Label
    Friend WithEvents Case_9 As System.Windows.Forms.PictureBox
    Friend WithEvents Case_8 As System.Windows.Forms.PictureBox
    Friend WithEvents Case_7 As System.Windows.Forms.PictureBox
    Friend WithEvents Case_6 As System.Windows.Forms.PictureBox
    Friend WithEvents Case_5 As System.Windows.Forms.PictureBox
    Friend WithEvents Case_4 As System.Windows.Forms.PictureBox
    Friend WithEvents Case_3 As System.Windows.Forms.PictureBox
    Friend WithEvents Case_2 As System.Windows.Forms.PictureBox
    Friend WithEvents Case_1 As System.Windows.Forms.PictureBox
    Friend WithEvents Btn_New_Game As Button
    Friend WithEvents btn_start As Button
End Class
