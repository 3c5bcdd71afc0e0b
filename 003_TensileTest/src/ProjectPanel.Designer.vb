<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProjectPanel
    Inherits System.Windows.Forms.UserControl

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
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel()
        Me.TextBox_ProjectName = New System.Windows.Forms.TextBox()
        Me.TextBox_ProjectComment = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button_RemoveTensileTest = New System.Windows.Forms.Button()
        Me.ButtonAddTensileTest = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel_TensileTestList = New System.Windows.Forms.FlowLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button_SaveProjectAs = New System.Windows.Forms.Button()
        Me.Button_SaveProject = New System.Windows.Forms.Button()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox_ProjectName)
        Me.FlowLayoutPanel1.Controls.Add(Me.TextBox_ProjectComment)
        Me.FlowLayoutPanel1.Controls.Add(Me.TableLayoutPanel1)
        Me.FlowLayoutPanel1.Controls.Add(Me.FlowLayoutPanel_TensileTestList)
        Me.FlowLayoutPanel1.Controls.Add(Me.TableLayoutPanel2)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(250, 497)
        Me.FlowLayoutPanel1.TabIndex = 0
        '
        'TextBox_ProjectName
        '
        Me.TextBox_ProjectName.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox_ProjectName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_ProjectName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.5!, System.Drawing.FontStyle.Bold)
        Me.TextBox_ProjectName.ForeColor = System.Drawing.Color.Black
        Me.TextBox_ProjectName.Location = New System.Drawing.Point(3, 3)
        Me.TextBox_ProjectName.Name = "TextBox_ProjectName"
        Me.TextBox_ProjectName.Size = New System.Drawing.Size(244, 22)
        Me.TextBox_ProjectName.TabIndex = 44
        Me.TextBox_ProjectName.Text = "Project Name"
        '
        'TextBox_ProjectComment
        '
        Me.TextBox_ProjectComment.BackColor = System.Drawing.Color.DodgerBlue
        Me.TextBox_ProjectComment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_ProjectComment.ForeColor = System.Drawing.Color.Black
        Me.TextBox_ProjectComment.Location = New System.Drawing.Point(3, 31)
        Me.TextBox_ProjectComment.Margin = New System.Windows.Forms.Padding(3, 3, 3, 10)
        Me.TextBox_ProjectComment.Multiline = True
        Me.TextBox_ProjectComment.Name = "TextBox_ProjectComment"
        Me.TextBox_ProjectComment.Size = New System.Drawing.Size(244, 53)
        Me.TextBox_ProjectComment.TabIndex = 45
        Me.TextBox_ProjectComment.Text = "Comment"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Button_RemoveTensileTest, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonAddTensileTest, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 97)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(244, 35)
        Me.TableLayoutPanel1.TabIndex = 46
        '
        'Button_RemoveTensileTest
        '
        Me.Button_RemoveTensileTest.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button_RemoveTensileTest.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_RemoveTensileTest.FlatAppearance.BorderSize = 0
        Me.Button_RemoveTensileTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_RemoveTensileTest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_RemoveTensileTest.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button_RemoveTensileTest.Location = New System.Drawing.Point(125, 3)
        Me.Button_RemoveTensileTest.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.Button_RemoveTensileTest.Name = "Button_RemoveTensileTest"
        Me.Button_RemoveTensileTest.Size = New System.Drawing.Size(119, 29)
        Me.Button_RemoveTensileTest.TabIndex = 11
        Me.Button_RemoveTensileTest.Text = "Delete Test"
        Me.Button_RemoveTensileTest.UseVisualStyleBackColor = False
        '
        'ButtonAddTensileTest
        '
        Me.ButtonAddTensileTest.BackColor = System.Drawing.Color.DodgerBlue
        Me.ButtonAddTensileTest.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ButtonAddTensileTest.FlatAppearance.BorderSize = 0
        Me.ButtonAddTensileTest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonAddTensileTest.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonAddTensileTest.ForeColor = System.Drawing.Color.GhostWhite
        Me.ButtonAddTensileTest.Location = New System.Drawing.Point(0, 3)
        Me.ButtonAddTensileTest.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.ButtonAddTensileTest.Name = "ButtonAddTensileTest"
        Me.ButtonAddTensileTest.Size = New System.Drawing.Size(119, 29)
        Me.ButtonAddTensileTest.TabIndex = 10
        Me.ButtonAddTensileTest.Text = "Add Test"
        Me.ButtonAddTensileTest.UseVisualStyleBackColor = False
        '
        'FlowLayoutPanel_TensileTestList
        '
        Me.FlowLayoutPanel_TensileTestList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel_TensileTestList.AutoSize = True
        Me.FlowLayoutPanel_TensileTestList.Location = New System.Drawing.Point(3, 138)
        Me.FlowLayoutPanel_TensileTestList.MinimumSize = New System.Drawing.Size(244, 20)
        Me.FlowLayoutPanel_TensileTestList.Name = "FlowLayoutPanel_TensileTestList"
        Me.FlowLayoutPanel_TensileTestList.Size = New System.Drawing.Size(244, 20)
        Me.FlowLayoutPanel_TensileTestList.TabIndex = 47
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Button_SaveProjectAs, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Button_SaveProject, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 164)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(244, 35)
        Me.TableLayoutPanel2.TabIndex = 46
        '
        'Button_SaveProjectAs
        '
        Me.Button_SaveProjectAs.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button_SaveProjectAs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_SaveProjectAs.FlatAppearance.BorderSize = 0
        Me.Button_SaveProjectAs.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_SaveProjectAs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_SaveProjectAs.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button_SaveProjectAs.Location = New System.Drawing.Point(125, 3)
        Me.Button_SaveProjectAs.Margin = New System.Windows.Forms.Padding(3, 3, 0, 3)
        Me.Button_SaveProjectAs.Name = "Button_SaveProjectAs"
        Me.Button_SaveProjectAs.Size = New System.Drawing.Size(119, 29)
        Me.Button_SaveProjectAs.TabIndex = 11
        Me.Button_SaveProjectAs.Text = "Save As ..."
        Me.Button_SaveProjectAs.UseVisualStyleBackColor = False
        '
        'Button_SaveProject
        '
        Me.Button_SaveProject.BackColor = System.Drawing.Color.DodgerBlue
        Me.Button_SaveProject.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Button_SaveProject.FlatAppearance.BorderSize = 0
        Me.Button_SaveProject.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_SaveProject.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_SaveProject.ForeColor = System.Drawing.Color.GhostWhite
        Me.Button_SaveProject.Location = New System.Drawing.Point(0, 3)
        Me.Button_SaveProject.Margin = New System.Windows.Forms.Padding(0, 3, 3, 3)
        Me.Button_SaveProject.Name = "Button_SaveProject"
        Me.Button_SaveProject.Size = New System.Drawing.Size(119, 29)
        Me.Button_SaveProject.TabIndex = 10
        Me.Button_SaveProject.Text = "Save"
        Me.Button_SaveProject.UseVisualStyleBackColor = False
        '
        'ProjectPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(38, Byte), Integer), CType(CType(46, Byte), Integer), CType(CType(54, Byte), Integer))
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.MinimumSize = New System.Drawing.Size(200, 0)
        Me.Name = "ProjectPanel"
        Me.Size = New System.Drawing.Size(260, 503)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.FlowLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents FlowLayoutPanel1 As FlowLayoutPanel
    Friend WithEvents TextBox_ProjectName As TextBox
    Friend WithEvents TextBox_ProjectComment As TextBox
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Button_RemoveTensileTest As Button
    Friend WithEvents ButtonAddTensileTest As Button
    Friend WithEvents FlowLayoutPanel_TensileTestList As FlowLayoutPanel
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents Button_SaveProjectAs As Button
    Friend WithEvents Button_SaveProject As Button
End Class
