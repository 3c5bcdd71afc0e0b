<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MERGE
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MERGE))
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.btn_merge = New System.Windows.Forms.Button()
        Me.btn_load_merge2 = New System.Windows.Forms.Button()
        Me.btn_load_merge1 = New System.Windows.Forms.Button()
        Me.Label335 = New System.Windows.Forms.Label()
        Me.Label336 = New System.Windows.Forms.Label()
        Me.NUD_MRG_Data2 = New System.Windows.Forms.NumericUpDown()
        Me.NUD_MRG_Data1 = New System.Windows.Forms.NumericUpDown()
        Me.lbl_load_merge2 = New System.Windows.Forms.Label()
        Me.lbl_load_merge1 = New System.Windows.Forms.Label()
        Me.OpenFileDialog_merge = New System.Windows.Forms.OpenFileDialog()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.NUD_MRG_Data2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_MRG_Data1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(775, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 213)
        Me.Panel4.TabIndex = 461
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 213)
        Me.Panel5.TabIndex = 462
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(1, 212)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(774, 1)
        Me.Panel6.TabIndex = 463
        '
        'btn_merge
        '
        Me.btn_merge.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_merge.FlatAppearance.BorderSize = 0
        Me.btn_merge.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_merge.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_merge.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_merge.Location = New System.Drawing.Point(16, 167)
        Me.btn_merge.Name = "btn_merge"
        Me.btn_merge.Size = New System.Drawing.Size(748, 33)
        Me.btn_merge.TabIndex = 482
        Me.btn_merge.Text = "Merge"
        Me.btn_merge.UseVisualStyleBackColor = False
        '
        'btn_load_merge2
        '
        Me.btn_load_merge2.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_load_merge2.FlatAppearance.BorderSize = 0
        Me.btn_load_merge2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_load_merge2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_load_merge2.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_load_merge2.Location = New System.Drawing.Point(16, 44)
        Me.btn_load_merge2.Name = "btn_load_merge2"
        Me.btn_load_merge2.Size = New System.Drawing.Size(92, 24)
        Me.btn_load_merge2.TabIndex = 463
        Me.btn_load_merge2.Text = "Load Data 2"
        Me.btn_load_merge2.UseVisualStyleBackColor = False
        '
        'btn_load_merge1
        '
        Me.btn_load_merge1.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_load_merge1.FlatAppearance.BorderSize = 0
        Me.btn_load_merge1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_load_merge1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_load_merge1.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_load_merge1.Location = New System.Drawing.Point(16, 14)
        Me.btn_load_merge1.Name = "btn_load_merge1"
        Me.btn_load_merge1.Size = New System.Drawing.Size(92, 24)
        Me.btn_load_merge1.TabIndex = 462
        Me.btn_load_merge1.Text = "Load Data 1"
        Me.btn_load_merge1.UseVisualStyleBackColor = False
        '
        'Label335
        '
        Me.Label335.AutoSize = True
        Me.Label335.BackColor = System.Drawing.Color.Transparent
        Me.Label335.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label335.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label335.Location = New System.Drawing.Point(13, 135)
        Me.Label335.Name = "Label335"
        Me.Label335.Size = New System.Drawing.Size(146, 15)
        Me.Label335.TabIndex = 461
        Me.Label335.Text = "Coefficient on Data Set 2:"
        '
        'Label336
        '
        Me.Label336.AutoSize = True
        Me.Label336.BackColor = System.Drawing.Color.Transparent
        Me.Label336.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label336.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label336.Location = New System.Drawing.Point(13, 109)
        Me.Label336.Name = "Label336"
        Me.Label336.Size = New System.Drawing.Size(145, 15)
        Me.Label336.TabIndex = 460
        Me.Label336.Text = "Coefficient on Data Set 1:"
        '
        'NUD_MRG_Data2
        '
        Me.NUD_MRG_Data2.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MRG_Data2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_MRG_Data2.DecimalPlaces = 3
        Me.NUD_MRG_Data2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_MRG_Data2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MRG_Data2.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_MRG_Data2.Location = New System.Drawing.Point(163, 135)
        Me.NUD_MRG_Data2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_MRG_Data2.Name = "NUD_MRG_Data2"
        Me.NUD_MRG_Data2.Size = New System.Drawing.Size(72, 20)
        Me.NUD_MRG_Data2.TabIndex = 459
        Me.NUD_MRG_Data2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_MRG_Data2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NUD_MRG_Data1
        '
        Me.NUD_MRG_Data1.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_MRG_Data1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NUD_MRG_Data1.DecimalPlaces = 3
        Me.NUD_MRG_Data1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_MRG_Data1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_MRG_Data1.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_MRG_Data1.Location = New System.Drawing.Point(163, 109)
        Me.NUD_MRG_Data1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_MRG_Data1.Name = "NUD_MRG_Data1"
        Me.NUD_MRG_Data1.Size = New System.Drawing.Size(72, 20)
        Me.NUD_MRG_Data1.TabIndex = 458
        Me.NUD_MRG_Data1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_MRG_Data1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lbl_load_merge2
        '
        Me.lbl_load_merge2.AutoSize = True
        Me.lbl_load_merge2.BackColor = System.Drawing.Color.Transparent
        Me.lbl_load_merge2.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_load_merge2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_load_merge2.Location = New System.Drawing.Point(114, 49)
        Me.lbl_load_merge2.Name = "lbl_load_merge2"
        Me.lbl_load_merge2.Size = New System.Drawing.Size(315, 15)
        Me.lbl_load_merge2.TabIndex = 456
        Me.lbl_load_merge2.Text = "Please load the data set 2 (*.h5atex, ORLI dataset type) "
        '
        'lbl_load_merge1
        '
        Me.lbl_load_merge1.AutoSize = True
        Me.lbl_load_merge1.BackColor = System.Drawing.Color.Transparent
        Me.lbl_load_merge1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_load_merge1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_load_merge1.Location = New System.Drawing.Point(114, 19)
        Me.lbl_load_merge1.Name = "lbl_load_merge1"
        Me.lbl_load_merge1.Size = New System.Drawing.Size(315, 15)
        Me.lbl_load_merge1.TabIndex = 454
        Me.lbl_load_merge1.Text = "Please load the data set 2 (*.h5atex, ORLI dataset type) "
        '
        'OpenFileDialog_merge
        '
        Me.OpenFileDialog_merge.FileName = "OpenFileDialog2"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label1.Location = New System.Drawing.Point(13, 82)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(610, 15)
        Me.Label1.TabIndex = 483
        Me.Label1.Text = "Notice that in case you have an ebsd use the export to *orli.torvatro first (tab ""Sa" &
    "ve/Export"" in the ebsd module)"
        '
        'MERGE
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(776, 213)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btn_merge)
        Me.Controls.Add(Me.btn_load_merge2)
        Me.Controls.Add(Me.btn_load_merge1)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Label335)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Label336)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.NUD_MRG_Data2)
        Me.Controls.Add(Me.NUD_MRG_Data1)
        Me.Controls.Add(Me.lbl_load_merge2)
        Me.Controls.Add(Me.lbl_load_merge1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "MERGE"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "- Merge"
        CType(Me.NUD_MRG_Data2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_MRG_Data1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents btn_merge As Button
    Friend WithEvents btn_load_merge2 As Button
    Friend WithEvents btn_load_merge1 As Button
    Friend WithEvents Label335 As Label
    Friend WithEvents Label336 As Label
    Friend WithEvents NUD_MRG_Data2 As NumericUpDown
    Friend WithEvents NUD_MRG_Data1 As NumericUpDown
    Friend WithEvents lbl_load_merge2 As Label
    Friend WithEvents lbl_load_merge1 As Label
    Friend WithEvents OpenFileDialog_merge As OpenFileDialog
    Friend WithEvents Label1 As Label
End Class
