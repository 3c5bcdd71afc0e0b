<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class EBSD_export_maps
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EBSD_export_maps))
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.btn_refresh_list = New System.Windows.Forms.Button()
        Me.TreeView_Export_file = New System.Windows.Forms.TreeView()
        Me.Label99 = New System.Windows.Forms.Label()
        Me.Panel19 = New System.Windows.Forms.Panel()
        Me.RB_On_grains = New System.Windows.Forms.RadioButton()
        Me.RB_On_Pixels = New System.Windows.Forms.RadioButton()
        Me.TB_preview = New System.Windows.Forms.TextBox()
        Me.btn_export = New System.Windows.Forms.Button()
        Me.lbl_export_help = New System.Windows.Forms.Label()
        Me.SaveFileDialog_ebsd_export = New System.Windows.Forms.SaveFileDialog()
        Me.CB_separator = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.CB_elimine_non_index = New System.Windows.Forms.CheckBox()
        Me.Panel19.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel7.Location = New System.Drawing.Point(1098, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1, 598)
        Me.Panel7.TabIndex = 433
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 598)
        Me.Panel5.TabIndex = 434
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(1, 596)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1097, 1)
        Me.Panel6.TabIndex = 436
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel4.Location = New System.Drawing.Point(1, 597)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1097, 1)
        Me.Panel4.TabIndex = 435
        '
        'btn_refresh_list
        '
        Me.btn_refresh_list.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_refresh_list.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_refresh_list.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_refresh_list.FlatAppearance.BorderSize = 0
        Me.btn_refresh_list.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_refresh_list.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_refresh_list.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_refresh_list.Location = New System.Drawing.Point(280, 23)
        Me.btn_refresh_list.Name = "btn_refresh_list"
        Me.btn_refresh_list.Size = New System.Drawing.Size(182, 24)
        Me.btn_refresh_list.TabIndex = 411
        Me.btn_refresh_list.Text = "Actualise Map List"
        Me.btn_refresh_list.UseVisualStyleBackColor = False
        '
        'TreeView_Export_file
        '
        Me.TreeView_Export_file.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.TreeView_Export_file.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView_Export_file.CheckBoxes = True
        Me.TreeView_Export_file.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView_Export_file.ForeColor = System.Drawing.Color.GhostWhite
        Me.TreeView_Export_file.LineColor = System.Drawing.Color.White
        Me.TreeView_Export_file.Location = New System.Drawing.Point(11, 53)
        Me.TreeView_Export_file.Name = "TreeView_Export_file"
        Me.TreeView_Export_file.Size = New System.Drawing.Size(448, 521)
        Me.TreeView_Export_file.TabIndex = 398
        '
        'Label99
        '
        Me.Label99.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label99.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label99.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label99.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label99.Location = New System.Drawing.Point(0, 0)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(467, 19)
        Me.Label99.TabIndex = 42
        Me.Label99.Text = "Selection"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel19
        '
        Me.Panel19.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel19.Controls.Add(Me.RB_On_grains)
        Me.Panel19.Controls.Add(Me.RB_On_Pixels)
        Me.Panel19.Controls.Add(Me.btn_refresh_list)
        Me.Panel19.Controls.Add(Me.TreeView_Export_file)
        Me.Panel19.Controls.Add(Me.Label99)
        Me.Panel19.Location = New System.Drawing.Point(7, 7)
        Me.Panel19.Name = "Panel19"
        Me.Panel19.Size = New System.Drawing.Size(467, 586)
        Me.Panel19.TabIndex = 437
        '
        'RB_On_grains
        '
        Me.RB_On_grains.AutoSize = True
        Me.RB_On_grains.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_On_grains.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_On_grains.Location = New System.Drawing.Point(142, 25)
        Me.RB_On_grains.Name = "RB_On_grains"
        Me.RB_On_grains.Size = New System.Drawing.Size(133, 19)
        Me.RB_On_grains.TabIndex = 412
        Me.RB_On_grains.Text = "Export Grain Values"
        Me.RB_On_grains.UseVisualStyleBackColor = True
        '
        'RB_On_Pixels
        '
        Me.RB_On_Pixels.AutoSize = True
        Me.RB_On_Pixels.Checked = True
        Me.RB_On_Pixels.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.RB_On_Pixels.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_On_Pixels.Location = New System.Drawing.Point(8, 25)
        Me.RB_On_Pixels.Name = "RB_On_Pixels"
        Me.RB_On_Pixels.Size = New System.Drawing.Size(131, 19)
        Me.RB_On_Pixels.TabIndex = 412
        Me.RB_On_Pixels.TabStop = True
        Me.RB_On_Pixels.Text = "Export Pixel Values"
        Me.RB_On_Pixels.UseVisualStyleBackColor = True
        '
        'TB_preview
        '
        Me.TB_preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.TB_preview.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_preview.Font = New System.Drawing.Font("Candara", 9.75!)
        Me.TB_preview.ForeColor = System.Drawing.Color.GreenYellow
        Me.TB_preview.Location = New System.Drawing.Point(480, 83)
        Me.TB_preview.Multiline = True
        Me.TB_preview.Name = "TB_preview"
        Me.TB_preview.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TB_preview.Size = New System.Drawing.Size(612, 510)
        Me.TB_preview.TabIndex = 438
        Me.TB_preview.WordWrap = False
        '
        'btn_export
        '
        Me.btn_export.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_export.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_export.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_export.FlatAppearance.BorderSize = 0
        Me.btn_export.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_export.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_export.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_export.Location = New System.Drawing.Point(732, 10)
        Me.btn_export.Name = "btn_export"
        Me.btn_export.Size = New System.Drawing.Size(360, 59)
        Me.btn_export.TabIndex = 411
        Me.btn_export.Text = "Export File"
        Me.btn_export.UseVisualStyleBackColor = False
        '
        'lbl_export_help
        '
        Me.lbl_export_help.AutoSize = True
        Me.lbl_export_help.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold)
        Me.lbl_export_help.ForeColor = System.Drawing.Color.GreenYellow
        Me.lbl_export_help.Location = New System.Drawing.Point(483, 62)
        Me.lbl_export_help.Name = "lbl_export_help"
        Me.lbl_export_help.Size = New System.Drawing.Size(226, 15)
        Me.lbl_export_help.TabIndex = 439
        Me.lbl_export_help.Text = "The exported text file will look like this"
        '
        'CB_separator
        '
        Me.CB_separator.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_separator.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_separator.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_separator.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_separator.FormattingEnabled = True
        Me.CB_separator.Items.AddRange(New Object() {"Space", "Tabulation", ";", ":", "/", ","})
        Me.CB_separator.Location = New System.Drawing.Point(555, 9)
        Me.CB_separator.Name = "CB_separator"
        Me.CB_separator.Size = New System.Drawing.Size(108, 21)
        Me.CB_separator.TabIndex = 441
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label19.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label19.Location = New System.Drawing.Point(488, 13)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(62, 15)
        Me.Label19.TabIndex = 440
        Me.Label19.Text = "Separator"
        '
        'CB_elimine_non_index
        '
        Me.CB_elimine_non_index.AutoSize = True
        Me.CB_elimine_non_index.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_elimine_non_index.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_elimine_non_index.Location = New System.Drawing.Point(486, 37)
        Me.CB_elimine_non_index.Name = "CB_elimine_non_index"
        Me.CB_elimine_non_index.Size = New System.Drawing.Size(147, 19)
        Me.CB_elimine_non_index.TabIndex = 465
        Me.CB_elimine_non_index.Text = "Remove Non Indexed"
        Me.CB_elimine_non_index.UseVisualStyleBackColor = True
        '
        'EBSD_export_maps
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1099, 598)
        Me.Controls.Add(Me.CB_elimine_non_index)
        Me.Controls.Add(Me.CB_separator)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.lbl_export_help)
        Me.Controls.Add(Me.TB_preview)
        Me.Controls.Add(Me.Panel19)
        Me.Controls.Add(Me.btn_export)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel7)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "EBSD_export_maps"
        Me.Text = "- Export Maps Values"
        Me.Panel19.ResumeLayout(False)
        Me.Panel19.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel7 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents btn_refresh_list As Button
    Friend WithEvents TreeView_Export_file As TreeView
    Friend WithEvents Label99 As Label
    Friend WithEvents Panel19 As Panel
    Friend WithEvents RB_On_grains As RadioButton
    Friend WithEvents RB_On_Pixels As RadioButton
    Friend WithEvents TB_preview As TextBox
    Friend WithEvents btn_export As Button
    Friend WithEvents lbl_export_help As Label
    Friend WithEvents SaveFileDialog_ebsd_export As SaveFileDialog
    Friend WithEvents CB_separator As ComboBox
    Friend WithEvents Label19 As Label
    Friend WithEvents CB_elimine_non_index As CheckBox
End Class
