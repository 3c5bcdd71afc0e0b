<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Raman_Imports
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Raman_Imports))
        Me.Panel_load_file_xray = New System.Windows.Forms.Panel()
        Me.CB_filetypePF = New System.Windows.Forms.ComboBox()
        Me.lbl_PF = New System.Windows.Forms.Label()
        Me.btn_load_data_file = New System.Windows.Forms.Button()
        Me.btn_load_defuck_file = New System.Windows.Forms.Button()
        Me.btn_load_corr_file = New System.Windows.Forms.Button()
        Me.CB_filetypeDF = New System.Windows.Forms.ComboBox()
        Me.CB_filetypeCR = New System.Windows.Forms.ComboBox()
        Me.lbl_DF = New System.Windows.Forms.Label()
        Me.lbl_CR = New System.Windows.Forms.Label()
        Me.Panel_xray_2D = New System.Windows.Forms.Panel()
        Me.btn_Renishaw = New System.Windows.Forms.Button()
        Me.Btn_RUFF = New System.Windows.Forms.Button()
        Me.Btn_Thermo = New System.Windows.Forms.Button()
        Me.btn_Horiba = New System.Windows.Forms.Button()
        Me.btn_Pana = New System.Windows.Forms.Button()
        Me.btn_BRUKER = New System.Windows.Forms.Button()
        Me.OpenFileDialogRAMAN = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PB_bkg_image = New System.Windows.Forms.PictureBox()
        Me.btn_add_carto = New System.Windows.Forms.Button()
        Me.OpenFileDialogADDMAP = New System.Windows.Forms.OpenFileDialog()
        Me.btn_create_torvatro_file = New System.Windows.Forms.Button()
        Me.Panel_load_file_xray.SuspendLayout()
        Me.Panel_xray_2D.SuspendLayout()
        CType(Me.PB_bkg_image, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel_load_file_xray
        '
        Me.Panel_load_file_xray.Controls.Add(Me.CB_filetypePF)
        Me.Panel_load_file_xray.Controls.Add(Me.lbl_PF)
        Me.Panel_load_file_xray.Controls.Add(Me.btn_load_data_file)
        Me.Panel_load_file_xray.Location = New System.Drawing.Point(9, 81)
        Me.Panel_load_file_xray.Name = "Panel_load_file_xray"
        Me.Panel_load_file_xray.Size = New System.Drawing.Size(558, 60)
        Me.Panel_load_file_xray.TabIndex = 407
        Me.Panel_load_file_xray.Visible = False
        '
        'CB_filetypePF
        '
        Me.CB_filetypePF.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_filetypePF.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CB_filetypePF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_filetypePF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_filetypePF.FormattingEnabled = True
        Me.CB_filetypePF.Items.AddRange(New Object() {"FP2", "FAS"})
        Me.CB_filetypePF.Location = New System.Drawing.Point(8, 27)
        Me.CB_filetypePF.Name = "CB_filetypePF"
        Me.CB_filetypePF.Size = New System.Drawing.Size(76, 21)
        Me.CB_filetypePF.TabIndex = 365
        '
        'lbl_PF
        '
        Me.lbl_PF.AutoSize = True
        Me.lbl_PF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PF.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_PF.Location = New System.Drawing.Point(5, 9)
        Me.lbl_PF.Name = "lbl_PF"
        Me.lbl_PF.Size = New System.Drawing.Size(72, 15)
        Me.lbl_PF.TabIndex = 362
        Me.lbl_PF.Text = "File Format:"
        '
        'btn_load_data_file
        '
        Me.btn_load_data_file.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_load_data_file.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_load_data_file.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_load_data_file.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_load_data_file.Location = New System.Drawing.Point(90, 8)
        Me.btn_load_data_file.Name = "btn_load_data_file"
        Me.btn_load_data_file.Size = New System.Drawing.Size(453, 42)
        Me.btn_load_data_file.TabIndex = 367
        Me.btn_load_data_file.Text = "Load Data"
        Me.btn_load_data_file.UseVisualStyleBackColor = False
        '
        'btn_load_defuck_file
        '
        Me.btn_load_defuck_file.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_load_defuck_file.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_load_defuck_file.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_load_defuck_file.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_load_defuck_file.Location = New System.Drawing.Point(734, 292)
        Me.btn_load_defuck_file.Name = "btn_load_defuck_file"
        Me.btn_load_defuck_file.Size = New System.Drawing.Size(125, 42)
        Me.btn_load_defuck_file.TabIndex = 368
        Me.btn_load_defuck_file.Text = "Load Defocussing"
        Me.btn_load_defuck_file.UseVisualStyleBackColor = False
        Me.btn_load_defuck_file.Visible = False
        '
        'btn_load_corr_file
        '
        Me.btn_load_corr_file.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_load_corr_file.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_load_corr_file.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_load_corr_file.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_load_corr_file.Location = New System.Drawing.Point(734, 244)
        Me.btn_load_corr_file.Name = "btn_load_corr_file"
        Me.btn_load_corr_file.Size = New System.Drawing.Size(125, 42)
        Me.btn_load_corr_file.TabIndex = 369
        Me.btn_load_corr_file.Text = "Load Correction"
        Me.btn_load_corr_file.UseVisualStyleBackColor = False
        Me.btn_load_corr_file.Visible = False
        '
        'CB_filetypeDF
        '
        Me.CB_filetypeDF.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_filetypeDF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_filetypeDF.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_filetypeDF.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_filetypeDF.FormattingEnabled = True
        Me.CB_filetypeDF.Items.AddRange(New Object() {"FP2", "FAS"})
        Me.CB_filetypeDF.Location = New System.Drawing.Point(652, 311)
        Me.CB_filetypeDF.Name = "CB_filetypeDF"
        Me.CB_filetypeDF.Size = New System.Drawing.Size(76, 21)
        Me.CB_filetypeDF.TabIndex = 364
        Me.CB_filetypeDF.Visible = False
        '
        'CB_filetypeCR
        '
        Me.CB_filetypeCR.BackColor = System.Drawing.Color.DodgerBlue
        Me.CB_filetypeCR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CB_filetypeCR.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_filetypeCR.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_filetypeCR.FormattingEnabled = True
        Me.CB_filetypeCR.Items.AddRange(New Object() {"FP2", "FAS"})
        Me.CB_filetypeCR.Location = New System.Drawing.Point(652, 263)
        Me.CB_filetypeCR.Name = "CB_filetypeCR"
        Me.CB_filetypeCR.Size = New System.Drawing.Size(76, 21)
        Me.CB_filetypeCR.TabIndex = 366
        Me.CB_filetypeCR.Visible = False
        '
        'lbl_DF
        '
        Me.lbl_DF.AutoSize = True
        Me.lbl_DF.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_DF.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_DF.Location = New System.Drawing.Point(649, 293)
        Me.lbl_DF.Name = "lbl_DF"
        Me.lbl_DF.Size = New System.Drawing.Size(72, 15)
        Me.lbl_DF.TabIndex = 363
        Me.lbl_DF.Text = "File Format:"
        Me.lbl_DF.Visible = False
        '
        'lbl_CR
        '
        Me.lbl_CR.AutoSize = True
        Me.lbl_CR.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_CR.ForeColor = System.Drawing.Color.DodgerBlue
        Me.lbl_CR.Location = New System.Drawing.Point(649, 245)
        Me.lbl_CR.Name = "lbl_CR"
        Me.lbl_CR.Size = New System.Drawing.Size(72, 15)
        Me.lbl_CR.TabIndex = 361
        Me.lbl_CR.Text = "File Format:"
        Me.lbl_CR.Visible = False
        '
        'Panel_xray_2D
        '
        Me.Panel_xray_2D.Controls.Add(Me.btn_Renishaw)
        Me.Panel_xray_2D.Controls.Add(Me.Btn_RUFF)
        Me.Panel_xray_2D.Controls.Add(Me.Btn_Thermo)
        Me.Panel_xray_2D.Controls.Add(Me.btn_Horiba)
        Me.Panel_xray_2D.Controls.Add(Me.btn_Pana)
        Me.Panel_xray_2D.Controls.Add(Me.btn_BRUKER)
        Me.Panel_xray_2D.Location = New System.Drawing.Point(9, 26)
        Me.Panel_xray_2D.Name = "Panel_xray_2D"
        Me.Panel_xray_2D.Size = New System.Drawing.Size(558, 44)
        Me.Panel_xray_2D.TabIndex = 408
        '
        'btn_Renishaw
        '
        Me.btn_Renishaw.BackColor = System.Drawing.Color.GhostWhite
        Me.btn_Renishaw.BackgroundImage = My.Resources.Resources.Renishaw_logo_Transparent
        Me.btn_Renishaw.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_Renishaw.Enabled = False
        Me.btn_Renishaw.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_Renishaw.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Renishaw.Location = New System.Drawing.Point(273, 7)
        Me.btn_Renishaw.Name = "btn_Renishaw"
        Me.btn_Renishaw.Size = New System.Drawing.Size(89, 30)
        Me.btn_Renishaw.TabIndex = 364
        Me.btn_Renishaw.UseVisualStyleBackColor = False
        '
        'Btn_RUFF
        '
        Me.Btn_RUFF.BackColor = System.Drawing.Color.GhostWhite
        Me.Btn_RUFF.BackgroundImage = My.Resources.Resources.rruff_logo2
        Me.Btn_RUFF.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_RUFF.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Btn_RUFF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_RUFF.Location = New System.Drawing.Point(454, 7)
        Me.Btn_RUFF.Name = "Btn_RUFF"
        Me.Btn_RUFF.Size = New System.Drawing.Size(89, 30)
        Me.Btn_RUFF.TabIndex = 363
        Me.Btn_RUFF.UseVisualStyleBackColor = False
        '
        'Btn_Thermo
        '
        Me.Btn_Thermo.BackColor = System.Drawing.Color.GhostWhite
        Me.Btn_Thermo.BackgroundImage = My.Resources.Resources.THERMOFISHER
        Me.Btn_Thermo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Btn_Thermo.Enabled = False
        Me.Btn_Thermo.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.Btn_Thermo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Thermo.Location = New System.Drawing.Point(178, 7)
        Me.Btn_Thermo.Name = "Btn_Thermo"
        Me.Btn_Thermo.Size = New System.Drawing.Size(89, 30)
        Me.Btn_Thermo.TabIndex = 362
        Me.Btn_Thermo.UseVisualStyleBackColor = False
        '
        'btn_Horiba
        '
        Me.btn_Horiba.BackColor = System.Drawing.Color.GhostWhite
        Me.btn_Horiba.BackgroundImage = My.Resources.Resources.horiba_logo_vector
        Me.btn_Horiba.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_Horiba.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_Horiba.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Horiba.Location = New System.Drawing.Point(6, 7)
        Me.btn_Horiba.Name = "btn_Horiba"
        Me.btn_Horiba.Size = New System.Drawing.Size(80, 30)
        Me.btn_Horiba.TabIndex = 359
        Me.btn_Horiba.UseVisualStyleBackColor = False
        '
        'btn_Pana
        '
        Me.btn_Pana.BackColor = System.Drawing.Color.GhostWhite
        Me.btn_Pana.BackgroundImage = My.Resources.Resources.MALVERNPANALYTICAL
        Me.btn_Pana.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_Pana.Enabled = False
        Me.btn_Pana.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_Pana.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Pana.Location = New System.Drawing.Point(92, 7)
        Me.btn_Pana.Name = "btn_Pana"
        Me.btn_Pana.Size = New System.Drawing.Size(80, 30)
        Me.btn_Pana.TabIndex = 352
        Me.btn_Pana.UseVisualStyleBackColor = False
        '
        'btn_BRUKER
        '
        Me.btn_BRUKER.BackColor = System.Drawing.Color.GhostWhite
        Me.btn_BRUKER.BackgroundImage = My.Resources.Resources.XRAY_BRUKER
        Me.btn_BRUKER.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_BRUKER.Enabled = False
        Me.btn_BRUKER.FlatAppearance.BorderColor = System.Drawing.Color.Silver
        Me.btn_BRUKER.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_BRUKER.Location = New System.Drawing.Point(368, 7)
        Me.btn_BRUKER.Name = "btn_BRUKER"
        Me.btn_BRUKER.Size = New System.Drawing.Size(80, 30)
        Me.btn_BRUKER.TabIndex = 354
        Me.btn_BRUKER.UseVisualStyleBackColor = False
        '
        'OpenFileDialogRAMAN
        '
        Me.OpenFileDialogRAMAN.FileName = "OpenFileDialog1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label1.Location = New System.Drawing.Point(13, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(344, 15)
        Me.Label1.TabIndex = 409
        Me.Label1.Text = "Only Horiba files can be imported, send us your data if needed"
        '
        'PB_bkg_image
        '
        Me.PB_bkg_image.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PB_bkg_image.Location = New System.Drawing.Point(140, 146)
        Me.PB_bkg_image.Name = "PB_bkg_image"
        Me.PB_bkg_image.Size = New System.Drawing.Size(412, 248)
        Me.PB_bkg_image.TabIndex = 411
        Me.PB_bkg_image.TabStop = False
        '
        'btn_add_carto
        '
        Me.btn_add_carto.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_add_carto.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_add_carto.FlatAppearance.BorderSize = 0
        Me.btn_add_carto.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_add_carto.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_add_carto.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_add_carto.Location = New System.Drawing.Point(9, 146)
        Me.btn_add_carto.Name = "btn_add_carto"
        Me.btn_add_carto.Size = New System.Drawing.Size(125, 248)
        Me.btn_add_carto.TabIndex = 410
        Me.btn_add_carto.Text = "Load Image"
        Me.btn_add_carto.UseVisualStyleBackColor = False
        '
        'OpenFileDialogADDMAP
        '
        '
        'btn_create_torvatro_file
        '
        Me.btn_create_torvatro_file.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_create_torvatro_file.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_create_torvatro_file.FlatAppearance.BorderSize = 0
        Me.btn_create_torvatro_file.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_create_torvatro_file.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_create_torvatro_file.ForeColor = System.Drawing.Color.GhostWhite
        Me.btn_create_torvatro_file.Location = New System.Drawing.Point(9, 403)
        Me.btn_create_torvatro_file.Name = "btn_create_torvatro_file"
        Me.btn_create_torvatro_file.Size = New System.Drawing.Size(543, 61)
        Me.btn_create_torvatro_file.TabIndex = 412
        Me.btn_create_torvatro_file.Text = "Create TORVATRO file"
        Me.btn_create_torvatro_file.UseVisualStyleBackColor = False
        '
        'Raman_Imports
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(562, 475)
        Me.Controls.Add(Me.btn_load_defuck_file)
        Me.Controls.Add(Me.btn_create_torvatro_file)
        Me.Controls.Add(Me.btn_load_corr_file)
        Me.Controls.Add(Me.CB_filetypeDF)
        Me.Controls.Add(Me.PB_bkg_image)
        Me.Controls.Add(Me.CB_filetypeCR)
        Me.Controls.Add(Me.btn_add_carto)
        Me.Controls.Add(Me.lbl_DF)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbl_CR)
        Me.Controls.Add(Me.Panel_load_file_xray)
        Me.Controls.Add(Me.Panel_xray_2D)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Raman_Imports"
        Me.Text = " - Raman Imports"
        Me.Panel_load_file_xray.ResumeLayout(False)
        Me.Panel_load_file_xray.PerformLayout()
        Me.Panel_xray_2D.ResumeLayout(False)
        CType(Me.PB_bkg_image, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel_load_file_xray As Panel
    Friend WithEvents btn_load_defuck_file As Button
    Friend WithEvents btn_load_corr_file As Button
    Friend WithEvents CB_filetypeDF As ComboBox
    Friend WithEvents CB_filetypeCR As ComboBox
    Friend WithEvents lbl_DF As Label
    Friend WithEvents lbl_CR As Label
    Friend WithEvents CB_filetypePF As ComboBox
    Friend WithEvents lbl_PF As Label
    Friend WithEvents btn_load_data_file As Button
    Friend WithEvents Panel_xray_2D As Panel
    Friend WithEvents Btn_Thermo As Button
    Friend WithEvents btn_Horiba As Button
    Friend WithEvents btn_Pana As Button
    Friend WithEvents btn_BRUKER As Button
    Friend WithEvents OpenFileDialogRAMAN As OpenFileDialog
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Btn_RUFF As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents btn_Renishaw As Button
    Friend WithEvents PB_bkg_image As PictureBox
    Friend WithEvents btn_add_carto As Button
    Friend WithEvents OpenFileDialogADDMAP As OpenFileDialog
    Friend WithEvents btn_create_torvatro_file As Button
End Class
