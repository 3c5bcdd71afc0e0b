<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Acquisition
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_Acquisition))
        Me.CmB_Devices = New System.Windows.Forms.ComboBox()
        Me.Devices_Label = New System.Windows.Forms.Label()
        Me.physicalChannelComboBox = New System.Windows.Forms.ComboBox()
        Me.minimumValueNumeric = New System.Windows.Forms.NumericUpDown()
        Me.maximumValueNumeric = New System.Windows.Forms.NumericUpDown()
        Me.maximumLabel = New System.Windows.Forms.Label()
        Me.minimumLabel = New System.Windows.Forms.Label()
        Me.physicalChannelLabel = New System.Windows.Forms.Label()
        Me.Time_Numeric_old = New System.Windows.Forms.NumericUpDown()
        Me.Time_Label = New System.Windows.Forms.Label()
        Me.samplesLabel = New System.Windows.Forms.Label()
        Me.samplesPerChanNumeric = New System.Windows.Forms.NumericUpDown()
        Me.rateNumeric = New System.Windows.Forms.NumericUpDown()
        Me.rateLabel = New System.Windows.Forms.Label()
        Me.Btn_OK = New System.Windows.Forms.Button()
        Me.Btn_Annuler = New System.Windows.Forms.Button()
        Me.CmB_Separator = New System.Windows.Forms.ComboBox()
        Me.SeparatorLabel = New System.Windows.Forms.Label()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.NuD_U0_deplacement = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NuD_U0_Force = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1_Echantillon = New System.Windows.Forms.Panel()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Panel10 = New System.Windows.Forms.Panel()
        Me.NUD_Time = New System.Windows.Forms.NumericUpDown()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.NUD_Sample_per_Channel = New System.Windows.Forms.NumericUpDown()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.NUD_Rate = New System.Windows.Forms.NumericUpDown()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.NUD_Maximum_Value = New System.Windows.Forms.NumericUpDown()
        Me.CmB_Physical_Channel = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.NUD_Minimum_Value = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel11 = New System.Windows.Forms.Panel()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.NumericUpDown22 = New System.Windows.Forms.NumericUpDown()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.NumericUpDown23 = New System.Windows.Forms.NumericUpDown()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Panel13 = New System.Windows.Forms.Panel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        CType(Me.minimumValueNumeric, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.maximumValueNumeric, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Time_Numeric_old, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.samplesPerChanNumeric, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.rateNumeric, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NuD_U0_deplacement, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NuD_U0_Force, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1_Echantillon.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel10.SuspendLayout()
        CType(Me.NUD_Time, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Sample_per_Channel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Rate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Maximum_Value, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Minimum_Value, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel11.SuspendLayout()
        CType(Me.NumericUpDown22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown23, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel12.SuspendLayout()
        Me.Panel13.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmB_Devices
        '
        Me.CmB_Devices.BackColor = System.Drawing.Color.DodgerBlue
        Me.CmB_Devices.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmB_Devices.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmB_Devices.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CmB_Devices.Location = New System.Drawing.Point(108, 29)
        Me.CmB_Devices.Margin = New System.Windows.Forms.Padding(0)
        Me.CmB_Devices.Name = "CmB_Devices"
        Me.CmB_Devices.Size = New System.Drawing.Size(96, 21)
        Me.CmB_Devices.TabIndex = 7
        Me.CmB_Devices.Text = "Non connecté"
        '
        'Devices_Label
        '
        Me.Devices_Label.AutoSize = True
        Me.Devices_Label.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Devices_Label.Location = New System.Drawing.Point(54, 33)
        Me.Devices_Label.Name = "Devices_Label"
        Me.Devices_Label.Size = New System.Drawing.Size(49, 13)
        Me.Devices_Label.TabIndex = 6
        Me.Devices_Label.Text = "Devices:"
        Me.Devices_Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'physicalChannelComboBox
        '
        Me.physicalChannelComboBox.BackColor = System.Drawing.Color.DodgerBlue
        Me.physicalChannelComboBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.physicalChannelComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.physicalChannelComboBox.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.physicalChannelComboBox.Location = New System.Drawing.Point(116, 60)
        Me.physicalChannelComboBox.Margin = New System.Windows.Forms.Padding(0)
        Me.physicalChannelComboBox.Name = "physicalChannelComboBox"
        Me.physicalChannelComboBox.Size = New System.Drawing.Size(96, 21)
        Me.physicalChannelComboBox.TabIndex = 1
        Me.physicalChannelComboBox.Text = "Dev1/ai0:1"
        '
        'minimumValueNumeric
        '
        Me.minimumValueNumeric.BackColor = System.Drawing.Color.DodgerBlue
        Me.minimumValueNumeric.DecimalPlaces = 3
        Me.minimumValueNumeric.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.minimumValueNumeric.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.minimumValueNumeric.Location = New System.Drawing.Point(116, 91)
        Me.minimumValueNumeric.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.minimumValueNumeric.Minimum = New Decimal(New Integer() {10, 0, 0, -2147483648})
        Me.minimumValueNumeric.Name = "minimumValueNumeric"
        Me.minimumValueNumeric.Size = New System.Drawing.Size(96, 20)
        Me.minimumValueNumeric.TabIndex = 3
        Me.minimumValueNumeric.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.minimumValueNumeric.Value = New Decimal(New Integer() {5, 0, 0, -2147483648})
        '
        'maximumValueNumeric
        '
        Me.maximumValueNumeric.BackColor = System.Drawing.Color.DodgerBlue
        Me.maximumValueNumeric.DecimalPlaces = 3
        Me.maximumValueNumeric.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.maximumValueNumeric.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.maximumValueNumeric.Location = New System.Drawing.Point(116, 121)
        Me.maximumValueNumeric.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.maximumValueNumeric.Minimum = New Decimal(New Integer() {10, 0, 0, -2147483648})
        Me.maximumValueNumeric.Name = "maximumValueNumeric"
        Me.maximumValueNumeric.Size = New System.Drawing.Size(96, 20)
        Me.maximumValueNumeric.TabIndex = 5
        Me.maximumValueNumeric.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.maximumValueNumeric.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'maximumLabel
        '
        Me.maximumLabel.AutoSize = True
        Me.maximumLabel.ForeColor = System.Drawing.Color.DodgerBlue
        Me.maximumLabel.Location = New System.Drawing.Point(25, 125)
        Me.maximumLabel.Name = "maximumLabel"
        Me.maximumLabel.Size = New System.Drawing.Size(86, 13)
        Me.maximumLabel.TabIndex = 4
        Me.maximumLabel.Text = "Maximum (Volts):"
        Me.maximumLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'minimumLabel
        '
        Me.minimumLabel.AutoSize = True
        Me.minimumLabel.ForeColor = System.Drawing.Color.DodgerBlue
        Me.minimumLabel.Location = New System.Drawing.Point(28, 95)
        Me.minimumLabel.Name = "minimumLabel"
        Me.minimumLabel.Size = New System.Drawing.Size(83, 13)
        Me.minimumLabel.TabIndex = 2
        Me.minimumLabel.Text = "Minimum (Volts):"
        Me.minimumLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'physicalChannelLabel
        '
        Me.physicalChannelLabel.AutoSize = True
        Me.physicalChannelLabel.ForeColor = System.Drawing.Color.DodgerBlue
        Me.physicalChannelLabel.Location = New System.Drawing.Point(20, 64)
        Me.physicalChannelLabel.Name = "physicalChannelLabel"
        Me.physicalChannelLabel.Size = New System.Drawing.Size(91, 13)
        Me.physicalChannelLabel.TabIndex = 0
        Me.physicalChannelLabel.Text = "Physical Channel:"
        Me.physicalChannelLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Time_Numeric_old
        '
        Me.Time_Numeric_old.BackColor = System.Drawing.Color.DodgerBlue
        Me.Time_Numeric_old.DecimalPlaces = 2
        Me.Time_Numeric_old.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Time_Numeric_old.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Time_Numeric_old.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.Time_Numeric_old.Location = New System.Drawing.Point(117, 89)
        Me.Time_Numeric_old.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.Time_Numeric_old.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.Time_Numeric_old.Name = "Time_Numeric_old"
        Me.Time_Numeric_old.Size = New System.Drawing.Size(96, 20)
        Me.Time_Numeric_old.TabIndex = 5
        Me.Time_Numeric_old.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Time_Numeric_old.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'Time_Label
        '
        Me.Time_Label.AutoSize = True
        Me.Time_Label.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Time_Label.Location = New System.Drawing.Point(58, 93)
        Me.Time_Label.Name = "Time_Label"
        Me.Time_Label.Size = New System.Drawing.Size(56, 13)
        Me.Time_Label.TabIndex = 4
        Me.Time_Label.Text = "Temps (s):"
        Me.Time_Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'samplesLabel
        '
        Me.samplesLabel.AutoSize = True
        Me.samplesLabel.ForeColor = System.Drawing.Color.DodgerBlue
        Me.samplesLabel.Location = New System.Drawing.Point(11, 33)
        Me.samplesLabel.Name = "samplesLabel"
        Me.samplesLabel.Size = New System.Drawing.Size(100, 13)
        Me.samplesLabel.TabIndex = 0
        Me.samplesLabel.Text = "Samples / Channel:"
        Me.samplesLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'samplesPerChanNumeric
        '
        Me.samplesPerChanNumeric.BackColor = System.Drawing.Color.DodgerBlue
        Me.samplesPerChanNumeric.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.samplesPerChanNumeric.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.samplesPerChanNumeric.Location = New System.Drawing.Point(117, 29)
        Me.samplesPerChanNumeric.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.samplesPerChanNumeric.Name = "samplesPerChanNumeric"
        Me.samplesPerChanNumeric.Size = New System.Drawing.Size(96, 20)
        Me.samplesPerChanNumeric.TabIndex = 1
        Me.samplesPerChanNumeric.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.samplesPerChanNumeric.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'rateNumeric
        '
        Me.rateNumeric.BackColor = System.Drawing.Color.DodgerBlue
        Me.rateNumeric.DecimalPlaces = 2
        Me.rateNumeric.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rateNumeric.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.rateNumeric.Location = New System.Drawing.Point(117, 59)
        Me.rateNumeric.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.rateNumeric.Name = "rateNumeric"
        Me.rateNumeric.Size = New System.Drawing.Size(96, 20)
        Me.rateNumeric.TabIndex = 3
        Me.rateNumeric.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.rateNumeric.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'rateLabel
        '
        Me.rateLabel.AutoSize = True
        Me.rateLabel.ForeColor = System.Drawing.Color.DodgerBlue
        Me.rateLabel.Location = New System.Drawing.Point(56, 63)
        Me.rateLabel.Name = "rateLabel"
        Me.rateLabel.Size = New System.Drawing.Size(55, 13)
        Me.rateLabel.TabIndex = 2
        Me.rateLabel.Text = "Rate (Hz):"
        Me.rateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Btn_OK
        '
        Me.Btn_OK.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_OK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_OK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_OK.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_OK.Location = New System.Drawing.Point(240, 368)
        Me.Btn_OK.Name = "Btn_OK"
        Me.Btn_OK.Size = New System.Drawing.Size(225, 25)
        Me.Btn_OK.TabIndex = 3
        Me.Btn_OK.Text = "OK"
        Me.Btn_OK.UseVisualStyleBackColor = False
        '
        'Btn_Annuler
        '
        Me.Btn_Annuler.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Annuler.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Annuler.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Annuler.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Annuler.Location = New System.Drawing.Point(9, 369)
        Me.Btn_Annuler.Name = "Btn_Annuler"
        Me.Btn_Annuler.Size = New System.Drawing.Size(225, 24)
        Me.Btn_Annuler.TabIndex = 4
        Me.Btn_Annuler.Text = "Annuler"
        Me.Btn_Annuler.UseVisualStyleBackColor = False
        '
        'CmB_Separator
        '
        Me.CmB_Separator.BackColor = System.Drawing.Color.DodgerBlue
        Me.CmB_Separator.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmB_Separator.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmB_Separator.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CmB_Separator.FormattingEnabled = True
        Me.CmB_Separator.Location = New System.Drawing.Point(108, 29)
        Me.CmB_Separator.Margin = New System.Windows.Forms.Padding(0)
        Me.CmB_Separator.Name = "CmB_Separator"
        Me.CmB_Separator.Size = New System.Drawing.Size(96, 21)
        Me.CmB_Separator.TabIndex = 2
        '
        'SeparatorLabel
        '
        Me.SeparatorLabel.AutoSize = True
        Me.SeparatorLabel.ForeColor = System.Drawing.Color.DodgerBlue
        Me.SeparatorLabel.Location = New System.Drawing.Point(40, 33)
        Me.SeparatorLabel.Name = "SeparatorLabel"
        Me.SeparatorLabel.Size = New System.Drawing.Size(62, 13)
        Me.SeparatorLabel.TabIndex = 0
        Me.SeparatorLabel.Text = "Séparateur:"
        Me.SeparatorLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NuD_U0_deplacement
        '
        Me.NuD_U0_deplacement.BackColor = System.Drawing.Color.DodgerBlue
        Me.NuD_U0_deplacement.DecimalPlaces = 3
        Me.NuD_U0_deplacement.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NuD_U0_deplacement.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NuD_U0_deplacement.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NuD_U0_deplacement.Location = New System.Drawing.Point(115, 58)
        Me.NuD_U0_deplacement.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NuD_U0_deplacement.Minimum = New Decimal(New Integer() {10, 0, 0, -2147483648})
        Me.NuD_U0_deplacement.Name = "NuD_U0_deplacement"
        Me.NuD_U0_deplacement.Size = New System.Drawing.Size(96, 20)
        Me.NuD_U0_deplacement.TabIndex = 8
        Me.NuD_U0_deplacement.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NuD_U0_deplacement.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(11, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(99, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "U(0) deplac. (volts):"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NuD_U0_Force
        '
        Me.NuD_U0_Force.BackColor = System.Drawing.Color.DodgerBlue
        Me.NuD_U0_Force.DecimalPlaces = 3
        Me.NuD_U0_Force.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NuD_U0_Force.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NuD_U0_Force.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NuD_U0_Force.Location = New System.Drawing.Point(115, 28)
        Me.NuD_U0_Force.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NuD_U0_Force.Minimum = New Decimal(New Integer() {10, 0, 0, -2147483648})
        Me.NuD_U0_Force.Name = "NuD_U0_Force"
        Me.NuD_U0_Force.Size = New System.Drawing.Size(96, 20)
        Me.NuD_U0_Force.TabIndex = 7
        Me.NuD_U0_Force.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NuD_U0_Force.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label3.Location = New System.Drawing.Point(21, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "U(0) force (Volts):"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1_Echantillon
        '
        Me.Panel1_Echantillon.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1_Echantillon.Controls.Add(Me.Label37)
        Me.Panel1_Echantillon.Controls.Add(Me.maximumValueNumeric)
        Me.Panel1_Echantillon.Controls.Add(Me.physicalChannelComboBox)
        Me.Panel1_Echantillon.Controls.Add(Me.physicalChannelLabel)
        Me.Panel1_Echantillon.Controls.Add(Me.minimumValueNumeric)
        Me.Panel1_Echantillon.Controls.Add(Me.minimumLabel)
        Me.Panel1_Echantillon.Controls.Add(Me.maximumLabel)
        Me.Panel1_Echantillon.Location = New System.Drawing.Point(707, 11)
        Me.Panel1_Echantillon.Name = "Panel1_Echantillon"
        Me.Panel1_Echantillon.Size = New System.Drawing.Size(230, 158)
        Me.Panel1_Echantillon.TabIndex = 440
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label37.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label37.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label37.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label37.Location = New System.Drawing.Point(0, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(228, 19)
        Me.Label37.TabIndex = 42
        Me.Label37.Text = "Canaux Acquisition"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.SeparatorLabel)
        Me.Panel2.Controls.Add(Me.CmB_Separator)
        Me.Panel2.Location = New System.Drawing.Point(239, 268)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(226, 90)
        Me.Panel2.TabIndex = 441
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label5.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(226, 19)
        Me.Label5.TabIndex = 42
        Me.Label5.Text = "Paramètres Généraux"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Time_Numeric_old)
        Me.Panel4.Controls.Add(Me.Label7)
        Me.Panel4.Controls.Add(Me.Time_Label)
        Me.Panel4.Controls.Add(Me.rateNumeric)
        Me.Panel4.Controls.Add(Me.samplesLabel)
        Me.Panel4.Controls.Add(Me.rateLabel)
        Me.Panel4.Controls.Add(Me.samplesPerChanNumeric)
        Me.Panel4.Location = New System.Drawing.Point(707, 177)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(230, 122)
        Me.Panel4.TabIndex = 441
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label7.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label7.Location = New System.Drawing.Point(0, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(228, 19)
        Me.Label7.TabIndex = 42
        Me.Label7.Text = "Paramètres Acquisition"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel5.Controls.Add(Me.NuD_U0_deplacement)
        Me.Panel5.Controls.Add(Me.Label2)
        Me.Panel5.Controls.Add(Me.Label8)
        Me.Panel5.Controls.Add(Me.NuD_U0_Force)
        Me.Panel5.Controls.Add(Me.Label3)
        Me.Panel5.Location = New System.Drawing.Point(9, 268)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(225, 90)
        Me.Panel5.TabIndex = 441
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label8.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label8.Location = New System.Drawing.Point(0, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(225, 19)
        Me.Label8.TabIndex = 42
        Me.Label8.Text = "Paramètres Echelle"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel7.Location = New System.Drawing.Point(973, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1, 478)
        Me.Panel7.TabIndex = 442
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(0, 476)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(973, 1)
        Me.Panel6.TabIndex = 444
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel8.Location = New System.Drawing.Point(0, 477)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(973, 1)
        Me.Panel8.TabIndex = 443
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel9.Location = New System.Drawing.Point(0, 0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(1, 476)
        Me.Panel9.TabIndex = 445
        '
        'Panel10
        '
        Me.Panel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel10.Controls.Add(Me.CmB_Devices)
        Me.Panel10.Controls.Add(Me.NUD_Time)
        Me.Panel10.Controls.Add(Me.Devices_Label)
        Me.Panel10.Controls.Add(Me.Label25)
        Me.Panel10.Controls.Add(Me.NUD_Sample_per_Channel)
        Me.Panel10.Controls.Add(Me.Label24)
        Me.Panel10.Controls.Add(Me.NUD_Rate)
        Me.Panel10.Controls.Add(Me.Label23)
        Me.Panel10.Controls.Add(Me.Label22)
        Me.Panel10.Controls.Add(Me.NUD_Maximum_Value)
        Me.Panel10.Controls.Add(Me.CmB_Physical_Channel)
        Me.Panel10.Controls.Add(Me.Label9)
        Me.Panel10.Controls.Add(Me.NUD_Minimum_Value)
        Me.Panel10.Controls.Add(Me.Label10)
        Me.Panel10.Controls.Add(Me.Label11)
        Me.Panel10.Location = New System.Drawing.Point(9, 10)
        Me.Panel10.Name = "Panel10"
        Me.Panel10.Size = New System.Drawing.Size(225, 252)
        Me.Panel10.TabIndex = 446
        '
        'NUD_Time
        '
        Me.NUD_Time.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Time.DecimalPlaces = 3
        Me.NUD_Time.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Time.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Time.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Time.Location = New System.Drawing.Point(108, 192)
        Me.NUD_Time.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NUD_Time.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Time.Name = "NUD_Time"
        Me.NUD_Time.Size = New System.Drawing.Size(96, 20)
        Me.NUD_Time.TabIndex = 48
        Me.NUD_Time.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Time.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label25.Location = New System.Drawing.Point(44, 193)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(56, 13)
        Me.Label25.TabIndex = 47
        Me.Label25.Text = "Temps (s):"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NUD_Sample_per_Channel
        '
        Me.NUD_Sample_per_Channel.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Sample_per_Channel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Sample_per_Channel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Sample_per_Channel.Location = New System.Drawing.Point(108, 165)
        Me.NUD_Sample_per_Channel.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Sample_per_Channel.Name = "NUD_Sample_per_Channel"
        Me.NUD_Sample_per_Channel.Size = New System.Drawing.Size(96, 20)
        Me.NUD_Sample_per_Channel.TabIndex = 46
        Me.NUD_Sample_per_Channel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Sample_per_Channel.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label24.Location = New System.Drawing.Point(18, 166)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(82, 13)
        Me.Label24.TabIndex = 45
        Me.Label24.Text = "Echant. /Canal:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NUD_Rate
        '
        Me.NUD_Rate.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Rate.DecimalPlaces = 3
        Me.NUD_Rate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Rate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Rate.Location = New System.Drawing.Point(108, 138)
        Me.NUD_Rate.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_Rate.Name = "NUD_Rate"
        Me.NUD_Rate.Size = New System.Drawing.Size(96, 20)
        Me.NUD_Rate.TabIndex = 44
        Me.NUD_Rate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Rate.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label23.Location = New System.Drawing.Point(17, 139)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(83, 13)
        Me.Label23.TabIndex = 43
        Me.Label23.Text = "Frequence (Hz):"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label22.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label22.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label22.Location = New System.Drawing.Point(0, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(225, 19)
        Me.Label22.TabIndex = 42
        Me.Label22.Text = "Entrées Analogiques"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUD_Maximum_Value
        '
        Me.NUD_Maximum_Value.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Maximum_Value.DecimalPlaces = 3
        Me.NUD_Maximum_Value.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Maximum_Value.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Maximum_Value.Location = New System.Drawing.Point(108, 111)
        Me.NUD_Maximum_Value.Maximum = New Decimal(New Integer() {1002, 0, 0, 131072})
        Me.NUD_Maximum_Value.Minimum = New Decimal(New Integer() {1002, 0, 0, -2147352576})
        Me.NUD_Maximum_Value.Name = "NUD_Maximum_Value"
        Me.NUD_Maximum_Value.Size = New System.Drawing.Size(96, 20)
        Me.NUD_Maximum_Value.TabIndex = 5
        Me.NUD_Maximum_Value.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Maximum_Value.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'CmB_Physical_Channel
        '
        Me.CmB_Physical_Channel.BackColor = System.Drawing.Color.DodgerBlue
        Me.CmB_Physical_Channel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmB_Physical_Channel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmB_Physical_Channel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CmB_Physical_Channel.Location = New System.Drawing.Point(108, 56)
        Me.CmB_Physical_Channel.Margin = New System.Windows.Forms.Padding(0)
        Me.CmB_Physical_Channel.Name = "CmB_Physical_Channel"
        Me.CmB_Physical_Channel.Size = New System.Drawing.Size(96, 21)
        Me.CmB_Physical_Channel.TabIndex = 1
        Me.CmB_Physical_Channel.Text = "Dev1/ai0:1"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label9.Location = New System.Drawing.Point(9, 58)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(91, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Physical Channel:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NUD_Minimum_Value
        '
        Me.NUD_Minimum_Value.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Minimum_Value.DecimalPlaces = 3
        Me.NUD_Minimum_Value.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Minimum_Value.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Minimum_Value.Location = New System.Drawing.Point(108, 84)
        Me.NUD_Minimum_Value.Maximum = New Decimal(New Integer() {1002, 0, 0, 131072})
        Me.NUD_Minimum_Value.Minimum = New Decimal(New Integer() {1002, 0, 0, -2147352576})
        Me.NUD_Minimum_Value.Name = "NUD_Minimum_Value"
        Me.NUD_Minimum_Value.Size = New System.Drawing.Size(96, 20)
        Me.NUD_Minimum_Value.TabIndex = 3
        Me.NUD_Minimum_Value.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Minimum_Value.Value = New Decimal(New Integer() {5, 0, 0, -2147483648})
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label10.Location = New System.Drawing.Point(17, 85)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(83, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Minimum (Volts):"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label11.Location = New System.Drawing.Point(14, 112)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(86, 13)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "Maximum (Volts):"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel11.Controls.Add(Me.Label30)
        Me.Panel11.Controls.Add(Me.NumericUpDown22)
        Me.Panel11.Controls.Add(Me.ComboBox2)
        Me.Panel11.Controls.Add(Me.Label31)
        Me.Panel11.Controls.Add(Me.NumericUpDown23)
        Me.Panel11.Controls.Add(Me.Label32)
        Me.Panel11.Controls.Add(Me.Label33)
        Me.Panel11.Enabled = False
        Me.Panel11.Location = New System.Drawing.Point(240, 10)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(225, 116)
        Me.Panel11.TabIndex = 447
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label30.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label30.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label30.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label30.Location = New System.Drawing.Point(0, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(225, 19)
        Me.Label30.TabIndex = 42
        Me.Label30.Text = "Sorties Analogiques"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NumericUpDown22
        '
        Me.NumericUpDown22.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown22.DecimalPlaces = 3
        Me.NumericUpDown22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown22.Location = New System.Drawing.Point(108, 84)
        Me.NumericUpDown22.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown22.Minimum = New Decimal(New Integer() {10, 0, 0, -2147483648})
        Me.NumericUpDown22.Name = "NumericUpDown22"
        Me.NumericUpDown22.Size = New System.Drawing.Size(96, 20)
        Me.NumericUpDown22.TabIndex = 5
        Me.NumericUpDown22.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown22.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'ComboBox2
        '
        Me.ComboBox2.BackColor = System.Drawing.Color.DodgerBlue
        Me.ComboBox2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ComboBox2.Location = New System.Drawing.Point(108, 29)
        Me.ComboBox2.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(96, 21)
        Me.ComboBox2.TabIndex = 1
        Me.ComboBox2.Text = "Dev1/ai0:1"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label31.Location = New System.Drawing.Point(9, 33)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(91, 13)
        Me.Label31.TabIndex = 0
        Me.Label31.Text = "Physical Channel:"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown23
        '
        Me.NumericUpDown23.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown23.DecimalPlaces = 3
        Me.NumericUpDown23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown23.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown23.Location = New System.Drawing.Point(108, 57)
        Me.NumericUpDown23.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown23.Minimum = New Decimal(New Integer() {10, 0, 0, -2147483648})
        Me.NumericUpDown23.Name = "NumericUpDown23"
        Me.NumericUpDown23.Size = New System.Drawing.Size(96, 20)
        Me.NumericUpDown23.TabIndex = 3
        Me.NumericUpDown23.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown23.Value = New Decimal(New Integer() {5, 0, 0, -2147483648})
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label32.Location = New System.Drawing.Point(17, 61)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(83, 13)
        Me.Label32.TabIndex = 2
        Me.Label32.Text = "Minimum (Volts):"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label33.Location = New System.Drawing.Point(14, 88)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(86, 13)
        Me.Label33.TabIndex = 4
        Me.Label33.Text = "Maximum (Volts):"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel12
        '
        Me.Panel12.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel12.Controls.Add(Me.Label29)
        Me.Panel12.Controls.Add(Me.ComboBox3)
        Me.Panel12.Controls.Add(Me.Label34)
        Me.Panel12.Enabled = False
        Me.Panel12.Location = New System.Drawing.Point(240, 202)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(225, 60)
        Me.Panel12.TabIndex = 449
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label29.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label29.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label29.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label29.Location = New System.Drawing.Point(0, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(225, 19)
        Me.Label29.TabIndex = 42
        Me.Label29.Text = "Entrée Compteur"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox3
        '
        Me.ComboBox3.BackColor = System.Drawing.Color.DodgerBlue
        Me.ComboBox3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ComboBox3.Location = New System.Drawing.Point(108, 29)
        Me.ComboBox3.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(96, 21)
        Me.ComboBox3.TabIndex = 1
        Me.ComboBox3.Text = "Dev1/ai0:1"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label34.Location = New System.Drawing.Point(9, 31)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(91, 13)
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "Physical Channel:"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel13
        '
        Me.Panel13.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel13.Controls.Add(Me.Label26)
        Me.Panel13.Controls.Add(Me.ComboBox4)
        Me.Panel13.Controls.Add(Me.Label27)
        Me.Panel13.Enabled = False
        Me.Panel13.Location = New System.Drawing.Point(240, 134)
        Me.Panel13.Name = "Panel13"
        Me.Panel13.Size = New System.Drawing.Size(225, 60)
        Me.Panel13.TabIndex = 448
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label26.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label26.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label26.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label26.Location = New System.Drawing.Point(0, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(225, 19)
        Me.Label26.TabIndex = 42
        Me.Label26.Text = "Sorties Digitales"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox4
        '
        Me.ComboBox4.BackColor = System.Drawing.Color.DodgerBlue
        Me.ComboBox4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboBox4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ComboBox4.Location = New System.Drawing.Point(108, 29)
        Me.ComboBox4.Margin = New System.Windows.Forms.Padding(0)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(96, 21)
        Me.ComboBox4.TabIndex = 1
        Me.ComboBox4.Text = "Dev1/ai0:1"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label27.Location = New System.Drawing.Point(9, 33)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(91, 13)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "Physical Channel:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Frm_Acquisition
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(974, 478)
        Me.Controls.Add(Me.Panel12)
        Me.Controls.Add(Me.Panel13)
        Me.Controls.Add(Me.Panel11)
        Me.Controls.Add(Me.Panel10)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1_Echantillon)
        Me.Controls.Add(Me.Btn_Annuler)
        Me.Controls.Add(Me.Btn_OK)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Frm_Acquisition"
        Me.Text = "- Acquisition Parameters"
        CType(Me.minimumValueNumeric, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.maximumValueNumeric, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Time_Numeric_old, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.samplesPerChanNumeric, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.rateNumeric, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NuD_U0_deplacement, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NuD_U0_Force, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1_Echantillon.ResumeLayout(False)
        Me.Panel1_Echantillon.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel10.ResumeLayout(False)
        Me.Panel10.PerformLayout()
        CType(Me.NUD_Time, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Sample_per_Channel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Rate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Maximum_Value, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Minimum_Value, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel11.ResumeLayout(False)
        Me.Panel11.PerformLayout()
        CType(Me.NumericUpDown22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown23, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel13.ResumeLayout(False)
        Me.Panel13.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents physicalChannelComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents minimumValueNumeric As System.Windows.Forms.NumericUpDown
    Friend WithEvents maximumValueNumeric As System.Windows.Forms.NumericUpDown
    Friend WithEvents maximumLabel As System.Windows.Forms.Label
    Friend WithEvents minimumLabel As System.Windows.Forms.Label
    Friend WithEvents physicalChannelLabel As System.Windows.Forms.Label
    Friend WithEvents Time_Numeric_old As System.Windows.Forms.NumericUpDown
    Friend WithEvents Time_Label As System.Windows.Forms.Label
    Friend WithEvents samplesLabel As System.Windows.Forms.Label
    Friend WithEvents samplesPerChanNumeric As System.Windows.Forms.NumericUpDown
    Friend WithEvents rateNumeric As System.Windows.Forms.NumericUpDown
    Friend WithEvents rateLabel As System.Windows.Forms.Label
    Friend WithEvents Btn_OK As System.Windows.Forms.Button
    Friend WithEvents Btn_Annuler As System.Windows.Forms.Button
    Friend WithEvents CmB_Separator As System.Windows.Forms.ComboBox
    Friend WithEvents SeparatorLabel As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents CmB_Devices As System.Windows.Forms.ComboBox
    Friend WithEvents Devices_Label As System.Windows.Forms.Label
    Friend WithEvents NuD_U0_deplacement As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents NuD_U0_Force As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel1_Echantillon As System.Windows.Forms.Panel
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel8 As System.Windows.Forms.Panel
    Friend WithEvents Panel9 As System.Windows.Forms.Panel
    Friend WithEvents Panel10 As System.Windows.Forms.Panel
    Friend WithEvents NUD_Time As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents NUD_Sample_per_Channel As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents NUD_Rate As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents NUD_Maximum_Value As System.Windows.Forms.NumericUpDown
    Friend WithEvents CmB_Physical_Channel As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents NUD_Minimum_Value As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Panel11 As System.Windows.Forms.Panel
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown22 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown23 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Panel13 As System.Windows.Forms.Panel
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
End Class
