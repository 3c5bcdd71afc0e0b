<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Machine_TOOL
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Machine_TOOL))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btn_FRAISAGE = New System.Windows.Forms.Button()
        Me.btn_TOURNAGE = New System.Windows.Forms.Button()
        Me.PB_Illustration = New System.Windows.Forms.PictureBox()
        Me.PictureBox_torvatro = New System.Windows.Forms.PictureBox()
        Me.PictureBox11 = New System.Windows.Forms.PictureBox()
        CType(Me.PB_Illustration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_torvatro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label1.Location = New System.Drawing.Point(192, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(365, 25)
        Me.Label1.TabIndex = 551
        Me.Label1.Text = "Module for GCODE Generation "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_FRAISAGE
        '
        Me.btn_FRAISAGE.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_FRAISAGE.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_FRAISAGE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_FRAISAGE.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_FRAISAGE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_FRAISAGE.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_FRAISAGE.ForeColor = System.Drawing.Color.DodgerBlue
        Me.btn_FRAISAGE.Location = New System.Drawing.Point(598, 16)
        Me.btn_FRAISAGE.Name = "btn_FRAISAGE"
        Me.btn_FRAISAGE.Size = New System.Drawing.Size(106, 30)
        Me.btn_FRAISAGE.TabIndex = 553
        Me.btn_FRAISAGE.Text = "Milling"
        Me.btn_FRAISAGE.UseVisualStyleBackColor = False
        '
        'btn_TOURNAGE
        '
        Me.btn_TOURNAGE.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_TOURNAGE.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.btn_TOURNAGE.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_TOURNAGE.FlatAppearance.BorderColor = System.Drawing.Color.GreenYellow
        Me.btn_TOURNAGE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_TOURNAGE.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_TOURNAGE.ForeColor = System.Drawing.Color.GreenYellow
        Me.btn_TOURNAGE.Location = New System.Drawing.Point(490, 16)
        Me.btn_TOURNAGE.Name = "btn_TOURNAGE"
        Me.btn_TOURNAGE.Size = New System.Drawing.Size(106, 30)
        Me.btn_TOURNAGE.TabIndex = 552
        Me.btn_TOURNAGE.Text = "Turning"
        Me.btn_TOURNAGE.UseVisualStyleBackColor = False
        '
        'PB_Illustration
        '
        Me.PB_Illustration.BackgroundImage = My.Resources.Resources.tournage_TEST
        Me.PB_Illustration.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PB_Illustration.Location = New System.Drawing.Point(660, 88)
        Me.PB_Illustration.Name = "PB_Illustration"
        Me.PB_Illustration.Size = New System.Drawing.Size(412, 356)
        Me.PB_Illustration.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB_Illustration.TabIndex = 554
        Me.PB_Illustration.TabStop = False
        '
        'PictureBox_torvatro
        '
        Me.PictureBox_torvatro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox_torvatro.Image = My.Resources.Resources.TORVATRO_LOGO_1
        Me.PictureBox_torvatro.Location = New System.Drawing.Point(2, 2)
        Me.PictureBox_torvatro.Name = "PictureBox_torvatro"
        Me.PictureBox_torvatro.Size = New System.Drawing.Size(212, 57)
        Me.PictureBox_torvatro.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_torvatro.TabIndex = 550
        Me.PictureBox_torvatro.TabStop = False
        '
        'PictureBox11
        '
        Me.PictureBox11.BackgroundImage = CType(resources.GetObject("PictureBox11.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox11.Location = New System.Drawing.Point(32, 88)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(106, 93)
        Me.PictureBox11.TabIndex = 555
        Me.PictureBox11.TabStop = False
        '
        'Machine_TOOL
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1323, 852)
        Me.Controls.Add(Me.PictureBox11)
        Me.Controls.Add(Me.PB_Illustration)
        Me.Controls.Add(Me.btn_FRAISAGE)
        Me.Controls.Add(Me.btn_TOURNAGE)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox_torvatro)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Machine_TOOL"
        Me.Text = " - Machine Tool"
        CType(Me.PB_Illustration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_torvatro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents PictureBox_torvatro As PictureBox
    Friend WithEvents btn_FRAISAGE As Button
    Friend WithEvents btn_TOURNAGE As Button
    Friend WithEvents PB_Illustration As PictureBox
    Friend WithEvents PictureBox11 As PictureBox
End Class
