<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TensileTestModule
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TensileTestModule))
        Me.FlowLayoutPanel_ModuleTitle = New System.Windows.Forms.FlowLayoutPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label_ModuleTitle = New System.Windows.Forms.Label()
        Me.Panel_Project = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel_TabSelector = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonTab_Cleaning = New System.Windows.Forms.Button()
        Me.ButtonTab_AllCurves = New System.Windows.Forms.Button()
        Me.ButtonTab_Hardening = New System.Windows.Forms.Button()
        Me.ButtonTab_Fitting = New System.Windows.Forms.Button()
        Me.Panel_MainView = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel_ModuleTitle.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel_TabSelector.SuspendLayout()
        Me.SuspendLayout()
        '
        'FlowLayoutPanel_ModuleTitle
        '
        Me.FlowLayoutPanel_ModuleTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel_ModuleTitle.Controls.Add(Me.PictureBox1)
        Me.FlowLayoutPanel_ModuleTitle.Controls.Add(Me.Label_ModuleTitle)
        Me.FlowLayoutPanel_ModuleTitle.Location = New System.Drawing.Point(12, 12)
        Me.FlowLayoutPanel_ModuleTitle.Name = "FlowLayoutPanel_ModuleTitle"
        Me.FlowLayoutPanel_ModuleTitle.Size = New System.Drawing.Size(1079, 43)
        Me.FlowLayoutPanel_ModuleTitle.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.TensileTest.My.Resources.Resources.TORVATRO_LOGO_1
        Me.PictureBox1.Location = New System.Drawing.Point(3, 3)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(132, 40)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 573
        Me.PictureBox1.TabStop = False
        '
        'Label_ModuleTitle
        '
        Me.Label_ModuleTitle.BackColor = System.Drawing.Color.Transparent
        Me.Label_ModuleTitle.Font = New System.Drawing.Font("Candara", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_ModuleTitle.ForeColor = System.Drawing.Color.GreenYellow
        Me.Label_ModuleTitle.Location = New System.Drawing.Point(141, 0)
        Me.Label_ModuleTitle.Margin = New System.Windows.Forms.Padding(3, 0, 3, 10)
        Me.Label_ModuleTitle.Name = "Label_ModuleTitle"
        Me.Label_ModuleTitle.Size = New System.Drawing.Size(430, 43)
        Me.Label_ModuleTitle.TabIndex = 561
        Me.Label_ModuleTitle.Text = "Module For Tensile Test Analysis (BETA)"
        Me.Label_ModuleTitle.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_Project
        '
        Me.Panel_Project.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel_Project.BackColor = System.Drawing.Color.Red
        Me.Panel_Project.Location = New System.Drawing.Point(12, 61)
        Me.Panel_Project.Name = "Panel_Project"
        Me.Panel_Project.Size = New System.Drawing.Size(261, 569)
        Me.Panel_Project.TabIndex = 1
        '
        'TableLayoutPanel_TabSelector
        '
        Me.TableLayoutPanel_TabSelector.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel_TabSelector.ColumnCount = 4
        Me.TableLayoutPanel_TabSelector.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel_TabSelector.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel_TabSelector.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel_TabSelector.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel_TabSelector.Controls.Add(Me.ButtonTab_Cleaning, 1, 0)
        Me.TableLayoutPanel_TabSelector.Controls.Add(Me.ButtonTab_AllCurves, 0, 0)
        Me.TableLayoutPanel_TabSelector.Controls.Add(Me.ButtonTab_Hardening, 3, 0)
        Me.TableLayoutPanel_TabSelector.Controls.Add(Me.ButtonTab_Fitting, 2, 0)
        Me.TableLayoutPanel_TabSelector.Location = New System.Drawing.Point(280, 61)
        Me.TableLayoutPanel_TabSelector.Name = "TableLayoutPanel_TabSelector"
        Me.TableLayoutPanel_TabSelector.RowCount = 1
        Me.TableLayoutPanel_TabSelector.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_TabSelector.Size = New System.Drawing.Size(811, 47)
        Me.TableLayoutPanel_TabSelector.TabIndex = 2
        '
        'ButtonTab_Cleaning
        '
        Me.ButtonTab_Cleaning.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonTab_Cleaning.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(125, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(248, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonTab_Cleaning.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonTab_Cleaning.Font = New System.Drawing.Font("Segoe UI Semibold", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonTab_Cleaning.ForeColor = System.Drawing.Color.GhostWhite
        Me.ButtonTab_Cleaning.Location = New System.Drawing.Point(205, 3)
        Me.ButtonTab_Cleaning.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.ButtonTab_Cleaning.Name = "ButtonTab_Cleaning"
        Me.ButtonTab_Cleaning.Size = New System.Drawing.Size(189, 41)
        Me.ButtonTab_Cleaning.TabIndex = 8
        Me.ButtonTab_Cleaning.Text = "Cleaning"
        Me.ButtonTab_Cleaning.UseVisualStyleBackColor = True
        '
        'ButtonTab_AllCurves
        '
        Me.ButtonTab_AllCurves.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(47, Byte), Integer))
        Me.ButtonTab_AllCurves.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonTab_AllCurves.FlatAppearance.BorderSize = 3
        Me.ButtonTab_AllCurves.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(125, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(47, Byte), Integer))
        Me.ButtonTab_AllCurves.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonTab_AllCurves.Font = New System.Drawing.Font("Segoe UI Semibold", 10.0!, System.Drawing.FontStyle.Bold)
        Me.ButtonTab_AllCurves.ForeColor = System.Drawing.Color.GreenYellow
        Me.ButtonTab_AllCurves.Location = New System.Drawing.Point(3, 3)
        Me.ButtonTab_AllCurves.Name = "ButtonTab_AllCurves"
        Me.ButtonTab_AllCurves.Size = New System.Drawing.Size(196, 41)
        Me.ButtonTab_AllCurves.TabIndex = 5
        Me.ButtonTab_AllCurves.Text = "View"
        Me.ButtonTab_AllCurves.UseVisualStyleBackColor = False
        '
        'ButtonTab_Hardening
        '
        Me.ButtonTab_Hardening.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonTab_Hardening.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(90, Byte), Integer), CType(CType(30, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ButtonTab_Hardening.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonTab_Hardening.Font = New System.Drawing.Font("Segoe UI Semibold", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonTab_Hardening.ForeColor = System.Drawing.Color.DodgerBlue
        Me.ButtonTab_Hardening.Location = New System.Drawing.Point(609, 3)
        Me.ButtonTab_Hardening.Name = "ButtonTab_Hardening"
        Me.ButtonTab_Hardening.Size = New System.Drawing.Size(199, 41)
        Me.ButtonTab_Hardening.TabIndex = 7
        Me.ButtonTab_Hardening.Text = "Hardening"
        Me.ButtonTab_Hardening.UseVisualStyleBackColor = True
        '
        'ButtonTab_Fitting
        '
        Me.ButtonTab_Fitting.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonTab_Fitting.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(125, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(69, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ButtonTab_Fitting.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonTab_Fitting.Font = New System.Drawing.Font("Segoe UI Semibold", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonTab_Fitting.ForeColor = System.Drawing.Color.OrangeRed
        Me.ButtonTab_Fitting.Location = New System.Drawing.Point(407, 3)
        Me.ButtonTab_Fitting.Name = "ButtonTab_Fitting"
        Me.ButtonTab_Fitting.Size = New System.Drawing.Size(196, 41)
        Me.ButtonTab_Fitting.TabIndex = 6
        Me.ButtonTab_Fitting.Text = "Fit"
        Me.ButtonTab_Fitting.UseVisualStyleBackColor = True
        '
        'Panel_MainView
        '
        Me.Panel_MainView.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel_MainView.BackColor = System.Drawing.Color.Blue
        Me.Panel_MainView.Location = New System.Drawing.Point(280, 114)
        Me.Panel_MainView.Name = "Panel_MainView"
        Me.Panel_MainView.Size = New System.Drawing.Size(811, 516)
        Me.Panel_MainView.TabIndex = 1
        '
        'TensileTestModule
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1103, 642)
        Me.Controls.Add(Me.TableLayoutPanel_TabSelector)
        Me.Controls.Add(Me.Panel_MainView)
        Me.Controls.Add(Me.Panel_Project)
        Me.Controls.Add(Me.FlowLayoutPanel_ModuleTitle)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "TensileTestModule"
        Me.Text = "Tensile Test Module"
        Me.FlowLayoutPanel_ModuleTitle.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel_TabSelector.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents FlowLayoutPanel_ModuleTitle As FlowLayoutPanel
    Friend WithEvents Label_ModuleTitle As Label
    Friend WithEvents Panel_Project As Panel
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents TableLayoutPanel_TabSelector As TableLayoutPanel
    Friend WithEvents Panel_MainView As Panel
    Friend WithEvents ButtonTab_Fitting As Button
    Friend WithEvents ButtonTab_AllCurves As Button
    Friend WithEvents ButtonTab_Hardening As Button
    Friend WithEvents ButtonTab_Cleaning As Button
End Class
