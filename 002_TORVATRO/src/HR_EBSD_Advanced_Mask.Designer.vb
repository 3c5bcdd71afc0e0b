<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class HR_EBSD_Advanced_Mask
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HR_EBSD_Advanced_Mask))
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.btn_ShowKiku_ResizeWindow = New System.Windows.Forms.PictureBox()
        Me.lbl_kiku_name = New System.Windows.Forms.Label()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Panel8 = New System.Windows.Forms.Panel()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.NUD_Threshold_Max = New System.Windows.Forms.NumericUpDown()
        Me.NUD_Threshold_Min = New System.Windows.Forms.NumericUpDown()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.NUD_TKD_Raw_Threshold = New System.Windows.Forms.NumericUpDown()
        Me.NUD_TKD_PeakHeight_Threshold = New System.Windows.Forms.NumericUpDown()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.NUD_TKD_Filtered_Threshold = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btn_Pattern_Refresh = New System.Windows.Forms.Button()
        Me.Panel_Mode_TKDOA = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel_Mode_THR = New System.Windows.Forms.Panel()
        CType(Me.btn_ShowKiku_ResizeWindow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Threshold_Max, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Threshold_Min, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TKD_Raw_Threshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TKD_PeakHeight_Threshold, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_TKD_Filtered_Threshold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Mode_TKDOA.SuspendLayout()
        Me.Panel_Mode_THR.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel5.Location = New System.Drawing.Point(0, 0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(1, 203)
        Me.Panel5.TabIndex = 448
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 203)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(504, 1)
        Me.Panel3.TabIndex = 447
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel4.Location = New System.Drawing.Point(504, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(1, 204)
        Me.Panel4.TabIndex = 446
        '
        'btn_ShowKiku_ResizeWindow
        '
        Me.btn_ShowKiku_ResizeWindow.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_ShowKiku_ResizeWindow.BackgroundImage = CType(resources.GetObject("btn_ShowKiku_ResizeWindow.BackgroundImage"), System.Drawing.Image)
        Me.btn_ShowKiku_ResizeWindow.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_ShowKiku_ResizeWindow.Location = New System.Drawing.Point(339, 349)
        Me.btn_ShowKiku_ResizeWindow.Name = "btn_ShowKiku_ResizeWindow"
        Me.btn_ShowKiku_ResizeWindow.Size = New System.Drawing.Size(15, 15)
        Me.btn_ShowKiku_ResizeWindow.TabIndex = 445
        Me.btn_ShowKiku_ResizeWindow.TabStop = False
        '
        'lbl_kiku_name
        '
        Me.lbl_kiku_name.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_kiku_name.AutoSize = True
        Me.lbl_kiku_name.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_kiku_name.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_kiku_name.Location = New System.Drawing.Point(167, 344)
        Me.lbl_kiku_name.Name = "lbl_kiku_name"
        Me.lbl_kiku_name.Size = New System.Drawing.Size(10, 15)
        Me.lbl_kiku_name.TabIndex = 443
        Me.lbl_kiku_name.Text = "-"
        Me.lbl_kiku_name.Visible = False
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel6.Location = New System.Drawing.Point(1, 0)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(1, 203)
        Me.Panel6.TabIndex = 449
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel7.Location = New System.Drawing.Point(503, 0)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(1, 203)
        Me.Panel7.TabIndex = 450
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Panel8.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel8.Location = New System.Drawing.Point(2, 202)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(501, 1)
        Me.Panel8.TabIndex = 451
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label28.Location = New System.Drawing.Point(147, 8)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(69, 15)
        Me.Label28.TabIndex = 415
        Me.Label28.Text = " % < Keep <"
        '
        'NUD_Threshold_Max
        '
        Me.NUD_Threshold_Max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Threshold_Max.DecimalPlaces = 1
        Me.NUD_Threshold_Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Threshold_Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Threshold_Max.Location = New System.Drawing.Point(218, 5)
        Me.NUD_Threshold_Max.Name = "NUD_Threshold_Max"
        Me.NUD_Threshold_Max.Size = New System.Drawing.Size(65, 20)
        Me.NUD_Threshold_Max.TabIndex = 414
        Me.NUD_Threshold_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Threshold_Max.Value = New Decimal(New Integer() {85, 0, 0, 0})
        '
        'NUD_Threshold_Min
        '
        Me.NUD_Threshold_Min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_Threshold_Min.DecimalPlaces = 1
        Me.NUD_Threshold_Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_Threshold_Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_Threshold_Min.Location = New System.Drawing.Point(81, 5)
        Me.NUD_Threshold_Min.Name = "NUD_Threshold_Min"
        Me.NUD_Threshold_Min.Size = New System.Drawing.Size(65, 20)
        Me.NUD_Threshold_Min.TabIndex = 414
        Me.NUD_Threshold_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_Threshold_Min.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label35.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label35.Location = New System.Drawing.Point(291, 62)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(160, 15)
        Me.Label35.TabIndex = 482
        Me.Label35.Text = "times the standard deviation."
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label34.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label34.Location = New System.Drawing.Point(10, 9)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(194, 15)
        Me.Label34.TabIndex = 481
        Me.Label34.Text = "Include in mask all raw intensities >"
        '
        'NUD_TKD_Raw_Threshold
        '
        Me.NUD_TKD_Raw_Threshold.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TKD_Raw_Threshold.DecimalPlaces = 1
        Me.NUD_TKD_Raw_Threshold.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TKD_Raw_Threshold.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TKD_Raw_Threshold.Location = New System.Drawing.Point(206, 6)
        Me.NUD_TKD_Raw_Threshold.Name = "NUD_TKD_Raw_Threshold"
        Me.NUD_TKD_Raw_Threshold.Size = New System.Drawing.Size(65, 20)
        Me.NUD_TKD_Raw_Threshold.TabIndex = 479
        Me.NUD_TKD_Raw_Threshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TKD_Raw_Threshold.Value = New Decimal(New Integer() {95, 0, 0, 0})
        '
        'NUD_TKD_PeakHeight_Threshold
        '
        Me.NUD_TKD_PeakHeight_Threshold.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TKD_PeakHeight_Threshold.DecimalPlaces = 2
        Me.NUD_TKD_PeakHeight_Threshold.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TKD_PeakHeight_Threshold.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TKD_PeakHeight_Threshold.Location = New System.Drawing.Point(221, 86)
        Me.NUD_TKD_PeakHeight_Threshold.Minimum = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_TKD_PeakHeight_Threshold.Name = "NUD_TKD_PeakHeight_Threshold"
        Me.NUD_TKD_PeakHeight_Threshold.Size = New System.Drawing.Size(65, 20)
        Me.NUD_TKD_PeakHeight_Threshold.TabIndex = 477
        Me.NUD_TKD_PeakHeight_Threshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TKD_PeakHeight_Threshold.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label30.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label30.Location = New System.Drawing.Point(41, 61)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(181, 15)
        Me.Label30.TabIndex = 474
        Me.Label30.Text = "1) Detect spots from intensities >"
        '
        'NUD_TKD_Filtered_Threshold
        '
        Me.NUD_TKD_Filtered_Threshold.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TKD_Filtered_Threshold.DecimalPlaces = 2
        Me.NUD_TKD_Filtered_Threshold.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TKD_Filtered_Threshold.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TKD_Filtered_Threshold.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_TKD_Filtered_Threshold.Location = New System.Drawing.Point(221, 59)
        Me.NUD_TKD_Filtered_Threshold.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_TKD_Filtered_Threshold.Name = "NUD_TKD_Filtered_Threshold"
        Me.NUD_TKD_Filtered_Threshold.Size = New System.Drawing.Size(65, 20)
        Me.NUD_TKD_Filtered_Threshold.TabIndex = 475
        Me.NUD_TKD_Filtered_Threshold.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TKD_Filtered_Threshold.Value = New Decimal(New Integer() {25, 0, 0, 65536})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label1.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label1.Location = New System.Drawing.Point(10, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 15)
        Me.Label1.TabIndex = 487
        Me.Label1.Text = "Mode TKD on-axis"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label2.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label2.Location = New System.Drawing.Point(10, 147)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(293, 15)
        Me.Label2.TabIndex = 488
        Me.Label2.Text = "Threshold applied to the zero-mean normalised image"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.BackColor = System.Drawing.Color.Transparent
        Me.Label77.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label77.Location = New System.Drawing.Point(274, 9)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(171, 15)
        Me.Label77.TabIndex = 490
        Me.Label77.Text = " % of the maximum gray level."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label4.Location = New System.Drawing.Point(10, 36)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(310, 15)
        Me.Label4.TabIndex = 491
        Me.Label4.Text = "Regarding the filtered and zero-mean normalised pattern:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label5.Location = New System.Drawing.Point(41, 88)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(180, 15)
        Me.Label5.TabIndex = 492
        Me.Label5.Text = "2) Include surrounding pixels    >"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label3.Location = New System.Drawing.Point(287, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 15)
        Me.Label3.TabIndex = 493
        Me.Label3.Text = " %"
        '
        'btn_Pattern_Refresh
        '
        Me.btn_Pattern_Refresh.BackColor = System.Drawing.Color.DodgerBlue
        Me.btn_Pattern_Refresh.BackgroundImage = My.Resources.Resources.play3_ghost
        Me.btn_Pattern_Refresh.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.btn_Pattern_Refresh.Dock = System.Windows.Forms.DockStyle.Right
        Me.btn_Pattern_Refresh.FlatAppearance.BorderColor = System.Drawing.Color.DodgerBlue
        Me.btn_Pattern_Refresh.FlatAppearance.BorderSize = 0
        Me.btn_Pattern_Refresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_Pattern_Refresh.Location = New System.Drawing.Point(479, 0)
        Me.btn_Pattern_Refresh.Name = "btn_Pattern_Refresh"
        Me.btn_Pattern_Refresh.Size = New System.Drawing.Size(24, 202)
        Me.btn_Pattern_Refresh.TabIndex = 494
        Me.btn_Pattern_Refresh.UseVisualStyleBackColor = False
        '
        'Panel_Mode_TKDOA
        '
        Me.Panel_Mode_TKDOA.Controls.Add(Me.Label6)
        Me.Panel_Mode_TKDOA.Controls.Add(Me.Label5)
        Me.Panel_Mode_TKDOA.Controls.Add(Me.Label4)
        Me.Panel_Mode_TKDOA.Controls.Add(Me.Label77)
        Me.Panel_Mode_TKDOA.Controls.Add(Me.Label35)
        Me.Panel_Mode_TKDOA.Controls.Add(Me.Label34)
        Me.Panel_Mode_TKDOA.Controls.Add(Me.NUD_TKD_Filtered_Threshold)
        Me.Panel_Mode_TKDOA.Controls.Add(Me.NUD_TKD_Raw_Threshold)
        Me.Panel_Mode_TKDOA.Controls.Add(Me.Label30)
        Me.Panel_Mode_TKDOA.Controls.Add(Me.NUD_TKD_PeakHeight_Threshold)
        Me.Panel_Mode_TKDOA.Location = New System.Drawing.Point(13, 24)
        Me.Panel_Mode_TKDOA.Name = "Panel_Mode_TKDOA"
        Me.Panel_Mode_TKDOA.Size = New System.Drawing.Size(451, 113)
        Me.Panel_Mode_TKDOA.TabIndex = 495
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label6.Location = New System.Drawing.Point(290, 88)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(160, 15)
        Me.Label6.TabIndex = 493
        Me.Label6.Text = "times the standard deviation."
        '
        'Panel_Mode_THR
        '
        Me.Panel_Mode_THR.Controls.Add(Me.Label3)
        Me.Panel_Mode_THR.Controls.Add(Me.Label28)
        Me.Panel_Mode_THR.Controls.Add(Me.NUD_Threshold_Max)
        Me.Panel_Mode_THR.Controls.Add(Me.NUD_Threshold_Min)
        Me.Panel_Mode_THR.Location = New System.Drawing.Point(16, 166)
        Me.Panel_Mode_THR.Name = "Panel_Mode_THR"
        Me.Panel_Mode_THR.Size = New System.Drawing.Size(448, 28)
        Me.Panel_Mode_THR.TabIndex = 496
        '
        'HR_EBSD_Advanced_Mask
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(505, 204)
        Me.Controls.Add(Me.Panel_Mode_THR)
        Me.Controls.Add(Me.Panel_Mode_TKDOA)
        Me.Controls.Add(Me.btn_Pattern_Refresh)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel8)
        Me.Controls.Add(Me.Panel7)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.btn_ShowKiku_ResizeWindow)
        Me.Controls.Add(Me.lbl_kiku_name)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "HR_EBSD_Advanced_Mask"
        Me.Text = "- Advanced Settings: Mask"
        CType(Me.btn_ShowKiku_ResizeWindow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Threshold_Max, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Threshold_Min, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_TKD_Raw_Threshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_TKD_PeakHeight_Threshold, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_TKD_Filtered_Threshold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Mode_TKDOA.ResumeLayout(False)
        Me.Panel_Mode_TKDOA.PerformLayout()
        Me.Panel_Mode_THR.ResumeLayout(False)
        Me.Panel_Mode_THR.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents btn_ShowKiku_ResizeWindow As PictureBox
    Friend WithEvents lbl_kiku_name As Label
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Panel8 As Panel
    Friend WithEvents Label28 As Label
    Friend WithEvents NUD_Threshold_Max As NumericUpDown
    Friend WithEvents NUD_Threshold_Min As NumericUpDown
    Friend WithEvents Label35 As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents NUD_TKD_Raw_Threshold As NumericUpDown
    Friend WithEvents NUD_TKD_PeakHeight_Threshold As NumericUpDown
    Friend WithEvents Label30 As Label
    Friend WithEvents NUD_TKD_Filtered_Threshold As NumericUpDown
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label77 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents btn_Pattern_Refresh As Button
    Friend WithEvents Panel_Mode_TKDOA As Panel
    Friend WithEvents Panel_Mode_THR As Panel
    Friend WithEvents Label6 As Label
End Class
