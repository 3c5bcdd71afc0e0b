<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProgressBar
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProgressBar))
        Me.lbl_pgbar = New System.Windows.Forms.Label()
        Me.lbl_info = New System.Windows.Forms.Label()
        Me.lbl_decompte = New System.Windows.Forms.Label()
        Me.PictureBox_torvatro = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox_torvatro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_pgbar
        '
        Me.lbl_pgbar.BackColor = System.Drawing.Color.Transparent
        Me.lbl_pgbar.Font = New System.Drawing.Font("Segoe UI", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_pgbar.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_pgbar.Location = New System.Drawing.Point(69, 78)
        Me.lbl_pgbar.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl_pgbar.Name = "lbl_pgbar"
        Me.lbl_pgbar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_pgbar.Size = New System.Drawing.Size(118, 42)
        Me.lbl_pgbar.TabIndex = 5
        Me.lbl_pgbar.Text = "100%"
        Me.lbl_pgbar.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbl_info
        '
        Me.lbl_info.BackColor = System.Drawing.Color.Transparent
        Me.lbl_info.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_info.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_info.Location = New System.Drawing.Point(42, 139)
        Me.lbl_info.Name = "lbl_info"
        Me.lbl_info.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_info.Size = New System.Drawing.Size(166, 53)
        Me.lbl_info.TabIndex = 5
        Me.lbl_info.Text = "Loading Files, Loading Files,Loading Files,please wLoading Files, Loading Files,L" &
    "oading Files,please wait..."
        Me.lbl_info.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_decompte
        '
        Me.lbl_decompte.AutoSize = True
        Me.lbl_decompte.BackColor = System.Drawing.Color.Transparent
        Me.lbl_decompte.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_decompte.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_decompte.Location = New System.Drawing.Point(71, 120)
        Me.lbl_decompte.Name = "lbl_decompte"
        Me.lbl_decompte.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_decompte.Size = New System.Drawing.Size(107, 15)
        Me.lbl_decompte.TabIndex = 380
        Me.lbl_decompte.Text = "Current step: 99%"
        Me.lbl_decompte.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox_torvatro
        '
        Me.PictureBox_torvatro.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox_torvatro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox_torvatro.Image = My.Resources.Resources.TORVATRO_LOGO_1
        Me.PictureBox_torvatro.Location = New System.Drawing.Point(67, 47)
        Me.PictureBox_torvatro.Name = "PictureBox_torvatro"
        Me.PictureBox_torvatro.Size = New System.Drawing.Size(117, 38)
        Me.PictureBox_torvatro.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_torvatro.TabIndex = 547
        Me.PictureBox_torvatro.TabStop = False
        '
        'ProgressBar
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Black
        Me.BackgroundImage = My.Resources.Resources.fond_PB_noir6
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ClientSize = New System.Drawing.Size(250, 250)
        Me.Controls.Add(Me.PictureBox_torvatro)
        Me.Controls.Add(Me.lbl_decompte)
        Me.Controls.Add(Me.lbl_pgbar)
        Me.Controls.Add(Me.lbl_info)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ProgressBar"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "TORVATRO - Progress"
        Me.TransparencyKey = System.Drawing.Color.Black
        CType(Me.PictureBox_torvatro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_pgbar As System.Windows.Forms.Label
    Friend WithEvents lbl_info As Label
    Friend WithEvents lbl_decompte As Label
    Friend WithEvents PictureBox_torvatro As PictureBox
End Class
