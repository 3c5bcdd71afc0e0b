<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SplashScreen1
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
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.PB_MELNOVEL = New System.Windows.Forms.PictureBox()
        Me.PB_selbevel = New System.Windows.Forms.PictureBox()
        Me.PB_UL = New System.Windows.Forms.PictureBox()
        Me.Label44 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        CType(Me.PB_MELNOVEL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_selbevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB_UL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.logoTORVATRO
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(258, 89)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.Transparent
        Me.Panel4.Controls.Add(Me.LinkLabel2)
        Me.Panel4.Controls.Add(Me.Label41)
        Me.Panel4.Controls.Add(Me.LinkLabel1)
        Me.Panel4.Controls.Add(Me.Label1)
        Me.Panel4.Controls.Add(Me.Label43)
        Me.Panel4.Controls.Add(Me.Label40)
        Me.Panel4.Controls.Add(Me.Label47)
        Me.Panel4.Controls.Add(Me.Label39)
        Me.Panel4.Controls.Add(Me.PB_MELNOVEL)
        Me.Panel4.Controls.Add(Me.PB_selbevel)
        Me.Panel4.Controls.Add(Me.PB_UL)
        Me.Panel4.Location = New System.Drawing.Point(5, 107)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(588, 258)
        Me.Panel4.TabIndex = 25
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.Font = New System.Drawing.Font("Candara", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel2.LinkColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel2.Location = New System.Drawing.Point(381, 26)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(195, 19)
        Me.LinkLabel2.TabIndex = 21
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "Paul Durand"
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label41.Location = New System.Drawing.Point(11, 166)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(516, 47)
        Me.Label41.TabIndex = 14
        Me.Label41.Text = "TORVATRO © Software (2014) source codes and documentations are copyrighted (IDDN.FR.0" & _
    "01.420015.000.R.P.2014.000.20700)"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.Font = New System.Drawing.Font("Candara", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel1.LinkColor = System.Drawing.Color.DodgerBlue
        Me.LinkLabel1.Location = New System.Drawing.Point(247, 26)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(106, 19)
        Me.LinkLabel1.TabIndex = 22
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Marc Lefort"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label1.Location = New System.Drawing.Point(12, 232)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(566, 21)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = """M. Lefort and P. Durand, Université Exemple - Exempleville, 2017, TORVATRO - s" & _
    "oftware"""
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label43.Location = New System.Drawing.Point(11, 212)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(484, 22)
        Me.Label43.TabIndex = 17
        Me.Label43.Text = "If you use TORVATRO for your publications, please make the following citation:"
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Candara", 11.25!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label40.Location = New System.Drawing.Point(11, 102)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(565, 42)
        Me.Label40.TabIndex = 15
        Me.Label40.Text = "Laboratoire Exemple, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Université Exemple, 1 rue de l'Exemple, 00000 Exempleville, France"
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label47.Location = New System.Drawing.Point(352, 27)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(31, 18)
        Me.Label47.TabIndex = 13
        Me.Label47.Text = "and"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Candara", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label39.Location = New System.Drawing.Point(11, 27)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(238, 18)
        Me.Label39.TabIndex = 12
        Me.Label39.Text = "A T E X © Software is developped by "
        '
        'PB_MELNOVEL
        '
        Me.PB_MELNOVEL.BackColor = System.Drawing.Color.Transparent
        Me.PB_MELNOVEL.BackgroundImage = My.Resources.Resources.LOGO_MELNOVEL
        Me.PB_MELNOVEL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PB_MELNOVEL.Location = New System.Drawing.Point(242, 57)
        Me.PB_MELNOVEL.Name = "PB_MELNOVEL"
        Me.PB_MELNOVEL.Size = New System.Drawing.Size(54, 38)
        Me.PB_MELNOVEL.TabIndex = 19
        Me.PB_MELNOVEL.TabStop = False
        '
        'PB_selbevel
        '
        Me.PB_selbevel.BackColor = System.Drawing.Color.Transparent
        Me.PB_selbevel.BackgroundImage = My.Resources.Resources.LOGO_SELBEVEL_blanc
        Me.PB_selbevel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PB_selbevel.Location = New System.Drawing.Point(14, 57)
        Me.PB_selbevel.Name = "PB_selbevel"
        Me.PB_selbevel.Size = New System.Drawing.Size(108, 38)
        Me.PB_selbevel.TabIndex = 18
        Me.PB_selbevel.TabStop = False
        '
        'PB_UL
        '
        Me.PB_UL.BackColor = System.Drawing.Color.Transparent
        Me.PB_UL.BackgroundImage = My.Resources.Resources.LOGO_UL_blanc
        Me.PB_UL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PB_UL.Location = New System.Drawing.Point(128, 57)
        Me.PB_UL.Name = "PB_UL"
        Me.PB_UL.Size = New System.Drawing.Size(108, 38)
        Me.PB_UL.TabIndex = 20
        Me.PB_UL.TabStop = False
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Candara", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(44, Byte), Integer), CType(CType(56, Byte), Integer))
        Me.Label44.Location = New System.Drawing.Point(276, 74)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(128, 21)
        Me.Label44.TabIndex = 16
        Me.Label44.Text = "Version 1.00"
        '
        'SplashScreen1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.BackgroundImage = My.Resources.Resources.fondsplash
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(598, 369)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label44)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SplashScreen1"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.PB_MELNOVEL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_selbevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB_UL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents PB_MELNOVEL As System.Windows.Forms.PictureBox
    Friend WithEvents PB_selbevel As System.Windows.Forms.PictureBox
    Friend WithEvents PB_UL As System.Windows.Forms.PictureBox
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
