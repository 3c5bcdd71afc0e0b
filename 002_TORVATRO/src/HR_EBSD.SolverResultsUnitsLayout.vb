Imports System.Runtime.InteropServices
Imports System.Windows.Forms.DataVisualization.Charting
Imports Accord.Fuzzy
Imports TensileTest.ShapeMemoryAlloy
Imports Accord.Imaging
Imports System.Runtime.Remoting.Metadata.W3cXsd2001
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Window
Imports Accord
Imports Accord.IO
Imports NationalInstruments
Imports NationalInstruments.DAQmx


Partial Public Class HR_EBSD
    Inherits System.Windows.Forms.Form


#Region "Initialize components"
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart11()
        '
        'TB_Cijkl_44
        '
        TB_Cijkl_44.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Cijkl_44.Location = New System.Drawing.Point(238, 222)
        Me.TB_Cijkl_44.Name = "TB_Cijkl_44"
        Me.TB_Cijkl_44.Size = New System.Drawing.Size(52, 20)
        Me.TB_Cijkl_44.TabIndex = 542
        Me.TB_Cijkl_44.Text = "75.11"
        Me.TB_Cijkl_44.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Cijkl_50
        '
        Me.TB_Cijkl_50.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Cijkl_50.Enabled = False
        Me.TB_Cijkl_50.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Cijkl_50.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Cijkl_50.Location = New System.Drawing.Point(26, 243)
        Me.TB_Cijkl_50.Name = "TB_Cijkl_50"
        Me.TB_Cijkl_50.Size = New System.Drawing.Size(52, 20)
        Me.TB_Cijkl_50.TabIndex = 544
        Me.TB_Cijkl_50.Text = "0"
        Me.TB_Cijkl_50.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.BackColor = System.Drawing.Color.Transparent
        Me.Label71.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label71.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label71.Location = New System.Drawing.Point(5, 98)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(159, 15)
        Me.Label71.TabIndex = 550
        Me.Label71.Text = "Stiffness Tensor [Cijkl in GPa]"
        Me.Label71.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label69.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label69.Location = New System.Drawing.Point(2, 162)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(19, 15)
        Me.Label69.TabIndex = 552
        Me.Label69.Text = "22"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TB_Cijkl_45
        '
        Me.TB_Cijkl_45.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Cijkl_45.Enabled = False
        Me.TB_Cijkl_45.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Cijkl_45.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Cijkl_45.Location = New System.Drawing.Point(291, 222)
        Me.TB_Cijkl_45.Name = "TB_Cijkl_45"
        Me.TB_Cijkl_45.Size = New System.Drawing.Size(52, 20)
        Me.TB_Cijkl_45.TabIndex = 543
        Me.TB_Cijkl_45.Text = "0"
        Me.TB_Cijkl_45.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TB_Cijkl_51
        '
        Me.TB_Cijkl_51.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_Cijkl_51.Enabled = False
        Me.TB_Cijkl_51.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TB_Cijkl_51.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TB_Cijkl_51.Location = New System.Drawing.Point(79, 243)
        Me.TB_Cijkl_51.Name = "TB_Cijkl_51"
        Me.TB_Cijkl_51.Size = New System.Drawing.Size(52, 20)
        Me.TB_Cijkl_51.TabIndex = 546
        Me.TB_Cijkl_51.Text = "0"
        Me.TB_Cijkl_51.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label70.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label70.Location = New System.Drawing.Point(2, 141)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(19, 15)
        Me.Label70.TabIndex = 551
        Me.Label70.Text = "11"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CB_TAB_Sol_Material_TractionFree
        '
        Me.CB_TAB_Sol_Material_TractionFree.AutoSize = True
        Me.CB_TAB_Sol_Material_TractionFree.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Sol_Material_TractionFree.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CB_TAB_Sol_Material_TractionFree.ForeColor = System.Drawing.Color.GhostWhite
        Me.CB_TAB_Sol_Material_TractionFree.Location = New System.Drawing.Point(12, 26)
        Me.CB_TAB_Sol_Material_TractionFree.Name = "CB_TAB_Sol_Material_TractionFree"
        Me.CB_TAB_Sol_Material_TractionFree.Size = New System.Drawing.Size(338, 19)
        Me.CB_TAB_Sol_Material_TractionFree.TabIndex = 564
        Me.CB_TAB_Sol_Material_TractionFree.Text = "Assume a Traction-Free Surface Condition in Sample Frame"
        Me.CB_TAB_Sol_Material_TractionFree.UseVisualStyleBackColor = False
        '
        'Lbl_Panel_TAB_Sol_Material
        '
        Me.Lbl_Panel_TAB_Sol_Material.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Lbl_Panel_TAB_Sol_Material.Dock = System.Windows.Forms.DockStyle.Top
        Me.Lbl_Panel_TAB_Sol_Material.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Panel_TAB_Sol_Material.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Panel_TAB_Sol_Material.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_Panel_TAB_Sol_Material.Location = New System.Drawing.Point(0, 0)
        Me.Lbl_Panel_TAB_Sol_Material.Name = "Lbl_Panel_TAB_Sol_Material"
        Me.Lbl_Panel_TAB_Sol_Material.Size = New System.Drawing.Size(360, 19)
        Me.Lbl_Panel_TAB_Sol_Material.TabIndex = 42
        Me.Lbl_Panel_TAB_Sol_Material.Text = "Material"
        Me.Lbl_Panel_TAB_Sol_Material.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_TAB_Sol_CmpOptions
        '
        Me.Panel_TAB_Sol_CmpOptions.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel_TAB_Sol_CmpOptions.Controls.Add(Me.Label104)
        Me.Panel_TAB_Sol_CmpOptions.Controls.Add(Me.NUD_TAB_Adv_Cmp_MinTaskSize)
        Me.Panel_TAB_Sol_CmpOptions.Controls.Add(Me.CB_TAB_Adv_Cmp_HideConsole)
        Me.Panel_TAB_Sol_CmpOptions.Controls.Add(Me.CB_TAB_Adv_Cmp_Randomize)
        Me.Panel_TAB_Sol_CmpOptions.Controls.Add(Me.Label41)
        Me.Panel_TAB_Sol_CmpOptions.Controls.Add(Me.Lbl_TAB_Sol_NbCoreTot)
        Me.Panel_TAB_Sol_CmpOptions.Controls.Add(Me.Label118)
        Me.Panel_TAB_Sol_CmpOptions.Controls.Add(Me.NUD_TAB_Sol_Cmp_NbCoresUsed)
        Me.Panel_TAB_Sol_CmpOptions.Controls.Add(Me.lbl_nb_used_core)
        Me.Panel_TAB_Sol_CmpOptions.Controls.Add(Me.NUD_TAB_Sol_Cmp_AutoSave)
        Me.Panel_TAB_Sol_CmpOptions.Controls.Add(Me.Label44)
        Me.Panel_TAB_Sol_CmpOptions.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Panel_TAB_Sol_CmpOptions.Location = New System.Drawing.Point(3, 548)
        Me.Panel_TAB_Sol_CmpOptions.Name = "Panel_TAB_Sol_CmpOptions"
        Me.Panel_TAB_Sol_CmpOptions.Size = New System.Drawing.Size(360, 165)
        Me.Panel_TAB_Sol_CmpOptions.TabIndex = 584
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.BackColor = System.Drawing.Color.Transparent
        Me.Label104.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label104.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label104.Location = New System.Drawing.Point(9, 136)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(202, 15)
        Me.Label104.TabIndex = 834
        Me.Label104.Text = "Minimum Number of Points per Task"
        Me.Label104.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NUD_TAB_Adv_Cmp_MinTaskSize
        '
        Me.NUD_TAB_Adv_Cmp_MinTaskSize.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Adv_Cmp_MinTaskSize.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Adv_Cmp_MinTaskSize.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Adv_Cmp_MinTaskSize.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_TAB_Adv_Cmp_MinTaskSize.Location = New System.Drawing.Point(215, 134)
        Me.NUD_TAB_Adv_Cmp_MinTaskSize.Maximum = New Decimal(New Integer() {2000, 0, 0, 0})
        Me.NUD_TAB_Adv_Cmp_MinTaskSize.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_TAB_Adv_Cmp_MinTaskSize.Name = "NUD_TAB_Adv_Cmp_MinTaskSize"
        Me.NUD_TAB_Adv_Cmp_MinTaskSize.Size = New System.Drawing.Size(68, 20)
        Me.NUD_TAB_Adv_Cmp_MinTaskSize.TabIndex = 833
        Me.NUD_TAB_Adv_Cmp_MinTaskSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Adv_Cmp_MinTaskSize.Value = New Decimal(New Integer() {40, 0, 0, 0})
        '
        'CB_TAB_Adv_Cmp_HideConsole
        '
        Me.CB_TAB_Adv_Cmp_HideConsole.AutoSize = True
        Me.CB_TAB_Adv_Cmp_HideConsole.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Adv_Cmp_HideConsole.Checked = True
        Me.CB_TAB_Adv_Cmp_HideConsole.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_TAB_Adv_Cmp_HideConsole.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CB_TAB_Adv_Cmp_HideConsole.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Adv_Cmp_HideConsole.Location = New System.Drawing.Point(12, 108)
        Me.CB_TAB_Adv_Cmp_HideConsole.Name = "CB_TAB_Adv_Cmp_HideConsole"
        Me.CB_TAB_Adv_Cmp_HideConsole.Size = New System.Drawing.Size(163, 19)
        Me.CB_TAB_Adv_Cmp_HideConsole.TabIndex = 831
        Me.CB_TAB_Adv_Cmp_HideConsole.Text = "Hide Command Windows"
        Me.CB_TAB_Adv_Cmp_HideConsole.UseVisualStyleBackColor = False
        '
        'CB_TAB_Adv_Cmp_Randomize
        '
        Me.CB_TAB_Adv_Cmp_Randomize.AutoSize = True
        Me.CB_TAB_Adv_Cmp_Randomize.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Adv_Cmp_Randomize.Checked = True
        Me.CB_TAB_Adv_Cmp_Randomize.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_TAB_Adv_Cmp_Randomize.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CB_TAB_Adv_Cmp_Randomize.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Adv_Cmp_Randomize.Location = New System.Drawing.Point(12, 83)
        Me.CB_TAB_Adv_Cmp_Randomize.Name = "CB_TAB_Adv_Cmp_Randomize"
        Me.CB_TAB_Adv_Cmp_Randomize.Size = New System.Drawing.Size(271, 19)
        Me.CB_TAB_Adv_Cmp_Randomize.TabIndex = 832
        Me.CB_TAB_Adv_Cmp_Randomize.Text = "Randomized Points Distribution between Tasks"
        Me.CB_TAB_Adv_Cmp_Randomize.UseVisualStyleBackColor = False
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label41.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label41.Location = New System.Drawing.Point(12, 58)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(149, 15)
        Me.Label41.TabIndex = 595
        Me.Label41.Text = "Autosave Frequency (min.)"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_TAB_Sol_NbCoreTot
        '
        Me.Lbl_TAB_Sol_NbCoreTot.AutoSize = True
        Me.Lbl_TAB_Sol_NbCoreTot.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Sol_NbCoreTot.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Sol_NbCoreTot.ForeColor = System.Drawing.Color.GreenYellow
        Me.Lbl_TAB_Sol_NbCoreTot.Location = New System.Drawing.Point(246, 31)
        Me.Lbl_TAB_Sol_NbCoreTot.Name = "Lbl_TAB_Sol_NbCoreTot"
        Me.Lbl_TAB_Sol_NbCoreTot.Size = New System.Drawing.Size(90, 15)
        Me.Lbl_TAB_Sol_NbCoreTot.TabIndex = 594
        Me.Lbl_TAB_Sol_NbCoreTot.Text = "(Maximum: XX)"
        Me.Lbl_TAB_Sol_NbCoreTot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label118
        '
        Me.Label118.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label118.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label118.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label118.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label118.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label118.Location = New System.Drawing.Point(0, 0)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(360, 19)
        Me.Label118.TabIndex = 42
        Me.Label118.Text = "Computation Options"
        Me.Label118.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NUD_TAB_Sol_Cmp_NbCoresUsed
        '
        Me.NUD_TAB_Sol_Cmp_NbCoresUsed.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Sol_Cmp_NbCoresUsed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Sol_Cmp_NbCoresUsed.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Sol_Cmp_NbCoresUsed.Location = New System.Drawing.Point(168, 30)
        Me.NUD_TAB_Sol_Cmp_NbCoresUsed.Maximum = New Decimal(New Integer() {128, 0, 0, 0})
        Me.NUD_TAB_Sol_Cmp_NbCoresUsed.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_TAB_Sol_Cmp_NbCoresUsed.Name = "NUD_TAB_Sol_Cmp_NbCoresUsed"
        Me.NUD_TAB_Sol_Cmp_NbCoresUsed.Size = New System.Drawing.Size(68, 20)
        Me.NUD_TAB_Sol_Cmp_NbCoresUsed.TabIndex = 442
        Me.NUD_TAB_Sol_Cmp_NbCoresUsed.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Sol_Cmp_NbCoresUsed.Value = New Decimal(New Integer() {32, 0, 0, 0})
        '
        'lbl_nb_used_core
        '
        Me.lbl_nb_used_core.AutoSize = True
        Me.lbl_nb_used_core.BackColor = System.Drawing.Color.Transparent
        Me.lbl_nb_used_core.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lbl_nb_used_core.ForeColor = System.Drawing.Color.GhostWhite
        Me.lbl_nb_used_core.Location = New System.Drawing.Point(10, 31)
        Me.lbl_nb_used_core.Name = "lbl_nb_used_core"
        Me.lbl_nb_used_core.Size = New System.Drawing.Size(152, 15)
        Me.lbl_nb_used_core.TabIndex = 443
        Me.lbl_nb_used_core.Text = "Number of used CPU-cores"
        Me.lbl_nb_used_core.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NUD_TAB_Sol_Cmp_AutoSave
        '
        Me.NUD_TAB_Sol_Cmp_AutoSave.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Sol_Cmp_AutoSave.DecimalPlaces = 1
        Me.NUD_TAB_Sol_Cmp_AutoSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Sol_Cmp_AutoSave.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Sol_Cmp_AutoSave.Location = New System.Drawing.Point(168, 57)
        Me.NUD_TAB_Sol_Cmp_AutoSave.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.NUD_TAB_Sol_Cmp_AutoSave.Minimum = New Decimal(New Integer() {16, 0, 0, 196608})
        Me.NUD_TAB_Sol_Cmp_AutoSave.Name = "NUD_TAB_Sol_Cmp_AutoSave"
        Me.NUD_TAB_Sol_Cmp_AutoSave.Size = New System.Drawing.Size(68, 20)
        Me.NUD_TAB_Sol_Cmp_AutoSave.TabIndex = 498
        Me.NUD_TAB_Sol_Cmp_AutoSave.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Sol_Cmp_AutoSave.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label44.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label44.Location = New System.Drawing.Point(246, 58)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(50, 15)
        Me.Label44.TabIndex = 499
        Me.Label44.Text = "minutes"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TAB_Res
        '
        Me.TAB_Res.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Res.Controls.Add(Me.Btn_TAB_Res_ExportResults)
        Me.TAB_Res.Controls.Add(Me.FlowLayoutPanel4)
        Me.TAB_Res.Controls.Add(Me.Panel7)
        Me.TAB_Res.Controls.Add(Me.Label18)
        Me.TAB_Res.Controls.Add(Me.Label46)
        Me.TAB_Res.Controls.Add(Me.Label108)
        Me.TAB_Res.Controls.Add(Me.Label110)
        Me.TAB_Res.Controls.Add(Me.Label114)
        Me.TAB_Res.Controls.Add(Me.Label115)
        Me.TAB_Res.Controls.Add(Me.Label116)
        Me.TAB_Res.Controls.Add(Me.Label117)
        Me.TAB_Res.Controls.Add(Me.FlowLayoutPanel2)
        Me.TAB_Res.Controls.Add(Me.FlowLayoutPanel3)
        Me.TAB_Res.Controls.Add(Me.Label189)
        Me.TAB_Res.Controls.Add(Me.Label190)
        Me.TAB_Res.Controls.Add(Me.Label191)
        Me.TAB_Res.Controls.Add(Me.Label194)
        Me.TAB_Res.Controls.Add(Me.Label195)
        Me.TAB_Res.Controls.Add(Me.Label196)
        Me.TAB_Res.Controls.Add(Me.Btn_TAB_Res_DrawMaps)
        Me.TAB_Res.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TAB_Res.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Res.Name = "TAB_Res"
        Me.TAB_Res.Size = New System.Drawing.Size(1241, 704)
        Me.TAB_Res.TabIndex = 26
        Me.TAB_Res.Text = "6. Results Display"
        '
        'Btn_TAB_Res_ExportResults
        '
        Me.Btn_TAB_Res_ExportResults.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_TAB_Res_ExportResults.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_TAB_Res_ExportResults.FlatAppearance.BorderSize = 0
        Me.Btn_TAB_Res_ExportResults.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_Res_ExportResults.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_TAB_Res_ExportResults.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_TAB_Res_ExportResults.Location = New System.Drawing.Point(1002, 521)
        Me.Btn_TAB_Res_ExportResults.Name = "Btn_TAB_Res_ExportResults"
        Me.Btn_TAB_Res_ExportResults.Size = New System.Drawing.Size(174, 56)
        Me.Btn_TAB_Res_ExportResults.TabIndex = 781
        Me.Btn_TAB_Res_ExportResults.Text = "Export plotted Results" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "to *.txt file"
        Me.Btn_TAB_Res_ExportResults.UseVisualStyleBackColor = False
        Me.Btn_TAB_Res_ExportResults.Visible = False
        '
        'FlowLayoutPanel4
        '
        Me.FlowLayoutPanel4.Controls.Add(Me.Panel34)
        Me.FlowLayoutPanel4.Controls.Add(Me.Panel39)
        Me.FlowLayoutPanel4.Controls.Add(Me.Panel35)
        Me.FlowLayoutPanel4.Controls.Add(Me.Panel40)
        Me.FlowLayoutPanel4.Controls.Add(Me.Panel36)
        Me.FlowLayoutPanel4.Controls.Add(Me.Panel41)
        Me.FlowLayoutPanel4.Controls.Add(Me.Panel43)
        Me.FlowLayoutPanel4.Controls.Add(Me.Panel42)
        Me.FlowLayoutPanel4.Controls.Add(Me.Panel37)
        Me.FlowLayoutPanel4.Controls.Add(Me.Panel70)
        Me.FlowLayoutPanel4.Controls.Add(Me.Panel52)
        Me.FlowLayoutPanel4.Controls.Add(Me.Panel72)
        Me.FlowLayoutPanel4.Controls.Add(Me.Panel73)
        Me.FlowLayoutPanel4.Location = New System.Drawing.Point(769, 78)
        Me.FlowLayoutPanel4.Name = "FlowLayoutPanel4"
        Me.FlowLayoutPanel4.Size = New System.Drawing.Size(102, 661)
        Me.FlowLayoutPanel4.TabIndex = 778
        '
        'Panel34
        '
        Me.Panel34.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel34.Controls.Add(Me.RB_TAB_Res_Unit_Wij_DEG)
        Me.Panel34.Controls.Add(Me.RB_TAB_Res_Unit_Wij_RAD)
        Me.Panel34.Location = New System.Drawing.Point(3, 3)
        Me.Panel34.Name = "Panel34"
        Me.Panel34.Size = New System.Drawing.Size(97, 54)
        Me.Panel34.TabIndex = 748
        '
        'RB_TAB_Res_Unit_Wij_DEG
        '
        Me.RB_TAB_Res_Unit_Wij_DEG.AutoSize = True
        Me.RB_TAB_Res_Unit_Wij_DEG.BackColor = System.Drawing.Color.Transparent
        Me.RB_TAB_Res_Unit_Wij_DEG.Checked = True
        Me.RB_TAB_Res_Unit_Wij_DEG.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_TAB_Res_Unit_Wij_DEG.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_TAB_Res_Unit_Wij_DEG.Location = New System.Drawing.Point(13, 7)
        Me.RB_TAB_Res_Unit_Wij_DEG.Name = "RB_TAB_Res_Unit_Wij_DEG"
        Me.RB_TAB_Res_Unit_Wij_DEG.Size = New System.Drawing.Size(67, 19)
        Me.RB_TAB_Res_Unit_Wij_DEG.TabIndex = 722
        Me.RB_TAB_Res_Unit_Wij_DEG.TabStop = True
        Me.RB_TAB_Res_Unit_Wij_DEG.Text = "Degrees"
        Me.RB_TAB_Res_Unit_Wij_DEG.UseVisualStyleBackColor = False
        '
        'RB_TAB_Res_Unit_Wij_RAD
        '
        Me.RB_TAB_Res_Unit_Wij_RAD.AutoSize = True
        Me.RB_TAB_Res_Unit_Wij_RAD.BackColor = System.Drawing.Color.Transparent
        Me.RB_TAB_Res_Unit_Wij_RAD.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_TAB_Res_Unit_Wij_RAD.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_TAB_Res_Unit_Wij_RAD.Location = New System.Drawing.Point(13, 30)
        Me.RB_TAB_Res_Unit_Wij_RAD.Name = "RB_TAB_Res_Unit_Wij_RAD"
        Me.RB_TAB_Res_Unit_Wij_RAD.Size = New System.Drawing.Size(66, 19)
        Me.RB_TAB_Res_Unit_Wij_RAD.TabIndex = 723
        Me.RB_TAB_Res_Unit_Wij_RAD.Text = "Radians"
        Me.RB_TAB_Res_Unit_Wij_RAD.UseVisualStyleBackColor = False
        '
        'Panel39
        '
        Me.Panel39.Location = New System.Drawing.Point(3, 63)
        Me.Panel39.Name = "Panel39"
        Me.Panel39.Size = New System.Drawing.Size(98, 5)
        Me.Panel39.TabIndex = 752
        '
        'Panel35
        '
        Me.Panel35.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel35.Controls.Add(Me.RB_TAB_Res_Unit_Eij_Std)
        Me.Panel35.Controls.Add(Me.RB_TAB_Res_Unit_Eij_µst)
        Me.Panel35.Location = New System.Drawing.Point(3, 74)
        Me.Panel35.Name = "Panel35"
        Me.Panel35.Size = New System.Drawing.Size(98, 54)
        Me.Panel35.TabIndex = 749
        '
        'RB_TAB_Res_Unit_Eij_Std
        '
        Me.RB_TAB_Res_Unit_Eij_Std.AutoSize = True
        Me.RB_TAB_Res_Unit_Eij_Std.BackColor = System.Drawing.Color.Transparent
        Me.RB_TAB_Res_Unit_Eij_Std.Checked = True
        Me.RB_TAB_Res_Unit_Eij_Std.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_TAB_Res_Unit_Eij_Std.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_TAB_Res_Unit_Eij_Std.Location = New System.Drawing.Point(14, 5)
        Me.RB_TAB_Res_Unit_Eij_Std.Name = "RB_TAB_Res_Unit_Eij_Std"
        Me.RB_TAB_Res_Unit_Eij_Std.Size = New System.Drawing.Size(72, 19)
        Me.RB_TAB_Res_Unit_Eij_Std.TabIndex = 726
        Me.RB_TAB_Res_Unit_Eij_Std.TabStop = True
        Me.RB_TAB_Res_Unit_Eij_Std.Text = "Standard"
        Me.RB_TAB_Res_Unit_Eij_Std.UseVisualStyleBackColor = False
        '
        'RB_TAB_Res_Unit_Eij_µst
        '
        Me.RB_TAB_Res_Unit_Eij_µst.AutoSize = True
        Me.RB_TAB_Res_Unit_Eij_µst.BackColor = System.Drawing.Color.Transparent
        Me.RB_TAB_Res_Unit_Eij_µst.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_TAB_Res_Unit_Eij_µst.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_TAB_Res_Unit_Eij_µst.Location = New System.Drawing.Point(14, 30)
        Me.RB_TAB_Res_Unit_Eij_µst.Name = "RB_TAB_Res_Unit_Eij_µst"
        Me.RB_TAB_Res_Unit_Eij_µst.Size = New System.Drawing.Size(61, 19)
        Me.RB_TAB_Res_Unit_Eij_µst.TabIndex = 727
        Me.RB_TAB_Res_Unit_Eij_µst.Text = "µstrain"
        Me.RB_TAB_Res_Unit_Eij_µst.UseVisualStyleBackColor = False
        '
        'Panel40
        '
        Me.Panel40.Location = New System.Drawing.Point(3, 134)
        Me.Panel40.Name = "Panel40"
        Me.Panel40.Size = New System.Drawing.Size(98, 5)
        Me.Panel40.TabIndex = 753
        '
        'Panel36
        '
        Me.Panel36.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel36.Controls.Add(Me.CB_TAB_Res_Unit_Sij_SameRange)
        Me.Panel36.Controls.Add(Me.RB_TAB_Res_Unit_Sij_MPa)
        Me.Panel36.Controls.Add(Me.RB_TAB_Res_Unit_Sij_GPa)
        Me.Panel36.Location = New System.Drawing.Point(3, 145)
        Me.Panel36.Name = "Panel36"
        Me.Panel36.Size = New System.Drawing.Size(98, 84)
        Me.Panel36.TabIndex = 750
        '
        'CB_TAB_Res_Unit_Sij_SameRange
        '
        Me.CB_TAB_Res_Unit_Sij_SameRange.AutoSize = True
        Me.CB_TAB_Res_Unit_Sij_SameRange.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Res_Unit_Sij_SameRange.Checked = True
        Me.CB_TAB_Res_Unit_Sij_SameRange.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_TAB_Res_Unit_Sij_SameRange.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Res_Unit_Sij_SameRange.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Res_Unit_Sij_SameRange.Location = New System.Drawing.Point(2, 64)
        Me.CB_TAB_Res_Unit_Sij_SameRange.Name = "CB_TAB_Res_Unit_Sij_SameRange"
        Me.CB_TAB_Res_Unit_Sij_SameRange.Size = New System.Drawing.Size(95, 19)
        Me.CB_TAB_Res_Unit_Sij_SameRange.TabIndex = 792
        Me.CB_TAB_Res_Unit_Sij_SameRange.Text = "Same Range"
        Me.CB_TAB_Res_Unit_Sij_SameRange.UseVisualStyleBackColor = False
        '
        'RB_TAB_Res_Unit_Sij_MPa
        '
        Me.RB_TAB_Res_Unit_Sij_MPa.AutoSize = True
        Me.RB_TAB_Res_Unit_Sij_MPa.BackColor = System.Drawing.Color.Transparent
        Me.RB_TAB_Res_Unit_Sij_MPa.Checked = True
        Me.RB_TAB_Res_Unit_Sij_MPa.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_TAB_Res_Unit_Sij_MPa.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_TAB_Res_Unit_Sij_MPa.Location = New System.Drawing.Point(14, 11)
        Me.RB_TAB_Res_Unit_Sij_MPa.Name = "RB_TAB_Res_Unit_Sij_MPa"
        Me.RB_TAB_Res_Unit_Sij_MPa.Size = New System.Drawing.Size(49, 19)
        Me.RB_TAB_Res_Unit_Sij_MPa.TabIndex = 724
        Me.RB_TAB_Res_Unit_Sij_MPa.TabStop = True
        Me.RB_TAB_Res_Unit_Sij_MPa.Text = "MPa"
        Me.RB_TAB_Res_Unit_Sij_MPa.UseVisualStyleBackColor = False
        '
        'RB_TAB_Res_Unit_Sij_GPa
        '
        Me.RB_TAB_Res_Unit_Sij_GPa.AutoSize = True
        Me.RB_TAB_Res_Unit_Sij_GPa.BackColor = System.Drawing.Color.Transparent
        Me.RB_TAB_Res_Unit_Sij_GPa.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_TAB_Res_Unit_Sij_GPa.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_TAB_Res_Unit_Sij_GPa.Location = New System.Drawing.Point(14, 36)
        Me.RB_TAB_Res_Unit_Sij_GPa.Name = "RB_TAB_Res_Unit_Sij_GPa"
        Me.RB_TAB_Res_Unit_Sij_GPa.Size = New System.Drawing.Size(46, 19)
        Me.RB_TAB_Res_Unit_Sij_GPa.TabIndex = 725
        Me.RB_TAB_Res_Unit_Sij_GPa.Text = "GPa"
        Me.RB_TAB_Res_Unit_Sij_GPa.UseVisualStyleBackColor = False
        '
        'Panel41
        '
        Me.Panel41.Location = New System.Drawing.Point(3, 235)
        Me.Panel41.Name = "Panel41"
        Me.Panel41.Size = New System.Drawing.Size(98, 5)
        Me.Panel41.TabIndex = 753
        '
        'Panel43
        '
        Me.Panel43.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel43.Location = New System.Drawing.Point(3, 246)
        Me.Panel43.Name = "Panel43"
        Me.Panel43.Size = New System.Drawing.Size(98, 24)
        Me.Panel43.TabIndex = 755
        Me.Panel43.Visible = False
        '
        'Panel42
        '
        Me.Panel42.Location = New System.Drawing.Point(3, 276)
        Me.Panel42.Name = "Panel42"
        Me.Panel42.Size = New System.Drawing.Size(98, 5)
        Me.Panel42.TabIndex = 754
        '
        'Panel37
        '
        Me.Panel37.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel37.Controls.Add(Me.CB_TAB_Res_Unit_GND_SameRange)
        Me.Panel37.Controls.Add(Me.NUD_TAB_Res_Unit_GND_bnorm)
        Me.Panel37.Controls.Add(Me.RB_TAB_Res_Unit_GND_µm)
        Me.Panel37.Controls.Add(Me.RB_TAB_Res_Unit_GND_m2)
        Me.Panel37.Controls.Add(Me.Lbl_TAB_Res_Burgers)
        Me.Panel37.Location = New System.Drawing.Point(3, 287)
        Me.Panel37.Name = "Panel37"
        Me.Panel37.Size = New System.Drawing.Size(98, 114)
        Me.Panel37.TabIndex = 751
        '
        'CB_TAB_Res_Unit_GND_SameRange
        '
        Me.CB_TAB_Res_Unit_GND_SameRange.AutoSize = True
        Me.CB_TAB_Res_Unit_GND_SameRange.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Res_Unit_GND_SameRange.Checked = True
        Me.CB_TAB_Res_Unit_GND_SameRange.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_TAB_Res_Unit_GND_SameRange.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Res_Unit_GND_SameRange.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Res_Unit_GND_SameRange.Location = New System.Drawing.Point(1, 93)
        Me.CB_TAB_Res_Unit_GND_SameRange.Name = "CB_TAB_Res_Unit_GND_SameRange"
        Me.CB_TAB_Res_Unit_GND_SameRange.Size = New System.Drawing.Size(95, 19)
        Me.CB_TAB_Res_Unit_GND_SameRange.TabIndex = 791
        Me.CB_TAB_Res_Unit_GND_SameRange.Text = "Same Range"
        Me.CB_TAB_Res_Unit_GND_SameRange.UseVisualStyleBackColor = False
        '
        'NUD_TAB_Res_Unit_GND_bnorm
        '
        Me.NUD_TAB_Res_Unit_GND_bnorm.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_Unit_GND_bnorm.DecimalPlaces = 3
        Me.NUD_TAB_Res_Unit_GND_bnorm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_Unit_GND_bnorm.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_Unit_GND_bnorm.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_TAB_Res_Unit_GND_bnorm.Location = New System.Drawing.Point(13, 69)
        Me.NUD_TAB_Res_Unit_GND_bnorm.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.NUD_TAB_Res_Unit_GND_bnorm.Name = "NUD_TAB_Res_Unit_GND_bnorm"
        Me.NUD_TAB_Res_Unit_GND_bnorm.Size = New System.Drawing.Size(68, 20)
        Me.NUD_TAB_Res_Unit_GND_bnorm.TabIndex = 731
        Me.NUD_TAB_Res_Unit_GND_bnorm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Res_Unit_GND_bnorm.Value = New Decimal(New Integer() {255, 0, 0, 131072})
        '
        'RB_TAB_Res_Unit_GND_µm
        '
        Me.RB_TAB_Res_Unit_GND_µm.AutoSize = True
        Me.RB_TAB_Res_Unit_GND_µm.BackColor = System.Drawing.Color.Transparent
        Me.RB_TAB_Res_Unit_GND_µm.Checked = True
        Me.RB_TAB_Res_Unit_GND_µm.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_TAB_Res_Unit_GND_µm.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_TAB_Res_Unit_GND_µm.Location = New System.Drawing.Point(14, 4)
        Me.RB_TAB_Res_Unit_GND_µm.Name = "RB_TAB_Res_Unit_GND_µm"
        Me.RB_TAB_Res_Unit_GND_µm.Size = New System.Drawing.Size(54, 19)
        Me.RB_TAB_Res_Unit_GND_µm.TabIndex = 728
        Me.RB_TAB_Res_Unit_GND_µm.TabStop = True
        Me.RB_TAB_Res_Unit_GND_µm.Text = "1/µm"
        Me.RB_TAB_Res_Unit_GND_µm.UseVisualStyleBackColor = False
        '
        'RB_TAB_Res_Unit_GND_m2
        '
        Me.RB_TAB_Res_Unit_GND_m2.AutoSize = True
        Me.RB_TAB_Res_Unit_GND_m2.BackColor = System.Drawing.Color.Transparent
        Me.RB_TAB_Res_Unit_GND_m2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.RB_TAB_Res_Unit_GND_m2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.RB_TAB_Res_Unit_GND_m2.Location = New System.Drawing.Point(14, 26)
        Me.RB_TAB_Res_Unit_GND_m2.Name = "RB_TAB_Res_Unit_GND_m2"
        Me.RB_TAB_Res_Unit_GND_m2.Size = New System.Drawing.Size(51, 19)
        Me.RB_TAB_Res_Unit_GND_m2.TabIndex = 729
        Me.RB_TAB_Res_Unit_GND_m2.Text = "1/m²"
        Me.RB_TAB_Res_Unit_GND_m2.UseVisualStyleBackColor = False
        '
        'Lbl_TAB_Res_Burgers
        '
        Me.Lbl_TAB_Res_Burgers.AutoSize = True
        Me.Lbl_TAB_Res_Burgers.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Res_Burgers.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Res_Burgers.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Res_Burgers.Location = New System.Drawing.Point(10, 49)
        Me.Lbl_TAB_Res_Burgers.Name = "Lbl_TAB_Res_Burgers"
        Me.Lbl_TAB_Res_Burgers.Size = New System.Drawing.Size(71, 15)
        Me.Lbl_TAB_Res_Burgers.TabIndex = 730
        Me.Lbl_TAB_Res_Burgers.Text = "Burgers [A°]"
        '
        'Panel70
        '
        Me.Panel70.Location = New System.Drawing.Point(3, 407)
        Me.Panel70.Name = "Panel70"
        Me.Panel70.Size = New System.Drawing.Size(98, 5)
        Me.Panel70.TabIndex = 780
        '
        'Panel52
        '
        Me.Panel52.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel52.Location = New System.Drawing.Point(3, 418)
        Me.Panel52.Name = "Panel52"
        Me.Panel52.Size = New System.Drawing.Size(98, 84)
        Me.Panel52.TabIndex = 779
        '
        'Panel72
        '
        Me.Panel72.Location = New System.Drawing.Point(3, 508)
        Me.Panel72.Name = "Panel72"
        Me.Panel72.Size = New System.Drawing.Size(98, 5)
        Me.Panel72.TabIndex = 781
        '
        'Panel73
        '
        Me.Panel73.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel73.Controls.Add(Me.CB_TAB_Res_Unit_IND_SameRange)
        Me.Panel73.Controls.Add(Me.Label175)
        Me.Panel73.Location = New System.Drawing.Point(3, 519)
        Me.Panel73.Name = "Panel73"
        Me.Panel73.Size = New System.Drawing.Size(98, 114)
        Me.Panel73.TabIndex = 782
        '
        'CB_TAB_Res_Unit_IND_SameRange
        '
        Me.CB_TAB_Res_Unit_IND_SameRange.AutoSize = True
        Me.CB_TAB_Res_Unit_IND_SameRange.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Res_Unit_IND_SameRange.Checked = True
        Me.CB_TAB_Res_Unit_IND_SameRange.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_TAB_Res_Unit_IND_SameRange.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Res_Unit_IND_SameRange.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Res_Unit_IND_SameRange.Location = New System.Drawing.Point(4, 51)
        Me.CB_TAB_Res_Unit_IND_SameRange.Name = "CB_TAB_Res_Unit_IND_SameRange"
        Me.CB_TAB_Res_Unit_IND_SameRange.Size = New System.Drawing.Size(15, 14)
        Me.CB_TAB_Res_Unit_IND_SameRange.TabIndex = 797
        Me.CB_TAB_Res_Unit_IND_SameRange.UseVisualStyleBackColor = False
        '
        'Label175
        '
        Me.Label175.AutoSize = True
        Me.Label175.BackColor = System.Drawing.Color.Transparent
        Me.Label175.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label175.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label175.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label175.Location = New System.Drawing.Point(6, 49)
        Me.Label175.Name = "Label175"
        Me.Label175.Size = New System.Drawing.Size(89, 30)
        Me.Label175.TabIndex = 796
        Me.Label175.Text = "    Same values" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "as for HR-EBSD"
        Me.Label175.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel7.Controls.Add(Me.Btn_TAB_Res_PlotOpt_Colorbar_PosNeg)
        Me.Panel7.Controls.Add(Me.Btn_TAB_Res_PlotOpt_Colorbar_Pos)
        Me.Panel7.Controls.Add(Me.Lbl_TAB_Res_PlotOpt_Mask_Exclu_Deso)
        Me.Panel7.Controls.Add(Me.Lbl_TAB_Res_PlotOpt_Exclu_Unit_Svm)
        Me.Panel7.Controls.Add(Me.Lbl_TAB_Res_PlotOpt_Exclu_Unit_Evm)
        Me.Panel7.Controls.Add(Me.Lbl_TAB_Res_PlotOpt_Exclu_Unit_Iter)
        Me.Panel7.Controls.Add(Me.CB_TAB_Res_PlotOpt_Exclu_Deso)
        Me.Panel7.Controls.Add(Me.NUD_TAB_Res_PlotOpt_Exclu_Svm)
        Me.Panel7.Controls.Add(Me.NUD_TAB_Res_PlotOpt_Exclu_Deso)
        Me.Panel7.Controls.Add(Me.CB_TAB_Res_PlotOpt_Exclu_Svm)
        Me.Panel7.Controls.Add(Me.NUD_TAB_Res_PlotOpt_Exclu_Evm)
        Me.Panel7.Controls.Add(Me.NUD_TAB_Res_PlotOpt_Exclu_Iter)
        Me.Panel7.Controls.Add(Me.Btn_TAB_Res_PlotOpt_Exclu_Color)
        Me.Panel7.Controls.Add(Me.CB_TAB_Res_PlotOpt_Exclu_Evm)
        Me.Panel7.Controls.Add(Me.CB_TAB_Res_PlotOpt_Exclu_Iter)
        Me.Panel7.Controls.Add(Me.Label146)
        Me.Panel7.Controls.Add(Me.NUD_TAB_Res_PlotOpt_TALLAZA_Thick)
        Me.Panel7.Controls.Add(Me.Label144)
        Me.Panel7.Controls.Add(Me.Btn_TAB_Res_PlotOpt_TALLAZA_Color)
        Me.Panel7.Controls.Add(Me.CB_TAB_Res_PlotOpt_TALLAZA)
        Me.Panel7.Controls.Add(Me.Label143)
        Me.Panel7.Controls.Add(Me.Panel_TAB_Res_PlotOpt_ShowRefOpt)
        Me.Panel7.Controls.Add(Me.Label137)
        Me.Panel7.Controls.Add(Me.Label136)
        Me.Panel7.Controls.Add(Me.Label107)
        Me.Panel7.Controls.Add(Me.CB_TAB_Res_PlotOpt_Logscale)
        Me.Panel7.Controls.Add(Me.Label39)
        Me.Panel7.Controls.Add(Me.CB_TAB_Res_PlotOpt_ShowRef)
        Me.Panel7.Location = New System.Drawing.Point(876, 78)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(303, 438)
        Me.Panel7.TabIndex = 777
        '
        'Btn_TAB_Res_PlotOpt_Colorbar_PosNeg
        '
        Me.Btn_TAB_Res_PlotOpt_Colorbar_PosNeg.Location = New System.Drawing.Point(159, 20)
        Me.Btn_TAB_Res_PlotOpt_Colorbar_PosNeg.Name = "Btn_TAB_Res_PlotOpt_Colorbar_PosNeg"
        Me.Btn_TAB_Res_PlotOpt_Colorbar_PosNeg.Size = New System.Drawing.Size(118, 23)
        Me.Btn_TAB_Res_PlotOpt_Colorbar_PosNeg.TabIndex = 810
        Me.Btn_TAB_Res_PlotOpt_Colorbar_PosNeg.Text = "image cb posneg"
        Me.Btn_TAB_Res_PlotOpt_Colorbar_PosNeg.UseVisualStyleBackColor = True
        '
        'Btn_TAB_Res_PlotOpt_Colorbar_Pos
        '
        Me.Btn_TAB_Res_PlotOpt_Colorbar_Pos.Location = New System.Drawing.Point(159, 49)
        Me.Btn_TAB_Res_PlotOpt_Colorbar_Pos.Name = "Btn_TAB_Res_PlotOpt_Colorbar_Pos"
        Me.Btn_TAB_Res_PlotOpt_Colorbar_Pos.Size = New System.Drawing.Size(118, 23)
        Me.Btn_TAB_Res_PlotOpt_Colorbar_Pos.TabIndex = 809
        Me.Btn_TAB_Res_PlotOpt_Colorbar_Pos.Text = "image cb pos"
        Me.Btn_TAB_Res_PlotOpt_Colorbar_Pos.UseVisualStyleBackColor = True
        '
        'Lbl_TAB_Res_PlotOpt_Mask_Exclu_Deso
        '
        Me.Lbl_TAB_Res_PlotOpt_Mask_Exclu_Deso.AutoSize = True
        Me.Lbl_TAB_Res_PlotOpt_Mask_Exclu_Deso.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Res_PlotOpt_Mask_Exclu_Deso.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Res_PlotOpt_Mask_Exclu_Deso.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Res_PlotOpt_Mask_Exclu_Deso.Location = New System.Drawing.Point(246, 350)
        Me.Lbl_TAB_Res_PlotOpt_Mask_Exclu_Deso.Name = "Lbl_TAB_Res_PlotOpt_Mask_Exclu_Deso"
        Me.Lbl_TAB_Res_PlotOpt_Mask_Exclu_Deso.Size = New System.Drawing.Size(20, 15)
        Me.Lbl_TAB_Res_PlotOpt_Mask_Exclu_Deso.TabIndex = 808
        Me.Lbl_TAB_Res_PlotOpt_Mask_Exclu_Deso.Text = "[°]"
        Me.Lbl_TAB_Res_PlotOpt_Mask_Exclu_Deso.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_TAB_Res_PlotOpt_Exclu_Unit_Svm
        '
        Me.Lbl_TAB_Res_PlotOpt_Exclu_Unit_Svm.AutoSize = True
        Me.Lbl_TAB_Res_PlotOpt_Exclu_Unit_Svm.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Res_PlotOpt_Exclu_Unit_Svm.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Res_PlotOpt_Exclu_Unit_Svm.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Res_PlotOpt_Exclu_Unit_Svm.Location = New System.Drawing.Point(246, 402)
        Me.Lbl_TAB_Res_PlotOpt_Exclu_Unit_Svm.Name = "Lbl_TAB_Res_PlotOpt_Exclu_Unit_Svm"
        Me.Lbl_TAB_Res_PlotOpt_Exclu_Unit_Svm.Size = New System.Drawing.Size(39, 15)
        Me.Lbl_TAB_Res_PlotOpt_Exclu_Unit_Svm.TabIndex = 807
        Me.Lbl_TAB_Res_PlotOpt_Exclu_Unit_Svm.Text = "[MPa]"
        Me.Lbl_TAB_Res_PlotOpt_Exclu_Unit_Svm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_TAB_Res_PlotOpt_Exclu_Unit_Evm
        '
        Me.Lbl_TAB_Res_PlotOpt_Exclu_Unit_Evm.AutoSize = True
        Me.Lbl_TAB_Res_PlotOpt_Exclu_Unit_Evm.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Res_PlotOpt_Exclu_Unit_Evm.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Res_PlotOpt_Exclu_Unit_Evm.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Res_PlotOpt_Exclu_Unit_Evm.Location = New System.Drawing.Point(246, 376)
        Me.Lbl_TAB_Res_PlotOpt_Exclu_Unit_Evm.Name = "Lbl_TAB_Res_PlotOpt_Exclu_Unit_Evm"
        Me.Lbl_TAB_Res_PlotOpt_Exclu_Unit_Evm.Size = New System.Drawing.Size(51, 15)
        Me.Lbl_TAB_Res_PlotOpt_Exclu_Unit_Evm.TabIndex = 806
        Me.Lbl_TAB_Res_PlotOpt_Exclu_Unit_Evm.Text = "[µstrain]"
        Me.Lbl_TAB_Res_PlotOpt_Exclu_Unit_Evm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_TAB_Res_PlotOpt_Exclu_Unit_Iter
        '
        Me.Lbl_TAB_Res_PlotOpt_Exclu_Unit_Iter.AutoSize = True
        Me.Lbl_TAB_Res_PlotOpt_Exclu_Unit_Iter.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Res_PlotOpt_Exclu_Unit_Iter.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Res_PlotOpt_Exclu_Unit_Iter.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Res_PlotOpt_Exclu_Unit_Iter.Location = New System.Drawing.Point(246, 324)
        Me.Lbl_TAB_Res_PlotOpt_Exclu_Unit_Iter.Name = "Lbl_TAB_Res_PlotOpt_Exclu_Unit_Iter"
        Me.Lbl_TAB_Res_PlotOpt_Exclu_Unit_Iter.Size = New System.Drawing.Size(20, 15)
        Me.Lbl_TAB_Res_PlotOpt_Exclu_Unit_Iter.TabIndex = 805
        Me.Lbl_TAB_Res_PlotOpt_Exclu_Unit_Iter.Text = "[-]"
        Me.Lbl_TAB_Res_PlotOpt_Exclu_Unit_Iter.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CB_TAB_Res_PlotOpt_Exclu_Deso
        '
        Me.CB_TAB_Res_PlotOpt_Exclu_Deso.AutoSize = True
        Me.CB_TAB_Res_PlotOpt_Exclu_Deso.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Res_PlotOpt_Exclu_Deso.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Res_PlotOpt_Exclu_Deso.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Res_PlotOpt_Exclu_Deso.Location = New System.Drawing.Point(24, 348)
        Me.CB_TAB_Res_PlotOpt_Exclu_Deso.Name = "CB_TAB_Res_PlotOpt_Exclu_Deso"
        Me.CB_TAB_Res_PlotOpt_Exclu_Deso.Size = New System.Drawing.Size(114, 19)
        Me.CB_TAB_Res_PlotOpt_Exclu_Deso.TabIndex = 804
        Me.CB_TAB_Res_PlotOpt_Exclu_Deso.Text = "Disorientation >"
        Me.CB_TAB_Res_PlotOpt_Exclu_Deso.UseVisualStyleBackColor = False
        '
        'NUD_TAB_Res_PlotOpt_Exclu_Svm
        '
        Me.NUD_TAB_Res_PlotOpt_Exclu_Svm.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_PlotOpt_Exclu_Svm.DecimalPlaces = 3
        Me.NUD_TAB_Res_PlotOpt_Exclu_Svm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_PlotOpt_Exclu_Svm.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_PlotOpt_Exclu_Svm.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_TAB_Res_PlotOpt_Exclu_Svm.Location = New System.Drawing.Point(152, 399)
        Me.NUD_TAB_Res_PlotOpt_Exclu_Svm.Maximum = New Decimal(New Integer() {1661992960, 1808227885, 5, 0})
        Me.NUD_TAB_Res_PlotOpt_Exclu_Svm.Name = "NUD_TAB_Res_PlotOpt_Exclu_Svm"
        Me.NUD_TAB_Res_PlotOpt_Exclu_Svm.Size = New System.Drawing.Size(88, 20)
        Me.NUD_TAB_Res_PlotOpt_Exclu_Svm.TabIndex = 803
        Me.NUD_TAB_Res_PlotOpt_Exclu_Svm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Res_PlotOpt_Exclu_Svm.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NUD_TAB_Res_PlotOpt_Exclu_Deso
        '
        Me.NUD_TAB_Res_PlotOpt_Exclu_Deso.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_PlotOpt_Exclu_Deso.DecimalPlaces = 3
        Me.NUD_TAB_Res_PlotOpt_Exclu_Deso.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_PlotOpt_Exclu_Deso.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_PlotOpt_Exclu_Deso.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_TAB_Res_PlotOpt_Exclu_Deso.Location = New System.Drawing.Point(152, 347)
        Me.NUD_TAB_Res_PlotOpt_Exclu_Deso.Maximum = New Decimal(New Integer() {1661992960, 1808227885, 5, 0})
        Me.NUD_TAB_Res_PlotOpt_Exclu_Deso.Name = "NUD_TAB_Res_PlotOpt_Exclu_Deso"
        Me.NUD_TAB_Res_PlotOpt_Exclu_Deso.Size = New System.Drawing.Size(88, 20)
        Me.NUD_TAB_Res_PlotOpt_Exclu_Deso.TabIndex = 802
        Me.NUD_TAB_Res_PlotOpt_Exclu_Deso.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Res_PlotOpt_Exclu_Deso.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'CB_TAB_Res_PlotOpt_Exclu_Svm
        '
        Me.CB_TAB_Res_PlotOpt_Exclu_Svm.AutoSize = True
        Me.CB_TAB_Res_PlotOpt_Exclu_Svm.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Res_PlotOpt_Exclu_Svm.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Res_PlotOpt_Exclu_Svm.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Res_PlotOpt_Exclu_Svm.Location = New System.Drawing.Point(24, 400)
        Me.CB_TAB_Res_PlotOpt_Exclu_Svm.Name = "CB_TAB_Res_PlotOpt_Exclu_Svm"
        Me.CB_TAB_Res_PlotOpt_Exclu_Svm.Size = New System.Drawing.Size(131, 19)
        Me.CB_TAB_Res_PlotOpt_Exclu_Svm.TabIndex = 801
        Me.CB_TAB_Res_PlotOpt_Exclu_Svm.Text = "CODE Stress Svm >"
        Me.CB_TAB_Res_PlotOpt_Exclu_Svm.UseVisualStyleBackColor = False
        '
        'NUD_TAB_Res_PlotOpt_Exclu_Evm
        '
        Me.NUD_TAB_Res_PlotOpt_Exclu_Evm.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_PlotOpt_Exclu_Evm.DecimalPlaces = 3
        Me.NUD_TAB_Res_PlotOpt_Exclu_Evm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_PlotOpt_Exclu_Evm.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_PlotOpt_Exclu_Evm.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_TAB_Res_PlotOpt_Exclu_Evm.Location = New System.Drawing.Point(152, 373)
        Me.NUD_TAB_Res_PlotOpt_Exclu_Evm.Maximum = New Decimal(New Integer() {1661992960, 1808227885, 5, 0})
        Me.NUD_TAB_Res_PlotOpt_Exclu_Evm.Name = "NUD_TAB_Res_PlotOpt_Exclu_Evm"
        Me.NUD_TAB_Res_PlotOpt_Exclu_Evm.Size = New System.Drawing.Size(88, 20)
        Me.NUD_TAB_Res_PlotOpt_Exclu_Evm.TabIndex = 800
        Me.NUD_TAB_Res_PlotOpt_Exclu_Evm.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Res_PlotOpt_Exclu_Evm.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NUD_TAB_Res_PlotOpt_Exclu_Iter
        '
        Me.NUD_TAB_Res_PlotOpt_Exclu_Iter.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_PlotOpt_Exclu_Iter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_PlotOpt_Exclu_Iter.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_PlotOpt_Exclu_Iter.Location = New System.Drawing.Point(152, 321)
        Me.NUD_TAB_Res_PlotOpt_Exclu_Iter.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_TAB_Res_PlotOpt_Exclu_Iter.Name = "NUD_TAB_Res_PlotOpt_Exclu_Iter"
        Me.NUD_TAB_Res_PlotOpt_Exclu_Iter.Size = New System.Drawing.Size(88, 20)
        Me.NUD_TAB_Res_PlotOpt_Exclu_Iter.TabIndex = 799
        Me.NUD_TAB_Res_PlotOpt_Exclu_Iter.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Res_PlotOpt_Exclu_Iter.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Btn_TAB_Res_PlotOpt_Exclu_Color
        '
        Me.Btn_TAB_Res_PlotOpt_Exclu_Color.BackColor = System.Drawing.Color.Black
        Me.Btn_TAB_Res_PlotOpt_Exclu_Color.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.Btn_TAB_Res_PlotOpt_Exclu_Color.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_Res_PlotOpt_Exclu_Color.Location = New System.Drawing.Point(50, 299)
        Me.Btn_TAB_Res_PlotOpt_Exclu_Color.Name = "Btn_TAB_Res_PlotOpt_Exclu_Color"
        Me.Btn_TAB_Res_PlotOpt_Exclu_Color.Size = New System.Drawing.Size(39, 18)
        Me.Btn_TAB_Res_PlotOpt_Exclu_Color.TabIndex = 798
        Me.Btn_TAB_Res_PlotOpt_Exclu_Color.UseVisualStyleBackColor = False
        '
        'CB_TAB_Res_PlotOpt_Exclu_Evm
        '
        Me.CB_TAB_Res_PlotOpt_Exclu_Evm.AutoSize = True
        Me.CB_TAB_Res_PlotOpt_Exclu_Evm.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Res_PlotOpt_Exclu_Evm.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Res_PlotOpt_Exclu_Evm.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Res_PlotOpt_Exclu_Evm.Location = New System.Drawing.Point(24, 374)
        Me.CB_TAB_Res_PlotOpt_Exclu_Evm.Name = "CB_TAB_Res_PlotOpt_Exclu_Evm"
        Me.CB_TAB_Res_PlotOpt_Exclu_Evm.Size = New System.Drawing.Size(130, 19)
        Me.CB_TAB_Res_PlotOpt_Exclu_Evm.TabIndex = 797
        Me.CB_TAB_Res_PlotOpt_Exclu_Evm.Text = "CODE Strain evm >"
        Me.CB_TAB_Res_PlotOpt_Exclu_Evm.UseVisualStyleBackColor = False
        '
        'CB_TAB_Res_PlotOpt_Exclu_Iter
        '
        Me.CB_TAB_Res_PlotOpt_Exclu_Iter.AutoSize = True
        Me.CB_TAB_Res_PlotOpt_Exclu_Iter.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Res_PlotOpt_Exclu_Iter.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Res_PlotOpt_Exclu_Iter.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Res_PlotOpt_Exclu_Iter.Location = New System.Drawing.Point(24, 322)
        Me.CB_TAB_Res_PlotOpt_Exclu_Iter.Name = "CB_TAB_Res_PlotOpt_Exclu_Iter"
        Me.CB_TAB_Res_PlotOpt_Exclu_Iter.Size = New System.Drawing.Size(126, 19)
        Me.CB_TAB_Res_PlotOpt_Exclu_Iter.TabIndex = 796
        Me.CB_TAB_Res_PlotOpt_Exclu_Iter.Text = "Nb. of Iterations >"
        Me.CB_TAB_Res_PlotOpt_Exclu_Iter.UseVisualStyleBackColor = False
        '
        'Label146
        '
        Me.Label146.AutoSize = True
        Me.Label146.BackColor = System.Drawing.Color.Transparent
        Me.Label146.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label146.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label146.Location = New System.Drawing.Point(7, 300)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(202, 15)
        Me.Label146.TabIndex = 795
        Me.Label146.Text = "Plot in                the Pixels for which:"
        '
        'NUD_TAB_Res_PlotOpt_TALLAZA_Thick
        '
        Me.NUD_TAB_Res_PlotOpt_TALLAZA_Thick.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_PlotOpt_TALLAZA_Thick.DecimalPlaces = 1
        Me.NUD_TAB_Res_PlotOpt_TALLAZA_Thick.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_PlotOpt_TALLAZA_Thick.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_PlotOpt_TALLAZA_Thick.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_TAB_Res_PlotOpt_TALLAZA_Thick.Location = New System.Drawing.Point(239, 135)
        Me.NUD_TAB_Res_PlotOpt_TALLAZA_Thick.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NUD_TAB_Res_PlotOpt_TALLAZA_Thick.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_TAB_Res_PlotOpt_TALLAZA_Thick.Name = "NUD_TAB_Res_PlotOpt_TALLAZA_Thick"
        Me.NUD_TAB_Res_PlotOpt_TALLAZA_Thick.Size = New System.Drawing.Size(50, 20)

    End Sub
#End Region

End Class
