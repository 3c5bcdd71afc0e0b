Imports System.IO
Imports System.Drawing.Drawing2D
Imports Accord.Math
Imports Accord
Imports System.Drawing.Imaging
Imports System.Windows.Automation.Peers
Imports TORVATRO.HR_DIC
Imports System.Security.AccessControl
Imports System.Windows.Media
Imports System.Drawing.Text

Partial Public Class HR_EBSD
    Inherits Form


#Region "TAB 6: Results Visualization"

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart14()
        '
        'Label128
        '
        Me.Label128.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label128.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label128.Location = New System.Drawing.Point(373, 5)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(20, 15)
        Me.Label128.TabIndex = 662
        Me.Label128.Text = "[-]"
        Me.Label128.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_TAB_Res_NbIter__Max
        '
        Me.NUD_TAB_Res_NbIter__Max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_NbIter__Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_NbIter__Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_NbIter__Max.Location = New System.Drawing.Point(273, 2)
        Me.NUD_TAB_Res_NbIter__Max.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_TAB_Res_NbIter__Max.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_TAB_Res_NbIter__Max.Name = "NUD_TAB_Res_NbIter__Max"
        Me.NUD_TAB_Res_NbIter__Max.Size = New System.Drawing.Size(90, 20)
        Me.NUD_TAB_Res_NbIter__Max.TabIndex = 599
        Me.NUD_TAB_Res_NbIter__Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Res_NbIter__Max.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NUD_TAB_Res_NbIter__Min
        '
        Me.NUD_TAB_Res_NbIter__Min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_NbIter__Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_NbIter__Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_NbIter__Min.Location = New System.Drawing.Point(176, 2)
        Me.NUD_TAB_Res_NbIter__Min.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_TAB_Res_NbIter__Min.Name = "NUD_TAB_Res_NbIter__Min"
        Me.NUD_TAB_Res_NbIter__Min.Size = New System.Drawing.Size(90, 20)
        Me.NUD_TAB_Res_NbIter__Min.TabIndex = 600
        Me.NUD_TAB_Res_NbIter__Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Lbl_TAB_Res_Map_NbIter
        '
        Me.Lbl_TAB_Res_Map_NbIter.AutoSize = True
        Me.Lbl_TAB_Res_Map_NbIter.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Res_Map_NbIter.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Res_Map_NbIter.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Res_Map_NbIter.Location = New System.Drawing.Point(4, 5)
        Me.Lbl_TAB_Res_Map_NbIter.Name = "Lbl_TAB_Res_Map_NbIter"
        Me.Lbl_TAB_Res_Map_NbIter.Size = New System.Drawing.Size(117, 15)
        Me.Lbl_TAB_Res_Map_NbIter.TabIndex = 559
        Me.Lbl_TAB_Res_Map_NbIter.Text = "Number of Iterations"
        '
        'Panel11
        '
        Me.Panel11.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel11.Controls.Add(Me.CB_TAB_Res_Plot_ICGN_RsdIni)
        Me.Panel11.Controls.Add(Me.Label24)
        Me.Panel11.Controls.Add(Me.NUD_TAB_Res_RsdIni__Max)
        Me.Panel11.Controls.Add(Me.NUD_TAB_Res_RsdIni__Min)
        Me.Panel11.Controls.Add(Me.Lbl_TAB_Res_Map_RsdIni)
        Me.Panel11.Location = New System.Drawing.Point(3, 448)
        Me.Panel11.Name = "Panel11"
        Me.Panel11.Size = New System.Drawing.Size(625, 24)
        Me.Panel11.TabIndex = 756
        '
        'CB_TAB_Res_Plot_ICGN_RsdIni
        '
        Me.CB_TAB_Res_Plot_ICGN_RsdIni.AutoSize = True
        Me.CB_TAB_Res_Plot_ICGN_RsdIni.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Res_Plot_ICGN_RsdIni.Checked = True
        Me.CB_TAB_Res_Plot_ICGN_RsdIni.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_TAB_Res_Plot_ICGN_RsdIni.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Res_Plot_ICGN_RsdIni.ForeColor = System.Drawing.Color.DarkGray
        Me.CB_TAB_Res_Plot_ICGN_RsdIni.Location = New System.Drawing.Point(482, 2)
        Me.CB_TAB_Res_Plot_ICGN_RsdIni.Name = "CB_TAB_Res_Plot_ICGN_RsdIni"
        Me.CB_TAB_Res_Plot_ICGN_RsdIni.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_TAB_Res_Plot_ICGN_RsdIni.Size = New System.Drawing.Size(135, 19)
        Me.CB_TAB_Res_Plot_ICGN_RsdIni.TabIndex = 672
        Me.CB_TAB_Res_Plot_ICGN_RsdIni.Text = "Frame independent"
        Me.CB_TAB_Res_Plot_ICGN_RsdIni.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CB_TAB_Res_Plot_ICGN_RsdIni.UseVisualStyleBackColor = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label24.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label24.Location = New System.Drawing.Point(373, 5)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(20, 15)
        Me.Label24.TabIndex = 662
        Me.Label24.Text = "[-]"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_TAB_Res_RsdIni__Max
        '
        Me.NUD_TAB_Res_RsdIni__Max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_RsdIni__Max.DecimalPlaces = 4
        Me.NUD_TAB_Res_RsdIni__Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_RsdIni__Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_RsdIni__Max.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_TAB_Res_RsdIni__Max.Location = New System.Drawing.Point(273, 2)
        Me.NUD_TAB_Res_RsdIni__Max.Maximum = New Decimal(New Integer() {1661992960, 1808227885, 5, 0})
        Me.NUD_TAB_Res_RsdIni__Max.Minimum = New Decimal(New Integer() {1, 0, 0, 393216})
        Me.NUD_TAB_Res_RsdIni__Max.Name = "NUD_TAB_Res_RsdIni__Max"
        Me.NUD_TAB_Res_RsdIni__Max.Size = New System.Drawing.Size(90, 20)
        Me.NUD_TAB_Res_RsdIni__Max.TabIndex = 599
        Me.NUD_TAB_Res_RsdIni__Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Res_RsdIni__Max.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NUD_TAB_Res_RsdIni__Min
        '
        Me.NUD_TAB_Res_RsdIni__Min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_RsdIni__Min.DecimalPlaces = 4
        Me.NUD_TAB_Res_RsdIni__Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_RsdIni__Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_RsdIni__Min.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_TAB_Res_RsdIni__Min.Location = New System.Drawing.Point(176, 2)
        Me.NUD_TAB_Res_RsdIni__Min.Maximum = New Decimal(New Integer() {1661992960, 1808227885, 5, 0})
        Me.NUD_TAB_Res_RsdIni__Min.Name = "NUD_TAB_Res_RsdIni__Min"
        Me.NUD_TAB_Res_RsdIni__Min.Size = New System.Drawing.Size(90, 20)
        Me.NUD_TAB_Res_RsdIni__Min.TabIndex = 600
        Me.NUD_TAB_Res_RsdIni__Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Lbl_TAB_Res_Map_RsdIni
        '
        Me.Lbl_TAB_Res_Map_RsdIni.AutoSize = True
        Me.Lbl_TAB_Res_Map_RsdIni.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Res_Map_RsdIni.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Res_Map_RsdIni.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Res_Map_RsdIni.Location = New System.Drawing.Point(4, 5)
        Me.Lbl_TAB_Res_Map_RsdIni.Name = "Lbl_TAB_Res_Map_RsdIni"
        Me.Lbl_TAB_Res_Map_RsdIni.Size = New System.Drawing.Size(138, 15)
        Me.Lbl_TAB_Res_Map_RsdIni.TabIndex = 559
        Me.Lbl_TAB_Res_Map_RsdIni.Text = "Initial Absolute Residuals"
        '
        'Panel38
        '
        Me.Panel38.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel38.Controls.Add(Me.CB_TAB_Res_Plot_ICGN_RsdFin)
        Me.Panel38.Controls.Add(Me.Label43)
        Me.Panel38.Controls.Add(Me.NUD_TAB_Res_RsdFin__Max)
        Me.Panel38.Controls.Add(Me.NUD_TAB_Res_RsdFin__Min)
        Me.Panel38.Controls.Add(Me.Lbl_TAB_Res_Map_RsdFin)
        Me.Panel38.Location = New System.Drawing.Point(3, 478)
        Me.Panel38.Name = "Panel38"
        Me.Panel38.Size = New System.Drawing.Size(625, 24)
        Me.Panel38.TabIndex = 762
        '
        'CB_TAB_Res_Plot_ICGN_RsdFin
        '
        Me.CB_TAB_Res_Plot_ICGN_RsdFin.AutoSize = True
        Me.CB_TAB_Res_Plot_ICGN_RsdFin.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Res_Plot_ICGN_RsdFin.Checked = True
        Me.CB_TAB_Res_Plot_ICGN_RsdFin.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_TAB_Res_Plot_ICGN_RsdFin.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Res_Plot_ICGN_RsdFin.ForeColor = System.Drawing.Color.DarkGray
        Me.CB_TAB_Res_Plot_ICGN_RsdFin.Location = New System.Drawing.Point(482, 2)
        Me.CB_TAB_Res_Plot_ICGN_RsdFin.Name = "CB_TAB_Res_Plot_ICGN_RsdFin"
        Me.CB_TAB_Res_Plot_ICGN_RsdFin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_TAB_Res_Plot_ICGN_RsdFin.Size = New System.Drawing.Size(135, 19)
        Me.CB_TAB_Res_Plot_ICGN_RsdFin.TabIndex = 672
        Me.CB_TAB_Res_Plot_ICGN_RsdFin.Text = "Frame independent"
        Me.CB_TAB_Res_Plot_ICGN_RsdFin.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CB_TAB_Res_Plot_ICGN_RsdFin.UseVisualStyleBackColor = False
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label43.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label43.Location = New System.Drawing.Point(373, 5)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(20, 15)
        Me.Label43.TabIndex = 662
        Me.Label43.Text = "[-]"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_TAB_Res_RsdFin__Max
        '
        Me.NUD_TAB_Res_RsdFin__Max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_RsdFin__Max.DecimalPlaces = 4
        Me.NUD_TAB_Res_RsdFin__Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_RsdFin__Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_RsdFin__Max.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_TAB_Res_RsdFin__Max.Location = New System.Drawing.Point(273, 2)
        Me.NUD_TAB_Res_RsdFin__Max.Maximum = New Decimal(New Integer() {1661992960, 1808227885, 5, 0})
        Me.NUD_TAB_Res_RsdFin__Max.Minimum = New Decimal(New Integer() {1, 0, 0, 393216})
        Me.NUD_TAB_Res_RsdFin__Max.Name = "NUD_TAB_Res_RsdFin__Max"
        Me.NUD_TAB_Res_RsdFin__Max.Size = New System.Drawing.Size(90, 20)
        Me.NUD_TAB_Res_RsdFin__Max.TabIndex = 599
        Me.NUD_TAB_Res_RsdFin__Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Res_RsdFin__Max.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NUD_TAB_Res_RsdFin__Min
        '
        Me.NUD_TAB_Res_RsdFin__Min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_RsdFin__Min.DecimalPlaces = 4
        Me.NUD_TAB_Res_RsdFin__Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_RsdFin__Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_RsdFin__Min.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_TAB_Res_RsdFin__Min.Location = New System.Drawing.Point(176, 2)
        Me.NUD_TAB_Res_RsdFin__Min.Maximum = New Decimal(New Integer() {1661992960, 1808227885, 5, 0})
        Me.NUD_TAB_Res_RsdFin__Min.Name = "NUD_TAB_Res_RsdFin__Min"
        Me.NUD_TAB_Res_RsdFin__Min.Size = New System.Drawing.Size(90, 20)
        Me.NUD_TAB_Res_RsdFin__Min.TabIndex = 600
        Me.NUD_TAB_Res_RsdFin__Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Lbl_TAB_Res_Map_RsdFin
        '
        Me.Lbl_TAB_Res_Map_RsdFin.AutoSize = True
        Me.Lbl_TAB_Res_Map_RsdFin.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Res_Map_RsdFin.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Res_Map_RsdFin.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Res_Map_RsdFin.Location = New System.Drawing.Point(4, 5)
        Me.Lbl_TAB_Res_Map_RsdFin.Name = "Lbl_TAB_Res_Map_RsdFin"
        Me.Lbl_TAB_Res_Map_RsdFin.Size = New System.Drawing.Size(134, 15)
        Me.Lbl_TAB_Res_Map_RsdFin.TabIndex = 559
        Me.Lbl_TAB_Res_Map_RsdFin.Text = "Final Absolute Residuals"
        '
        'Panel48
        '
        Me.Panel48.Location = New System.Drawing.Point(3, 508)
        Me.Panel48.Name = "Panel48"
        Me.Panel48.Size = New System.Drawing.Size(625, 5)
        Me.Panel48.TabIndex = 765
        '
        'Panel49
        '
        Me.Panel49.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel49.Controls.Add(Me.CB_TAB_Res_Plot_Wij_IND_CS1)
        Me.Panel49.Controls.Add(Me.Lbl_TAB_Res_Unit_Wij_Indexing)
        Me.Panel49.Controls.Add(Me.NUD_TAB_Res_Wij_IND_Max)
        Me.Panel49.Controls.Add(Me.NUD_TAB_Res_Wij_IND_Min)
        Me.Panel49.Controls.Add(Me.Lbl_TAB_Res_Map_wij_Indexing)
        Me.Panel49.Location = New System.Drawing.Point(3, 519)
        Me.Panel49.Name = "Panel49"
        Me.Panel49.Size = New System.Drawing.Size(625, 24)
        Me.Panel49.TabIndex = 766
        '
        'CB_TAB_Res_Plot_Wij_IND_CS1
        '
        Me.CB_TAB_Res_Plot_Wij_IND_CS1.AutoSize = True
        Me.CB_TAB_Res_Plot_Wij_IND_CS1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CB_TAB_Res_Plot_Wij_IND_CS1.Checked = True
        Me.CB_TAB_Res_Plot_Wij_IND_CS1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_TAB_Res_Plot_Wij_IND_CS1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Res_Plot_Wij_IND_CS1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Res_Plot_Wij_IND_CS1.Location = New System.Drawing.Point(481, 5)
        Me.CB_TAB_Res_Plot_Wij_IND_CS1.Name = "CB_TAB_Res_Plot_Wij_IND_CS1"
        Me.CB_TAB_Res_Plot_Wij_IND_CS1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_TAB_Res_Plot_Wij_IND_CS1.Size = New System.Drawing.Size(15, 14)
        Me.CB_TAB_Res_Plot_Wij_IND_CS1.TabIndex = 663
        Me.CB_TAB_Res_Plot_Wij_IND_CS1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CB_TAB_Res_Plot_Wij_IND_CS1.UseVisualStyleBackColor = False
        '
        'Lbl_TAB_Res_Unit_Wij_Indexing
        '
        Me.Lbl_TAB_Res_Unit_Wij_Indexing.AutoSize = True
        Me.Lbl_TAB_Res_Unit_Wij_Indexing.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Res_Unit_Wij_Indexing.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Res_Unit_Wij_Indexing.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Res_Unit_Wij_Indexing.Location = New System.Drawing.Point(373, 5)
        Me.Lbl_TAB_Res_Unit_Wij_Indexing.Name = "Lbl_TAB_Res_Unit_Wij_Indexing"
        Me.Lbl_TAB_Res_Unit_Wij_Indexing.Size = New System.Drawing.Size(20, 15)
        Me.Lbl_TAB_Res_Unit_Wij_Indexing.TabIndex = 662
        Me.Lbl_TAB_Res_Unit_Wij_Indexing.Text = "[°]"
        Me.Lbl_TAB_Res_Unit_Wij_Indexing.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_TAB_Res_Wij_IND_Max
        '
        Me.NUD_TAB_Res_Wij_IND_Max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_Wij_IND_Max.DecimalPlaces = 3
        Me.NUD_TAB_Res_Wij_IND_Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_Wij_IND_Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_Wij_IND_Max.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_TAB_Res_Wij_IND_Max.Location = New System.Drawing.Point(273, 2)
        Me.NUD_TAB_Res_Wij_IND_Max.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_TAB_Res_Wij_IND_Max.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NUD_TAB_Res_Wij_IND_Max.Name = "NUD_TAB_Res_Wij_IND_Max"
        Me.NUD_TAB_Res_Wij_IND_Max.Size = New System.Drawing.Size(90, 20)
        Me.NUD_TAB_Res_Wij_IND_Max.TabIndex = 599
        Me.NUD_TAB_Res_Wij_IND_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Res_Wij_IND_Max.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'NUD_TAB_Res_Wij_IND_Min
        '
        Me.NUD_TAB_Res_Wij_IND_Min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_Wij_IND_Min.DecimalPlaces = 3
        Me.NUD_TAB_Res_Wij_IND_Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_Wij_IND_Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_Wij_IND_Min.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_TAB_Res_Wij_IND_Min.Location = New System.Drawing.Point(176, 2)
        Me.NUD_TAB_Res_Wij_IND_Min.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_TAB_Res_Wij_IND_Min.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.NUD_TAB_Res_Wij_IND_Min.Name = "NUD_TAB_Res_Wij_IND_Min"
        Me.NUD_TAB_Res_Wij_IND_Min.Size = New System.Drawing.Size(90, 20)
        Me.NUD_TAB_Res_Wij_IND_Min.TabIndex = 600
        Me.NUD_TAB_Res_Wij_IND_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Res_Wij_IND_Min.Value = New Decimal(New Integer() {5, 0, 0, -2147483648})
        '
        'Lbl_TAB_Res_Map_wij_Indexing
        '
        Me.Lbl_TAB_Res_Map_wij_Indexing.AutoSize = True
        Me.Lbl_TAB_Res_Map_wij_Indexing.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Res_Map_wij_Indexing.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Res_Map_wij_Indexing.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Res_Map_wij_Indexing.Location = New System.Drawing.Point(4, 5)
        Me.Lbl_TAB_Res_Map_wij_Indexing.Name = "Lbl_TAB_Res_Map_wij_Indexing"
        Me.Lbl_TAB_Res_Map_wij_Indexing.Size = New System.Drawing.Size(111, 15)
        Me.Lbl_TAB_Res_Map_wij_Indexing.TabIndex = 559
        Me.Lbl_TAB_Res_Map_wij_Indexing.Text = "CODE Rotations Wij"
        '
        'Panel50
        '
        Me.Panel50.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel50.Controls.Add(Me.CB_TAB_Res_Plot_Deso_IND___)
        Me.Panel50.Controls.Add(Me.Lbl_TAB_Res_Unit_Deso_Indexing)
        Me.Panel50.Controls.Add(Me.NUD_TAB_Res_DesoIND_Max)
        Me.Panel50.Controls.Add(Me.NUD_TAB_Res_DesoIND_Min)
        Me.Panel50.Controls.Add(Me.Lbl_TAB_Res_Map_deso_Indexing)
        Me.Panel50.Location = New System.Drawing.Point(3, 549)
        Me.Panel50.Name = "Panel50"
        Me.Panel50.Size = New System.Drawing.Size(625, 24)
        Me.Panel50.TabIndex = 767
        '
        'CB_TAB_Res_Plot_Deso_IND___
        '
        Me.CB_TAB_Res_Plot_Deso_IND___.AutoSize = True
        Me.CB_TAB_Res_Plot_Deso_IND___.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Res_Plot_Deso_IND___.Checked = True
        Me.CB_TAB_Res_Plot_Deso_IND___.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_TAB_Res_Plot_Deso_IND___.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Res_Plot_Deso_IND___.ForeColor = System.Drawing.Color.DarkGray
        Me.CB_TAB_Res_Plot_Deso_IND___.Location = New System.Drawing.Point(482, 1)
        Me.CB_TAB_Res_Plot_Deso_IND___.Name = "CB_TAB_Res_Plot_Deso_IND___"
        Me.CB_TAB_Res_Plot_Deso_IND___.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_TAB_Res_Plot_Deso_IND___.Size = New System.Drawing.Size(135, 19)
        Me.CB_TAB_Res_Plot_Deso_IND___.TabIndex = 667
        Me.CB_TAB_Res_Plot_Deso_IND___.Text = "Frame independent"
        Me.CB_TAB_Res_Plot_Deso_IND___.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CB_TAB_Res_Plot_Deso_IND___.UseVisualStyleBackColor = False
        '
        'Lbl_TAB_Res_Unit_Deso_Indexing
        '
        Me.Lbl_TAB_Res_Unit_Deso_Indexing.AutoSize = True
        Me.Lbl_TAB_Res_Unit_Deso_Indexing.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Res_Unit_Deso_Indexing.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Res_Unit_Deso_Indexing.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Res_Unit_Deso_Indexing.Location = New System.Drawing.Point(373, 5)
        Me.Lbl_TAB_Res_Unit_Deso_Indexing.Name = "Lbl_TAB_Res_Unit_Deso_Indexing"
        Me.Lbl_TAB_Res_Unit_Deso_Indexing.Size = New System.Drawing.Size(20, 15)
        Me.Lbl_TAB_Res_Unit_Deso_Indexing.TabIndex = 662
        Me.Lbl_TAB_Res_Unit_Deso_Indexing.Text = "[°]"
        Me.Lbl_TAB_Res_Unit_Deso_Indexing.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_TAB_Res_DesoIND_Max
        '
        Me.NUD_TAB_Res_DesoIND_Max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_DesoIND_Max.DecimalPlaces = 3
        Me.NUD_TAB_Res_DesoIND_Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_DesoIND_Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_DesoIND_Max.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_TAB_Res_DesoIND_Max.Location = New System.Drawing.Point(273, 2)
        Me.NUD_TAB_Res_DesoIND_Max.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_TAB_Res_DesoIND_Max.Name = "NUD_TAB_Res_DesoIND_Max"
        Me.NUD_TAB_Res_DesoIND_Max.Size = New System.Drawing.Size(90, 20)
        Me.NUD_TAB_Res_DesoIND_Max.TabIndex = 599
        Me.NUD_TAB_Res_DesoIND_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Res_DesoIND_Max.Value = New Decimal(New Integer() {8, 0, 0, 0})
        '
        'NUD_TAB_Res_DesoIND_Min
        '
        Me.NUD_TAB_Res_DesoIND_Min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_DesoIND_Min.DecimalPlaces = 3
        Me.NUD_TAB_Res_DesoIND_Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_DesoIND_Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_DesoIND_Min.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_TAB_Res_DesoIND_Min.Location = New System.Drawing.Point(176, 2)
        Me.NUD_TAB_Res_DesoIND_Min.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.NUD_TAB_Res_DesoIND_Min.Name = "NUD_TAB_Res_DesoIND_Min"
        Me.NUD_TAB_Res_DesoIND_Min.Size = New System.Drawing.Size(90, 20)
        Me.NUD_TAB_Res_DesoIND_Min.TabIndex = 600
        Me.NUD_TAB_Res_DesoIND_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Lbl_TAB_Res_Map_deso_Indexing
        '
        Me.Lbl_TAB_Res_Map_deso_Indexing.AutoSize = True
        Me.Lbl_TAB_Res_Map_deso_Indexing.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Res_Map_deso_Indexing.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Res_Map_deso_Indexing.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Res_Map_deso_Indexing.Location = New System.Drawing.Point(4, 5)
        Me.Lbl_TAB_Res_Map_deso_Indexing.Name = "Lbl_TAB_Res_Map_deso_Indexing"
        Me.Lbl_TAB_Res_Map_deso_Indexing.Size = New System.Drawing.Size(167, 15)
        Me.Lbl_TAB_Res_Map_deso_Indexing.TabIndex = 559
        Me.Lbl_TAB_Res_Map_deso_Indexing.Text = "Internal Disorientation (index.)"
        '
        'Panel45
        '
        Me.Panel45.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel45.Controls.Add(Me.CB_TAB_Res_Plot_GND_IND_CS1)
        Me.Panel45.Controls.Add(Me.Lbl_TAB_Res_Unit_GND_5)
        Me.Panel45.Controls.Add(Me.NUD_TAB_Res_GND_IND_Max)
        Me.Panel45.Controls.Add(Me.NUD_TAB_Res_GND_IND_Min)
        Me.Panel45.Controls.Add(Me.Lbl_TAB_Res_Map_aij_Indexing)
        Me.Panel45.Enabled = False
        Me.Panel45.Location = New System.Drawing.Point(3, 579)
        Me.Panel45.Name = "Panel45"
        Me.Panel45.Size = New System.Drawing.Size(625, 24)
        Me.Panel45.TabIndex = 763
        '
        'CB_TAB_Res_Plot_GND_IND_CS1
        '
        Me.CB_TAB_Res_Plot_GND_IND_CS1.AutoSize = True
        Me.CB_TAB_Res_Plot_GND_IND_CS1.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Res_Plot_GND_IND_CS1.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Res_Plot_GND_IND_CS1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Res_Plot_GND_IND_CS1.Location = New System.Drawing.Point(481, 5)
        Me.CB_TAB_Res_Plot_GND_IND_CS1.Name = "CB_TAB_Res_Plot_GND_IND_CS1"
        Me.CB_TAB_Res_Plot_GND_IND_CS1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CB_TAB_Res_Plot_GND_IND_CS1.Size = New System.Drawing.Size(15, 14)
        Me.CB_TAB_Res_Plot_GND_IND_CS1.TabIndex = 663
        Me.CB_TAB_Res_Plot_GND_IND_CS1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CB_TAB_Res_Plot_GND_IND_CS1.UseVisualStyleBackColor = False
        '
        'Lbl_TAB_Res_Unit_GND_5
        '
        Me.Lbl_TAB_Res_Unit_GND_5.AutoSize = True
        Me.Lbl_TAB_Res_Unit_GND_5.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Res_Unit_GND_5.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Res_Unit_GND_5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Res_Unit_GND_5.Location = New System.Drawing.Point(373, 5)
        Me.Lbl_TAB_Res_Unit_GND_5.Name = "Lbl_TAB_Res_Unit_GND_5"
        Me.Lbl_TAB_Res_Unit_GND_5.Size = New System.Drawing.Size(44, 15)
        Me.Lbl_TAB_Res_Unit_GND_5.TabIndex = 662
        Me.Lbl_TAB_Res_Unit_GND_5.Text = "[µm-1]"
        Me.Lbl_TAB_Res_Unit_GND_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_TAB_Res_GND_IND_Max
        '
        Me.NUD_TAB_Res_GND_IND_Max.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_GND_IND_Max.DecimalPlaces = 6
        Me.NUD_TAB_Res_GND_IND_Max.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_GND_IND_Max.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_GND_IND_Max.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_TAB_Res_GND_IND_Max.Location = New System.Drawing.Point(273, 2)
        Me.NUD_TAB_Res_GND_IND_Max.Maximum = New Decimal(New Integer() {1661992960, 1808227885, 5, 0})
        Me.NUD_TAB_Res_GND_IND_Max.Minimum = New Decimal(New Integer() {1661992960, 1808227885, 5, -2147483648})
        Me.NUD_TAB_Res_GND_IND_Max.Name = "NUD_TAB_Res_GND_IND_Max"
        Me.NUD_TAB_Res_GND_IND_Max.Size = New System.Drawing.Size(90, 20)
        Me.NUD_TAB_Res_GND_IND_Max.TabIndex = 599
        Me.NUD_TAB_Res_GND_IND_Max.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Res_GND_IND_Max.Value = New Decimal(New Integer() {5, 0, 0, 65536})
        '
        'NUD_TAB_Res_GND_IND_Min
        '
        Me.NUD_TAB_Res_GND_IND_Min.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_GND_IND_Min.DecimalPlaces = 6
        Me.NUD_TAB_Res_GND_IND_Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_GND_IND_Min.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_GND_IND_Min.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_TAB_Res_GND_IND_Min.Location = New System.Drawing.Point(176, 2)
        Me.NUD_TAB_Res_GND_IND_Min.Maximum = New Decimal(New Integer() {1661992960, 1808227885, 5, 0})
        Me.NUD_TAB_Res_GND_IND_Min.Minimum = New Decimal(New Integer() {1661992960, 1808227885, 5, -2147483648})
        Me.NUD_TAB_Res_GND_IND_Min.Name = "NUD_TAB_Res_GND_IND_Min"
        Me.NUD_TAB_Res_GND_IND_Min.Size = New System.Drawing.Size(90, 20)
        Me.NUD_TAB_Res_GND_IND_Min.TabIndex = 600
        Me.NUD_TAB_Res_GND_IND_Min.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Res_GND_IND_Min.Value = New Decimal(New Integer() {5, 0, 0, -2147418112})
        '
        'Lbl_TAB_Res_Map_aij_Indexing
        '
        Me.Lbl_TAB_Res_Map_aij_Indexing.AutoSize = True
        Me.Lbl_TAB_Res_Map_aij_Indexing.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Res_Map_aij_Indexing.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Res_Map_aij_Indexing.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Res_Map_aij_Indexing.Location = New System.Drawing.Point(4, 5)
        Me.Lbl_TAB_Res_Map_aij_Indexing.Name = "Lbl_TAB_Res_Map_aij_Indexing"
        Me.Lbl_TAB_Res_Map_aij_Indexing.Size = New System.Drawing.Size(137, 15)
        Me.Lbl_TAB_Res_Map_aij_Indexing.TabIndex = 559
        Me.Lbl_TAB_Res_Map_aij_Indexing.Text = "CODE aij comp. (curvat.)"
        '
        'Panel46
        '
        Me.Panel46.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel46.Controls.Add(Me.CB_TAB_Res_Plot_GNDnorm_IND)
        Me.Panel46.Controls.Add(Me.Lbl_TAB_Res_Unit_GND_6)
        Me.Panel46.Controls.Add(Me.NUD_TAB_Res_GNDnoINDMax)
        Me.Panel46.Controls.Add(Me.NUD_TAB_Res_GNDnoINDMin)
        Me.Panel46.Controls.Add(Me.Lbl_TAB_Res_Map_a_norm_Indexing)
        Me.Panel46.Location = New System.Drawing.Point(3, 609)
        Me.Panel46.Name = "Panel46"
        Me.Panel46.Size = New System.Drawing.Size(625, 24)
        Me.Panel46.TabIndex = 764
        '
        'CB_TAB_Res_Plot_GNDnorm_IND
        '
        Me.CB_TAB_Res_Plot_GNDnorm_IND.AutoSize = True
        Me.CB_TAB_Res_Plot_GNDnorm_IND.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Res_Plot_GNDnorm_IND.Checked = True
        Me.CB_TAB_Res_Plot_GNDnorm_IND.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_TAB_Res_Plot_GNDnorm_IND.Font = New System.Drawing.Font("Candara", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CB_TAB_Res_Plot_GNDnorm_IND.ForeColor = System.Drawing.Color.DarkGray
        Me.CB_TAB_Res_Plot_GNDnorm_IND.Location = New System.Drawing.Point(482, 2)
        Me.CB_TAB_Res_Plot_GNDnorm_IND.Name = "CB_TAB_Res_Plot_GNDnorm_IND"
        Me.CB_TAB_Res_Plot_GNDnorm_IND.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CB_TAB_Res_Plot_GNDnorm_IND.Size = New System.Drawing.Size(135, 19)
        Me.CB_TAB_Res_Plot_GNDnorm_IND.TabIndex = 671
        Me.CB_TAB_Res_Plot_GNDnorm_IND.Text = "Frame independent"
        Me.CB_TAB_Res_Plot_GNDnorm_IND.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CB_TAB_Res_Plot_GNDnorm_IND.UseVisualStyleBackColor = False
        '
        'Lbl_TAB_Res_Unit_GND_6
        '
        Me.Lbl_TAB_Res_Unit_GND_6.AutoSize = True
        Me.Lbl_TAB_Res_Unit_GND_6.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Res_Unit_GND_6.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Res_Unit_GND_6.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Res_Unit_GND_6.Location = New System.Drawing.Point(373, 5)
        Me.Lbl_TAB_Res_Unit_GND_6.Name = "Lbl_TAB_Res_Unit_GND_6"
        Me.Lbl_TAB_Res_Unit_GND_6.Size = New System.Drawing.Size(44, 15)
        Me.Lbl_TAB_Res_Unit_GND_6.TabIndex = 662
        Me.Lbl_TAB_Res_Unit_GND_6.Text = "[µm-1]"
        Me.Lbl_TAB_Res_Unit_GND_6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NUD_TAB_Res_GNDnoINDMax
        '
        Me.NUD_TAB_Res_GNDnoINDMax.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_GNDnoINDMax.DecimalPlaces = 6
        Me.NUD_TAB_Res_GNDnoINDMax.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_GNDnoINDMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_GNDnoINDMax.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_TAB_Res_GNDnoINDMax.Location = New System.Drawing.Point(273, 2)
        Me.NUD_TAB_Res_GNDnoINDMax.Maximum = New Decimal(New Integer() {1661992960, 1808227885, 5, 0})
        Me.NUD_TAB_Res_GNDnoINDMax.Name = "NUD_TAB_Res_GNDnoINDMax"
        Me.NUD_TAB_Res_GNDnoINDMax.Size = New System.Drawing.Size(90, 20)
        Me.NUD_TAB_Res_GNDnoINDMax.TabIndex = 599
        Me.NUD_TAB_Res_GNDnoINDMax.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NUD_TAB_Res_GNDnoINDMax.Value = New Decimal(New Integer() {1248333882, 32509, 0, 983040})
        '
        'NUD_TAB_Res_GNDnoINDMin
        '
        Me.NUD_TAB_Res_GNDnoINDMin.BackColor = System.Drawing.Color.DodgerBlue
        Me.NUD_TAB_Res_GNDnoINDMin.DecimalPlaces = 6
        Me.NUD_TAB_Res_GNDnoINDMin.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NUD_TAB_Res_GNDnoINDMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NUD_TAB_Res_GNDnoINDMin.Increment = New Decimal(New Integer() {1, 0, 0, 327680})
        Me.NUD_TAB_Res_GNDnoINDMin.Location = New System.Drawing.Point(176, 2)
        Me.NUD_TAB_Res_GNDnoINDMin.Maximum = New Decimal(New Integer() {1661992960, 1808227885, 5, 0})
        Me.NUD_TAB_Res_GNDnoINDMin.Name = "NUD_TAB_Res_GNDnoINDMin"
        Me.NUD_TAB_Res_GNDnoINDMin.Size = New System.Drawing.Size(90, 20)
        Me.NUD_TAB_Res_GNDnoINDMin.TabIndex = 600
        Me.NUD_TAB_Res_GNDnoINDMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Lbl_TAB_Res_Map_a_norm_Indexing
        '
        Me.Lbl_TAB_Res_Map_a_norm_Indexing.AutoSize = True
        Me.Lbl_TAB_Res_Map_a_norm_Indexing.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_TAB_Res_Map_a_norm_Indexing.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Lbl_TAB_Res_Map_a_norm_Indexing.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Lbl_TAB_Res_Map_a_norm_Indexing.Location = New System.Drawing.Point(4, 5)
        Me.Lbl_TAB_Res_Map_a_norm_Indexing.Name = "Lbl_TAB_Res_Map_a_norm_Indexing"
        Me.Lbl_TAB_Res_Map_a_norm_Indexing.Size = New System.Drawing.Size(159, 15)
        Me.Lbl_TAB_Res_Map_a_norm_Indexing.TabIndex = 559
        Me.Lbl_TAB_Res_Map_a_norm_Indexing.Text = "CODE Nye's tensor norm ||a||"
        '
        'Label189
        '
        Me.Label189.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label189.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label189.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label189.Location = New System.Drawing.Point(7, 3)
        Me.Label189.Name = "Label189"
        Me.Label189.Size = New System.Drawing.Size(303, 67)
        Me.Label189.TabIndex = 766
        Me.Label189.Text = "Data Type"
        Me.Label189.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label190
        '
        Me.Label190.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label190.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label190.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label190.Location = New System.Drawing.Point(769, 3)
        Me.Label190.Name = "Label190"
        Me.Label190.Size = New System.Drawing.Size(100, 67)
        Me.Label190.TabIndex = 765
        Me.Label190.Text = "Units Selection"
        Me.Label190.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label191
        '
        Me.Label191.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label191.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label191.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label191.Location = New System.Drawing.Point(598, 3)
        Me.Label191.Name = "Label191"
        Me.Label191.Size = New System.Drawing.Size(165, 34)
        Me.Label191.TabIndex = 764
        Me.Label191.Text = "Data plotted in:"
        Me.Label191.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label194
        '
        Me.Label194.BackColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(84, Byte), Integer))
        Me.Label194.Font = New System.Drawing.Font("Segoe UI Semibold", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label194.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label194.Location = New System.Drawing.Point(314, 3)
        Me.Label194.Name = "Label194"
        Me.Label194.Size = New System.Drawing.Size(278, 31)
        Me.Label194.TabIndex = 761
        Me.Label194.Text = "Plotted Range"
        Me.Label194.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label195
        '
        Me.Label195.AutoSize = True
        Me.Label195.BackColor = System.Drawing.Color.Transparent
        Me.Label195.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label195.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label195.Location = New System.Drawing.Point(125, 257)
        Me.Label195.Name = "Label195"
        Me.Label195.Size = New System.Drawing.Size(0, 15)
        Me.Label195.TabIndex = 763
        '
        'Label196
        '
        Me.Label196.AutoSize = True
        Me.Label196.BackColor = System.Drawing.Color.Transparent
        Me.Label196.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label196.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label196.Location = New System.Drawing.Point(125, 79)
        Me.Label196.Name = "Label196"
        Me.Label196.Size = New System.Drawing.Size(0, 15)
        Me.Label196.TabIndex = 762
        '
        'Btn_TAB_Res_DrawMaps
        '
        Me.Btn_TAB_Res_DrawMaps.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_TAB_Res_DrawMaps.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_TAB_Res_DrawMaps.FlatAppearance.BorderSize = 0
        Me.Btn_TAB_Res_DrawMaps.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_Res_DrawMaps.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_TAB_Res_DrawMaps.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_TAB_Res_DrawMaps.Location = New System.Drawing.Point(876, 642)
        Me.Btn_TAB_Res_DrawMaps.Name = "Btn_TAB_Res_DrawMaps"
        Me.Btn_TAB_Res_DrawMaps.Size = New System.Drawing.Size(303, 97)
        Me.Btn_TAB_Res_DrawMaps.TabIndex = 760
        Me.Btn_TAB_Res_DrawMaps.Text = "Draw Maps"
        Me.Btn_TAB_Res_DrawMaps.UseVisualStyleBackColor = False
        '
        'TAB_Exp
        '
        Me.TAB_Exp.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Exp.Controls.Add(Me.Btn_TAB_Exp_Reindexing)
        Me.TAB_Exp.Controls.Add(Me.Pnl_TAB_Exp_Report)
        Me.TAB_Exp.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Exp.Name = "TAB_Exp"
        Me.TAB_Exp.Size = New System.Drawing.Size(1241, 704)
        Me.TAB_Exp.TabIndex = 33
        Me.TAB_Exp.Text = "7. Results Exploitation"
        '
        'Btn_TAB_Exp_Reindexing
        '
        Me.Btn_TAB_Exp_Reindexing.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_TAB_Exp_Reindexing.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_TAB_Exp_Reindexing.FlatAppearance.BorderSize = 0
        Me.Btn_TAB_Exp_Reindexing.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_Exp_Reindexing.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_TAB_Exp_Reindexing.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_TAB_Exp_Reindexing.Location = New System.Drawing.Point(446, 35)
        Me.Btn_TAB_Exp_Reindexing.Name = "Btn_TAB_Exp_Reindexing"
        Me.Btn_TAB_Exp_Reindexing.Size = New System.Drawing.Size(259, 119)
        Me.Btn_TAB_Exp_Reindexing.TabIndex = 787
        Me.Btn_TAB_Exp_Reindexing.Text = "Reindexing"
        Me.Btn_TAB_Exp_Reindexing.UseVisualStyleBackColor = False
        '
        'Pnl_TAB_Exp_Report
        '
        Me.Pnl_TAB_Exp_Report.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Pnl_TAB_Exp_Report.Controls.Add(Me.Label174)
        Me.Pnl_TAB_Exp_Report.Controls.Add(Me.CB_TAB_Exp_RPT_Pdf)
        Me.Pnl_TAB_Exp_Report.Controls.Add(Me.CB_TAB_Exp_RPT_Wrd)
        Me.Pnl_TAB_Exp_Report.Controls.Add(Me.Label173)
        Me.Pnl_TAB_Exp_Report.Controls.Add(Me.CB_TAB_Exp_RPT_Img)
        Me.Pnl_TAB_Exp_Report.Controls.Add(Me.CB_TAB_Exp_RPT_Zip)
        Me.Pnl_TAB_Exp_Report.Controls.Add(Me.TB_TAB_Exp_RPT_Name)
        Me.Pnl_TAB_Exp_Report.Controls.Add(Me.Label149)
        Me.Pnl_TAB_Exp_Report.Controls.Add(Me.Btn_TAB_Exp_WriteReport)
        Me.Pnl_TAB_Exp_Report.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Pnl_TAB_Exp_Report.Location = New System.Drawing.Point(12, 12)
        Me.Pnl_TAB_Exp_Report.Name = "Pnl_TAB_Exp_Report"
        Me.Pnl_TAB_Exp_Report.Size = New System.Drawing.Size(413, 142)
        Me.Pnl_TAB_Exp_Report.TabIndex = 784
        '
        'Label174
        '
        Me.Label174.AutoSize = True
        Me.Label174.BackColor = System.Drawing.Color.Transparent
        Me.Label174.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label174.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label174.Location = New System.Drawing.Point(10, 74)
        Me.Label174.Name = "Label174"
        Me.Label174.Size = New System.Drawing.Size(31, 15)
        Me.Label174.TabIndex = 790
        Me.Label174.Text = "Save"
        Me.Label174.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CB_TAB_Exp_RPT_Pdf
        '
        Me.CB_TAB_Exp_RPT_Pdf.AutoSize = True
        Me.CB_TAB_Exp_RPT_Pdf.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Exp_RPT_Pdf.Checked = True
        Me.CB_TAB_Exp_RPT_Pdf.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CB_TAB_Exp_RPT_Pdf.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CB_TAB_Exp_RPT_Pdf.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Exp_RPT_Pdf.Location = New System.Drawing.Point(47, 74)
        Me.CB_TAB_Exp_RPT_Pdf.Name = "CB_TAB_Exp_RPT_Pdf"
        Me.CB_TAB_Exp_RPT_Pdf.Size = New System.Drawing.Size(52, 19)
        Me.CB_TAB_Exp_RPT_Pdf.TabIndex = 789
        Me.CB_TAB_Exp_RPT_Pdf.Text = "*.pdf"
        Me.CB_TAB_Exp_RPT_Pdf.UseVisualStyleBackColor = False
        '
        'CB_TAB_Exp_RPT_Wrd
        '
        Me.CB_TAB_Exp_RPT_Wrd.AutoSize = True
        Me.CB_TAB_Exp_RPT_Wrd.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Exp_RPT_Wrd.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CB_TAB_Exp_RPT_Wrd.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Exp_RPT_Wrd.Location = New System.Drawing.Point(105, 74)
        Me.CB_TAB_Exp_RPT_Wrd.Name = "CB_TAB_Exp_RPT_Wrd"
        Me.CB_TAB_Exp_RPT_Wrd.Size = New System.Drawing.Size(60, 19)
        Me.CB_TAB_Exp_RPT_Wrd.TabIndex = 788
        Me.CB_TAB_Exp_RPT_Wrd.Text = "*.docx"
        Me.CB_TAB_Exp_RPT_Wrd.UseVisualStyleBackColor = False
        '
        'Label173
        '
        Me.Label173.AutoSize = True
        Me.Label173.BackColor = System.Drawing.Color.Transparent
        Me.Label173.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label173.ForeColor = System.Drawing.Color.GhostWhite
        Me.Label173.Location = New System.Drawing.Point(10, 24)
        Me.Label173.Name = "Label173"
        Me.Label173.Size = New System.Drawing.Size(300, 15)
        Me.Label173.TabIndex = 787
        Me.Label173.Text = "Report name (Forbiden characters:  / \  < > * . ""  :  ; | , ? )"
        Me.Label173.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CB_TAB_Exp_RPT_Img
        '
        Me.CB_TAB_Exp_RPT_Img.AutoSize = True
        Me.CB_TAB_Exp_RPT_Img.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Exp_RPT_Img.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CB_TAB_Exp_RPT_Img.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Exp_RPT_Img.Location = New System.Drawing.Point(173, 74)
        Me.CB_TAB_Exp_RPT_Img.Name = "CB_TAB_Exp_RPT_Img"
        Me.CB_TAB_Exp_RPT_Img.Size = New System.Drawing.Size(163, 19)
        Me.CB_TAB_Exp_RPT_Img.TabIndex = 785
        Me.CB_TAB_Exp_RPT_Img.Text = "Folder with maps as *.png"
        Me.CB_TAB_Exp_RPT_Img.UseVisualStyleBackColor = False
        '
        'CB_TAB_Exp_RPT_Zip
        '
        Me.CB_TAB_Exp_RPT_Zip.AutoSize = True
        Me.CB_TAB_Exp_RPT_Zip.BackColor = System.Drawing.Color.Transparent
        Me.CB_TAB_Exp_RPT_Zip.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.CB_TAB_Exp_RPT_Zip.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CB_TAB_Exp_RPT_Zip.Location = New System.Drawing.Point(47, 99)
        Me.CB_TAB_Exp_RPT_Zip.Name = "CB_TAB_Exp_RPT_Zip"
        Me.CB_TAB_Exp_RPT_Zip.Size = New System.Drawing.Size(114, 19)
        Me.CB_TAB_Exp_RPT_Zip.TabIndex = 784
        Me.CB_TAB_Exp_RPT_Zip.Text = "Create a *.zip file"
        Me.CB_TAB_Exp_RPT_Zip.UseVisualStyleBackColor = False
        '
        'TB_TAB_Exp_RPT_Name
        '
        Me.TB_TAB_Exp_RPT_Name.BackColor = System.Drawing.Color.DodgerBlue
        Me.TB_TAB_Exp_RPT_Name.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TB_TAB_Exp_RPT_Name.ForeColor = System.Drawing.Color.GhostWhite
        Me.TB_TAB_Exp_RPT_Name.Location = New System.Drawing.Point(11, 43)
        Me.TB_TAB_Exp_RPT_Name.Multiline = True
        Me.TB_TAB_Exp_RPT_Name.Name = "TB_TAB_Exp_RPT_Name"
        Me.TB_TAB_Exp_RPT_Name.Size = New System.Drawing.Size(323, 23)
        Me.TB_TAB_Exp_RPT_Name.TabIndex = 782
        Me.TB_TAB_Exp_RPT_Name.Text = "CODE_Report_name"
        '
        'Label149
        '
        Me.Label149.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label149.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label149.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label149.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label149.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label149.Location = New System.Drawing.Point(0, 0)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(413, 19)
        Me.Label149.TabIndex = 42
        Me.Label149.Text = "Automatic Report"
        Me.Label149.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Btn_TAB_Exp_WriteReport
        '
        Me.Btn_TAB_Exp_WriteReport.BackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_TAB_Exp_WriteReport.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Btn_TAB_Exp_WriteReport.FlatAppearance.BorderSize = 0
        Me.Btn_TAB_Exp_WriteReport.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_TAB_Exp_WriteReport.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_TAB_Exp_WriteReport.ForeColor = System.Drawing.Color.GhostWhite
        Me.Btn_TAB_Exp_WriteReport.Location = New System.Drawing.Point(340, 22)
        Me.Btn_TAB_Exp_WriteReport.Name = "Btn_TAB_Exp_WriteReport"
        Me.Btn_TAB_Exp_WriteReport.Size = New System.Drawing.Size(72, 119)
        Me.Btn_TAB_Exp_WriteReport.TabIndex = 781
        Me.Btn_TAB_Exp_WriteReport.Text = "Write Report"
        Me.Btn_TAB_Exp_WriteReport.UseVisualStyleBackColor = False
        '
        'TAB_Rsd
        '
        Me.TAB_Rsd.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.TAB_Rsd.Controls.Add(Me.Label3)
        Me.TAB_Rsd.Controls.Add(Me.Label184)
        Me.TAB_Rsd.Controls.Add(Me.Panel9)
        Me.TAB_Rsd.Controls.Add(Me.PB_Residuals_TGT)
        Me.TAB_Rsd.Controls.Add(Me.PB_Residuals_REF)
        Me.TAB_Rsd.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold)
        Me.TAB_Rsd.Location = New System.Drawing.Point(4, 22)
        Me.TAB_Rsd.Name = "TAB_Rsd"
        Me.TAB_Rsd.Size = New System.Drawing.Size(1241, 704)
        Me.TAB_Rsd.TabIndex = 27
        Me.TAB_Rsd.Text = "8. Residuals Analysis"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label3.Location = New System.Drawing.Point(9, 253)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(272, 15)
        Me.Label3.TabIndex = 496
        Me.Label3.Text = "permet aussi de recaler deux clichés en mode spot"
        '
        'Label184
        '
        Me.Label184.AutoSize = True
        Me.Label184.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label184.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Label184.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label184.Location = New System.Drawing.Point(37, 389)
        Me.Label184.Name = "Label184"
        Me.Label184.Size = New System.Drawing.Size(343, 120)
        Me.Label184.TabIndex = 495
        Me.Label184.Text = "Filtrer REF et cmp REF Subset Normalised + stocker dans un .bin" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Filter TGT e" &
            "t cmp Coeffs Interp" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Déformer TGT subset + normalised" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Dédu" &
            "ire résidus" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Analyser résidus"
        '
        'Panel9
        '
        Me.Panel9.BackColor = System.Drawing.Color.FromArgb(CType(CType(43, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.Panel9.Controls.Add(Me.NumericUpDown21)
        Me.Panel9.Controls.Add(Me.Label181)
        Me.Panel9.Controls.Add(Me.Btn_Shifts_Animate)
        Me.Panel9.Controls.Add(Me.NumericUpDown22)
        Me.Panel9.Controls.Add(Me.CheckBox5)
        Me.Panel9.Controls.Add(Me.CheckBox7)
        Me.Panel9.Controls.Add(Me.ComboBox2)
        Me.Panel9.Controls.Add(Me.CheckBox8)
        Me.Panel9.Controls.Add(Me.CheckBox9)
        Me.Panel9.Controls.Add(Me.Label182)
        Me.Panel9.Controls.Add(Me.CheckBox10)
        Me.Panel9.Controls.Add(Me.Label183)
        Me.Panel9.Controls.Add(Me.CheckBox11)
        Me.Panel9.Location = New System.Drawing.Point(3, 3)
        Me.Panel9.Name = "Panel9"
        Me.Panel9.Size = New System.Drawing.Size(300, 206)
        Me.Panel9.TabIndex = 417
        '
        'NumericUpDown21
        '
        Me.NumericUpDown21.BackColor = System.Drawing.Color.DodgerBlue
        Me.NumericUpDown21.Enabled = False
        Me.NumericUpDown21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown21.ForeColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.NumericUpDown21.Location = New System.Drawing.Point(201, 146)
        Me.NumericUpDown21.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumericUpDown21.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown21.Name = "NumericUpDown21"
        Me.NumericUpDown21.Size = New System.Drawing.Size(64, 20)
        Me.NumericUpDown21.TabIndex = 413
        Me.NumericUpDown21.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown21.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'Label181
        '
        Me.Label181.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Label181.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label181.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label181.Font = New System.Drawing.Font("Candara", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label181.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label181.Location = New System.Drawing.Point(0, 0)
        Me.Label181.Name = "Label181"
        Me.Label181.Size = New System.Drawing.Size(300, 19)
        Me.Label181.TabIndex = 42
        Me.Label181.Text = "Shifts"
        Me.Label181.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    End Sub



#End Region

End Class
