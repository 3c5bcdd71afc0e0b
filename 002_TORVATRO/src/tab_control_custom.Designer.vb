<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class tab_control_custom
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
    'Peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel_TabControl_EBSD = New System.Windows.Forms.Panel()
        Me.Panel84 = New System.Windows.Forms.Panel()
        Me.FlowLayoutPanel10 = New System.Windows.Forms.FlowLayoutPanel()
        Me.Btn_My_Data = New System.Windows.Forms.Button()
        Me.Btn_Phases = New System.Windows.Forms.Button()
        Me.Btn_Local_Info = New System.Windows.Forms.Button()
        Me.Btn_Corrections = New System.Windows.Forms.Button()
        Me.Btn_Orientations = New System.Windows.Forms.Button()
        Me.Btn_Boundaries = New System.Windows.Forms.Button()
        Me.Btn_Bound_Adv = New System.Windows.Forms.Button()
        Me.Btn_CSL_OR = New System.Windows.Forms.Button()
        Me.Btn_Interceps = New System.Windows.Forms.Button()
        Me.Btn_Grains = New System.Windows.Forms.Button()
        Me.Btn_Grains_Int = New System.Windows.Forms.Button()
        Me.Btn_G_N_D = New System.Windows.Forms.Button()
        Me.Btn_Cells_Traces = New System.Windows.Forms.Button()
        Me.Btn_Miscellaneous = New System.Windows.Forms.Button()
        Me.Btn_Simulations = New System.Windows.Forms.Button()
        Me.Btn_Operator = New System.Windows.Forms.Button()
        Me.Btn_Patterns = New System.Windows.Forms.Button()
        Me.Btn_Statistics = New System.Windows.Forms.Button()
        Me.Btn_Results = New System.Windows.Forms.Button()
        Me.Btn_Textures = New System.Windows.Forms.Button()
        Me.Btn_Partitioning = New System.Windows.Forms.Button()
        Me.Btn_Options = New System.Windows.Forms.Button()
        Me.Btn_Save_Exports = New System.Windows.Forms.Button()
        Me.Panel81 = New System.Windows.Forms.Panel()
        Me.Panel83 = New System.Windows.Forms.Panel()
        Me.Tab_Control_EBSD = New System.Windows.Forms.TabControl()
        Me.My_Data = New System.Windows.Forms.TabPage()
        Me.Phases = New System.Windows.Forms.TabPage()
        Me.Local_Info = New System.Windows.Forms.TabPage()
        Me.Corrections = New System.Windows.Forms.TabPage()
        Me.Orientations = New System.Windows.Forms.TabPage()
        Me.Boundaries = New System.Windows.Forms.TabPage()
        Me.Bound_Adv = New System.Windows.Forms.TabPage()
        Me.CSL_OR = New System.Windows.Forms.TabPage()
        Me.Interceps = New System.Windows.Forms.TabPage()
        Me.Grains = New System.Windows.Forms.TabPage()
        Me.Grains_Int = New System.Windows.Forms.TabPage()
        Me.GND = New System.Windows.Forms.TabPage()
        Me.Cells_Traces = New System.Windows.Forms.TabPage()
        Me.Miscellaneous = New System.Windows.Forms.TabPage()
        Me.Simulations = New System.Windows.Forms.TabPage()
        Me.Operators = New System.Windows.Forms.TabPage()
        Me.Patterns = New System.Windows.Forms.TabPage()
        Me.Statistics = New System.Windows.Forms.TabPage()
        Me.Results = New System.Windows.Forms.TabPage()
        Me.Textures = New System.Windows.Forms.TabPage()
        Me.Partitioning = New System.Windows.Forms.TabPage()
        Me.Tools = New System.Windows.Forms.TabPage()
        Me.Options = New System.Windows.Forms.TabPage()
        Me.Data_Base = New System.Windows.Forms.TabPage()
        Me.Save_Exports = New System.Windows.Forms.TabPage()
        Me.Panel76 = New System.Windows.Forms.Panel()
        Me.Panel78 = New System.Windows.Forms.Panel()
        Me.BraveVo_HREBSD = New TORVATRO.BraveVo()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.Panel_TabControl_EBSD.SuspendLayout()
        Me.FlowLayoutPanel10.SuspendLayout()
        Me.Panel81.SuspendLayout()
        Me.Tab_Control_EBSD.SuspendLayout()
        Me.SuspendLayout()
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.FlowLayoutPanel1.Controls.Add(Me.Button1)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button2)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button3)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button4)
        Me.FlowLayoutPanel1.Controls.Add(Me.Button5)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(94, 78)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(140, 730)
        Me.FlowLayoutPanel1.TabIndex = 0
        '
        'Button1
        '
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Button1.Location = New System.Drawing.Point(3, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(134, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Button2.Location = New System.Drawing.Point(3, 32)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(134, 23)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Button3.Location = New System.Drawing.Point(3, 61)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(134, 23)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Button4.Location = New System.Drawing.Point(3, 90)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(134, 23)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "Button4"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Button5.Location = New System.Drawing.Point(3, 119)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(134, 23)
        Me.Button5.TabIndex = 4
        Me.Button5.Text = "Button5"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.ItemSize = New System.Drawing.Size(15, 18)
        Me.TabControl1.Location = New System.Drawing.Point(236, 79)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(312, 728)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl1.TabIndex = 1
        Me.TabControl1.Visible = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.LightGray
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(304, 702)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.IndianRed
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(304, 702)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        '
        'Panel_TabControl_EBSD
        '
        Me.Panel_TabControl_EBSD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.Panel84)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.FlowLayoutPanel10)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.Panel81)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.Tab_Control_EBSD)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.Panel76)
        Me.Panel_TabControl_EBSD.Controls.Add(Me.Panel78)
        Me.Panel_TabControl_EBSD.Location = New System.Drawing.Point(769, 12)
        Me.Panel_TabControl_EBSD.Name = "Panel_TabControl_EBSD"
        Me.Panel_TabControl_EBSD.Size = New System.Drawing.Size(450, 816)
        Me.Panel_TabControl_EBSD.TabIndex = 550
        '
        'Panel84
        '
        Me.Panel84.Location = New System.Drawing.Point(445, 1)
        Me.Panel84.Name = "Panel84"
        Me.Panel84.Size = New System.Drawing.Size(6, 3000)
        Me.Panel84.TabIndex = 549
        '
        'FlowLayoutPanel10
        '
        Me.FlowLayoutPanel10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel10.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_My_Data)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_Phases)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_Local_Info)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_Corrections)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_Orientations)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_Boundaries)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_Bound_Adv)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_CSL_OR)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_Interceps)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_Grains)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_Grains_Int)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_G_N_D)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_Cells_Traces)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_Miscellaneous)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_Simulations)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_Operator)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_Patterns)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_Statistics)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_Results)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_Textures)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_Partitioning)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_Options)
        Me.FlowLayoutPanel10.Controls.Add(Me.Btn_Save_Exports)
        Me.FlowLayoutPanel10.ForeColor = System.Drawing.Color.DimGray
        Me.FlowLayoutPanel10.Location = New System.Drawing.Point(1, 1)
        Me.FlowLayoutPanel10.Name = "FlowLayoutPanel10"
        Me.FlowLayoutPanel10.Size = New System.Drawing.Size(140, 815)
        Me.FlowLayoutPanel10.TabIndex = 544
        '
        'Btn_My_Data
        '
        Me.Btn_My_Data.FlatAppearance.BorderSize = 0
        Me.Btn_My_Data.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_My_Data.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_My_Data.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_My_Data.ForeColor = System.Drawing.Color.GreenYellow
        Me.Btn_My_Data.Location = New System.Drawing.Point(3, 3)
        Me.Btn_My_Data.Name = "Btn_My_Data"
        Me.Btn_My_Data.Size = New System.Drawing.Size(134, 27)
        Me.Btn_My_Data.TabIndex = 0
        Me.Btn_My_Data.Text = "My Data"
        Me.Btn_My_Data.UseVisualStyleBackColor = True
        '
        'Btn_Phases
        '
        Me.Btn_Phases.FlatAppearance.BorderSize = 0
        Me.Btn_Phases.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Phases.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Phases.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Phases.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_Phases.Location = New System.Drawing.Point(3, 36)
        Me.Btn_Phases.Name = "Btn_Phases"
        Me.Btn_Phases.Size = New System.Drawing.Size(134, 27)
        Me.Btn_Phases.TabIndex = 1
        Me.Btn_Phases.Text = "Phases"
        Me.Btn_Phases.UseVisualStyleBackColor = True
        '
        'Btn_Local_Info
        '
        Me.Btn_Local_Info.FlatAppearance.BorderSize = 0
        Me.Btn_Local_Info.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Local_Info.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Local_Info.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Local_Info.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_Local_Info.Location = New System.Drawing.Point(3, 69)
        Me.Btn_Local_Info.Name = "Btn_Local_Info"
        Me.Btn_Local_Info.Size = New System.Drawing.Size(134, 27)
        Me.Btn_Local_Info.TabIndex = 2
        Me.Btn_Local_Info.Text = "Local Info"
        Me.Btn_Local_Info.UseVisualStyleBackColor = True
        '
        'Btn_Corrections
        '
        Me.Btn_Corrections.FlatAppearance.BorderSize = 0
        Me.Btn_Corrections.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Corrections.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Corrections.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Corrections.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_Corrections.Location = New System.Drawing.Point(3, 102)
        Me.Btn_Corrections.Name = "Btn_Corrections"
        Me.Btn_Corrections.Size = New System.Drawing.Size(134, 27)
        Me.Btn_Corrections.TabIndex = 3
        Me.Btn_Corrections.Text = "Corrections"
        Me.Btn_Corrections.UseVisualStyleBackColor = True
        '
        'Btn_Orientations
        '
        Me.Btn_Orientations.FlatAppearance.BorderSize = 0
        Me.Btn_Orientations.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Orientations.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Orientations.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Orientations.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_Orientations.Location = New System.Drawing.Point(3, 135)
        Me.Btn_Orientations.Name = "Btn_Orientations"
        Me.Btn_Orientations.Size = New System.Drawing.Size(134, 27)
        Me.Btn_Orientations.TabIndex = 4
        Me.Btn_Orientations.Text = "Orientations"
        Me.Btn_Orientations.UseVisualStyleBackColor = True
        '
        'Btn_Boundaries
        '
        Me.Btn_Boundaries.FlatAppearance.BorderSize = 0
        Me.Btn_Boundaries.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Boundaries.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Boundaries.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Boundaries.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_Boundaries.Location = New System.Drawing.Point(3, 168)
        Me.Btn_Boundaries.Name = "Btn_Boundaries"
        Me.Btn_Boundaries.Size = New System.Drawing.Size(134, 27)
        Me.Btn_Boundaries.TabIndex = 5
        Me.Btn_Boundaries.Text = "Boundaries"
        Me.Btn_Boundaries.UseVisualStyleBackColor = True
        '
        'Btn_Bound_Adv
        '
        Me.Btn_Bound_Adv.FlatAppearance.BorderSize = 0
        Me.Btn_Bound_Adv.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Bound_Adv.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Bound_Adv.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Bound_Adv.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_Bound_Adv.Location = New System.Drawing.Point(3, 201)
        Me.Btn_Bound_Adv.Name = "Btn_Bound_Adv"
        Me.Btn_Bound_Adv.Size = New System.Drawing.Size(134, 27)
        Me.Btn_Bound_Adv.TabIndex = 6
        Me.Btn_Bound_Adv.Text = "Bound. Adv."
        Me.Btn_Bound_Adv.UseVisualStyleBackColor = True
        '
        'Btn_CSL_OR
        '
        Me.Btn_CSL_OR.FlatAppearance.BorderSize = 0
        Me.Btn_CSL_OR.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_CSL_OR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_CSL_OR.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_CSL_OR.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_CSL_OR.Location = New System.Drawing.Point(3, 234)
        Me.Btn_CSL_OR.Name = "Btn_CSL_OR"
        Me.Btn_CSL_OR.Size = New System.Drawing.Size(134, 27)
        Me.Btn_CSL_OR.TabIndex = 7
        Me.Btn_CSL_OR.Text = "C.S.L. / O.R."
        Me.Btn_CSL_OR.UseVisualStyleBackColor = True
        '
        'Btn_Interceps
        '
        Me.Btn_Interceps.FlatAppearance.BorderSize = 0
        Me.Btn_Interceps.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Interceps.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Interceps.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Interceps.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_Interceps.Location = New System.Drawing.Point(3, 267)
        Me.Btn_Interceps.Name = "Btn_Interceps"
        Me.Btn_Interceps.Size = New System.Drawing.Size(134, 27)
        Me.Btn_Interceps.TabIndex = 8
        Me.Btn_Interceps.Text = "Interceps"
        Me.Btn_Interceps.UseVisualStyleBackColor = True
        '
        'Btn_Grains
        '
        Me.Btn_Grains.FlatAppearance.BorderSize = 0
        Me.Btn_Grains.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Grains.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Grains.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Grains.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_Grains.Location = New System.Drawing.Point(3, 300)
        Me.Btn_Grains.Name = "Btn_Grains"
        Me.Btn_Grains.Size = New System.Drawing.Size(134, 27)
        Me.Btn_Grains.TabIndex = 9
        Me.Btn_Grains.Text = "Grains"
        Me.Btn_Grains.UseVisualStyleBackColor = True
        '
        'Btn_Grains_Int
        '
        Me.Btn_Grains_Int.FlatAppearance.BorderSize = 0
        Me.Btn_Grains_Int.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Grains_Int.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Grains_Int.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Grains_Int.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_Grains_Int.Location = New System.Drawing.Point(3, 333)
        Me.Btn_Grains_Int.Name = "Btn_Grains_Int"
        Me.Btn_Grains_Int.Size = New System.Drawing.Size(134, 27)
        Me.Btn_Grains_Int.TabIndex = 10
        Me.Btn_Grains_Int.Text = "Grains Int."
        Me.Btn_Grains_Int.UseVisualStyleBackColor = True
        '
        'Btn_G_N_D
        '
        Me.Btn_G_N_D.FlatAppearance.BorderSize = 0
        Me.Btn_G_N_D.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_G_N_D.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_G_N_D.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_G_N_D.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_G_N_D.Location = New System.Drawing.Point(3, 366)
        Me.Btn_G_N_D.Name = "Btn_G_N_D"
        Me.Btn_G_N_D.Size = New System.Drawing.Size(134, 27)
        Me.Btn_G_N_D.TabIndex = 11
        Me.Btn_G_N_D.Text = "G.N.D."
        Me.Btn_G_N_D.UseVisualStyleBackColor = True
        '
        'Btn_Cells_Traces
        '
        Me.Btn_Cells_Traces.FlatAppearance.BorderSize = 0
        Me.Btn_Cells_Traces.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Cells_Traces.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Cells_Traces.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Cells_Traces.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_Cells_Traces.Location = New System.Drawing.Point(3, 399)
        Me.Btn_Cells_Traces.Name = "Btn_Cells_Traces"
        Me.Btn_Cells_Traces.Size = New System.Drawing.Size(134, 27)
        Me.Btn_Cells_Traces.TabIndex = 12
        Me.Btn_Cells_Traces.Text = "Cells - Traces"
        Me.Btn_Cells_Traces.UseVisualStyleBackColor = True
        '
        'Btn_Miscellaneous
        '
        Me.Btn_Miscellaneous.FlatAppearance.BorderSize = 0
        Me.Btn_Miscellaneous.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Miscellaneous.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Miscellaneous.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Miscellaneous.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_Miscellaneous.Location = New System.Drawing.Point(3, 432)
        Me.Btn_Miscellaneous.Name = "Btn_Miscellaneous"
        Me.Btn_Miscellaneous.Size = New System.Drawing.Size(134, 27)
        Me.Btn_Miscellaneous.TabIndex = 13
        Me.Btn_Miscellaneous.Text = "Miscellaneous"
        Me.Btn_Miscellaneous.UseVisualStyleBackColor = True
        '
        'Btn_Simulations
        '
        Me.Btn_Simulations.FlatAppearance.BorderSize = 0
        Me.Btn_Simulations.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Simulations.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Simulations.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Simulations.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_Simulations.Location = New System.Drawing.Point(3, 465)
        Me.Btn_Simulations.Name = "Btn_Simulations"
        Me.Btn_Simulations.Size = New System.Drawing.Size(134, 27)
        Me.Btn_Simulations.TabIndex = 14
        Me.Btn_Simulations.Text = "Simulations"
        Me.Btn_Simulations.UseVisualStyleBackColor = True
        '
        'Btn_Operator
        '
        Me.Btn_Operator.FlatAppearance.BorderSize = 0
        Me.Btn_Operator.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Operator.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Operator.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Operator.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_Operator.Location = New System.Drawing.Point(3, 498)
        Me.Btn_Operator.Name = "Btn_Operator"
        Me.Btn_Operator.Size = New System.Drawing.Size(134, 27)
        Me.Btn_Operator.TabIndex = 15
        Me.Btn_Operator.Text = "Operators"
        Me.Btn_Operator.UseVisualStyleBackColor = True
        '
        'Btn_Patterns
        '
        Me.Btn_Patterns.FlatAppearance.BorderSize = 0
        Me.Btn_Patterns.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Patterns.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Patterns.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Patterns.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_Patterns.Location = New System.Drawing.Point(3, 531)
        Me.Btn_Patterns.Name = "Btn_Patterns"
        Me.Btn_Patterns.Size = New System.Drawing.Size(134, 27)
        Me.Btn_Patterns.TabIndex = 16
        Me.Btn_Patterns.Text = "Patterns"
        Me.Btn_Patterns.UseVisualStyleBackColor = True
        '
        'Btn_Statistics
        '
        Me.Btn_Statistics.FlatAppearance.BorderSize = 0
        Me.Btn_Statistics.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Statistics.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Statistics.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Statistics.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_Statistics.Location = New System.Drawing.Point(3, 564)
        Me.Btn_Statistics.Name = "Btn_Statistics"
        Me.Btn_Statistics.Size = New System.Drawing.Size(134, 27)
        Me.Btn_Statistics.TabIndex = 17
        Me.Btn_Statistics.Text = "Statistics"
        Me.Btn_Statistics.UseVisualStyleBackColor = True
        '
        'Btn_Results
        '
        Me.Btn_Results.FlatAppearance.BorderSize = 0
        Me.Btn_Results.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Results.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Results.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Results.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_Results.Location = New System.Drawing.Point(3, 597)
        Me.Btn_Results.Name = "Btn_Results"
        Me.Btn_Results.Size = New System.Drawing.Size(134, 27)
        Me.Btn_Results.TabIndex = 18
        Me.Btn_Results.Text = "Results"
        Me.Btn_Results.UseVisualStyleBackColor = True
        '
        'Btn_Textures
        '
        Me.Btn_Textures.FlatAppearance.BorderSize = 0
        Me.Btn_Textures.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Textures.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Textures.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Textures.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_Textures.Location = New System.Drawing.Point(3, 630)
        Me.Btn_Textures.Name = "Btn_Textures"
        Me.Btn_Textures.Size = New System.Drawing.Size(134, 27)
        Me.Btn_Textures.TabIndex = 19
        Me.Btn_Textures.Text = "Textures"
        Me.Btn_Textures.UseVisualStyleBackColor = True
        '
        'Btn_Partitioning
        '
        Me.Btn_Partitioning.FlatAppearance.BorderSize = 0
        Me.Btn_Partitioning.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Partitioning.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Partitioning.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Partitioning.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_Partitioning.Location = New System.Drawing.Point(3, 663)
        Me.Btn_Partitioning.Name = "Btn_Partitioning"
        Me.Btn_Partitioning.Size = New System.Drawing.Size(134, 27)
        Me.Btn_Partitioning.TabIndex = 20
        Me.Btn_Partitioning.Text = "Partitioning"
        Me.Btn_Partitioning.UseVisualStyleBackColor = True
        '
        'Btn_Options
        '
        Me.Btn_Options.FlatAppearance.BorderSize = 0
        Me.Btn_Options.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Options.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Options.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Options.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_Options.Location = New System.Drawing.Point(3, 696)
        Me.Btn_Options.Name = "Btn_Options"
        Me.Btn_Options.Size = New System.Drawing.Size(134, 27)
        Me.Btn_Options.TabIndex = 22
        Me.Btn_Options.Text = "Options"
        Me.Btn_Options.UseVisualStyleBackColor = True
        '
        'Btn_Save_Exports
        '
        Me.Btn_Save_Exports.FlatAppearance.BorderSize = 0
        Me.Btn_Save_Exports.FlatAppearance.MouseOverBackColor = System.Drawing.Color.DodgerBlue
        Me.Btn_Save_Exports.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Save_Exports.Font = New System.Drawing.Font("Segoe UI", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_Save_Exports.ForeColor = System.Drawing.Color.DimGray
        Me.Btn_Save_Exports.Location = New System.Drawing.Point(3, 729)
        Me.Btn_Save_Exports.Name = "Btn_Save_Exports"
        Me.Btn_Save_Exports.Size = New System.Drawing.Size(134, 27)
        Me.Btn_Save_Exports.TabIndex = 24
        Me.Btn_Save_Exports.Text = "Save / Exports"
        Me.Btn_Save_Exports.UseVisualStyleBackColor = True
        '
        'Panel81
        '
        Me.Panel81.Controls.Add(Me.Panel83)
        Me.Panel81.Location = New System.Drawing.Point(140, 0)
        Me.Panel81.Name = "Panel81"
        Me.Panel81.Size = New System.Drawing.Size(310, 6)
        Me.Panel81.TabIndex = 548
        '
        'Panel83
        '
        Me.Panel83.Location = New System.Drawing.Point(0, 0)
        Me.Panel83.Name = "Panel83"
        Me.Panel83.Size = New System.Drawing.Size(310, 6)
        Me.Panel83.TabIndex = 549
        '
        'Tab_Control_EBSD
        '
        Me.Tab_Control_EBSD.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Tab_Control_EBSD.Controls.Add(Me.My_Data)
        Me.Tab_Control_EBSD.Controls.Add(Me.Phases)
        Me.Tab_Control_EBSD.Controls.Add(Me.Local_Info)
        Me.Tab_Control_EBSD.Controls.Add(Me.Corrections)
        Me.Tab_Control_EBSD.Controls.Add(Me.Orientations)
        Me.Tab_Control_EBSD.Controls.Add(Me.Boundaries)
        Me.Tab_Control_EBSD.Controls.Add(Me.Bound_Adv)
        Me.Tab_Control_EBSD.Controls.Add(Me.CSL_OR)
        Me.Tab_Control_EBSD.Controls.Add(Me.Interceps)
        Me.Tab_Control_EBSD.Controls.Add(Me.Grains)
        Me.Tab_Control_EBSD.Controls.Add(Me.Grains_Int)
        Me.Tab_Control_EBSD.Controls.Add(Me.GND)
        Me.Tab_Control_EBSD.Controls.Add(Me.Cells_Traces)
        Me.Tab_Control_EBSD.Controls.Add(Me.Miscellaneous)
        Me.Tab_Control_EBSD.Controls.Add(Me.Simulations)
        Me.Tab_Control_EBSD.Controls.Add(Me.Operators)
        Me.Tab_Control_EBSD.Controls.Add(Me.Patterns)
        Me.Tab_Control_EBSD.Controls.Add(Me.Statistics)
        Me.Tab_Control_EBSD.Controls.Add(Me.Results)
        Me.Tab_Control_EBSD.Controls.Add(Me.Textures)
        Me.Tab_Control_EBSD.Controls.Add(Me.Partitioning)
        Me.Tab_Control_EBSD.Controls.Add(Me.Tools)
        Me.Tab_Control_EBSD.Controls.Add(Me.Options)
        Me.Tab_Control_EBSD.Controls.Add(Me.Data_Base)
        Me.Tab_Control_EBSD.Controls.Add(Me.Save_Exports)
        Me.Tab_Control_EBSD.ItemSize = New System.Drawing.Size(15, 18)
        Me.Tab_Control_EBSD.Location = New System.Drawing.Point(137, 1)
        Me.Tab_Control_EBSD.Margin = New System.Windows.Forms.Padding(0)
        Me.Tab_Control_EBSD.Name = "Tab_Control_EBSD"
        Me.Tab_Control_EBSD.SelectedIndex = 0
        Me.Tab_Control_EBSD.Size = New System.Drawing.Size(312, 822)
        Me.Tab_Control_EBSD.TabIndex = 545
        '
        'My_Data
        '
        Me.My_Data.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.My_Data.Location = New System.Drawing.Point(4, 22)
        Me.My_Data.Margin = New System.Windows.Forms.Padding(0)
        Me.My_Data.Name = "My_Data"
        Me.My_Data.Size = New System.Drawing.Size(304, 796)
        Me.My_Data.TabIndex = 0
        Me.My_Data.Text = "My Data"
        '
        'Phases
        '
        Me.Phases.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Phases.Location = New System.Drawing.Point(4, 22)
        Me.Phases.Margin = New System.Windows.Forms.Padding(0)
        Me.Phases.Name = "Phases"
        Me.Phases.Size = New System.Drawing.Size(304, 796)
        Me.Phases.TabIndex = 1
        Me.Phases.Text = "Phases"
        '
        'Local_Info
        '
        Me.Local_Info.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Local_Info.Location = New System.Drawing.Point(4, 22)
        Me.Local_Info.Margin = New System.Windows.Forms.Padding(0)
        Me.Local_Info.Name = "Local_Info"
        Me.Local_Info.Size = New System.Drawing.Size(304, 796)
        Me.Local_Info.TabIndex = 2
        Me.Local_Info.Text = "Local Info"
        '
        'Corrections
        '
        Me.Corrections.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Corrections.Location = New System.Drawing.Point(4, 22)
        Me.Corrections.Margin = New System.Windows.Forms.Padding(0)
        Me.Corrections.Name = "Corrections"
        Me.Corrections.Size = New System.Drawing.Size(304, 796)
        Me.Corrections.TabIndex = 3
        Me.Corrections.Text = "Corrections"
        '
        'Orientations
        '
        Me.Orientations.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Orientations.Location = New System.Drawing.Point(4, 22)
        Me.Orientations.Margin = New System.Windows.Forms.Padding(0)
        Me.Orientations.Name = "Orientations"
        Me.Orientations.Size = New System.Drawing.Size(304, 796)
        Me.Orientations.TabIndex = 4
        Me.Orientations.Text = "Orientations"
        '
        'Boundaries
        '
        Me.Boundaries.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Boundaries.Location = New System.Drawing.Point(4, 22)
        Me.Boundaries.Margin = New System.Windows.Forms.Padding(0)
        Me.Boundaries.Name = "Boundaries"
        Me.Boundaries.Size = New System.Drawing.Size(304, 796)
        Me.Boundaries.TabIndex = 5
        Me.Boundaries.Text = "Boundaries"
        '
        'Bound_Adv
        '
        Me.Bound_Adv.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Bound_Adv.Location = New System.Drawing.Point(4, 22)
        Me.Bound_Adv.Margin = New System.Windows.Forms.Padding(0)
        Me.Bound_Adv.Name = "Bound_Adv"
        Me.Bound_Adv.Size = New System.Drawing.Size(304, 796)
        Me.Bound_Adv.TabIndex = 6
        Me.Bound_Adv.Text = "Bound. Adv."
        '
        'CSL_OR
        '
        Me.CSL_OR.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.CSL_OR.Location = New System.Drawing.Point(4, 22)
        Me.CSL_OR.Margin = New System.Windows.Forms.Padding(0)
        Me.CSL_OR.Name = "CSL_OR"
        Me.CSL_OR.Size = New System.Drawing.Size(304, 796)
        Me.CSL_OR.TabIndex = 7
        Me.CSL_OR.Text = "C.S.L. / O.R."
        '
        'Interceps
        '
        Me.Interceps.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Interceps.Location = New System.Drawing.Point(4, 22)
        Me.Interceps.Margin = New System.Windows.Forms.Padding(0)
        Me.Interceps.Name = "Interceps"
        Me.Interceps.Size = New System.Drawing.Size(304, 796)
        Me.Interceps.TabIndex = 8
        Me.Interceps.Text = "Interceps"
        '
        'Grains
        '
        Me.Grains.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Grains.Location = New System.Drawing.Point(4, 22)
        Me.Grains.Margin = New System.Windows.Forms.Padding(0)
        Me.Grains.Name = "Grains"
        Me.Grains.Size = New System.Drawing.Size(304, 796)
        Me.Grains.TabIndex = 9
        Me.Grains.Text = "Grains"
        '
        'Grains_Int
        '
        Me.Grains_Int.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Grains_Int.Location = New System.Drawing.Point(4, 22)
        Me.Grains_Int.Margin = New System.Windows.Forms.Padding(0)
        Me.Grains_Int.Name = "Grains_Int"
        Me.Grains_Int.Size = New System.Drawing.Size(304, 796)
        Me.Grains_Int.TabIndex = 10
        Me.Grains_Int.Text = "Grains Int."
        '
        'GND
        '
        Me.GND.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.GND.Location = New System.Drawing.Point(4, 22)
        Me.GND.Margin = New System.Windows.Forms.Padding(0)
        Me.GND.Name = "GND"
        Me.GND.Size = New System.Drawing.Size(304, 796)
        Me.GND.TabIndex = 11
        Me.GND.Text = "G.N.D."
        '
        'Cells_Traces
        '
        Me.Cells_Traces.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Cells_Traces.Location = New System.Drawing.Point(4, 22)
        Me.Cells_Traces.Margin = New System.Windows.Forms.Padding(0)
        Me.Cells_Traces.Name = "Cells_Traces"
        Me.Cells_Traces.Size = New System.Drawing.Size(304, 796)
        Me.Cells_Traces.TabIndex = 12
        Me.Cells_Traces.Text = "Cells - Traces"
        '
        'Miscellaneous
        '
        Me.Miscellaneous.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Miscellaneous.Location = New System.Drawing.Point(4, 22)
        Me.Miscellaneous.Margin = New System.Windows.Forms.Padding(0)
        Me.Miscellaneous.Name = "Miscellaneous"
        Me.Miscellaneous.Size = New System.Drawing.Size(304, 796)
        Me.Miscellaneous.TabIndex = 13
        Me.Miscellaneous.Text = "Miscellaneous"
        '
        'Simulations
        '
        Me.Simulations.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Simulations.Location = New System.Drawing.Point(4, 22)
        Me.Simulations.Margin = New System.Windows.Forms.Padding(0)
        Me.Simulations.Name = "Simulations"
        Me.Simulations.Size = New System.Drawing.Size(304, 796)
        Me.Simulations.TabIndex = 14
        Me.Simulations.Text = "Simulations"
        '
        'Operators
        '
        Me.Operators.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Operators.Location = New System.Drawing.Point(4, 22)
        Me.Operators.Margin = New System.Windows.Forms.Padding(0)
        Me.Operators.Name = "Operators"
        Me.Operators.Size = New System.Drawing.Size(304, 796)
        Me.Operators.TabIndex = 15
        Me.Operators.Text = "Operators"
        '
        'Patterns
        '
        Me.Patterns.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Patterns.Location = New System.Drawing.Point(4, 22)
        Me.Patterns.Margin = New System.Windows.Forms.Padding(0)
        Me.Patterns.Name = "Patterns"
        Me.Patterns.Size = New System.Drawing.Size(304, 796)
        Me.Patterns.TabIndex = 16
        Me.Patterns.Text = "Patterns"
        '
        'Statistics
        '
        Me.Statistics.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Statistics.Location = New System.Drawing.Point(4, 22)
        Me.Statistics.Margin = New System.Windows.Forms.Padding(0)
        Me.Statistics.Name = "Statistics"
        Me.Statistics.Size = New System.Drawing.Size(304, 796)
        Me.Statistics.TabIndex = 17
        Me.Statistics.Text = "Statistics"
        '
        'Results
        '
        Me.Results.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Results.Location = New System.Drawing.Point(4, 22)
        Me.Results.Margin = New System.Windows.Forms.Padding(0)
        Me.Results.Name = "Results"
        Me.Results.Size = New System.Drawing.Size(304, 796)
        Me.Results.TabIndex = 18
        Me.Results.Text = "Results"
        '
        'Textures
        '
        Me.Textures.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Textures.Location = New System.Drawing.Point(4, 22)
        Me.Textures.Margin = New System.Windows.Forms.Padding(0)
        Me.Textures.Name = "Textures"
        Me.Textures.Size = New System.Drawing.Size(304, 796)
        Me.Textures.TabIndex = 19
        Me.Textures.Text = "Textures"
        '
        'Partitioning
        '
        Me.Partitioning.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Partitioning.Location = New System.Drawing.Point(4, 22)
        Me.Partitioning.Margin = New System.Windows.Forms.Padding(0)
        Me.Partitioning.Name = "Partitioning"
        Me.Partitioning.Size = New System.Drawing.Size(304, 796)
        Me.Partitioning.TabIndex = 20
        Me.Partitioning.Text = "Partitioning"
        '
        'Tools
        '
        Me.Tools.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Tools.Location = New System.Drawing.Point(4, 22)
        Me.Tools.Margin = New System.Windows.Forms.Padding(0)
        Me.Tools.Name = "Tools"
        Me.Tools.Size = New System.Drawing.Size(304, 796)
        Me.Tools.TabIndex = 21
        Me.Tools.Text = "Tools"
        '
        'Options
        '
        Me.Options.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Options.Location = New System.Drawing.Point(4, 22)
        Me.Options.Margin = New System.Windows.Forms.Padding(0)
        Me.Options.Name = "Options"
        Me.Options.Size = New System.Drawing.Size(304, 796)
        Me.Options.TabIndex = 22
        Me.Options.Text = "Options"
        '
        'Data_Base
        '
        Me.Data_Base.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Data_Base.Location = New System.Drawing.Point(4, 22)
        Me.Data_Base.Margin = New System.Windows.Forms.Padding(0)
        Me.Data_Base.Name = "Data_Base"
        Me.Data_Base.Size = New System.Drawing.Size(304, 796)
        Me.Data_Base.TabIndex = 23
        Me.Data_Base.Text = "Data Base"
        '
        'Save_Exports
        '
        Me.Save_Exports.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Save_Exports.Location = New System.Drawing.Point(4, 22)
        Me.Save_Exports.Margin = New System.Windows.Forms.Padding(0)
        Me.Save_Exports.Name = "Save_Exports"
        Me.Save_Exports.Size = New System.Drawing.Size(304, 796)
        Me.Save_Exports.TabIndex = 24
        Me.Save_Exports.Text = "Save / Exports"
        '
        'Panel76
        '
        Me.Panel76.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel76.Location = New System.Drawing.Point(140, 817)
        Me.Panel76.Name = "Panel76"
        Me.Panel76.Size = New System.Drawing.Size(305, 6)
        Me.Panel76.TabIndex = 546
        '
        'Panel78
        '
        Me.Panel78.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel78.Location = New System.Drawing.Point(445, 1)
        Me.Panel78.Name = "Panel78"
        Me.Panel78.Size = New System.Drawing.Size(6, 822)
        Me.Panel78.TabIndex = 547
        '
        'BraveVo_HREBSD
        '
        Me.BraveVo_HREBSD.Alignment = System.Windows.Forms.TabAlignment.Left
        Me.BraveVo_HREBSD.Font = New System.Drawing.Font("Candara", 14.25!, System.Drawing.FontStyle.Bold)
        Me.BraveVo_HREBSD.ItemSize = New System.Drawing.Size(30, 220)
        Me.BraveVo_HREBSD.Location = New System.Drawing.Point(623, 35)
        Me.BraveVo_HREBSD.Multiline = True
        Me.BraveVo_HREBSD.Name = "BraveVo_HREBSD"
        Me.BraveVo_HREBSD.SelectedIndex = 0
        Me.BraveVo_HREBSD.Size = New System.Drawing.Size(70, 750)
        Me.BraveVo_HREBSD.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.BraveVo_HREBSD.TabIndex = 551
        '
        'tab_control_custom
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1477, 866)
        Me.Controls.Add(Me.BraveVo_HREBSD)
        Me.Controls.Add(Me.Panel_TabControl_EBSD)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Name = "tab_control_custom"
        Me.Text = "tab_control_custom"
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.Panel_TabControl_EBSD.ResumeLayout(False)
        Me.FlowLayoutPanel10.ResumeLayout(False)
        Me.Panel81.ResumeLayout(False)
        Me.Tab_Control_EBSD.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents Panel_TabControl_EBSD As Panel
    Friend WithEvents Panel84 As Panel
    Friend WithEvents FlowLayoutPanel10 As FlowLayoutPanel
    Friend WithEvents Btn_My_Data As Button
    Friend WithEvents Btn_Phases As Button
    Friend WithEvents Btn_Local_Info As Button
    Friend WithEvents Btn_Corrections As Button
    Friend WithEvents Btn_Orientations As Button
    Friend WithEvents Btn_Boundaries As Button
    Friend WithEvents Btn_Bound_Adv As Button
    Friend WithEvents Btn_CSL_OR As Button
    Friend WithEvents Btn_Interceps As Button
    Friend WithEvents Btn_Grains As Button
    Friend WithEvents Btn_Grains_Int As Button
    Friend WithEvents Btn_G_N_D As Button
    Friend WithEvents Btn_Cells_Traces As Button
    Friend WithEvents Btn_Miscellaneous As Button
    Friend WithEvents Btn_Simulations As Button
    Friend WithEvents Btn_Operator As Button
    Friend WithEvents Btn_Patterns As Button
    Friend WithEvents Btn_Statistics As Button
    Friend WithEvents Btn_Results As Button
    Friend WithEvents Btn_Textures As Button
    Friend WithEvents Btn_Partitioning As Button
    Friend WithEvents Btn_Options As Button
    Friend WithEvents Btn_Save_Exports As Button
    Friend WithEvents Panel81 As Panel
    Friend WithEvents Panel83 As Panel
    Friend WithEvents Tab_Control_EBSD As TabControl
    Friend WithEvents My_Data As TabPage
    Friend WithEvents Phases As TabPage
    Friend WithEvents Local_Info As TabPage
    Friend WithEvents Corrections As TabPage
    Friend WithEvents Orientations As TabPage
    Friend WithEvents Boundaries As TabPage
    Friend WithEvents Bound_Adv As TabPage
    Friend WithEvents CSL_OR As TabPage
    Friend WithEvents Interceps As TabPage
    Friend WithEvents Grains As TabPage
    Friend WithEvents Grains_Int As TabPage
    Friend WithEvents GND As TabPage
    Friend WithEvents Cells_Traces As TabPage
    Friend WithEvents Miscellaneous As TabPage
    Friend WithEvents Simulations As TabPage
    Friend WithEvents Operators As TabPage
    Friend WithEvents Patterns As TabPage
    Friend WithEvents Statistics As TabPage
    Friend WithEvents Results As TabPage
    Friend WithEvents Textures As TabPage
    Friend WithEvents Partitioning As TabPage
    Friend WithEvents Tools As TabPage
    Friend WithEvents Options As TabPage
    Friend WithEvents Data_Base As TabPage
    Friend WithEvents Save_Exports As TabPage
    Friend WithEvents Panel76 As Panel
    Friend WithEvents Panel78 As Panel
    Friend WithEvents BraveVo_HREBSD As BraveVo
End Class
