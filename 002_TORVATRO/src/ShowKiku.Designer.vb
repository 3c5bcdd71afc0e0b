<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ShowKiku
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ShowKiku))
        Me.lbl_kiku_name = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.PB_ShowKiku = New System.Windows.Forms.PictureBox()
        Me.CbB_FilterType = New System.Windows.Forms.ComboBox()
        Me.lbl_CbB_FilterType = New System.Windows.Forms.Label()
        Me.lbl_Filter_Opt1 = New System.Windows.Forms.Label()
        Me.GroupBox_Pattern = New System.Windows.Forms.GroupBox()
        Me.lbl_NUD_Normalise = New System.Windows.Forms.Label()
        Me.NUD_Normalise_Threshold = New System.Windows.Forms.NumericUpDown()
        Me.lbl_CbB_color = New System.Windows.Forms.Label()
        Me.CbB_Color = New System.Windows.Forms.ComboBox()
        Me.CB_Normalise = New System.Windows.Forms.CheckBox()
        Me.RB_FilteredPattern = New System.Windows.Forms.RadioButton()
        Me.RB_RawPattern = New System.Windows.Forms.RadioButton()
        Me.GroupBox_Filtering = New System.Windows.Forms.GroupBox()
        Me.btn_CmpBkgdImg = New System.Windows.Forms.Button()
        Me.NUD_Filter_Opt1 = New System.Windows.Forms.NumericUpDown()
        Me.btn_LoadBkgdImg = New System.Windows.Forms.Button()
        Me.OpenFileDialog_ShowKiku = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog_ShowKiku = New System.Windows.Forms.SaveFileDialog()
        CType(Me.PB_ShowKiku, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Pattern.SuspendLayout()
        CType(Me.NUD_Normalise_Threshold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Filtering.SuspendLayout()
        CType(Me.NUD_Filter_Opt1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_kiku_name
        '
        Me.lbl_kiku_name.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_kiku_name.AutoSize = True
        Me.lbl_kiku_name.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_kiku_name.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_kiku_name.Location = New System.Drawing.Point(6, 527)
        Me.lbl_kiku_name.Name = "lbl_kiku_name"
        Me.lbl_kiku_name.Size = New System.Drawing.Size(10, 15)
        Me.lbl_kiku_name.TabIndex = 150
        Me.lbl_kiku_name.Text = "-"
        Me.lbl_kiku_name.Visible = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(485, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 548)
        Me.Panel4.TabIndex = 426
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 547)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(485, 1)
        Me.Panel3.TabIndex = 427
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 547)
        Me.Panel5.TabIndex = 428
        '
        'PB_ShowKiku
        '
        Me.PB_ShowKiku.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PB_ShowKiku.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PB_ShowKiku.Location = New System.Drawing.Point(16, 91)
        Me.PB_ShowKiku.Name = "PB_ShowKiku"
        Me.PB_ShowKiku.Size = New System.Drawing.Size(452, 426)
        Me.PB_ShowKiku.TabIndex = 430
        Me.PB_ShowKiku.TabStop = False
        '
        'CbB_FilterType
        '
        Me.CbB_FilterType.BackColor = System.Drawing.Color.DodgerBlue
        Me.CbB_FilterType.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CbB_FilterType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbB_FilterType.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CbB_FilterType.FormattingEnabled = True
        Me.CbB_FilterType.Items.AddRange(New Object() {"Binning-based", "Gaussian blurr", "Background Image", "FFT Bandpass"})
        Me.CbB_FilterType.Location = New System.Drawing.Point(64, 17)
        Me.CbB_FilterType.Name = "CbB_FilterType"
        Me.CbB_FilterType.Size = New System.Drawing.Size(115, 21)
        Me.CbB_FilterType.TabIndex = 434
        '
        'lbl_CbB_FilterType
        '
        Me.lbl_CbB_FilterType.AutoSize = True
        Me.lbl_CbB_FilterType.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbl_CbB_FilterType.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_CbB_FilterType.Location = New System.Drawing.Point(6, 20)
        Me.lbl_CbB_FilterType.Name = "lbl_CbB_FilterType"
        Me.lbl_CbB_FilterType.Size = New System.Drawing.Size(52, 15)
        Me.lbl_CbB_FilterType.TabIndex = 436
        Me.lbl_CbB_FilterType.Text = "Method:"
        '
        'lbl_Filter_Opt1
        '
        Me.lbl_Filter_Opt1.AutoSize = True
        Me.lbl_Filter_Opt1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbl_Filter_Opt1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_Filter_Opt1.Location = New System.Drawing.Point(6, 48)
        Me.lbl_Filter_Opt1.Name = "lbl_Filter_Opt1"
        Me.lbl_Filter_Opt1.Size = New System.Drawing.Size(60, 15)
        Me.lbl_Filter_Opt1.TabIndex = 438
        Me.lbl_Filter_Opt1.Text = "filter_opt1"
        '
        'GroupBox_Pattern
        '
        Me.GroupBox_Pattern.Controls.Add(Me.lbl_NUD_Normalise)
        Me.GroupBox_Pattern.Controls.Add(Me.NUD_Normalise_Threshold)
        Me.GroupBox_Pattern.Controls.Add(Me.lbl_CbB_color)
        Me.GroupBox_Pattern.Controls.Add(Me.CbB_Color)
        Me.GroupBox_Pattern.Controls.Add(Me.CB_Normalise)
        Me.GroupBox_Pattern.Controls.Add(Me.RB_FilteredPattern)
        Me.GroupBox_Pattern.Controls.Add(Me.RB_RawPattern)
        Me.GroupBox_Pattern.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_Pattern.ForeColor = System.Drawing.Color.GreenYellow
        Me.GroupBox_Pattern.Location = New System.Drawing.Point(10, 7)
        Me.GroupBox_Pattern.Name = "GroupBox_Pattern"
        Me.GroupBox_Pattern.Size = New System.Drawing.Size(273, 73)
        Me.GroupBox_Pattern.TabIndex = 441
        Me.GroupBox_Pattern.TabStop = False
        Me.GroupBox_Pattern.Text = "Pattern display"
        '
        'lbl_NUD_Normalise
        '
        Me.lbl_NUD_Normalise.AutoSize = True
        Me.lbl_NUD_Normalise.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbl_NUD_Normalise.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_NUD_Normalise.Location = New System.Drawing.Point(130, 48)
        Me.lbl_NUD_Normalise.Name = "lbl_NUD_Normalise"
        Me.lbl_NUD_Normalise.Size = New System.Drawing.Size(66, 15)
        Me.lbl_NUD_Normalise.TabIndex = 447
        Me.lbl_NUD_Normalise.Text = "Truncation:"
        Me.lbl_NUD_Normalise.UseWaitCursor = True
        '
        'NUD_Normalise_Threshold
        '
        Me.NUD_Normalise_Threshold.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Normalise_Threshold.DecimalPlaces = 1
        Me.NUD_Normalise_Threshold.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Normalise_Threshold.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Normalise_Threshold.Location = New System.Drawing.Point(204, 45)
        Me.NUD_Normalise_Threshold.Name = "NUD_Normalise_Threshold"
        Me.NUD_Normalise_Threshold.Size = New System.Drawing.Size(61, 20)
        Me.NUD_Normalise_Threshold.TabIndex = 444
        Me.NUD_Normalise_Threshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Normalise_Threshold.Value = New Decimal(New Integer() {25, 0, 0, 65536})
        '
        'lbl_CbB_color
        '
        Me.lbl_CbB_color.AutoSize = True
        Me.lbl_CbB_color.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbl_CbB_color.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_CbB_color.Location = New System.Drawing.Point(130, 20)
        Me.lbl_CbB_color.Name = "lbl_CbB_color"
        Me.lbl_CbB_color.Size = New System.Drawing.Size(39, 15)
        Me.lbl_CbB_color.TabIndex = 443
        Me.lbl_CbB_color.Text = "Color:"
        '
        'CbB_Color
        '
        Me.CbB_Color.BackColor = System.Drawing.Color.DodgerBlue
        Me.CbB_Color.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CbB_Color.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CbB_Color.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CbB_Color.FormattingEnabled = True
        Me.CbB_Color.Items.AddRange(New Object() {"Gray Scale", "Blue", "Red", "Green", "Colored", "Negative"})
        Me.CbB_Color.Location = New System.Drawing.Point(172, 17)
        Me.CbB_Color.Name = "CbB_Color"
        Me.CbB_Color.Size = New System.Drawing.Size(93, 21)
        Me.CbB_Color.TabIndex = 442
        '
        'CB_Normalise
        '
        Me.CB_Normalise.AutoSize = True
        Me.CB_Normalise.BackColor = System.Drawing.Color.Transparent
        Me.CB_Normalise.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CB_Normalise.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_Normalise.Location = New System.Drawing.Point(6, 46)
        Me.CB_Normalise.Name = "CB_Normalise"
        Me.CB_Normalise.Size = New System.Drawing.Size(118, 19)
        Me.CB_Normalise.TabIndex = 441
        Me.CB_Normalise.Text = "Normalise intens."
        Me.CB_Normalise.UseVisualStyleBackColor = False
        '
        'RB_FilteredPattern
        '
        Me.RB_FilteredPattern.AutoSize = True
        Me.RB_FilteredPattern.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_FilteredPattern.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_FilteredPattern.Location = New System.Drawing.Point(60, 18)
        Me.RB_FilteredPattern.Name = "RB_FilteredPattern"
        Me.RB_FilteredPattern.Size = New System.Drawing.Size(64, 19)
        Me.RB_FilteredPattern.TabIndex = 435
        Me.RB_FilteredPattern.Text = "Filtered"
        Me.RB_FilteredPattern.UseVisualStyleBackColor = True
        '
        'RB_RawPattern
        '
        Me.RB_RawPattern.AutoSize = True
        Me.RB_RawPattern.Checked = True
        Me.RB_RawPattern.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_RawPattern.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_RawPattern.Location = New System.Drawing.Point(6, 18)
        Me.RB_RawPattern.Name = "RB_RawPattern"
        Me.RB_RawPattern.Size = New System.Drawing.Size(47, 19)
        Me.RB_RawPattern.TabIndex = 434
        Me.RB_RawPattern.TabStop = True
        Me.RB_RawPattern.Text = "Raw"
        Me.RB_RawPattern.UseVisualStyleBackColor = True
        '
        'GroupBox_Filtering
        '
        Me.GroupBox_Filtering.Controls.Add(Me.btn_CmpBkgdImg)
        Me.GroupBox_Filtering.Controls.Add(Me.NUD_Filter_Opt1)
        Me.GroupBox_Filtering.Controls.Add(Me.btn_LoadBkgdImg)
        Me.GroupBox_Filtering.Controls.Add(Me.CbB_FilterType)
        Me.GroupBox_Filtering.Controls.Add(Me.lbl_CbB_FilterType)
        Me.GroupBox_Filtering.Controls.Add(Me.lbl_Filter_Opt1)
        Me.GroupBox_Filtering.Enabled = False
        Me.GroupBox_Filtering.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_Filtering.ForeColor = System.Drawing.Color.GreenYellow
        Me.GroupBox_Filtering.Location = New System.Drawing.Point(289, 7)
        Me.GroupBox_Filtering.Name = "GroupBox_Filtering"
        Me.GroupBox_Filtering.Size = New System.Drawing.Size(187, 73)
        Me.GroupBox_Filtering.TabIndex = 442
        Me.GroupBox_Filtering.TabStop = False
        Me.GroupBox_Filtering.Text = "Background removal"
        '
        'btn_CmpBkgdImg
        '
        Me.btn_CmpBkgdImg.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_CmpBkgdImg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_CmpBkgdImg.FlatAppearance.BorderSize = 0
        Me.btn_CmpBkgdImg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_CmpBkgdImg.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_CmpBkgdImg.ForeColor = System.Drawing.Color.White
        Me.btn_CmpBkgdImg.Location = New System.Drawing.Point(9, 44)
        Me.btn_CmpBkgdImg.Name = "btn_CmpBkgdImg"
        Me.btn_CmpBkgdImg.Size = New System.Drawing.Size(79, 23)
        Me.btn_CmpBkgdImg.TabIndex = 442
        Me.btn_CmpBkgdImg.Text = "Compute"
        Me.btn_CmpBkgdImg.UseVisualStyleBackColor = False
        '
        'NUD_Filter_Opt1
        '
        Me.NUD_Filter_Opt1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Filter_Opt1.DecimalPlaces = 1
        Me.NUD_Filter_Opt1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Filter_Opt1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Filter_Opt1.Location = New System.Drawing.Point(73, 47)
        Me.NUD_Filter_Opt1.Name = "NUD_Filter_Opt1"
        Me.NUD_Filter_Opt1.Size = New System.Drawing.Size(52, 20)
        Me.NUD_Filter_Opt1.TabIndex = 441
        Me.NUD_Filter_Opt1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Filter_Opt1.Value = New Decimal(New Integer() {25, 0, 0, 65536})
        '
        'btn_LoadBkgdImg
        '
        Me.btn_LoadBkgdImg.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_LoadBkgdImg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_LoadBkgdImg.FlatAppearance.BorderSize = 0
        Me.btn_LoadBkgdImg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_LoadBkgdImg.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_LoadBkgdImg.ForeColor = System.Drawing.Color.White
        Me.btn_LoadBkgdImg.Location = New System.Drawing.Point(100, 44)
        Me.btn_LoadBkgdImg.Name = "btn_LoadBkgdImg"
        Me.btn_LoadBkgdImg.Size = New System.Drawing.Size(79, 23)
        Me.btn_LoadBkgdImg.TabIndex = 440
        Me.btn_LoadBkgdImg.Text = " Load"
        Me.btn_LoadBkgdImg.UseVisualStyleBackColor = False
        '
        'OpenFileDialog_ShowKiku
        '
        Me.OpenFileDialog_ShowKiku.FileName = "OpenFileDialog_ShowKiku"
        '
        'SaveFileDialog_ShowKiku
        '
        Me.SaveFileDialog_ShowKiku.FileName = "SaveFileDialog_ShowKiku"
        '
        'ShowKiku
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(486, 548)
        Me.Controls.Add(Me.GroupBox_Filtering)
        Me.Controls.Add(Me.GroupBox_Pattern)
        Me.Controls.Add(Me.PB_ShowKiku)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.lbl_kiku_name)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(488, 587)
        Me.Name = "ShowKiku"
        Me.Text = "- Show Patterns"
        CType(Me.PB_ShowKiku, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Pattern.ResumeLayout(False)
        Me.GroupBox_Pattern.PerformLayout()
        CType(Me.NUD_Normalise_Threshold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Filtering.ResumeLayout(False)
        Me.GroupBox_Filtering.PerformLayout()
        CType(Me.NUD_Filter_Opt1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_kiku_name As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents PB_ShowKiku As System.Windows.Forms.PictureBox
    Friend WithEvents CbB_FilterType As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_CbB_FilterType As System.Windows.Forms.Label
    Friend WithEvents lbl_Filter_Opt1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox_Pattern As System.Windows.Forms.GroupBox
    Friend WithEvents RB_FilteredPattern As System.Windows.Forms.RadioButton
    Friend WithEvents RB_RawPattern As System.Windows.Forms.RadioButton
    Friend WithEvents lbl_NUD_Normalise As System.Windows.Forms.Label
    Friend WithEvents NUD_Normalise_Threshold As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_CbB_color As System.Windows.Forms.Label
    Friend WithEvents CbB_Color As System.Windows.Forms.ComboBox
    Friend WithEvents CB_Normalise As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox_Filtering As System.Windows.Forms.GroupBox
    Friend WithEvents btn_LoadBkgdImg As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog_ShowKiku As System.Windows.Forms.OpenFileDialog
    Friend WithEvents NUD_Filter_Opt1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents SaveFileDialog_ShowKiku As System.Windows.Forms.SaveFileDialog
    Friend WithEvents btn_CmpBkgdImg As System.Windows.Forms.Button
End Class
