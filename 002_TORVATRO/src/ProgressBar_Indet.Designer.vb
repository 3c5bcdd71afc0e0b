<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProgressBar_Indet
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ProgressBar_Indet))
        Me.lbl_pgb_indet = New System.Windows.Forms.Label()
        Me.Panel_pgb_indet = New System.Windows.Forms.Panel()
        Me.btn_PGB = New System.Windows.Forms.Button()
        Me.Panel_pgb_indet.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_pgb_indet
        '
        Me.lbl_pgb_indet.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_pgb_indet.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_pgb_indet.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_pgb_indet.Location = New System.Drawing.Point(5, 13)
        Me.lbl_pgb_indet.Name = "lbl_pgb_indet"
        Me.lbl_pgb_indet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl_pgb_indet.Size = New System.Drawing.Size(191, 42)
        Me.lbl_pgb_indet.TabIndex = 401
        Me.lbl_pgb_indet.Text = "Loading Files, please wait..."
        Me.lbl_pgb_indet.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel_pgb_indet
        '
        Me.Panel_pgb_indet.BackColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.Panel_pgb_indet.Controls.Add(Me.lbl_pgb_indet)
        Me.Panel_pgb_indet.Controls.Add(Me.btn_PGB)
        Me.Panel_pgb_indet.Location = New System.Drawing.Point(9, 8)
        Me.Panel_pgb_indet.Name = "Panel_pgb_indet"
        Me.Panel_pgb_indet.Size = New System.Drawing.Size(197, 188)
        Me.Panel_pgb_indet.TabIndex = 402
        Me.Panel_pgb_indet.Visible = False
        '
        'btn_PGB
        '
        Me.btn_PGB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_PGB.FlatAppearance.BorderSize = 0
        Me.btn_PGB.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_PGB.Image = CType(resources.GetObject("btn_PGB.Image"), System.Drawing.Image)
        Me.btn_PGB.Location = New System.Drawing.Point(43, 70)
        Me.btn_PGB.Name = "btn_PGB"
        Me.btn_PGB.Size = New System.Drawing.Size(110, 106)
        Me.btn_PGB.TabIndex = 322
        Me.btn_PGB.UseVisualStyleBackColor = True
        '
        'ProgressBar_Indet
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(42, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(60, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(215, 205)
        Me.Controls.Add(Me.Panel_pgb_indet)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "ProgressBar_Indet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ProgressBar_Indet"
        Me.Panel_pgb_indet.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbl_pgb_indet As System.Windows.Forms.Label
    Friend WithEvents Panel_pgb_indet As System.Windows.Forms.Panel
    Friend WithEvents btn_PGB As System.Windows.Forms.Button
End Class
