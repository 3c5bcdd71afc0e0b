<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class HR_EBSD_Advanced_IGCC
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HR_EBSD_Advanced_IGCC))
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.NUD_FMT_AngRange = New System.Windows.Forms.NumericUpDown()
        Me.Panel_FMTCC_Options = New System.Windows.Forms.Panel()
        Me.Label168 = New System.Windows.Forms.Label()
        Me.CBox_FMT_WindowDim = New System.Windows.Forms.ComboBox()
        Me.CB_FMT_Apply_Mask = New System.Windows.Forms.CheckBox()
        Me.Label169 = New System.Windows.Forms.Label()
        Me.CBox_FMT_Window = New System.Windows.Forms.ComboBox()
        Me.CB_FMT_Logpolar = New System.Windows.Forms.CheckBox()
        Me.CB_FMT_FitXCF = New System.Windows.Forms.CheckBox()
        Me.CB_FMT_PhaseOnly = New System.Windows.Forms.CheckBox()
        Me.CB_FMT_Row_Averaging = New System.Windows.Forms.CheckBox()
        Me.CB_TAB_DIC_IGCC_BP_Apply = New System.Windows.Forms.CheckBox()
        Me.Label147 = New System.Windows.Forms.Label()
        Me.NUD_FitXCF_Increase = New System.Windows.Forms.NumericUpDown()
        Me.Label145 = New System.Windows.Forms.Label()
        Me.NUD_FitXCF_Threshold = New System.Windows.Forms.NumericUpDown()
        Me.Label130 = New System.Windows.Forms.Label()
        Me.CBox_TAB_DIC_IGCC_SizeMin = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel_BandpassFilt = New System.Windows.Forms.Panel()
        Me.Label97 = New System.Windows.Forms.Label()
        Me.NUD_BP_Freq_High = New System.Windows.Forms.NumericUpDown()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.NUD_BP__HWHM_Low = New System.Windows.Forms.NumericUpDown()
        Me.Label87 = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.NUD_BP_Freq_Low = New System.Windows.Forms.NumericUpDown()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.NUD_BP_HWHM_High = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel_FTCC_Options = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.CBox_FT_WindowDim = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CBox_FT_Window = New System.Windows.Forms.ComboBox()
        Me.CB_FT_FitXCF = New System.Windows.Forms.CheckBox()
        Me.CB_FT_PhaseOnly = New System.Windows.Forms.CheckBox()
        Me.Panel_FitXCF_Options = New System.Windows.Forms.Panel()
        CType(Me.NUD_FMT_AngRange, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_FMTCC_Options.SuspendLayout()
        CType(Me.NUD_FitXCF_Increase, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_FitXCF_Threshold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_BandpassFilt.SuspendLayout()
        CType(Me.NUD_BP_Freq_High, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_BP__HWHM_Low, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_BP_Freq_Low, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_BP_HWHM_High, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_FTCC_Options.SuspendLayout()
        Me.Panel_FitXCF_Options.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(423, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 431)
        Me.Panel4.TabIndex = 447
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel6.Location = New System.Drawing.Point(0, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1, 431)
        Me.Panel6.TabIndex = 450
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel8.Location = New System.Drawing.Point(1, 430)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(422, 1)
        Me.Panel8.TabIndex = 452
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.BackColor = System.Drawing.Color.Transparent
        Me.Label81.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label81.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label81.Location = New System.Drawing.Point(6, 37)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(101, 15)
        Me.Label81.TabIndex = 299
        Me.Label81.Text = "Angular Range [°]"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NUD_FMT_AngRange
        '
        Me.NUD_FMT_AngRange.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_FMT_AngRange.DecimalPlaces = 1
        Me.NUD_FMT_AngRange.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_FMT_AngRange.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_FMT_AngRange.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_FMT_AngRange.Location = New System.Drawing.Point(120, 34)
        Me.NUD_FMT_AngRange.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_FMT_AngRange.Name = "NUD_FMT_AngRange"
        Me.NUD_FMT_AngRange.Size = New System.Drawing.Size(60, 20)
        Me.NUD_FMT_AngRange.TabIndex = 298
        Me.NUD_FMT_AngRange.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_FMT_AngRange.Value = New Decimal(New Integer() {180, 0, 0, 0})
        '
        'Panel_FMTCC_Options
        '
        Me.Panel_FMTCC_Options.Controls.Add(Me.Label168)
        Me.Panel_FMTCC_Options.Controls.Add(Me.CBox_FMT_WindowDim)
        Me.Panel_FMTCC_Options.Controls.Add(Me.CB_FMT_Apply_Mask)
        Me.Panel_FMTCC_Options.Controls.Add(Me.Label169)
        Me.Panel_FMTCC_Options.Controls.Add(Me.CBox_FMT_Window)
        Me.Panel_FMTCC_Options.Controls.Add(Me.CB_FMT_Logpolar)
        Me.Panel_FMTCC_Options.Controls.Add(Me.CB_FMT_FitXCF)
        Me.Panel_FMTCC_Options.Controls.Add(Me.CB_FMT_PhaseOnly)
        Me.Panel_FMTCC_Options.Controls.Add(Me.CB_FMT_Row_Averaging)
        Me.Panel_FMTCC_Options.Controls.Add(Me.Label81)
        Me.Panel_FMTCC_Options.Controls.Add(Me.NUD_FMT_AngRange)
        Me.Panel_FMTCC_Options.Location = New System.Drawing.Point(12, 163)
        Me.Panel_FMTCC_Options.Name = "Panel_FMTCC_Options"
        Me.Panel_FMTCC_Options.Size = New System.Drawing.Size(369, 101)
        Me.Panel_FMTCC_Options.TabIndex = 129
        '
        'Label168
        '
        Me.Label168.AutoSize = True
        Me.Label168.BackColor = System.Drawing.Color.Transparent
        Me.Label168.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label168.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label168.Location = New System.Drawing.Point(186, 6)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(37, 15)
        Me.Label168.TabIndex = 304
        Me.Label168.Text = "along"
        Me.Label168.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CBox_FMT_WindowDim
        '
        Me.CBox_FMT_WindowDim.AutoCompleteCustomSource.AddRange(New String() {"Blackman", "Hanning", "None"})
        Me.CBox_FMT_WindowDim.BackColor = System.Drawing.Color.DodgerBlue
        Me.CBox_FMT_WindowDim.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBox_FMT_WindowDim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBox_FMT_WindowDim.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CBox_FMT_WindowDim.FormattingEnabled = True
        Me.CBox_FMT_WindowDim.Items.AddRange(New Object() {"All dimensions", "Rows only", "Columns only"})
        Me.CBox_FMT_WindowDim.Location = New System.Drawing.Point(227, 3)
        Me.CBox_FMT_WindowDim.Name = "CBox_FMT_WindowDim"
        Me.CBox_FMT_WindowDim.Size = New System.Drawing.Size(115, 21)
        Me.CBox_FMT_WindowDim.TabIndex = 303
        '
        'CB_FMT_Apply_Mask
        '
        Me.CB_FMT_Apply_Mask.AutoSize = True
        Me.CB_FMT_Apply_Mask.BackColor = System.Drawing.Color.Transparent
        Me.CB_FMT_Apply_Mask.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CB_FMT_Apply_Mask.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_FMT_Apply_Mask.Location = New System.Drawing.Point(227, 77)
        Me.CB_FMT_Apply_Mask.Name = "CB_FMT_Apply_Mask"
        Me.CB_FMT_Apply_Mask.Size = New System.Drawing.Size(88, 19)
        Me.CB_FMT_Apply_Mask.TabIndex = 302
        Me.CB_FMT_Apply_Mask.Text = "Apply Mask"
        Me.CB_FMT_Apply_Mask.UseVisualStyleBackColor = False
        '
        'Label169
        '
        Me.Label169.AutoSize = True
        Me.Label169.BackColor = System.Drawing.Color.Transparent
        Me.Label169.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label169.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label169.Location = New System.Drawing.Point(6, 6)
        Me.Label169.Name = "Label169"
        Me.Label169.Size = New System.Drawing.Size(51, 15)
        Me.Label169.TabIndex = 299
        Me.Label169.Text = "Window"
        Me.Label169.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CBox_FMT_Window
        '
        Me.CBox_FMT_Window.AutoCompleteCustomSource.AddRange(New String() {"Blackman", "Hanning", "None"})
        Me.CBox_FMT_Window.BackColor = System.Drawing.Color.DodgerBlue
        Me.CBox_FMT_Window.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBox_FMT_Window.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBox_FMT_Window.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CBox_FMT_Window.FormattingEnabled = True
        Me.CBox_FMT_Window.Items.AddRange(New Object() {"Tukey", "Hanning", "None"})
        Me.CBox_FMT_Window.Location = New System.Drawing.Point(65, 3)
        Me.CBox_FMT_Window.Name = "CBox_FMT_Window"
        Me.CBox_FMT_Window.Size = New System.Drawing.Size(115, 21)
        Me.CBox_FMT_Window.TabIndex = 298
        '
        'CB_FMT_Logpolar
        '
        Me.CB_FMT_Logpolar.AutoSize = True
        Me.CB_FMT_Logpolar.BackColor = System.Drawing.Color.Transparent
        Me.CB_FMT_Logpolar.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CB_FMT_Logpolar.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_FMT_Logpolar.Location = New System.Drawing.Point(227, 35)
        Me.CB_FMT_Logpolar.Name = "CB_FMT_Logpolar"
        Me.CB_FMT_Logpolar.Size = New System.Drawing.Size(137, 19)
        Me.CB_FMT_Logpolar.TabIndex = 128
        Me.CB_FMT_Logpolar.Text = "Log Polar (else polar)"
        Me.CB_FMT_Logpolar.UseVisualStyleBackColor = False
        '
        'CB_FMT_FitXCF
        '
        Me.CB_FMT_FitXCF.AutoSize = True
        Me.CB_FMT_FitXCF.BackColor = System.Drawing.Color.Transparent
        Me.CB_FMT_FitXCF.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CB_FMT_FitXCF.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_FMT_FitXCF.Location = New System.Drawing.Point(9, 56)
        Me.CB_FMT_FitXCF.Name = "CB_FMT_FitXCF"
        Me.CB_FMT_FitXCF.Size = New System.Drawing.Size(63, 19)
        Me.CB_FMT_FitXCF.TabIndex = 128
        Me.CB_FMT_FitXCF.Text = "Fit XCF"
        Me.CB_FMT_FitXCF.UseVisualStyleBackColor = False
        '
        'CB_FMT_PhaseOnly
        '
        Me.CB_FMT_PhaseOnly.AutoSize = True
        Me.CB_FMT_PhaseOnly.BackColor = System.Drawing.Color.Transparent
        Me.CB_FMT_PhaseOnly.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CB_FMT_PhaseOnly.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_FMT_PhaseOnly.Location = New System.Drawing.Point(9, 77)
        Me.CB_FMT_PhaseOnly.Name = "CB_FMT_PhaseOnly"
        Me.CB_FMT_PhaseOnly.Size = New System.Drawing.Size(85, 19)
        Me.CB_FMT_PhaseOnly.TabIndex = 128
        Me.CB_FMT_PhaseOnly.Text = "Phase Only"
        Me.CB_FMT_PhaseOnly.UseVisualStyleBackColor = False
        '
        'CB_FMT_Row_Averaging
        '
        Me.CB_FMT_Row_Averaging.AutoSize = True
        Me.CB_FMT_Row_Averaging.BackColor = System.Drawing.Color.Transparent
        Me.CB_FMT_Row_Averaging.Checked = True
        Me.CB_FMT_Row_Averaging.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_FMT_Row_Averaging.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CB_FMT_Row_Averaging.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_FMT_Row_Averaging.Location = New System.Drawing.Point(227, 56)
        Me.CB_FMT_Row_Averaging.Name = "CB_FMT_Row_Averaging"
        Me.CB_FMT_Row_Averaging.Size = New System.Drawing.Size(106, 19)
        Me.CB_FMT_Row_Averaging.TabIndex = 129
        Me.CB_FMT_Row_Averaging.Text = "Row Averaging"
        Me.CB_FMT_Row_Averaging.UseVisualStyleBackColor = False
        '
        'CB_TAB_DIC_IGCC_BP_Apply
        '
        Me.CB_TAB_DIC_IGCC_BP_Apply.AutoSize = True
        Me.CB_TAB_DIC_IGCC_BP_Apply.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CB_TAB_DIC_IGCC_BP_Apply.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_DIC_IGCC_BP_Apply.Location = New System.Drawing.Point(21, 55)
        Me.CB_TAB_DIC_IGCC_BP_Apply.Name = "CB_TAB_DIC_IGCC_BP_Apply"
        Me.CB_TAB_DIC_IGCC_BP_Apply.Size = New System.Drawing.Size(122, 19)
        Me.CB_TAB_DIC_IGCC_BP_Apply.TabIndex = 129
        Me.CB_TAB_DIC_IGCC_BP_Apply.Text = "Bandpass FIltering"
        Me.CB_TAB_DIC_IGCC_BP_Apply.UseVisualStyleBackColor = False
        '
        'Label147
        '
        Me.Label147.AutoSize = True
        Me.Label147.BackColor = System.Drawing.Color.Transparent
        Me.Label147.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label147.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label147.Location = New System.Drawing.Point(181, 6)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(99, 15)
        Me.Label147.TabIndex = 300
        Me.Label147.Text = "Increase detected"
        Me.Label147.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NUD_FitXCF_Increase
        '
        Me.NUD_FitXCF_Increase.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_FitXCF_Increase.DecimalPlaces = 2
        Me.NUD_FitXCF_Increase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_FitXCF_Increase.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_FitXCF_Increase.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_FitXCF_Increase.Location = New System.Drawing.Point(282, 3)
        Me.NUD_FitXCF_Increase.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_FitXCF_Increase.Name = "NUD_FitXCF_Increase"
        Me.NUD_FitXCF_Increase.Size = New System.Drawing.Size(60, 20)
        Me.NUD_FitXCF_Increase.TabIndex = 301
        Me.NUD_FitXCF_Increase.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_FitXCF_Increase.Value = New Decimal(New Integer() {105, 0, 0, 131072})
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.BackColor = System.Drawing.Color.Transparent
        Me.Label145.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label145.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label145.Location = New System.Drawing.Point(6, 6)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(84, 15)
        Me.Label145.TabIndex = 298
        Me.Label145.Text = "Stop threshold"
        Me.Label145.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NUD_FitXCF_Threshold
        '
        Me.NUD_FitXCF_Threshold.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_FitXCF_Threshold.DecimalPlaces = 2
        Me.NUD_FitXCF_Threshold.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_FitXCF_Threshold.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_FitXCF_Threshold.Increment = New Decimal(New Integer() {5, 0, 0, 131072})
        Me.NUD_FitXCF_Threshold.Location = New System.Drawing.Point(107, 3)
        Me.NUD_FitXCF_Threshold.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_FitXCF_Threshold.Name = "NUD_FitXCF_Threshold"
        Me.NUD_FitXCF_Threshold.Size = New System.Drawing.Size(60, 20)
        Me.NUD_FitXCF_Threshold.TabIndex = 299
        Me.NUD_FitXCF_Threshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_FitXCF_Threshold.Value = New Decimal(New Integer() {33, 0, 0, 131072})
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.BackColor = System.Drawing.Color.Transparent
        Me.Label130.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label130.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label130.Location = New System.Drawing.Point(9, 11)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(145, 15)
        Me.Label130.TabIndex = 296
        Me.Label130.Text = "Fourier Transform Options"
        Me.Label130.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CBox_TAB_DIC_IGCC_SizeMin
        '
        Me.CBox_TAB_DIC_IGCC_SizeMin.AutoCompleteCustomSource.AddRange(New String() {"256", "512", "1024"})
        Me.CBox_TAB_DIC_IGCC_SizeMin.BackColor = System.Drawing.Color.DodgerBlue
        Me.CBox_TAB_DIC_IGCC_SizeMin.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBox_TAB_DIC_IGCC_SizeMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBox_TAB_DIC_IGCC_SizeMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CBox_TAB_DIC_IGCC_SizeMin.FormattingEnabled = True
        Me.CBox_TAB_DIC_IGCC_SizeMin.Items.AddRange(New Object() {"256", "512", "1024", "2048"})
        Me.CBox_TAB_DIC_IGCC_SizeMin.Location = New System.Drawing.Point(275, 28)
        Me.CBox_TAB_DIC_IGCC_SizeMin.Name = "CBox_TAB_DIC_IGCC_SizeMin"
        Me.CBox_TAB_DIC_IGCC_SizeMin.Size = New System.Drawing.Size(70, 21)
        Me.CBox_TAB_DIC_IGCC_SizeMin.TabIndex = 289
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label2.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label2.Location = New System.Drawing.Point(9, 272)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(276, 15)
        Me.Label2.TabIndex = 454
        Me.Label2.Text = "Fourier Transform-based Cross-Correlation (FT-CC)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(18, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(250, 15)
        Me.Label4.TabIndex = 456
        Me.Label4.Text = "Minimum Size (smaller subsets will be resized)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel_BandpassFilt
        '
        Me.Panel_BandpassFilt.Controls.Add(Me.Label97)
        Me.Panel_BandpassFilt.Controls.Add(Me.NUD_BP_Freq_High)
        Me.Panel_BandpassFilt.Controls.Add(Me.Label56)
        Me.Panel_BandpassFilt.Controls.Add(Me.NUD_BP__HWHM_Low)
        Me.Panel_BandpassFilt.Controls.Add(Me.Label87)
        Me.Panel_BandpassFilt.Controls.Add(Me.Label54)
        Me.Panel_BandpassFilt.Controls.Add(Me.NUD_BP_Freq_Low)
        Me.Panel_BandpassFilt.Controls.Add(Me.Label52)
        Me.Panel_BandpassFilt.Controls.Add(Me.NUD_BP_HWHM_High)
        Me.Panel_BandpassFilt.Location = New System.Drawing.Point(149, 55)
        Me.Panel_BandpassFilt.Name = "Panel_BandpassFilt"
        Me.Panel_BandpassFilt.Size = New System.Drawing.Size(264, 80)
        Me.Panel_BandpassFilt.TabIndex = 496
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.BackColor = System.Drawing.Color.Transparent
        Me.Label97.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label97.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label97.Location = New System.Drawing.Point(12, 57)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(97, 15)
        Me.Label97.TabIndex = 491
        Me.Label97.Text = "Gaussian HWHM"
        Me.Label97.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NUD_BP_Freq_High
        '
        Me.NUD_BP_Freq_High.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_BP_Freq_High.DecimalPlaces = 2
        Me.NUD_BP_Freq_High.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_BP_Freq_High.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_BP_Freq_High.Location = New System.Drawing.Point(125, 28)
        Me.NUD_BP_Freq_High.Maximum = New Decimal(New Integer() {256, 0, 0, 0})
        Me.NUD_BP_Freq_High.Name = "NUD_BP_Freq_High"
        Me.NUD_BP_Freq_High.Size = New System.Drawing.Size(60, 20)
        Me.NUD_BP_Freq_High.TabIndex = 19
        Me.NUD_BP_Freq_High.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_BP_Freq_High.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label56.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label56.Location = New System.Drawing.Point(212, 6)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(29, 15)
        Me.Label56.TabIndex = 490
        Me.Label56.Text = "Low"
        '
        'NUD_BP__HWHM_Low
        '
        Me.NUD_BP__HWHM_Low.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_BP__HWHM_Low.DecimalPlaces = 2
        Me.NUD_BP__HWHM_Low.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_BP__HWHM_Low.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_BP__HWHM_Low.Location = New System.Drawing.Point(197, 55)
        Me.NUD_BP__HWHM_Low.Maximum = New Decimal(New Integer() {256, 0, 0, 0})
        Me.NUD_BP__HWHM_Low.Name = "NUD_BP__HWHM_Low"
        Me.NUD_BP__HWHM_Low.Size = New System.Drawing.Size(60, 20)
        Me.NUD_BP__HWHM_Low.TabIndex = 19
        Me.NUD_BP__HWHM_Low.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_BP__HWHM_Low.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'Label87
        '
        Me.Label87.AutoSize = True
        Me.Label87.BackColor = System.Drawing.Color.Transparent
        Me.Label87.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label87.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label87.Location = New System.Drawing.Point(12, 31)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(109, 15)
        Me.Label87.TabIndex = 483
        Me.Label87.Text = "Cut-off Frequency*"
        Me.Label87.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label54.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label54.Location = New System.Drawing.Point(139, 6)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(33, 15)
        Me.Label54.TabIndex = 489
        Me.Label54.Text = "High"
        '
        'NUD_BP_Freq_Low
        '
        Me.NUD_BP_Freq_Low.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_BP_Freq_Low.DecimalPlaces = 2
        Me.NUD_BP_Freq_Low.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_BP_Freq_Low.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_BP_Freq_Low.Location = New System.Drawing.Point(197, 28)
        Me.NUD_BP_Freq_Low.Maximum = New Decimal(New Integer() {256, 0, 0, 0})
        Me.NUD_BP_Freq_Low.Name = "NUD_BP_Freq_Low"
        Me.NUD_BP_Freq_Low.Size = New System.Drawing.Size(60, 20)
        Me.NUD_BP_Freq_Low.TabIndex = 19
        Me.NUD_BP_Freq_Low.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_BP_Freq_Low.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label52.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label52.Location = New System.Drawing.Point(12, 6)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(99, 15)
        Me.Label52.TabIndex = 486
        Me.Label52.Text = "*in cycles / 256px"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NUD_BP_HWHM_High
        '
        Me.NUD_BP_HWHM_High.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_BP_HWHM_High.DecimalPlaces = 2
        Me.NUD_BP_HWHM_High.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_BP_HWHM_High.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_BP_HWHM_High.Location = New System.Drawing.Point(125, 55)
        Me.NUD_BP_HWHM_High.Maximum = New Decimal(New Integer() {256, 0, 0, 0})
        Me.NUD_BP_HWHM_High.Name = "NUD_BP_HWHM_High"
        Me.NUD_BP_HWHM_High.Size = New System.Drawing.Size(60, 20)
        Me.NUD_BP_HWHM_High.TabIndex = 488
        Me.NUD_BP_HWHM_High.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_BP_HWHM_High.Value = New Decimal(New Integer() {15, 0, 0, 65536})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label1.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label1.Location = New System.Drawing.Point(9, 145)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(325, 15)
        Me.Label1.TabIndex = 497
        Me.Label1.Text = "Fourier-Mellin Transform-based Cross-Correlation (FMT-CC)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label3.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label3.Location = New System.Drawing.Point(12, 375)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(127, 15)
        Me.Label3.TabIndex = 498
        Me.Label3.Text = "Fitting of the XCF peak"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel_FTCC_Options
        '
        Me.Panel_FTCC_Options.Controls.Add(Me.Label5)
        Me.Panel_FTCC_Options.Controls.Add(Me.CBox_FT_WindowDim)
        Me.Panel_FTCC_Options.Controls.Add(Me.Label6)
        Me.Panel_FTCC_Options.Controls.Add(Me.CBox_FT_Window)
        Me.Panel_FTCC_Options.Controls.Add(Me.CB_FT_FitXCF)
        Me.Panel_FTCC_Options.Controls.Add(Me.CB_FT_PhaseOnly)
        Me.Panel_FTCC_Options.Location = New System.Drawing.Point(12, 291)
        Me.Panel_FTCC_Options.Name = "Panel_FTCC_Options"
        Me.Panel_FTCC_Options.Size = New System.Drawing.Size(369, 75)
        Me.Panel_FTCC_Options.TabIndex = 499
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(186, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 15)
        Me.Label5.TabIndex = 304
        Me.Label5.Text = "along"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CBox_FT_WindowDim
        '
        Me.CBox_FT_WindowDim.AutoCompleteCustomSource.AddRange(New String() {"Blackman", "Hanning", "None"})
        Me.CBox_FT_WindowDim.BackColor = System.Drawing.Color.DodgerBlue
        Me.CBox_FT_WindowDim.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBox_FT_WindowDim.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBox_FT_WindowDim.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CBox_FT_WindowDim.FormattingEnabled = True
        Me.CBox_FT_WindowDim.Items.AddRange(New Object() {"All dimensions", "Rows only", "Columns only"})
        Me.CBox_FT_WindowDim.Location = New System.Drawing.Point(227, 3)
        Me.CBox_FT_WindowDim.Name = "CBox_FT_WindowDim"
        Me.CBox_FT_WindowDim.Size = New System.Drawing.Size(115, 21)
        Me.CBox_FT_WindowDim.TabIndex = 303
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(6, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 15)
        Me.Label6.TabIndex = 299
        Me.Label6.Text = "Window"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CBox_FT_Window
        '
        Me.CBox_FT_Window.AutoCompleteCustomSource.AddRange(New String() {"Blackman", "Hanning", "None"})
        Me.CBox_FT_Window.BackColor = System.Drawing.Color.DodgerBlue
        Me.CBox_FT_Window.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CBox_FT_Window.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CBox_FT_Window.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CBox_FT_Window.FormattingEnabled = True
        Me.CBox_FT_Window.Items.AddRange(New Object() {"Tukey", "Hanning", "None"})
        Me.CBox_FT_Window.Location = New System.Drawing.Point(65, 3)
        Me.CBox_FT_Window.Name = "CBox_FT_Window"
        Me.CBox_FT_Window.Size = New System.Drawing.Size(115, 21)
        Me.CBox_FT_Window.TabIndex = 298
        '
        'CB_FT_FitXCF
        '
        Me.CB_FT_FitXCF.AutoSize = True
        Me.CB_FT_FitXCF.BackColor = System.Drawing.Color.Transparent
        Me.CB_FT_FitXCF.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CB_FT_FitXCF.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_FT_FitXCF.Location = New System.Drawing.Point(9, 29)
        Me.CB_FT_FitXCF.Name = "CB_FT_FitXCF"
        Me.CB_FT_FitXCF.Size = New System.Drawing.Size(63, 19)
        Me.CB_FT_FitXCF.TabIndex = 128
        Me.CB_FT_FitXCF.Text = "Fit XCF"
        Me.CB_FT_FitXCF.UseVisualStyleBackColor = False
        '
        'CB_FT_PhaseOnly
        '
        Me.CB_FT_PhaseOnly.AutoSize = True
        Me.CB_FT_PhaseOnly.BackColor = System.Drawing.Color.Transparent
        Me.CB_FT_PhaseOnly.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CB_FT_PhaseOnly.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_FT_PhaseOnly.Location = New System.Drawing.Point(9, 51)
        Me.CB_FT_PhaseOnly.Name = "CB_FT_PhaseOnly"
        Me.CB_FT_PhaseOnly.Size = New System.Drawing.Size(85, 19)
        Me.CB_FT_PhaseOnly.TabIndex = 128
        Me.CB_FT_PhaseOnly.Text = "Phase Only"
        Me.CB_FT_PhaseOnly.UseVisualStyleBackColor = False
        '
        'Panel_FitXCF_Options
        '
        Me.Panel_FitXCF_Options.Controls.Add(Me.Label145)
        Me.Panel_FitXCF_Options.Controls.Add(Me.NUD_FitXCF_Threshold)
        Me.Panel_FitXCF_Options.Controls.Add(Me.Label147)
        Me.Panel_FitXCF_Options.Controls.Add(Me.NUD_FitXCF_Increase)
        Me.Panel_FitXCF_Options.Location = New System.Drawing.Point(12, 393)
        Me.Panel_FitXCF_Options.Name = "Panel_FitXCF_Options"
        Me.Panel_FitXCF_Options.Size = New System.Drawing.Size(369, 25)
        Me.Panel_FitXCF_Options.TabIndex = 500
        '
        'HR_EBSD_Advanced_IGCC
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(424, 431)
        Me.Controls.Add(Me.Panel_FitXCF_Options)
        Me.Controls.Add(Me.Panel_FTCC_Options)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel_FMTCC_Options)
        Me.Controls.Add(Me.CB_TAB_DIC_IGCC_BP_Apply)
        Me.Controls.Add(Me.Panel_BandpassFilt)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label130)
        Me.Controls.Add(Me.CBox_TAB_DIC_IGCC_SizeMin)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "HR_EBSD_Advanced_IGCC"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Advanced Settings: CC-based initial guess"
        CType(Me.NUD_FMT_AngRange, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_FMTCC_Options.ResumeLayout(False)
        Me.Panel_FMTCC_Options.PerformLayout()
        CType(Me.NUD_FitXCF_Increase, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_FitXCF_Threshold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_BandpassFilt.ResumeLayout(False)
        Me.Panel_BandpassFilt.PerformLayout()
        CType(Me.NUD_BP_Freq_High, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_BP__HWHM_Low, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_BP_Freq_Low, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_BP_HWHM_High, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_FTCC_Options.ResumeLayout(False)
        Me.Panel_FTCC_Options.PerformLayout()
        Me.Panel_FitXCF_Options.ResumeLayout(False)
        Me.Panel_FitXCF_Options.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Panel8 As Panel
    Friend WithEvents Label81 As Label
    Friend WithEvents NUD_FMT_AngRange As NumericUpDown
    Friend WithEvents Panel_FMTCC_Options As Panel
    Friend WithEvents Label168 As Label
    Friend WithEvents CBox_FMT_WindowDim As ComboBox
    Friend WithEvents CB_FMT_Apply_Mask As CheckBox
    Friend WithEvents Label169 As Label
    Friend WithEvents CBox_FMT_Window As ComboBox
    Friend WithEvents CB_FMT_Logpolar As CheckBox
    Friend WithEvents CB_FMT_FitXCF As CheckBox
    Friend WithEvents CB_FMT_PhaseOnly As CheckBox
    Friend WithEvents CB_FMT_Row_Averaging As CheckBox
    Friend WithEvents CB_TAB_DIC_IGCC_BP_Apply As CheckBox
    Friend WithEvents Label147 As Label
    Friend WithEvents NUD_FitXCF_Increase As NumericUpDown
    Friend WithEvents Label145 As Label
    Friend WithEvents NUD_FitXCF_Threshold As NumericUpDown
    Friend WithEvents Label130 As Label
    Friend WithEvents CBox_TAB_DIC_IGCC_SizeMin As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Panel_BandpassFilt As Panel
    Friend WithEvents Label97 As Label
    Friend WithEvents NUD_BP_Freq_High As NumericUpDown
    Friend WithEvents Label56 As Label
    Friend WithEvents NUD_BP__HWHM_Low As NumericUpDown
    Friend WithEvents Label87 As Label
    Friend WithEvents Label54 As Label
    Friend WithEvents NUD_BP_Freq_Low As NumericUpDown
    Friend WithEvents Label52 As Label
    Friend WithEvents NUD_BP_HWHM_High As NumericUpDown
    Friend WithEvents Label1 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Panel_FTCC_Options As Panel
    Friend WithEvents Label5 As Label
    Friend WithEvents CBox_FT_WindowDim As ComboBox
    Friend WithEvents Label6 As Label
    Friend WithEvents CBox_FT_Window As ComboBox
    Friend WithEvents CB_FT_FitXCF As CheckBox
    Friend WithEvents CB_FT_PhaseOnly As CheckBox
    Friend WithEvents Panel_FitXCF_Options As Panel
End Class
