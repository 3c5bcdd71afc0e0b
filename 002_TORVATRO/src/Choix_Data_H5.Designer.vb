<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Choix_Data_H5
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle3 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(Choix_Data_H5))
        Me.lbl_Destination_Software = New Label()
        Me.lbl_File_Format_Version = New Label()
        Me.lbl_Software_Version = New Label()
        Me.lbl_Comments = New Label()
        Me.btn_open = New Button()
        Me.btn_cancel = New Button()
        Me.lbl_4 = New Label()
        Me.lbl_8 = New Label()
        Me.lbl_7 = New Label()
        Me.lbl_2 = New Label()
        Me.lbl_5 = New Label()
        Me.lbl_6 = New Label()
        Me.lbl_3 = New Label()
        Me.lbl_9 = New Label()
        Me.lbl_1 = New Label()
        Me.lbl_File_Creation_Date = New Label()
        Me.btn_supprimer_groupe = New Button()
        Me.TreeView_H5_manager = New TreeView()
        Me.lbl_H5_value = New Label()
        Me.lbl_H5_dataset = New Label()
        Me.Label67 = New Label()
        Me.Panel12 = New Panel()
        Me.Label8 = New Label()
        Me.Label10 = New Label()
        Me.Label7 = New Label()
        Me.lbl_dataset_number = New Label()
        Me.Label6 = New Label()
        Me.Label30 = New Label()
        Me.Label5 = New Label()
        Me.Label2 = New Label()
        Me.Panel1 = New Panel()
        Me.Label4 = New Label()
        Me.Panel2 = New Panel()
        Me.Label1 = New Label()
        Me.PictureBox_torvatro = New PictureBox()
        Me.btn_reorder = New Button()
        Me.Panel3 = New Panel()
        Me.NUD_imagelist = New NumericUpDown()
        Me.PictureBox_imagelist = New PictureBox()
        Me.DataGridView1 = New DataGridView()
        Me.Label3 = New Label()
        Me.btn_select_dataset = New Button()
        Me.ListView1 = New ListView()
        Me.Panel4 = New Panel()
        Me.FP_H5choix = New FlowLayoutPanel()
        Me.Label9 = New Label()
        Me.btn_read_dataset = New Button()
        Me.btn_import = New Button()
        Me.OpenFileDialog1 = New OpenFileDialog()
        Me.TB_Title = New TextBox()
        Me.btn_save = New Button()
        Me.Panel12.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PictureBox_torvatro, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.NUD_imagelist, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_imagelist, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_Destination_Software
        '
        Me.lbl_Destination_Software.AutoSize = True
        Me.lbl_Destination_Software.Font = New Font("Segoe UI Semibold", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.lbl_Destination_Software.ForeColor = Color.GhostWhite
        Me.lbl_Destination_Software.Location = New Point(142, 29)
        Me.lbl_Destination_Software.Name = "lbl_Destination_Software"
        Me.lbl_Destination_Software.Size = New Size(110, 17)
        Me.lbl_Destination_Software.TabIndex = 1
        Me.lbl_Destination_Software.Text = "TORVATRO SOFTWARE"
        '
        'lbl_File_Format_Version
        '
        Me.lbl_File_Format_Version.AutoSize = True
        Me.lbl_File_Format_Version.Font = New Font("Segoe UI Semibold", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.lbl_File_Format_Version.ForeColor = Color.GhostWhite
        Me.lbl_File_Format_Version.Location = New Point(133, 121)
        Me.lbl_File_Format_Version.Name = "lbl_File_Format_Version"
        Me.lbl_File_Format_Version.Size = New Size(38, 17)
        Me.lbl_File_Format_Version.TabIndex = 1
        Me.lbl_File_Format_Version.Text = "V4.15"
        '
        'lbl_Software_Version
        '
        Me.lbl_Software_Version.AutoSize = True
        Me.lbl_Software_Version.Font = New Font("Segoe UI Semibold", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.lbl_Software_Version.ForeColor = Color.GhostWhite
        Me.lbl_Software_Version.Location = New Point(118, 98)
        Me.lbl_Software_Version.Name = "lbl_Software_Version"
        Me.lbl_Software_Version.Size = New Size(31, 17)
        Me.lbl_Software_Version.TabIndex = 1
        Me.lbl_Software_Version.Text = "V1.0"
        '
        'lbl_Comments
        '
        Me.lbl_Comments.Font = New Font("Segoe UI Semibold", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.lbl_Comments.ForeColor = Color.GhostWhite
        Me.lbl_Comments.Location = New Point(7, 167)
        Me.lbl_Comments.Name = "lbl_Comments"
        Me.lbl_Comments.Size = New Size(252, 65)
        Me.lbl_Comments.TabIndex = 1
        Me.lbl_Comments.Text = "lbl_Comments"
        '
        'btn_open
        '
        Me.btn_open.BackColor = Color.GreenYellow
        Me.btn_open.FlatAppearance.BorderSize = 0
        Me.btn_open.FlatStyle = FlatStyle.Flat
        Me.btn_open.Font = New Font("Segoe UI", 9.75F, FontStyle.Bold)
        Me.btn_open.ForeColor = Color.FromArgb(CByte(38), CByte(46), CByte(54))
        Me.btn_open.Location = New Point(306, 511)
        Me.btn_open.Name = "btn_open"
        Me.btn_open.Size = New Size(254, 133)
        Me.btn_open.TabIndex = 3
        Me.btn_open.Text = "Open"
        Me.btn_open.UseVisualStyleBackColor = False
        Me.btn_open.Visible = False
        '
        'btn_cancel
        '
        Me.btn_cancel.BackColor = Color.DodgerBlue
        Me.btn_cancel.FlatAppearance.BorderSize = 0
        Me.btn_cancel.FlatStyle = FlatStyle.Flat
        Me.btn_cancel.Font = New Font("Segoe UI", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.btn_cancel.ForeColor = Color.GhostWhite
        Me.btn_cancel.Location = New Point(6, 548)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New Size(144, 30)
        Me.btn_cancel.TabIndex = 3
        Me.btn_cancel.Text = "Cancel and Close"
        Me.btn_cancel.UseVisualStyleBackColor = False
        '
        'lbl_4
        '
        Me.lbl_4.AutoSize = True
        Me.lbl_4.Font = New Font("Segoe UI Semibold", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.lbl_4.ForeColor = Color.DodgerBlue
        Me.lbl_4.Location = New Point(7, 85)
        Me.lbl_4.Name = "lbl_4"
        Me.lbl_4.Size = New Size(32, 15)
        Me.lbl_4.TabIndex = 1
        Me.lbl_4.Text = "lbl_4"
        '
        'lbl_8
        '
        Me.lbl_8.AutoSize = True
        Me.lbl_8.Font = New Font("Segoe UI Semibold", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.lbl_8.ForeColor = Color.DodgerBlue
        Me.lbl_8.Location = New Point(7, 161)
        Me.lbl_8.Name = "lbl_8"
        Me.lbl_8.Size = New Size(32, 15)
        Me.lbl_8.TabIndex = 1
        Me.lbl_8.Text = "lbl_8"
        '
        'lbl_7
        '
        Me.lbl_7.AutoSize = True
        Me.lbl_7.Font = New Font("Segoe UI Semibold", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.lbl_7.ForeColor = Color.DodgerBlue
        Me.lbl_7.Location = New Point(7, 142)
        Me.lbl_7.Name = "lbl_7"
        Me.lbl_7.Size = New Size(31, 15)
        Me.lbl_7.TabIndex = 1
        Me.lbl_7.Text = "lbl_7"
        '
        'lbl_2
        '
        Me.lbl_2.AutoSize = True
        Me.lbl_2.Font = New Font("Segoe UI Semibold", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.lbl_2.ForeColor = Color.DodgerBlue
        Me.lbl_2.Location = New Point(7, 47)
        Me.lbl_2.Name = "lbl_2"
        Me.lbl_2.Size = New Size(32, 15)
        Me.lbl_2.TabIndex = 1
        Me.lbl_2.Text = "lbl_2"
        '
        'lbl_5
        '
        Me.lbl_5.AutoSize = True
        Me.lbl_5.Font = New Font("Segoe UI Semibold", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.lbl_5.ForeColor = Color.DodgerBlue
        Me.lbl_5.Location = New Point(7, 104)
        Me.lbl_5.Name = "lbl_5"
        Me.lbl_5.Size = New Size(32, 15)
        Me.lbl_5.TabIndex = 1
        Me.lbl_5.Text = "lbl_5"
        '
        'lbl_6
        '
        Me.lbl_6.AutoSize = True
        Me.lbl_6.Font = New Font("Segoe UI Semibold", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.lbl_6.ForeColor = Color.DodgerBlue
        Me.lbl_6.Location = New Point(7, 123)
        Me.lbl_6.Name = "lbl_6"
        Me.lbl_6.Size = New Size(32, 15)
        Me.lbl_6.TabIndex = 1
        Me.lbl_6.Text = "lbl_6"
        '
        'lbl_3
        '
        Me.lbl_3.AutoSize = True
        Me.lbl_3.Font = New Font("Segoe UI Semibold", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.lbl_3.ForeColor = Color.DodgerBlue
        Me.lbl_3.Location = New Point(7, 66)
        Me.lbl_3.Name = "lbl_3"
        Me.lbl_3.Size = New Size(32, 15)
        Me.lbl_3.TabIndex = 1
        Me.lbl_3.Text = "lbl_3"
        '
        'lbl_9
        '
        Me.lbl_9.AutoSize = True
        Me.lbl_9.Font = New Font("Segoe UI Semibold", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.lbl_9.ForeColor = Color.DodgerBlue
        Me.lbl_9.Location = New Point(7, 180)
        Me.lbl_9.Name = "lbl_9"
        Me.lbl_9.Size = New Size(32, 15)
        Me.lbl_9.TabIndex = 2
        Me.lbl_9.Text = "lbl_9"
        '
        'lbl_1
        '
        Me.lbl_1.AutoSize = True
        Me.lbl_1.Font = New Font("Segoe UI Semibold", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.lbl_1.ForeColor = Color.GhostWhite
        Me.lbl_1.Location = New Point(7, 28)
        Me.lbl_1.Name = "lbl_1"
        Me.lbl_1.Size = New Size(30, 15)
        Me.lbl_1.TabIndex = 1
        Me.lbl_1.Text = "lbl_1"
        '
        'lbl_File_Creation_Date
        '
        Me.lbl_File_Creation_Date.AutoSize = True
        Me.lbl_File_Creation_Date.Font = New Font("Segoe UI Semibold", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.lbl_File_Creation_Date.ForeColor = Color.GhostWhite
        Me.lbl_File_Creation_Date.Location = New Point(100, 52)
        Me.lbl_File_Creation_Date.Name = "lbl_File_Creation_Date"
        Me.lbl_File_Creation_Date.Size = New Size(72, 17)
        Me.lbl_File_Creation_Date.TabIndex = 5
        Me.lbl_File_Creation_Date.Text = "12/08/2024"
        '
        'btn_supprimer_groupe
        '
        Me.btn_supprimer_groupe.BackColor = Color.OrangeRed
        Me.btn_supprimer_groupe.FlatAppearance.BorderSize = 0
        Me.btn_supprimer_groupe.FlatStyle = FlatStyle.Flat
        Me.btn_supprimer_groupe.Font = New Font("Segoe UI", 9.75F, FontStyle.Bold)
        Me.btn_supprimer_groupe.ForeColor = Color.GhostWhite
        Me.btn_supprimer_groupe.Location = New Point(156, 511)
        Me.btn_supprimer_groupe.Name = "btn_supprimer_groupe"
        Me.btn_supprimer_groupe.Size = New Size(144, 30)
        Me.btn_supprimer_groupe.TabIndex = 3
        Me.btn_supprimer_groupe.Text = "Delete the Dataset"
        Me.btn_supprimer_groupe.UseVisualStyleBackColor = False
        '
        'TreeView_H5_manager
        '
        Me.TreeView_H5_manager.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left
        Me.TreeView_H5_manager.BackColor = Color.FromArgb(CByte(56), CByte(56), CByte(64))
        Me.TreeView_H5_manager.BorderStyle = BorderStyle.None
        Me.TreeView_H5_manager.Font = New Font("Segoe UI", 9.75F, FontStyle.Bold)
        Me.TreeView_H5_manager.ForeColor = Color.GhostWhite
        Me.TreeView_H5_manager.Location = New Point(5, 89)
        Me.TreeView_H5_manager.Name = "TreeView_H5_manager"
        Me.TreeView_H5_manager.Size = New Size(355, 544)
        Me.TreeView_H5_manager.TabIndex = 423
        '
        'lbl_H5_value
        '
        Me.lbl_H5_value.BackColor = Color.Transparent
        Me.lbl_H5_value.Font = New Font("Segoe UI Semibold", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.lbl_H5_value.ForeColor = Color.GreenYellow
        Me.lbl_H5_value.ImageAlign = ContentAlignment.MiddleRight
        Me.lbl_H5_value.Location = New Point(5, 49)
        Me.lbl_H5_value.Name = "lbl_H5_value"
        Me.lbl_H5_value.Size = New Size(355, 35)
        Me.lbl_H5_value.TabIndex = 424
        Me.lbl_H5_value.Text = "------------------------"
        Me.lbl_H5_value.TextAlign = ContentAlignment.TopCenter
        '
        'lbl_H5_dataset
        '
        Me.lbl_H5_dataset.BackColor = Color.Transparent
        Me.lbl_H5_dataset.Font = New Font("Segoe UI", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.lbl_H5_dataset.ForeColor = Color.DodgerBlue
        Me.lbl_H5_dataset.ImageAlign = ContentAlignment.MiddleRight
        Me.lbl_H5_dataset.Location = New Point(5, 25)
        Me.lbl_H5_dataset.Name = "lbl_H5_dataset"
        Me.lbl_H5_dataset.Size = New Size(355, 21)
        Me.lbl_H5_dataset.TabIndex = 425
        Me.lbl_H5_dataset.Text = "Click on a dataset to obain its value"
        Me.lbl_H5_dataset.TextAlign = ContentAlignment.MiddleCenter
        '
        'Label67
        '
        Me.Label67.BackColor = Color.Transparent
        Me.Label67.Font = New Font("Candara", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.Label67.ForeColor = Color.GreenYellow
        Me.Label67.Location = New Point(135, 17)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New Size(129, 25)
        Me.Label67.TabIndex = 563
        Me.Label67.Text = "Project Manager"
        Me.Label67.TextAlign = ContentAlignment.MiddleLeft
        '
        'Panel12
        '
        Me.Panel12.BackColor = Color.FromArgb(CByte(56), CByte(56), CByte(64))
        Me.Panel12.Controls.Add(Me.Label8)
        Me.Panel12.Controls.Add(Me.Label10)
        Me.Panel12.Controls.Add(Me.Label7)
        Me.Panel12.Controls.Add(Me.lbl_dataset_number)
        Me.Panel12.Controls.Add(Me.lbl_File_Format_Version)
        Me.Panel12.Controls.Add(Me.Label6)
        Me.Panel12.Controls.Add(Me.Label30)
        Me.Panel12.Controls.Add(Me.lbl_Destination_Software)
        Me.Panel12.Controls.Add(Me.lbl_File_Creation_Date)
        Me.Panel12.Controls.Add(Me.Label5)
        Me.Panel12.Controls.Add(Me.lbl_Software_Version)
        Me.Panel12.Controls.Add(Me.lbl_Comments)
        Me.Panel12.Controls.Add(Me.Label2)
        Me.Panel12.Location = New Point(6, 58)
        Me.Panel12.Name = "Panel12"
        Me.Panel12.Size = New Size(266, 237)
        Me.Panel12.TabIndex = 565
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New Font("Segoe UI Semibold", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.Label8.ForeColor = Color.DodgerBlue
        Me.Label8.Location = New Point(7, 144)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New Size(77, 17)
        Me.Label8.TabIndex = 43
        Me.Label8.Text = "Comments:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New Font("Segoe UI Semibold", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.Label10.ForeColor = Color.DodgerBlue
        Me.Label10.Location = New Point(7, 75)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New Size(195, 17)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "Number of Data Set in the File:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New Font("Segoe UI Semibold", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.Label7.ForeColor = Color.DodgerBlue
        Me.Label7.Location = New Point(7, 98)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New Size(112, 17)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Software Version:"
        '
        'lbl_dataset_number
        '
        Me.lbl_dataset_number.AutoSize = True
        Me.lbl_dataset_number.Font = New Font("Segoe UI Semibold", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.lbl_dataset_number.ForeColor = Color.GhostWhite
        Me.lbl_dataset_number.Location = New Point(200, 75)
        Me.lbl_dataset_number.Name = "lbl_dataset_number"
        Me.lbl_dataset_number.Size = New Size(15, 17)
        Me.lbl_dataset_number.TabIndex = 3
        Me.lbl_dataset_number.Text = "3"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New Font("Segoe UI Semibold", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.Label6.ForeColor = Color.DodgerBlue
        Me.Label6.Location = New Point(7, 29)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New Size(137, 17)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Destination Software:"
        '
        'Label30
        '
        Me.Label30.BackColor = Color.FromArgb(CByte(38), CByte(46), CByte(54))
        Me.Label30.Dock = DockStyle.Top
        Me.Label30.FlatStyle = FlatStyle.Flat
        Me.Label30.Font = New Font("Candara", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.Label30.ForeColor = Color.GreenYellow
        Me.Label30.Location = New Point(0, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New Size(266, 19)
        Me.Label30.TabIndex = 42
        Me.Label30.Text = "Opened Project"
        Me.Label30.TextAlign = ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New Font("Segoe UI Semibold", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.Label5.ForeColor = Color.DodgerBlue
        Me.Label5.Location = New Point(7, 52)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New Size(94, 17)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Creation Date:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New Font("Segoe UI Semibold", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.Label2.ForeColor = Color.DodgerBlue
        Me.Label2.Location = New Point(7, 121)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New Size(127, 17)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "File Format Version:"
        '
        'Panel1
        '
        Me.Panel1.BackColor = Color.FromArgb(CByte(56), CByte(56), CByte(64))
        Me.Panel1.Controls.Add(Me.lbl_9)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.lbl_4)
        Me.Panel1.Controls.Add(Me.lbl_5)
        Me.Panel1.Controls.Add(Me.lbl_8)
        Me.Panel1.Controls.Add(Me.lbl_6)
        Me.Panel1.Controls.Add(Me.lbl_7)
        Me.Panel1.Controls.Add(Me.lbl_3)
        Me.Panel1.Controls.Add(Me.lbl_1)
        Me.Panel1.Controls.Add(Me.lbl_2)
        Me.Panel1.Location = New Point(6, 301)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New Size(266, 204)
        Me.Panel1.TabIndex = 567
        '
        'Label4
        '
        Me.Label4.BackColor = Color.FromArgb(CByte(38), CByte(46), CByte(54))
        Me.Label4.Dock = DockStyle.Top
        Me.Label4.FlatStyle = FlatStyle.Flat
        Me.Label4.Font = New Font("Candara", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.Label4.ForeColor = Color.GreenYellow
        Me.Label4.Location = New Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New Size(266, 19)
        Me.Label4.TabIndex = 42
        Me.Label4.Text = "Selected Data Set Main Info"
        Me.Label4.TextAlign = ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.BackColor = Color.FromArgb(CByte(56), CByte(56), CByte(64))
        Me.Panel2.Controls.Add(Me.TreeView_H5_manager)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.lbl_H5_value)
        Me.Panel2.Controls.Add(Me.lbl_H5_dataset)
        Me.Panel2.Location = New Point(566, 6)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New Size(365, 638)
        Me.Panel2.TabIndex = 568
        '
        'Label1
        '
        Me.Label1.BackColor = Color.FromArgb(CByte(38), CByte(46), CByte(54))
        Me.Label1.Dock = DockStyle.Top
        Me.Label1.FlatStyle = FlatStyle.Flat
        Me.Label1.Font = New Font("Candara", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.Label1.ForeColor = Color.GreenYellow
        Me.Label1.Location = New Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New Size(365, 19)
        Me.Label1.TabIndex = 42
        Me.Label1.Text = "Dataset Tree View"
        Me.Label1.TextAlign = ContentAlignment.MiddleLeft
        '
        'PictureBox_torvatro
        '
        Me.PictureBox_torvatro.BackgroundImageLayout = ImageLayout.Zoom
        Me.PictureBox_torvatro.Image = My.Resources.Resources.TORVATRO_LOGO_1
        Me.PictureBox_torvatro.Location = New Point(6, 5)
        Me.PictureBox_torvatro.Name = "PictureBox_torvatro"
        Me.PictureBox_torvatro.Size = New Size(140, 47)
        Me.PictureBox_torvatro.SizeMode = PictureBoxSizeMode.Zoom
        Me.PictureBox_torvatro.TabIndex = 562
        Me.PictureBox_torvatro.TabStop = False
        '
        'btn_reorder
        '
        Me.btn_reorder.BackColor = Color.DodgerBlue
        Me.btn_reorder.FlatAppearance.BorderSize = 0
        Me.btn_reorder.FlatStyle = FlatStyle.Flat
        Me.btn_reorder.Font = New Font("Segoe UI", 9.75F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.btn_reorder.ForeColor = Color.GhostWhite
        Me.btn_reorder.Location = New Point(156, 548)
        Me.btn_reorder.Name = "btn_reorder"
        Me.btn_reorder.Size = New Size(144, 30)
        Me.btn_reorder.TabIndex = 569
        Me.btn_reorder.Text = "Renumber Datasets"
        Me.btn_reorder.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = Color.FromArgb(CByte(56), CByte(56), CByte(64))
        Me.Panel3.Controls.Add(Me.NUD_imagelist)
        Me.Panel3.Controls.Add(Me.PictureBox_imagelist)
        Me.Panel3.Controls.Add(Me.DataGridView1)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Location = New Point(939, 5)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New Size(463, 639)
        Me.Panel3.TabIndex = 570
        '
        'NUD_imagelist
        '
        Me.NUD_imagelist.BackColor = Color.DodgerBlue
        Me.NUD_imagelist.BorderStyle = BorderStyle.FixedSingle
        Me.NUD_imagelist.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.NUD_imagelist.ForeColor = Color.FromArgb(CByte(38), CByte(46), CByte(54))
        Me.NUD_imagelist.Location = New Point(6, 25)
        Me.NUD_imagelist.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_imagelist.Name = "NUD_imagelist"
        Me.NUD_imagelist.Size = New Size(57, 20)
        Me.NUD_imagelist.TabIndex = 527
        Me.NUD_imagelist.TextAlign = HorizontalAlignment.Center
        Me.NUD_imagelist.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'PictureBox_imagelist
        '
        Me.PictureBox_imagelist.BackgroundImageLayout = ImageLayout.Zoom
        Me.PictureBox_imagelist.Location = New Point(6, 53)
        Me.PictureBox_imagelist.Name = "PictureBox_imagelist"
        Me.PictureBox_imagelist.Size = New Size(454, 583)
        Me.PictureBox_imagelist.TabIndex = 436
        Me.PictureBox_imagelist.TabStop = False
        '
        'DataGridView1
        '
        Me.DataGridView1.BackgroundColor = Color.FromArgb(CByte(56), CByte(56), CByte(64))
        Me.DataGridView1.BorderStyle = BorderStyle.None
        Me.DataGridView1.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle3.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = Color.FromArgb(CByte(56), CByte(56), CByte(64))
        DataGridViewCellStyle3.Font = New Font("Segoe UI", 8.25F, FontStyle.Bold)
        DataGridViewCellStyle3.ForeColor = Color.GhostWhite
        DataGridViewCellStyle3.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.Location = New Point(34, 151)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New Size(402, 476)
        Me.DataGridView1.TabIndex = 435
        '
        'Label3
        '
        Me.Label3.BackColor = Color.FromArgb(CByte(38), CByte(46), CByte(54))
        Me.Label3.Dock = DockStyle.Top
        Me.Label3.FlatStyle = FlatStyle.Flat
        Me.Label3.Font = New Font("Candara", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.Label3.ForeColor = Color.GreenYellow
        Me.Label3.Location = New Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New Size(463, 19)
        Me.Label3.TabIndex = 42
        Me.Label3.Text = "Array values (only the 500th first columns are displayed)"
        Me.Label3.TextAlign = ContentAlignment.MiddleLeft
        '
        'btn_select_dataset
        '
        Me.btn_select_dataset.BackColor = Color.GreenYellow
        Me.btn_select_dataset.FlatAppearance.BorderSize = 0
        Me.btn_select_dataset.FlatStyle = FlatStyle.Flat
        Me.btn_select_dataset.Font = New Font("Segoe UI", 9.75F, FontStyle.Bold)
        Me.btn_select_dataset.ForeColor = Color.FromArgb(CByte(38), CByte(46), CByte(54))
        Me.btn_select_dataset.Location = New Point(6, 584)
        Me.btn_select_dataset.Name = "btn_select_dataset"
        Me.btn_select_dataset.Size = New Size(294, 60)
        Me.btn_select_dataset.TabIndex = 571
        Me.btn_select_dataset.Text = "Open"
        Me.btn_select_dataset.UseVisualStyleBackColor = False
        Me.btn_select_dataset.Visible = False
        '
        'ListView1
        '
        Me.ListView1.BackColor = Color.FromArgb(CByte(56), CByte(56), CByte(64))
        Me.ListView1.BorderStyle = BorderStyle.None
        Me.ListView1.Font = New Font("Segoe UI", 9.0!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.ListView1.ForeColor = Color.GhostWhite
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New Point(1486, 28)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New Size(202, 468)
        Me.ListView1.TabIndex = 572
        Me.ListView1.UseCompatibleStateImageBehavior = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = Color.FromArgb(CByte(56), CByte(56), CByte(64))
        Me.Panel4.Controls.Add(Me.FP_H5choix)
        Me.Panel4.Controls.Add(Me.Label9)
        Me.Panel4.Location = New Point(278, 6)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New Size(249, 499)
        Me.Panel4.TabIndex = 573
        '
        'FP_H5choix
        '
        Me.FP_H5choix.AutoScroll = True
        Me.FP_H5choix.Dock = DockStyle.Fill
        Me.FP_H5choix.Location = New Point(0, 19)
        Me.FP_H5choix.Name = "FP_H5choix"
        Me.FP_H5choix.Padding = New Padding(0, 10, 0, 0)
        Me.FP_H5choix.Size = New Size(249, 480)
        Me.FP_H5choix.TabIndex = 43
        '
        'Label9
        '
        Me.Label9.BackColor = Color.FromArgb(CByte(38), CByte(46), CByte(54))
        Me.Label9.Dock = DockStyle.Top
        Me.Label9.FlatStyle = FlatStyle.Flat
        Me.Label9.Font = New Font("Candara", 12.0!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.Label9.ForeColor = Color.GreenYellow
        Me.Label9.Location = New Point(0, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New Size(249, 19)
        Me.Label9.TabIndex = 42
        Me.Label9.Text = "Select a Dataset in your file"
        Me.Label9.TextAlign = ContentAlignment.MiddleLeft
        '
        'btn_read_dataset
        '
        Me.btn_read_dataset.BackColor = Color.DodgerBlue
        Me.btn_read_dataset.FlatAppearance.BorderSize = 0
        Me.btn_read_dataset.FlatStyle = FlatStyle.Flat
        Me.btn_read_dataset.Font = New Font("Segoe UI", 11.25F, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.btn_read_dataset.ForeColor = Color.GhostWhite
        Me.btn_read_dataset.Location = New Point(533, 24)
        Me.btn_read_dataset.Name = "btn_read_dataset"
        Me.btn_read_dataset.Size = New Size(27, 481)
        Me.btn_read_dataset.TabIndex = 3
        Me.btn_read_dataset.Text = "E" & vbCrLf & "x" & vbCrLf & "p" & vbCrLf & "l" & vbCrLf & "o" & vbCrLf & "r" & vbCrLf & "e" & vbCrLf & vbCrLf & "D" & vbCrLf & "a" & vbCrLf & "t" & vbCrLf & "a" & vbCrLf & "s" & vbCrLf & "e" & vbCrLf & "t" & vbCrLf & "s"
        Me.btn_read_dataset.UseVisualStyleBackColor = False
        '
        'btn_import
        '
        Me.btn_import.BackColor = Color.DodgerBlue
        Me.btn_import.FlatAppearance.BorderSize = 0
        Me.btn_import.FlatStyle = FlatStyle.Flat
        Me.btn_import.Font = New Font("Segoe UI", 9.75F, FontStyle.Bold)
        Me.btn_import.ForeColor = Color.GhostWhite
        Me.btn_import.Location = New Point(6, 511)
        Me.btn_import.Name = "btn_import"
        Me.btn_import.Size = New Size(144, 30)
        Me.btn_import.TabIndex = 574
        Me.btn_import.Text = "Import Dataset(s)"
        Me.btn_import.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'TB_Title
        '
        Me.TB_Title.BackColor = Color.DodgerBlue
        Me.TB_Title.Font = New Font("Microsoft Sans Serif", 8.25F, FontStyle.Bold)
        Me.TB_Title.ForeColor = Color.FromArgb(CByte(38), CByte(46), CByte(54))
        Me.TB_Title.Location = New Point(326, 615)
        Me.TB_Title.Name = "TB_Title"
        Me.TB_Title.Size = New Size(153, 20)
        Me.TB_Title.TabIndex = 575
        Me.TB_Title.Text = "0.05"
        Me.TB_Title.TextAlign = HorizontalAlignment.Center
        Me.TB_Title.Visible = False
        '
        'btn_save
        '
        Me.btn_save.BackColor = Color.DodgerBlue
        Me.btn_save.FlatAppearance.BorderSize = 0
        Me.btn_save.FlatStyle = FlatStyle.Flat
        Me.btn_save.Font = New Font("Segoe UI", 9.75F, FontStyle.Bold)
        Me.btn_save.ForeColor = Color.GhostWhite
        Me.btn_save.Location = New Point(496, 607)
        Me.btn_save.Name = "btn_save"
        Me.btn_save.Size = New Size(58, 32)
        Me.btn_save.TabIndex = 576
        Me.btn_save.Text = "Save"
        Me.btn_save.UseVisualStyleBackColor = False
        Me.btn_save.Visible = False
        '
        'Choix_Data_H5
        '
        Me.AutoScaleDimensions = New SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.BackColor = Color.FromArgb(CByte(38), CByte(46), CByte(54))
        Me.ClientSize = New Size(1021, 651)
        Me.Controls.Add(Me.btn_save)
        Me.Controls.Add(Me.TB_Title)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.btn_import)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.btn_select_dataset)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.btn_reorder)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btn_read_dataset)
        Me.Controls.Add(Me.btn_cancel)
        Me.Controls.Add(Me.btn_open)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btn_supprimer_groupe)
        Me.Controls.Add(Me.Panel12)
        Me.Controls.Add(Me.Label67)
        Me.Controls.Add(Me.PictureBox_torvatro)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Choix_Data_H5"
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.Text = " A T E X - H5 Project Selection"
        Me.Panel12.ResumeLayout(False)
        Me.Panel12.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.PictureBox_torvatro, ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        CType(Me.NUD_imagelist, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_imagelist, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbl_Destination_Software As Windows.Forms.Label
    Friend WithEvents lbl_File_Format_Version As Windows.Forms.Label
    Friend WithEvents lbl_Software_Version As Windows.Forms.Label
    Friend WithEvents lbl_Comments As Windows.Forms.Label
    Friend WithEvents btn_open As Windows.Forms.Button
    Friend WithEvents btn_cancel As Windows.Forms.Button
    Friend WithEvents lbl_4 As Windows.Forms.Label
    Friend WithEvents lbl_8 As Windows.Forms.Label
    Friend WithEvents lbl_7 As Windows.Forms.Label
    Friend WithEvents lbl_2 As Windows.Forms.Label
    Friend WithEvents lbl_5 As Windows.Forms.Label
    Friend WithEvents lbl_6 As Windows.Forms.Label
    Friend WithEvents lbl_3 As Windows.Forms.Label
    Friend WithEvents lbl_1 As Windows.Forms.Label
    Friend WithEvents lbl_File_Creation_Date As Windows.Forms.Label
    Friend WithEvents lbl_9 As Windows.Forms.Label
    Friend WithEvents btn_supprimer_groupe As Windows.Forms.Button
    Friend WithEvents TreeView_H5_manager As Windows.Forms.TreeView
    Friend WithEvents lbl_H5_value As Windows.Forms.Label
    Friend WithEvents lbl_H5_dataset As Windows.Forms.Label
    Friend WithEvents Label67 As Windows.Forms.Label
    Friend WithEvents PictureBox_torvatro As Windows.Forms.PictureBox
    Friend WithEvents Panel12 As Windows.Forms.Panel
    Friend WithEvents Label30 As Windows.Forms.Label
    Friend WithEvents Panel1 As Windows.Forms.Panel
    Friend WithEvents Label4 As Windows.Forms.Label
    Friend WithEvents Panel2 As Windows.Forms.Panel
    Friend WithEvents Label1 As Windows.Forms.Label
    Friend WithEvents Label7 As Windows.Forms.Label
    Friend WithEvents Label6 As Windows.Forms.Label
    Friend WithEvents Label5 As Windows.Forms.Label
    Friend WithEvents Label2 As Windows.Forms.Label
    Friend WithEvents Label8 As Windows.Forms.Label
    Friend WithEvents Label10 As Windows.Forms.Label
    Friend WithEvents lbl_dataset_number As Windows.Forms.Label
    Friend WithEvents btn_reorder As Windows.Forms.Button
    Friend WithEvents Panel3 As Windows.Forms.Panel
    Friend WithEvents Label3 As Windows.Forms.Label
    Friend WithEvents DataGridView1 As Windows.Forms.DataGridView
    Friend WithEvents PictureBox_imagelist As Windows.Forms.PictureBox
    Friend WithEvents NUD_imagelist As Windows.Forms.NumericUpDown
    Friend WithEvents btn_select_dataset As Windows.Forms.Button
    Friend WithEvents ListView1 As Windows.Forms.ListView
    Friend WithEvents Panel4 As Windows.Forms.Panel
    Friend WithEvents Label9 As Windows.Forms.Label
    Friend WithEvents btn_read_dataset As Windows.Forms.Button
    Friend WithEvents btn_import As Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As Windows.Forms.OpenFileDialog
    Friend WithEvents FP_H5choix As Windows.Forms.FlowLayoutPanel
    Friend WithEvents TB_Title As Windows.Forms.TextBox
    Friend WithEvents btn_save As Windows.Forms.Button
End Class
