Imports System.Drawing.Imaging
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.IO.IsolatedStorage
Imports PureHDF
Imports System.Drawing.Drawing2D
Imports Accord.Math
Imports Accord.MachineLearning
Imports System.Reflection.Emit
Imports System.Speech.Synthesis
Imports Accord.Video.FFMPEG
Imports PureHDF.Selections
Imports Accord.Math.Geometry

Partial Public Class Raman_Form
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Raman_Form))
        Me.Label4.Location = New System.Drawing.Point(150, 37)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 15)
        Me.Label4.TabIndex = 470
        Me.Label4.Text = "Font Size"
        '
        'NUD_legende_titre_font
        '
        Me.NUD_legende_titre_font.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_legende_titre_font.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_legende_titre_font.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_legende_titre_font.Location = New System.Drawing.Point(214, 34)
        Me.NUD_legende_titre_font.Maximum = New Decimal(New Integer() {48, 0, 0, 0})
        Me.NUD_legende_titre_font.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.NUD_legende_titre_font.Name = "NUD_legende_titre_font"
        Me.NUD_legende_titre_font.Size = New System.Drawing.Size(47, 20)
        Me.NUD_legende_titre_font.TabIndex = 469
        Me.NUD_legende_titre_font.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_legende_titre_font.Value = New Decimal(New Integer() {48, 0, 0, 0})
        '
        'RB_Orient_Scale_HORI
        '
        Me.RB_Orient_Scale_HORI.AutoSize = True
        Me.RB_Orient_Scale_HORI.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Orient_Scale_HORI.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Orient_Scale_HORI.Location = New System.Drawing.Point(91, 155)
        Me.RB_Orient_Scale_HORI.Name = "RB_Orient_Scale_HORI"
        Me.RB_Orient_Scale_HORI.Size = New System.Drawing.Size(82, 19)
        Me.RB_Orient_Scale_HORI.TabIndex = 147
        Me.RB_Orient_Scale_HORI.Text = "Horizontal"
        Me.RB_Orient_Scale_HORI.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label21.Location = New System.Drawing.Point(150, 61)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(58, 15)
        Me.Label21.TabIndex = 468
        Me.Label21.Text = "Font Size"
        '
        'RB_Orient_Scale_VERT
        '
        Me.RB_Orient_Scale_VERT.AutoSize = True
        Me.RB_Orient_Scale_VERT.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Orient_Scale_VERT.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Orient_Scale_VERT.Location = New System.Drawing.Point(185, 155)
        Me.RB_Orient_Scale_VERT.Name = "RB_Orient_Scale_VERT"
        Me.RB_Orient_Scale_VERT.Size = New System.Drawing.Size(67, 19)
        Me.RB_Orient_Scale_VERT.TabIndex = 147
        Me.RB_Orient_Scale_VERT.Text = "Vertical"
        Me.RB_Orient_Scale_VERT.UseVisualStyleBackColor = True
        '
        'NUD_legende_info_font
        '
        Me.NUD_legende_info_font.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_legende_info_font.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_legende_info_font.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_legende_info_font.Location = New System.Drawing.Point(214, 58)
        Me.NUD_legende_info_font.Maximum = New Decimal(New Integer() {48, 0, 0, 0})
        Me.NUD_legende_info_font.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.NUD_legende_info_font.Name = "NUD_legende_info_font"
        Me.NUD_legende_info_font.Size = New System.Drawing.Size(47, 20)
        Me.NUD_legende_info_font.TabIndex = 467
        Me.NUD_legende_info_font.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_legende_info_font.Value = New Decimal(New Integer() {26, 0, 0, 0})
        '
        'Label384
        '
        Me.Label384.AutoSize = True
        Me.Label384.BackColor = System.Drawing.Color.Transparent
        Me.Label384.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label384.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label384.Location = New System.Drawing.Point(24, 136)
        Me.Label384.Name = "Label384"
        Me.Label384.Size = New System.Drawing.Size(118, 15)
        Me.Label384.TabIndex = 260
        Me.Label384.Text = "Legend Orientation:"
        '
        'Panel72
        '
        Me.Panel72.Controls.Add(Me.RB_distrib_histo)
        Me.Panel72.Controls.Add(Me.RB_distrib_curves)
        Me.Panel72.Controls.Add(Me.CB_add_distribution)
        Me.Panel72.Location = New System.Drawing.Point(14, 104)
        Me.Panel72.Name = "Panel72"
        Me.Panel72.Size = New System.Drawing.Size(248, 26)
        Me.Panel72.TabIndex = 261
        '
        'RB_distrib_histo
        '
        Me.RB_distrib_histo.AutoSize = True
        Me.RB_distrib_histo.Checked = True
        Me.RB_distrib_histo.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_distrib_histo.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_distrib_histo.Location = New System.Drawing.Point(189, 3)
        Me.RB_distrib_histo.Name = "RB_distrib_histo"
        Me.RB_distrib_histo.Size = New System.Drawing.Size(56, 19)
        Me.RB_distrib_histo.TabIndex = 147
        Me.RB_distrib_histo.TabStop = True
        Me.RB_distrib_histo.Text = "Histo."
        Me.RB_distrib_histo.UseVisualStyleBackColor = True
        '
        'RB_distrib_curves
        '
        Me.RB_distrib_curves.AutoSize = True
        Me.RB_distrib_curves.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_distrib_curves.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_distrib_curves.Location = New System.Drawing.Point(127, 3)
        Me.RB_distrib_curves.Name = "RB_distrib_curves"
        Me.RB_distrib_curves.Size = New System.Drawing.Size(62, 19)
        Me.RB_distrib_curves.TabIndex = 147
        Me.RB_distrib_curves.Text = "Curves"
        Me.RB_distrib_curves.UseVisualStyleBackColor = True
        '
        'CB_add_distribution
        '
        Me.CB_add_distribution.AutoSize = True
        Me.CB_add_distribution.BackColor = System.Drawing.Color.Transparent
        Me.CB_add_distribution.Checked = True
        Me.CB_add_distribution.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_add_distribution.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_add_distribution.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_add_distribution.Location = New System.Drawing.Point(13, 3)
        Me.CB_add_distribution.Name = "CB_add_distribution"
        Me.CB_add_distribution.Size = New System.Drawing.Size(116, 19)
        Me.CB_add_distribution.TabIndex = 466
        Me.CB_add_distribution.Text = "Add Distribution"
        Me.CB_add_distribution.UseVisualStyleBackColor = False
        '
        'CB_legende_colorbar
        '
        Me.CB_legende_colorbar.AutoSize = True
        Me.CB_legende_colorbar.BackColor = System.Drawing.Color.Transparent
        Me.CB_legende_colorbar.Checked = True
        Me.CB_legende_colorbar.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_legende_colorbar.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_legende_colorbar.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_legende_colorbar.Location = New System.Drawing.Point(27, 83)
        Me.CB_legende_colorbar.Name = "CB_legende_colorbar"
        Me.CB_legende_colorbar.Size = New System.Drawing.Size(73, 19)
        Me.CB_legende_colorbar.TabIndex = 466
        Me.CB_legende_colorbar.Text = "Colorbar"
        Me.CB_legende_colorbar.UseVisualStyleBackColor = False
        '
        'RB_Orient_Scale_AUTO
        '
        Me.RB_Orient_Scale_AUTO.AutoSize = True
        Me.RB_Orient_Scale_AUTO.Checked = True
        Me.RB_Orient_Scale_AUTO.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RB_Orient_Scale_AUTO.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_Orient_Scale_AUTO.Location = New System.Drawing.Point(27, 155)
        Me.RB_Orient_Scale_AUTO.Name = "RB_Orient_Scale_AUTO"
        Me.RB_Orient_Scale_AUTO.Size = New System.Drawing.Size(52, 19)
        Me.RB_Orient_Scale_AUTO.TabIndex = 146
        Me.RB_Orient_Scale_AUTO.TabStop = True
        Me.RB_Orient_Scale_AUTO.Text = "Auto"
        Me.RB_Orient_Scale_AUTO.UseVisualStyleBackColor = True
        '
        'CB_legende_Info
        '
        Me.CB_legende_Info.AutoSize = True
        Me.CB_legende_Info.BackColor = System.Drawing.Color.Transparent
        Me.CB_legende_Info.Checked = True
        Me.CB_legende_Info.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_legende_Info.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_legende_Info.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_legende_Info.Location = New System.Drawing.Point(27, 59)
        Me.CB_legende_Info.Name = "CB_legende_Info"
        Me.CB_legende_Info.Size = New System.Drawing.Size(92, 19)
        Me.CB_legende_Info.TabIndex = 466
        Me.CB_legende_Info.Text = "Legend Info"
        Me.CB_legende_Info.UseVisualStyleBackColor = False
        '
        'NUD_legende_colorbar_font
        '
        Me.NUD_legende_colorbar_font.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_legende_colorbar_font.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_legende_colorbar_font.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_legende_colorbar_font.Location = New System.Drawing.Point(214, 82)
        Me.NUD_legende_colorbar_font.Maximum = New Decimal(New Integer() {48, 0, 0, 0})
        Me.NUD_legende_colorbar_font.Minimum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.NUD_legende_colorbar_font.Name = "NUD_legende_colorbar_font"
        Me.NUD_legende_colorbar_font.Size = New System.Drawing.Size(47, 20)
        Me.NUD_legende_colorbar_font.TabIndex = 131
        Me.NUD_legende_colorbar_font.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_legende_colorbar_font.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'CB_show_legende
        '
        Me.CB_show_legende.AutoSize = True
        Me.CB_show_legende.BackColor = System.Drawing.Color.Transparent
        Me.CB_show_legende.Checked = True
        Me.CB_show_legende.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_show_legende.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_show_legende.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_show_legende.Location = New System.Drawing.Point(27, 11)
        Me.CB_show_legende.Name = "CB_show_legende"
        Me.CB_show_legende.Size = New System.Drawing.Size(101, 19)
        Me.CB_show_legende.TabIndex = 465
        Me.CB_show_legende.Text = "Show Legend"
        Me.CB_show_legende.UseVisualStyleBackColor = False
        '
        'CB_legende_titre
        '
        Me.CB_legende_titre.AutoSize = True
        Me.CB_legende_titre.BackColor = System.Drawing.Color.Transparent
        Me.CB_legende_titre.Checked = True
        Me.CB_legende_titre.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_legende_titre.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_legende_titre.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_legende_titre.Location = New System.Drawing.Point(27, 35)
        Me.CB_legende_titre.Name = "CB_legende_titre"
        Me.CB_legende_titre.Size = New System.Drawing.Size(51, 19)
        Me.CB_legende_titre.TabIndex = 465
        Me.CB_legende_titre.Text = "Title"
        Me.CB_legende_titre.UseVisualStyleBackColor = False
        '
        'Label385
        '
        Me.Label385.AutoSize = True
        Me.Label385.BackColor = System.Drawing.Color.Transparent
        Me.Label385.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label385.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label385.Location = New System.Drawing.Point(150, 85)
        Me.Label385.Name = "Label385"
        Me.Label385.Size = New System.Drawing.Size(58, 15)
        Me.Label385.TabIndex = 260
        Me.Label385.Text = "Font Size"
        '
        'Label336
        '
        Me.Label336.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label336.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label336.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label336.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label336.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label336.Location = New System.Drawing.Point(0, 0)
        Me.Label336.Name = "Label336"
        Me.Label336.Size = New System.Drawing.Size(306, 19)
        Me.Label336.TabIndex = 42
        Me.Label336.Text = "Exported Map Options"
        Me.Label336.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_TabControl_EBSD
        '
        Me.Panel_TabControl_EBSD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.FlowLayoutPanel10)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.Panel81)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.Tab_Control_RAMAN)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.Panel76)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.Panel15)
        Me.Panel_TabControl_EBSD.Location = New System.Drawing.Point(5, 33)
        Me.Panel_TabControl_EBSD.Name = "Panel_TabControl_EBSD"
        Me.Panel_TabControl_EBSD.Size = New System.Drawing.Size(460, 843)
        Me.Panel_TabControl_EBSD.TabIndex = 551
        '
        'FlowLayoutPanel10
        '
        Me.FlowLayoutPanel10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_My_Data)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Profiles)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Peak)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Miscellaneaous)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Statistic)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_menu_Option)
        Me.FlowLayoutPanel10.ForeColor = System.Drawing.Color.DimGray
        Me.FlowLayoutPanel10.Location = New System.Drawing.Point(1, 1)
        Me.FlowLayoutPanel10.Name = "FlowLayoutPanel10"
        Me.FlowLayoutPanel10.Size = New System.Drawing.Size(140, 842)
        Me.FlowLayoutPanel10.TabIndex = 544
        '
        'Btn_menu_My_Data
        '
        Me.Btn_menu_My_Data.FlatAppearance.BorderSize = 0
        Me.Btn_menu_My_Data.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_My_Data.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_My_Data.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_My_Data.ForeColor = System.Drawing.Color.GreenYellow
        Me.Btn_menu_My_Data.Location = New System.Drawing.Point(3, 3)
        Me.Btn_menu_My_Data.Name = "Btn_menu_My_Data"
        Me.Btn_menu_My_Data.Size = New System.Drawing.Size(134, 131)
        Me.Btn_menu_My_Data.TabIndex = 0
        Me.Btn_menu_My_Data.Text = "My Data"
        Me.Btn_menu_My_Data.UseVisualStyleBackColor = True
        '
        'Btn_menu_Profiles
        '
        Me.Btn_menu_Profiles.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Profiles.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Profiles.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Profiles.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Profiles.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Profiles.Location = New System.Drawing.Point(3, 140)
        Me.Btn_menu_Profiles.Name = "Btn_menu_Profiles"
        Me.Btn_menu_Profiles.Size = New System.Drawing.Size(134, 131)
        Me.Btn_menu_Profiles.TabIndex = 1
        Me.Btn_menu_Profiles.Text = "Profiles Treatments and Plotting Options"
        Me.Btn_menu_Profiles.UseVisualStyleBackColor = True
        '
        'Btn_menu_Peak
        '
        Me.Btn_menu_Peak.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Peak.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Peak.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Peak.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Peak.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Peak.Location = New System.Drawing.Point(3, 277)
        Me.Btn_menu_Peak.Name = "Btn_menu_Peak"
        Me.Btn_menu_Peak.Size = New System.Drawing.Size(134, 131)
        Me.Btn_menu_Peak.TabIndex = 2
        Me.Btn_menu_Peak.Text = "Peak Maps and Peaks Finding"
        Me.Btn_menu_Peak.UseVisualStyleBackColor = True
        '
        'Btn_menu_Miscellaneaous
        '
        Me.Btn_menu_Miscellaneaous.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Miscellaneaous.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Miscellaneaous.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Miscellaneaous.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Miscellaneaous.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Miscellaneaous.Location = New System.Drawing.Point(3, 414)
        Me.Btn_menu_Miscellaneaous.Name = "Btn_menu_Miscellaneaous"
        Me.Btn_menu_Miscellaneaous.Size = New System.Drawing.Size(134, 131)
        Me.Btn_menu_Miscellaneaous.TabIndex = 3
        Me.Btn_menu_Miscellaneaous.Text = "Others Maps Generator"
        Me.Btn_menu_Miscellaneaous.UseVisualStyleBackColor = True
        '
        'Btn_menu_Statistic
        '
        Me.Btn_menu_Statistic.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Statistic.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Statistic.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Statistic.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Statistic.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Statistic.Location = New System.Drawing.Point(3, 551)
        Me.Btn_menu_Statistic.Name = "Btn_menu_Statistic"
        Me.Btn_menu_Statistic.Size = New System.Drawing.Size(134, 131)
        Me.Btn_menu_Statistic.TabIndex = 4
        Me.Btn_menu_Statistic.Text = "Statistics, Plots, Distributions, PCA and Export" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Btn_menu_Statistic.UseVisualStyleBackColor = True
        '
        'Btn_menu_Option
        '
        Me.Btn_menu_Option.FlatAppearance.BorderSize = 0
        Me.Btn_menu_Option.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_menu_Option.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_menu_Option.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_menu_Option.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_menu_Option.Location = New System.Drawing.Point(3, 688)
        Me.Btn_menu_Option.Name = "Btn_menu_Option"
        Me.Btn_menu_Option.Size = New System.Drawing.Size(134, 131)
        Me.Btn_menu_Option.TabIndex = 5
        Me.Btn_menu_Option.Text = "Exported Map Options"
        Me.Btn_menu_Option.UseVisualStyleBackColor = True
        '
        'Panel81
        '
        Me.Panel81.Location = New System.Drawing.Point(140, 0)
        Me.Panel81.Name = "Panel81"
        Me.Panel81.Size = New System.Drawing.Size(324, 10)
        Me.Panel81.TabIndex = 548
        '
        'Tab_Control_RAMAN
        '
        Me.Tab_Control_RAMAN.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Tab_Control_RAMAN.Controls.Add(Me.TAB_My_Data)
        Me.Tab_Control_RAMAN.Controls.Add(Me.TAB_Profiles)
        Me.Tab_Control_RAMAN.Controls.Add(Me.TAB_Peak)
        Me.Tab_Control_RAMAN.Controls.Add(Me.TAB_Miscellaneous)
        Me.Tab_Control_RAMAN.Controls.Add(Me.TAB_Statistics)
        Me.Tab_Control_RAMAN.Controls.Add(Me.TAB_Options)
        Me.Tab_Control_RAMAN.ItemSize = New System.Drawing.Size(15, 18)
        Me.Tab_Control_RAMAN.Location = New System.Drawing.Point(137, 1)
        Me.Tab_Control_RAMAN.Margin = New System.Windows.Forms.Padding(0)
        Me.Tab_Control_RAMAN.Name = "Tab_Control_RAMAN"
        Me.Tab_Control_RAMAN.SelectedIndex = 0
        Me.Tab_Control_RAMAN.Size = New System.Drawing.Size(328, 849)
        Me.Tab_Control_RAMAN.TabIndex = 545
        '
        'TAB_My_Data
        '
        Me.TAB_My_Data.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_My_Data.Controls.Add(Me.Panel_superimposed_image)
        Me.TAB_My_Data.Controls.Add(Me.Panel45)
        Me.TAB_My_Data.Controls.Add(Me.btn_Save_Raman)
        Me.TAB_My_Data.Controls.Add(Me.Panel7)
        Me.TAB_My_Data.Controls.Add(Me.Panel12)
        Me.TAB_My_Data.Controls.Add(Me.Button1)
        Me.TAB_My_Data.Location = New System.Drawing.Point(4, 22)
        Me.TAB_My_Data.Margin = New System.Windows.Forms.Padding(0)
        Me.TAB_My_Data.Name = "TAB_My_Data"
        Me.TAB_My_Data.Size = New System.Drawing.Size(320, 823)
        Me.TAB_My_Data.TabIndex = 0
        Me.TAB_My_Data.Text = "My Data"
        '
        'TAB_Profiles
        '
        Me.TAB_Profiles.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Profiles.Controls.Add(Me.Panel1)
        Me.TAB_Profiles.Controls.Add(Me.Lbl_Resultats_Fit)
        Me.TAB_Profiles.Controls.Add(Me.Panel_Export_CLMN)
        Me.TAB_Profiles.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Profiles.Margin = New System.Windows.Forms.Padding(0)
        Me.TAB_Profiles.Name = "TAB_Profiles"
        Me.TAB_Profiles.Size = New System.Drawing.Size(320, 823)
        Me.TAB_Profiles.TabIndex = 1
        Me.TAB_Profiles.Text = "Profiles"
        '
        'TAB_Peak
        '
        Me.TAB_Peak.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Peak.Controls.Add(Me.Panel5)
        Me.TAB_Peak.Controls.Add(Me.Panel8)
        Me.TAB_Peak.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Peak.Margin = New System.Windows.Forms.Padding(0)
        Me.TAB_Peak.Name = "TAB_Peak"
        Me.TAB_Peak.Size = New System.Drawing.Size(320, 823)
        Me.TAB_Peak.TabIndex = 2
        Me.TAB_Peak.Text = "Peak"
        '
        'TAB_Miscellaneous
        '
        Me.TAB_Miscellaneous.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Miscellaneous.Controls.Add(Me.Panel14)
        Me.TAB_Miscellaneous.Controls.Add(Me.Panel4)
        Me.TAB_Miscellaneous.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Miscellaneous.Margin = New System.Windows.Forms.Padding(0)
        Me.TAB_Miscellaneous.Name = "TAB_Miscellaneous"
        Me.TAB_Miscellaneous.Size = New System.Drawing.Size(320, 823)
        Me.TAB_Miscellaneous.TabIndex = 3
        Me.TAB_Miscellaneous.Text = "Miscellaneous"
        '
        'TAB_Statistics
        '
        Me.TAB_Statistics.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Statistics.Controls.Add(Me.Panel6)
        Me.TAB_Statistics.Controls.Add(Me.Panel10)
        Me.TAB_Statistics.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Statistics.Margin = New System.Windows.Forms.Padding(0)
        Me.TAB_Statistics.Name = "TAB_Statistics"
        Me.TAB_Statistics.Size = New System.Drawing.Size(320, 823)
        Me.TAB_Statistics.TabIndex = 4
        Me.TAB_Statistics.Text = "Statistics"
        '
        'TAB_Options
        '
        Me.TAB_Options.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Options.Controls.Add(Me.Panel70)
        Me.TAB_Options.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Options.Margin = New System.Windows.Forms.Padding(0)
        Me.TAB_Options.Name = "TAB_Options"
        Me.TAB_Options.Size = New System.Drawing.Size(320, 823)
        Me.TAB_Options.TabIndex = 5
        Me.TAB_Options.Text = "Options"
        '
        'Panel76
        '
        Me.Panel76.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel76.Location = New System.Drawing.Point(140, 817)
        Me.Panel76.Name = "Panel76"
        Me.Panel76.Size = New System.Drawing.Size(305, 33)
        Me.Panel76.TabIndex = 546
        '
        'Panel15
        '
        Me.Panel15.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel15.Location = New System.Drawing.Point(445, 1)
        Me.Panel15.Name = "Panel15"
        Me.Panel15.Size = New System.Drawing.Size(10, 849)
        Me.Panel15.TabIndex = 547
        '
        'Label67
        '
        Me.Label67.BackColor = System.Drawing.Color.Transparent
        Me.Label67.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label67.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label67.Location = New System.Drawing.Point(100, 4)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(240, 25)
        Me.Label67.TabIndex = 558
        Me.Label67.Text = "Module for Raman Spectroscopy"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox_torvatro
        '
        Me.PictureBox_torvatro.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox_torvatro.Image = My.Resources.Resources.TORVATRO_LOGO_1
        Me.PictureBox_torvatro.Location = New System.Drawing.Point(0, 4)
        Me.PictureBox_torvatro.Name = "PictureBox_torvatro"
        Me.PictureBox_torvatro.Size = New System.Drawing.Size(107, 28)
        Me.PictureBox_torvatro.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_torvatro.TabIndex = 557
        Me.PictureBox_torvatro.TabStop = False
        '
        'Raman_Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1562, 901)
        Me.Controls.Add(Me.Label67)
        Me.Controls.Add(Me.Panel_TabControl_EBSD)
        Me.Controls.Add(Me.PictureBox_torvatro)
        Me.Controls.Add(Me.Panel_des_maps)
        Me.Controls.Add(Me.SplitContainer4)
        Me.Controls.Add(Me.lbl_title)
        Me.Controls.Add(Me.StatusStrip_RAMAN)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Raman_Form"
        Me.Text = "TORVATRO - Raman Test Version"
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip_chart_profile.ResumeLayout(false)
        Me.ContextMenuStrip_RAMAN.ResumeLayout(false)
        Me.Panel43.ResumeLayout(false)
        Me.Panel43.PerformLayout
        CType(Me.pic_zoom, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PcB_Btmp, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.TrackBar_superimposed, System.ComponentModel.ISupportInitialize).EndInit
        Me.ToolStrip1.ResumeLayout(false)
        Me.ToolStrip1.PerformLayout
        Me.Panel_des_maps.ResumeLayout(false)
        Me.StatusStrip_RAMAN.ResumeLayout(false)
        Me.StatusStrip_RAMAN.PerformLayout
        Me.SplitContainer4.Panel1.ResumeLayout(false)
        Me.SplitContainer4.Panel2.ResumeLayout(false)
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit
        Me.SplitContainer4.ResumeLayout(false)
        CType(Me.PB_legende, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_pixel_size, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NuD_Scale, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_Spike_Thereshold, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_Smooth_Median_Filt, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_Smooth_Sav_Gol_Size, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_Smooth_Sav_Gol_Deg, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_BgK_Piedestal, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_Curve_Thickness, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_Deriv_Sav_Gol_Size, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_Deriv_Sav_Gol_Deg, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NuD_Masq_Draw_Sup, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NuD_Masq_Draw_Inf, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_pic_sta_15, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_pic_end_15, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_intens_15, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_FWHM_15, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_pic_sta_14, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_pic_end_14, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_intens_14, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_FWHM_14, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_pic_sta_12, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_pic_end_12, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_intens_12, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_FWHM_12, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_pic_sta_13, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_pic_end_13, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_intens_13, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_FWHM_13, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_pic_sta_11, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_pic_end_11, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_intens_11, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_FWHM_11, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_pic_sta_10, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_pic_end_10, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_intens_10, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_FWHM_10, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_pic_sta_9, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_pic_end_9, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_intens_9, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_FWHM_9, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_pic_sta_8, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_pic_end_8, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_intens_8, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_FWHM_8, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_pic_sta_7, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_pic_end_7, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_intens_7, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_FWHM_7, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_pic_sta_6, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_pic_end_6, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_intens_6, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_FWHM_6, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_pic_sta_5, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_pic_end_5, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_intens_5, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_FWHM_5, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_pic_sta_0, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_pic_end_0, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_intens_0, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_FWHM_0, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_pic_sta_4, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_pic_end_4, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_intens_4, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_FWHM_4, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_pic_sta_3, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_pic_end_3, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_intens_3, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_FWHM_3, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_pic_sta_2, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_pic_end_2, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_intens_2, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_FWHM_2, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_pic_sta_1, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_pic_end_1, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_intens_1, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_FWHM_1, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_Find_Peak_Width, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_nb_peak_to_find, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.Nud_Peak_Ref, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NuD_Smooth, System.ComponentModel.ISupportInitialize).EndInit
        Me.Panel_superimposed_image.ResumeLayout(false)
        Me.Panel_superimposed_image.PerformLayout
        CType(Me.PB_image_video, System.ComponentModel.ISupportInitialize).EndInit
        Me.Panel12.ResumeLayout(false)
        Me.Panel12.PerformLayout
        Me.Panel7.ResumeLayout(false)
        Me.Panel7.PerformLayout
        Me.Panel45.ResumeLayout(false)
        Me.Panel1.ResumeLayout(false)
        Me.Panel1.PerformLayout
        Me.Panel13.ResumeLayout(false)
        Me.Panel13.PerformLayout
        Me.Panel9.ResumeLayout(false)
        Me.Panel9.PerformLayout
        CType(Me.NumericUpDown5, System.ComponentModel.ISupportInitialize).EndInit
        Me.Panel11.ResumeLayout(false)
        Me.Panel11.PerformLayout
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).EndInit
        Me.Panel_BkG.ResumeLayout(false)
        Me.Panel_BkG.PerformLayout
        CType(Me.NUD_BkG_Lieb_Maha_Iter, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_BkG_Lieb_Maha_Deg, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_BgK_Local_Min, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_BkG_Roll_Ball_Size, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_BkG_Roll_Ball_Bin, System.ComponentModel.ISupportInitialize).EndInit
        Me.Panel_Export_CLMN.ResumeLayout(false)
        Me.Panel_Export_CLMN.PerformLayout
        Me.Panel2.ResumeLayout(false)
        Me.Panel2.PerformLayout
        Me.Panel3.ResumeLayout(false)
        Me.Panel3.PerformLayout
        Me.Panel5.ResumeLayout(false)
        Me.Panel5.PerformLayout
        Me.Panel78.ResumeLayout(false)
        Me.Pan_15.ResumeLayout(false)
        Me.Pan_14.ResumeLayout(false)
        Me.Pan_12.ResumeLayout(false)
        Me.Pan_13.ResumeLayout(false)
        Me.Pan_11.ResumeLayout(false)
        Me.Pan_10.ResumeLayout(false)
        Me.Pan_9.ResumeLayout(false)
        Me.Pan_8.ResumeLayout(false)
        Me.Pan_7.ResumeLayout(false)
        Me.Pan_6.ResumeLayout(false)
        Me.Pan_5.ResumeLayout(false)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit
        Me.Pan_0.ResumeLayout(false)
        Me.Pan_4.ResumeLayout(false)
        Me.Pan_3.ResumeLayout(false)
        Me.Pan_2.ResumeLayout(false)
        Me.Pan_1.ResumeLayout(false)
        Me.Panel77.ResumeLayout(false)
        Me.Panel77.PerformLayout
        Me.Panel8.ResumeLayout(false)
        Me.Panel8.PerformLayout
        Me.Panel_custom_scale_peak_range.ResumeLayout(false)
        Me.Panel_custom_scale_peak_range.PerformLayout
        Me.Panel14.ResumeLayout(false)
        Me.Panel14.PerformLayout
        Me.Panel4.ResumeLayout(false)
        Me.Panel4.PerformLayout
        Me.Panel_custom_scale_max_peak.ResumeLayout(false)
        Me.Panel_custom_scale_max_peak.PerformLayout
        CType(Me.NuD_Smooth_Each_profile, System.ComponentModel.ISupportInitialize).EndInit
        Me.Panel6.ResumeLayout(false)
        Me.Panel6.PerformLayout
        Me.Panel_Area.ResumeLayout(false)
        Me.Panel_Area.PerformLayout
        CType(Me.NUD_AREA_X1, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_AREA_Y2, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_AREA_Y1, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_AREA_X2, System.ComponentModel.ISupportInitialize).EndInit
        Me.Panel_Circle.ResumeLayout(false)
        Me.Panel_Circle.PerformLayout
        CType(Me.NUD_Circle_XC, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_Circle_YC, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_Circle_Radius, System.ComponentModel.ISupportInitialize).EndInit
        Me.Panel_Line.ResumeLayout(false)
        Me.Panel_Line.PerformLayout
        CType(Me.NUD_trim_X1_CC, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_trim_Y2_CC, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_trim_Y1_CC, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_trim_X2_CC, System.ComponentModel.ISupportInitialize).EndInit
        Me.Panel_free_shape.ResumeLayout(false)
        Me.Panel_free_shape.PerformLayout
        Me.Panel10.ResumeLayout(false)
        Me.Panel10.PerformLayout
        Me.Panel70.ResumeLayout(false)
        Me.Panel70.PerformLayout
        CType(Me.PB_map_preview, System.ComponentModel.ISupportInitialize).EndInit
        Me.Panel23.ResumeLayout(false)
        Me.Panel23.PerformLayout
        CType(Me.NUD_min_reso_map, System.ComponentModel.ISupportInitialize).EndInit
        Me.Panel20.ResumeLayout(false)
        Me.Panel20.PerformLayout
        CType(Me.NUD_legende_scale_font, System.ComponentModel.ISupportInitialize).EndInit
        Me.Panel71.ResumeLayout(false)
        Me.Panel71.PerformLayout
        Me.Panel80.ResumeLayout(false)
        Me.Panel80.PerformLayout
        Me.Panel51.ResumeLayout(false)
        Me.Panel51.PerformLayout
        CType(Me.NUD_legende_titre_font, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NUD_legende_info_font, System.ComponentModel.ISupportInitialize).EndInit
        Me.Panel72.ResumeLayout(false)
        Me.Panel72.PerformLayout
        CType(Me.NUD_legende_colorbar_font, System.ComponentModel.ISupportInitialize).EndInit
        Me.Panel_TabControl_EBSD.ResumeLayout(false)
        Me.FlowLayoutPanel10.ResumeLayout(false)
        Me.Tab_Control_RAMAN.ResumeLayout(false)
        Me.TAB_My_Data.ResumeLayout(false)
        Me.TAB_Profiles.ResumeLayout(false)
        Me.TAB_Peak.ResumeLayout(false)
        Me.TAB_Miscellaneous.ResumeLayout(false)
        Me.TAB_Statistics.ResumeLayout(false)
        Me.TAB_Options.ResumeLayout(false)
        CType(Me.PictureBox_torvatro, System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub

End Class
