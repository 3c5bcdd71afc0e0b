<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_NIDAQ_Orange
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Variable nécessaire au concepteur.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Nettoyage des ressources utilisées.
    ''' </summary>
    ''' <param name="disposing">true si les ressources managées doivent être supprimées ; sinon, false.</param>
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

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_NIDAQ_Orange))
        Me.CmB_Physical_Digital_Out = New System.Windows.Forms.ComboBox()
        Me.Panel_Analog_Input = New System.Windows.Forms.Panel()
        Me.NUD_Time = New System.Windows.Forms.NumericUpDown()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.NUD_Sample_per_Channel = New System.Windows.Forms.NumericUpDown()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.NUD_Rate = New System.Windows.Forms.NumericUpDown()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.NUD_Maximum_Value = New System.Windows.Forms.NumericUpDown()
        Me.CmB_Physical_Input_Channel = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.NUD_Minimum_Value = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel9 = New System.Windows.Forms.Panel()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.NUD_Maxi_Output_Voltage = New System.Windows.Forms.NumericUpDown()
        Me.CmB_Physical_Out_Channel_X = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.NUD_Mini_Output_Voltage = New System.Windows.Forms.NumericUpDown()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Panel12 = New System.Windows.Forms.Panel()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.CmB_Physical_Counter_Input = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Panel_Digital_Out = New System.Windows.Forms.Panel()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Panel_Analog_Out = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.CmB_Physical_Out_Channel_Y = New System.Windows.Forms.ComboBox()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SeparatorLabel = New System.Windows.Forms.Label()
        Me.CmB_Separator = New System.Windows.Forms.ComboBox()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Panel_Fact_Correction = New System.Windows.Forms.Panel()
        Me.NuD_Facteur_Cor_Y = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.NuD_Facteur_Cor_X = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Btn_Annuler = New System.Windows.Forms.Button()
        Me.Btn_OK = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.Panel_Test_NI = New System.Windows.Forms.Panel()
        Me.ChkB_External_Control = New System.Windows.Forms.CheckBox()
        Me.Lbl_Test_NI_Input = New System.Windows.Forms.Label()
        Me.Btn_Test_NI_Send = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.NUD_Test_NI_Y_volt = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.NUD_Test_NI_X_volt = New System.Windows.Forms.NumericUpDown()
        Me.Panel_Device = New System.Windows.Forms.Panel()
        Me.CmB_Devices = New System.Windows.Forms.ComboBox()
        Me.Devices_Label = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Panel_Analog_Input.SuspendLayout()
        CType(Me.NUD_Time, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Sample_per_Channel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Rate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Maximum_Value, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Minimum_Value, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Maxi_Output_Voltage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Mini_Output_Voltage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel12.SuspendLayout()
        Me.Panel_Digital_Out.SuspendLayout()
        Me.Panel_Analog_Out.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel_Fact_Correction.SuspendLayout()
        CType(Me.NuD_Facteur_Cor_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NuD_Facteur_Cor_X, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Test_NI.SuspendLayout()
        CType(Me.NUD_Test_NI_Y_volt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Test_NI_X_volt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Device.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmB_Physical_Digital_Out
        '
        Me.CmB_Physical_Digital_Out.BackColor = System.Drawing.Color.DodgerBlue
        Me.CmB_Physical_Digital_Out.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmB_Physical_Digital_Out.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmB_Physical_Digital_Out.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CmB_Physical_Digital_Out.Location = New System.Drawing.Point(99, 29)
        Me.CmB_Physical_Digital_Out.Margin = New System.Windows.Forms.Padding(0)
        Me.CmB_Physical_Digital_Out.Name = "CmB_Physical_Digital_Out"
        Me.CmB_Physical_Digital_Out.Size = New System.Drawing.Size(116, 21)
        Me.CmB_Physical_Digital_Out.TabIndex = 1
        Me.CmB_Physical_Digital_Out.Text = "Nothing"
        '
        'Panel_Analog_Input
        '
        Me.Panel_Analog_Input.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Analog_Input.Controls.Add(Me.NUD_Time)
        Me.Panel_Analog_Input.Controls.Add(Me.Label25)
        Me.Panel_Analog_Input.Controls.Add(Me.NUD_Sample_per_Channel)
        Me.Panel_Analog_Input.Controls.Add(Me.Label24)
        Me.Panel_Analog_Input.Controls.Add(Me.NUD_Rate)
        Me.Panel_Analog_Input.Controls.Add(Me.Label23)
        Me.Panel_Analog_Input.Controls.Add(Me.Label22)
        Me.Panel_Analog_Input.Controls.Add(Me.NUD_Maximum_Value)
        Me.Panel_Analog_Input.Controls.Add(Me.CmB_Physical_Input_Channel)
        Me.Panel_Analog_Input.Controls.Add(Me.Label9)
        Me.Panel_Analog_Input.Controls.Add(Me.NUD_Minimum_Value)
        Me.Panel_Analog_Input.Controls.Add(Me.Label10)
        Me.Panel_Analog_Input.Controls.Add(Me.Label11)
        Me.Panel_Analog_Input.Location = New System.Drawing.Point(476, 11)
        Me.Panel_Analog_Input.Name = "Panel_Analog_Input"
        Me.Panel_Analog_Input.Size = New System.Drawing.Size(225, 197)
        Me.Panel_Analog_Input.TabIndex = 460
        '
        'NUD_Time
        '
        Me.NUD_Time.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Time.DecimalPlaces = 3
        Me.NUD_Time.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Time.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Time.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_Time.Location = New System.Drawing.Point(120, 165)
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
        Me.Label25.Location = New System.Drawing.Point(56, 166)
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
        Me.NUD_Sample_per_Channel.Location = New System.Drawing.Point(120, 138)
        Me.NUD_Sample_per_Channel.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_Sample_per_Channel.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.NUD_Sample_per_Channel.Name = "NUD_Sample_per_Channel"
        Me.NUD_Sample_per_Channel.Size = New System.Drawing.Size(96, 20)
        Me.NUD_Sample_per_Channel.TabIndex = 46
        Me.NUD_Sample_per_Channel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Sample_per_Channel.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label24.Location = New System.Drawing.Point(30, 139)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(82, 13)
        Me.Label24.TabIndex = 45
        Me.Label24.Text = "Echant. /Canal:"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NUD_Rate
        '
        Me.NUD_Rate.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Rate.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Rate.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Rate.Location = New System.Drawing.Point(120, 111)
        Me.NUD_Rate.Maximum = New Decimal(New Integer() {400000, 0, 0, 0})
        Me.NUD_Rate.Name = "NUD_Rate"
        Me.NUD_Rate.Size = New System.Drawing.Size(96, 20)
        Me.NUD_Rate.TabIndex = 44
        Me.NUD_Rate.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Rate.Value = New Decimal(New Integer() {10000, 0, 0, 0})
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label23.Location = New System.Drawing.Point(29, 112)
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
        Me.Label22.Text = "Analog Input (PM)"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUD_Maximum_Value
        '
        Me.NUD_Maximum_Value.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Maximum_Value.DecimalPlaces = 3
        Me.NUD_Maximum_Value.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Maximum_Value.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Maximum_Value.Location = New System.Drawing.Point(120, 84)
        Me.NUD_Maximum_Value.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_Maximum_Value.Minimum = New Decimal(New Integer() {10, 0, 0, -2147483648})
        Me.NUD_Maximum_Value.Name = "NUD_Maximum_Value"
        Me.NUD_Maximum_Value.Size = New System.Drawing.Size(96, 20)
        Me.NUD_Maximum_Value.TabIndex = 5
        Me.NUD_Maximum_Value.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Maximum_Value.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'CmB_Physical_Input_Channel
        '
        Me.CmB_Physical_Input_Channel.BackColor = System.Drawing.Color.DodgerBlue
        Me.CmB_Physical_Input_Channel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmB_Physical_Input_Channel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmB_Physical_Input_Channel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CmB_Physical_Input_Channel.Location = New System.Drawing.Point(120, 29)
        Me.CmB_Physical_Input_Channel.Margin = New System.Windows.Forms.Padding(0)
        Me.CmB_Physical_Input_Channel.Name = "CmB_Physical_Input_Channel"
        Me.CmB_Physical_Input_Channel.Size = New System.Drawing.Size(96, 21)
        Me.CmB_Physical_Input_Channel.TabIndex = 1
        Me.CmB_Physical_Input_Channel.Text = "Nothing"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label9.Location = New System.Drawing.Point(21, 31)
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
        Me.NUD_Minimum_Value.Location = New System.Drawing.Point(120, 57)
        Me.NUD_Minimum_Value.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_Minimum_Value.Minimum = New Decimal(New Integer() {10, 0, 0, -2147483648})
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
        Me.Label10.Location = New System.Drawing.Point(29, 58)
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
        Me.Label11.Location = New System.Drawing.Point(26, 85)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(86, 13)
        Me.Label11.TabIndex = 4
        Me.Label11.Text = "Maximum (Volts):"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel9.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel9.Location = New System.Drawing.Point(0, 0)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(1, 497)
        Me.Panel9.TabIndex = 459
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
        Me.Label30.Text = "Analog Output (X,Y)"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUD_Maxi_Output_Voltage
        '
        Me.NUD_Maxi_Output_Voltage.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Maxi_Output_Voltage.DecimalPlaces = 3
        Me.NUD_Maxi_Output_Voltage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Maxi_Output_Voltage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Maxi_Output_Voltage.Location = New System.Drawing.Point(118, 120)
        Me.NUD_Maxi_Output_Voltage.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_Maxi_Output_Voltage.Minimum = New Decimal(New Integer() {10, 0, 0, -2147483648})
        Me.NUD_Maxi_Output_Voltage.Name = "NUD_Maxi_Output_Voltage"
        Me.NUD_Maxi_Output_Voltage.Size = New System.Drawing.Size(96, 20)
        Me.NUD_Maxi_Output_Voltage.TabIndex = 5
        Me.NUD_Maxi_Output_Voltage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Maxi_Output_Voltage.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'CmB_Physical_Out_Channel_X
        '
        Me.CmB_Physical_Out_Channel_X.BackColor = System.Drawing.Color.DodgerBlue
        Me.CmB_Physical_Out_Channel_X.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmB_Physical_Out_Channel_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmB_Physical_Out_Channel_X.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CmB_Physical_Out_Channel_X.Location = New System.Drawing.Point(118, 29)
        Me.CmB_Physical_Out_Channel_X.Margin = New System.Windows.Forms.Padding(0)
        Me.CmB_Physical_Out_Channel_X.Name = "CmB_Physical_Out_Channel_X"
        Me.CmB_Physical_Out_Channel_X.Size = New System.Drawing.Size(96, 21)
        Me.CmB_Physical_Out_Channel_X.TabIndex = 1
        Me.CmB_Physical_Out_Channel_X.Text = "Nothing"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label31.Location = New System.Drawing.Point(33, 33)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(77, 13)
        Me.Label31.TabIndex = 0
        Me.Label31.Text = "Phys. Chan. X:"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NUD_Mini_Output_Voltage
        '
        Me.NUD_Mini_Output_Voltage.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Mini_Output_Voltage.DecimalPlaces = 3
        Me.NUD_Mini_Output_Voltage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Mini_Output_Voltage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Mini_Output_Voltage.Location = New System.Drawing.Point(118, 93)
        Me.NUD_Mini_Output_Voltage.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_Mini_Output_Voltage.Minimum = New Decimal(New Integer() {10, 0, 0, -2147483648})
        Me.NUD_Mini_Output_Voltage.Name = "NUD_Mini_Output_Voltage"
        Me.NUD_Mini_Output_Voltage.Size = New System.Drawing.Size(96, 20)
        Me.NUD_Mini_Output_Voltage.TabIndex = 3
        Me.NUD_Mini_Output_Voltage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Mini_Output_Voltage.Value = New Decimal(New Integer() {5, 0, 0, -2147483648})
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label32.Location = New System.Drawing.Point(27, 97)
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
        Me.Label33.Location = New System.Drawing.Point(24, 124)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(86, 13)
        Me.Label33.TabIndex = 4
        Me.Label33.Text = "Maximum (Volts):"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel12
        '
        Me.Panel12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel12.Controls.Add(Me.Label29)
        Me.Panel12.Controls.Add(Me.CmB_Physical_Counter_Input)
        Me.Panel12.Controls.Add(Me.Label34)
        Me.Panel12.Enabled = False
        Me.Panel12.Location = New System.Drawing.Point(473, 402)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New System.Drawing.Size(225, 60)
        Me.Panel12.TabIndex = 463
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label29.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label29.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label29.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label29.Location = New System.Drawing.Point(0, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(223, 19)
        Me.Label29.TabIndex = 42
        Me.Label29.Text = "Counter Input"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CmB_Physical_Counter_Input
        '
        Me.CmB_Physical_Counter_Input.BackColor = System.Drawing.Color.DodgerBlue
        Me.CmB_Physical_Counter_Input.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmB_Physical_Counter_Input.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmB_Physical_Counter_Input.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CmB_Physical_Counter_Input.Location = New System.Drawing.Point(119, 29)
        Me.CmB_Physical_Counter_Input.Margin = New System.Windows.Forms.Padding(0)
        Me.CmB_Physical_Counter_Input.Name = "CmB_Physical_Counter_Input"
        Me.CmB_Physical_Counter_Input.Size = New System.Drawing.Size(96, 21)
        Me.CmB_Physical_Counter_Input.TabIndex = 1
        Me.CmB_Physical_Counter_Input.Text = "Dev1/ai0:1"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label34.Location = New System.Drawing.Point(20, 31)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(91, 13)
        Me.Label34.TabIndex = 0
        Me.Label34.Text = "Physical Channel:"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel_Digital_Out
        '
        Me.Panel_Digital_Out.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Digital_Out.Controls.Add(Me.Label26)
        Me.Panel_Digital_Out.Controls.Add(Me.CmB_Physical_Digital_Out)
        Me.Panel_Digital_Out.Controls.Add(Me.Label27)
        Me.Panel_Digital_Out.Location = New System.Drawing.Point(476, 214)
        Me.Panel_Digital_Out.Name = "Panel_Digital_Out"
        Me.Panel_Digital_Out.Size = New System.Drawing.Size(225, 68)
        Me.Panel_Digital_Out.TabIndex = 462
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
        Me.Label26.Text = "Digital Output (Enable)"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label27.Location = New System.Drawing.Point(5, 33)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(91, 13)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "Physical Channel:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel_Analog_Out
        '
        Me.Panel_Analog_Out.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Analog_Out.Controls.Add(Me.Label7)
        Me.Panel_Analog_Out.Controls.Add(Me.CmB_Physical_Out_Channel_Y)
        Me.Panel_Analog_Out.Controls.Add(Me.Label30)
        Me.Panel_Analog_Out.Controls.Add(Me.NUD_Maxi_Output_Voltage)
        Me.Panel_Analog_Out.Controls.Add(Me.CmB_Physical_Out_Channel_X)
        Me.Panel_Analog_Out.Controls.Add(Me.Label31)
        Me.Panel_Analog_Out.Controls.Add(Me.NUD_Mini_Output_Voltage)
        Me.Panel_Analog_Out.Controls.Add(Me.Label32)
        Me.Panel_Analog_Out.Controls.Add(Me.Label33)
        Me.Panel_Analog_Out.Location = New System.Drawing.Point(242, 10)
        Me.Panel_Analog_Out.Name = "Panel_Analog_Out"
        Me.Panel_Analog_Out.Size = New System.Drawing.Size(225, 159)
        Me.Panel_Analog_Out.TabIndex = 461
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label7.Location = New System.Drawing.Point(33, 61)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(77, 13)
        Me.Label7.TabIndex = 44
        Me.Label7.Text = "Phys. Chan. Y:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmB_Physical_Out_Channel_Y
        '
        Me.CmB_Physical_Out_Channel_Y.BackColor = System.Drawing.Color.DodgerBlue
        Me.CmB_Physical_Out_Channel_Y.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmB_Physical_Out_Channel_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmB_Physical_Out_Channel_Y.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CmB_Physical_Out_Channel_Y.Location = New System.Drawing.Point(117, 56)
        Me.CmB_Physical_Out_Channel_Y.Margin = New System.Windows.Forms.Padding(0)
        Me.CmB_Physical_Out_Channel_Y.Name = "CmB_Physical_Out_Channel_Y"
        Me.CmB_Physical_Out_Channel_Y.Size = New System.Drawing.Size(96, 21)
        Me.CmB_Physical_Out_Channel_Y.TabIndex = 43
        Me.CmB_Physical_Out_Channel_Y.Text = "Nothing"
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel6.Location = New System.Drawing.Point(0, 497)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(852, 1)
        Me.Panel6.TabIndex = 458
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel7.Location = New System.Drawing.Point(852, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1, 498)
        Me.Panel7.TabIndex = 456
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.SeparatorLabel)
        Me.Panel2.Controls.Add(Me.CmB_Separator)
        Me.Panel2.Location = New System.Drawing.Point(240, 372)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(226, 90)
        Me.Panel2.TabIndex = 453
        Me.Panel2.Visible = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label5.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(224, 19)
        Me.Label5.TabIndex = 42
        Me.Label5.Text = "Others"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'SeparatorLabel
        '
        Me.SeparatorLabel.AutoSize = True
        Me.SeparatorLabel.ForeColor = System.Drawing.Color.DodgerBlue
        Me.SeparatorLabel.Location = New System.Drawing.Point(51, 33)
        Me.SeparatorLabel.Name = "SeparatorLabel"
        Me.SeparatorLabel.Size = New System.Drawing.Size(62, 13)
        Me.SeparatorLabel.TabIndex = 0
        Me.SeparatorLabel.Text = "Séparateur:"
        Me.SeparatorLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmB_Separator
        '
        Me.CmB_Separator.BackColor = System.Drawing.Color.DodgerBlue
        Me.CmB_Separator.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmB_Separator.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmB_Separator.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CmB_Separator.FormattingEnabled = True
        Me.CmB_Separator.Location = New System.Drawing.Point(119, 29)
        Me.CmB_Separator.Margin = New System.Windows.Forms.Padding(0)
        Me.CmB_Separator.Name = "CmB_Separator"
        Me.CmB_Separator.Size = New System.Drawing.Size(96, 21)
        Me.CmB_Separator.TabIndex = 2
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel8.Location = New System.Drawing.Point(0, 498)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(853, 1)
        Me.Panel8.TabIndex = 457
        '
        'Panel_Fact_Correction
        '
        Me.Panel_Fact_Correction.Controls.Add(Me.Label8)
        Me.Panel_Fact_Correction.Controls.Add(Me.NuD_Facteur_Cor_Y)
        Me.Panel_Fact_Correction.Controls.Add(Me.Label2)
        Me.Panel_Fact_Correction.Controls.Add(Me.NuD_Facteur_Cor_X)
        Me.Panel_Fact_Correction.Controls.Add(Me.Label3)
        Me.Panel_Fact_Correction.Location = New System.Drawing.Point(242, 192)
        Me.Panel_Fact_Correction.Name = "Panel_Fact_Correction"
        Me.Panel_Fact_Correction.Size = New System.Drawing.Size(225, 90)
        Me.Panel_Fact_Correction.TabIndex = 455
        '
        'NuD_Facteur_Cor_Y
        '
        Me.NuD_Facteur_Cor_Y.BackColor = System.Drawing.Color.DodgerBlue
        Me.NuD_Facteur_Cor_Y.DecimalPlaces = 3
        Me.NuD_Facteur_Cor_Y.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NuD_Facteur_Cor_Y.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NuD_Facteur_Cor_Y.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NuD_Facteur_Cor_Y.Location = New System.Drawing.Point(120, 58)
        Me.NuD_Facteur_Cor_Y.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NuD_Facteur_Cor_Y.Minimum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NuD_Facteur_Cor_Y.Name = "NuD_Facteur_Cor_Y"
        Me.NuD_Facteur_Cor_Y.Size = New System.Drawing.Size(96, 20)
        Me.NuD_Facteur_Cor_Y.TabIndex = 8
        Me.NuD_Facteur_Cor_Y.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NuD_Facteur_Cor_Y.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label2.Location = New System.Drawing.Point(60, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Factor Y:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NuD_Facteur_Cor_X
        '
        Me.NuD_Facteur_Cor_X.BackColor = System.Drawing.Color.DodgerBlue
        Me.NuD_Facteur_Cor_X.DecimalPlaces = 3
        Me.NuD_Facteur_Cor_X.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NuD_Facteur_Cor_X.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NuD_Facteur_Cor_X.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NuD_Facteur_Cor_X.Location = New System.Drawing.Point(120, 28)
        Me.NuD_Facteur_Cor_X.Maximum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NuD_Facteur_Cor_X.Minimum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NuD_Facteur_Cor_X.Name = "NuD_Facteur_Cor_X"
        Me.NuD_Facteur_Cor_X.Size = New System.Drawing.Size(96, 20)
        Me.NuD_Facteur_Cor_X.TabIndex = 7
        Me.NuD_Facteur_Cor_X.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NuD_Facteur_Cor_X.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label3.Location = New System.Drawing.Point(60, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Factor X:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Btn_Annuler
        '
        Me.Btn_Annuler.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Annuler.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Annuler.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Annuler.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Annuler.Location = New System.Drawing.Point(7, 291)
        Me.Btn_Annuler.Name = "Btn_Annuler"
        Me.Btn_Annuler.Size = New System.Drawing.Size(225, 24)
        Me.Btn_Annuler.TabIndex = 451
        Me.Btn_Annuler.Text = "Cancel"
        Me.Btn_Annuler.UseVisualStyleBackColor = False
        '
        'Btn_OK
        '
        Me.Btn_OK.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_OK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_OK.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_OK.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_OK.Location = New System.Drawing.Point(242, 290)
        Me.Btn_OK.Name = "Btn_OK"
        Me.Btn_OK.Size = New System.Drawing.Size(225, 25)
        Me.Btn_OK.TabIndex = 450
        Me.Btn_OK.Text = "OK"
        Me.Btn_OK.UseVisualStyleBackColor = False
        '
        'Panel_Test_NI
        '
        Me.Panel_Test_NI.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Test_NI.Controls.Add(Me.ChkB_External_Control)
        Me.Panel_Test_NI.Controls.Add(Me.Lbl_Test_NI_Input)
        Me.Panel_Test_NI.Controls.Add(Me.Btn_Test_NI_Send)
        Me.Panel_Test_NI.Controls.Add(Me.Label1)
        Me.Panel_Test_NI.Controls.Add(Me.Label4)
        Me.Panel_Test_NI.Controls.Add(Me.NUD_Test_NI_Y_volt)
        Me.Panel_Test_NI.Controls.Add(Me.Label6)
        Me.Panel_Test_NI.Controls.Add(Me.Label12)
        Me.Panel_Test_NI.Controls.Add(Me.NUD_Test_NI_X_volt)
        Me.Panel_Test_NI.Location = New System.Drawing.Point(7, 76)
        Me.Panel_Test_NI.Name = "Panel_Test_NI"
        Me.Panel_Test_NI.Size = New System.Drawing.Size(225, 206)
        Me.Panel_Test_NI.TabIndex = 464
        '
        'ChkB_External_Control
        '
        Me.ChkB_External_Control.AutoSize = True
        Me.ChkB_External_Control.Font = New System.Drawing.Font("Candara", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ChkB_External_Control.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ChkB_External_Control.Location = New System.Drawing.Point(130, 86)
        Me.ChkB_External_Control.Name = "ChkB_External_Control"
        Me.ChkB_External_Control.Size = New System.Drawing.Size(51, 18)
        Me.ChkB_External_Control.TabIndex = 61
        Me.ChkB_External_Control.Text = "Activ"
        Me.ChkB_External_Control.UseVisualStyleBackColor = True
        '
        'Lbl_Test_NI_Input
        '
        Me.Lbl_Test_NI_Input.AutoSize = True
        Me.Lbl_Test_NI_Input.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_Test_NI_Input.Location = New System.Drawing.Point(10, 112)
        Me.Lbl_Test_NI_Input.Name = "Lbl_Test_NI_Input"
        Me.Lbl_Test_NI_Input.Size = New System.Drawing.Size(91, 13)
        Me.Lbl_Test_NI_Input.TabIndex = 60
        Me.Lbl_Test_NI_Input.Text = "Input voltage (V) :"
        Me.Lbl_Test_NI_Input.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Btn_Test_NI_Send
        '
        Me.Btn_Test_NI_Send.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Test_NI_Send.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Test_NI_Send.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Test_NI_Send.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_Test_NI_Send.Location = New System.Drawing.Point(4, 136)
        Me.Btn_Test_NI_Send.Name = "Btn_Test_NI_Send"
        Me.Btn_Test_NI_Send.Size = New System.Drawing.Size(215, 25)
        Me.Btn_Test_NI_Send.TabIndex = 43
        Me.Btn_Test_NI_Send.Text = "Send to NI device"
        Me.Btn_Test_NI_Send.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label1.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(225, 19)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "NI device test"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(10, 89)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(114, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Output Extern. Control:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NUD_Test_NI_Y_volt
        '
        Me.NUD_Test_NI_Y_volt.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Test_NI_Y_volt.DecimalPlaces = 2
        Me.NUD_Test_NI_Y_volt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Test_NI_Y_volt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Test_NI_Y_volt.Location = New System.Drawing.Point(132, 57)
        Me.NUD_Test_NI_Y_volt.Maximum = New Decimal(New Integer() {75, 0, 0, 65536})
        Me.NUD_Test_NI_Y_volt.Minimum = New Decimal(New Integer() {75, 0, 0, -2147418112})
        Me.NUD_Test_NI_Y_volt.Name = "NUD_Test_NI_Y_volt"
        Me.NUD_Test_NI_Y_volt.Size = New System.Drawing.Size(80, 20)
        Me.NUD_Test_NI_Y_volt.TabIndex = 3
        Me.NUD_Test_NI_Y_volt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(10, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(106, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Output X voltage (V):"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label12.Location = New System.Drawing.Point(10, 61)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(106, 13)
        Me.Label12.TabIndex = 2
        Me.Label12.Text = "Output Y voltage (V):"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NUD_Test_NI_X_volt
        '
        Me.NUD_Test_NI_X_volt.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Test_NI_X_volt.DecimalPlaces = 2
        Me.NUD_Test_NI_X_volt.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Test_NI_X_volt.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Test_NI_X_volt.Location = New System.Drawing.Point(132, 29)
        Me.NUD_Test_NI_X_volt.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_Test_NI_X_volt.Minimum = New Decimal(New Integer() {10, 0, 0, -2147483648})
        Me.NUD_Test_NI_X_volt.Name = "NUD_Test_NI_X_volt"
        Me.NUD_Test_NI_X_volt.Size = New System.Drawing.Size(80, 20)
        Me.NUD_Test_NI_X_volt.TabIndex = 1
        Me.NUD_Test_NI_X_volt.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Panel_Device
        '
        Me.Panel_Device.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_Device.Controls.Add(Me.CmB_Devices)
        Me.Panel_Device.Controls.Add(Me.Devices_Label)
        Me.Panel_Device.Controls.Add(Me.Label13)
        Me.Panel_Device.Location = New System.Drawing.Point(8, 10)
        Me.Panel_Device.Name = "Panel_Device"
        Me.Panel_Device.Size = New System.Drawing.Size(225, 60)
        Me.Panel_Device.TabIndex = 465
        '
        'CmB_Devices
        '
        Me.CmB_Devices.BackColor = System.Drawing.Color.DodgerBlue
        Me.CmB_Devices.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CmB_Devices.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CmB_Devices.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CmB_Devices.Location = New System.Drawing.Point(83, 26)
        Me.CmB_Devices.Margin = New System.Windows.Forms.Padding(0)
        Me.CmB_Devices.Name = "CmB_Devices"
        Me.CmB_Devices.Size = New System.Drawing.Size(96, 21)
        Me.CmB_Devices.TabIndex = 44
        Me.CmB_Devices.Text = "Not connected"
        '
        'Devices_Label
        '
        Me.Devices_Label.AutoSize = True
        Me.Devices_Label.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Devices_Label.Location = New System.Drawing.Point(29, 30)
        Me.Devices_Label.Name = "Devices_Label"
        Me.Devices_Label.Size = New System.Drawing.Size(49, 13)
        Me.Devices_Label.TabIndex = 43
        Me.Devices_Label.Text = "Devices:"
        Me.Devices_Label.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label13.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label13.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label13.Location = New System.Drawing.Point(0, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(225, 19)
        Me.Label13.TabIndex = 42
        Me.Label13.Text = "Device"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.Label8.TabIndex = 43
        Me.Label8.Text = "Correction Factor"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Frm_NIDAQ_Orange
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(853, 499)
        Me.Controls.Add(Me.Panel_Device)
        Me.Controls.Add(Me.Panel_Test_NI)
        Me.Controls.Add(Me.Panel_Analog_Input)
        Me.Controls.Add(Me.Panel9)
        Me.Controls.Add(Me.Panel12)
        Me.Controls.Add(Me.Panel_Digital_Out)
        Me.Controls.Add(Me.Panel_Analog_Out)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel_Fact_Correction)
        Me.Controls.Add(Me.Btn_Annuler)
        Me.Controls.Add(Me.Btn_OK)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Frm_NIDAQ_Orange"
        Me.Text = "Ni device settings"
        Me.Panel_Analog_Input.ResumeLayout(False)
        Me.Panel_Analog_Input.PerformLayout()
        CType(Me.NUD_Time, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Sample_per_Channel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Rate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Maximum_Value, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Minimum_Value, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Maxi_Output_Voltage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Mini_Output_Voltage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel_Digital_Out.ResumeLayout(False)
        Me.Panel_Digital_Out.PerformLayout()
        Me.Panel_Analog_Out.ResumeLayout(False)
        Me.Panel_Analog_Out.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel_Fact_Correction.ResumeLayout(False)
        Me.Panel_Fact_Correction.PerformLayout()
        CType(Me.NuD_Facteur_Cor_Y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NuD_Facteur_Cor_X, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Test_NI.ResumeLayout(False)
        Me.Panel_Test_NI.PerformLayout()
        CType(Me.NUD_Test_NI_Y_volt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Test_NI_X_volt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Device.ResumeLayout(False)
        Me.Panel_Device.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents CmB_Physical_Digital_Out As ComboBox
    Friend WithEvents Panel_Analog_Input As Panel
    Friend WithEvents NUD_Time As NumericUpDown
    Friend WithEvents Label25 As Label
    Friend WithEvents NUD_Sample_per_Channel As NumericUpDown
    Friend WithEvents Label24 As Label
    Friend WithEvents NUD_Rate As NumericUpDown
    Friend WithEvents Label23 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents NUD_Maximum_Value As NumericUpDown
    Friend WithEvents CmB_Physical_Input_Channel As ComboBox
    Friend WithEvents Label9 As Label
    Friend WithEvents NUD_Minimum_Value As NumericUpDown
    Friend WithEvents Label10 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents Panel9 As Panel
    Friend WithEvents Label30 As Label
    Friend WithEvents NUD_Maxi_Output_Voltage As NumericUpDown
    Friend WithEvents CmB_Physical_Out_Channel_X As ComboBox
    Friend WithEvents Label31 As Label
    Friend WithEvents NUD_Mini_Output_Voltage As NumericUpDown
    Friend WithEvents Label32 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents Panel12 As Panel
    Friend WithEvents Label29 As Label
    Friend WithEvents CmB_Physical_Counter_Input As ComboBox
    Friend WithEvents Label34 As Label
    Friend WithEvents Panel_Digital_Out As Panel
    Friend WithEvents Label26 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents Panel_Analog_Out As Panel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label5 As Label
    Friend WithEvents SeparatorLabel As Label
    Friend WithEvents CmB_Separator As ComboBox
    Friend WithEvents Panel8 As Panel
    Friend WithEvents Panel_Fact_Correction As Panel
    Friend WithEvents NuD_Facteur_Cor_Y As NumericUpDown
    Friend WithEvents Label2 As Label
    Friend WithEvents NuD_Facteur_Cor_X As NumericUpDown
    Friend WithEvents Label3 As Label
    Friend WithEvents Btn_Annuler As Button
    Friend WithEvents Btn_OK As Button
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents Panel_Test_NI As Panel
    Friend WithEvents Lbl_Test_NI_Input As Label
    Friend WithEvents Btn_Test_NI_Send As Button
    Friend WithEvents Label1 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents NUD_Test_NI_Y_volt As NumericUpDown
    Friend WithEvents Label6 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents NUD_Test_NI_X_volt As NumericUpDown
    Friend WithEvents ChkB_External_Control As CheckBox
    Friend WithEvents Label7 As Label
    Friend WithEvents CmB_Physical_Out_Channel_Y As ComboBox
    Friend WithEvents Panel_Device As Panel
    Friend WithEvents Label13 As Label
    Friend WithEvents CmB_Devices As ComboBox
    Friend WithEvents Devices_Label As Label
    Friend WithEvents Label8 As Label
End Class
