Partial Class Jalrotec
    Inherits System.Windows.Forms.Form

    Friend WithEvents ListView_Components As System.Windows.Forms.ListView


    Friend WithEvents SaveFileDialog_param As System.Windows.Forms.SaveFileDialog
    Friend WithEvents btn_load_param_file As System.Windows.Forms.Button

    Friend WithEvents lbl_param_file As System.Windows.Forms.Label

    Friend WithEvents OpenFileDialog_param As System.Windows.Forms.OpenFileDialog


    Friend WithEvents Tab_calculation As System.Windows.Forms.TabPage
    Friend WithEvents FlowLayoutPanel1 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents btn_show_PF_COR As System.Windows.Forms.Button

    Friend WithEvents btn_show_PF_RAW As System.Windows.Forms.Button

    Friend WithEvents btn_detect_rotZ As System.Windows.Forms.Button

    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CB_ODF_discr_file As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents NUD_Rotation_Phi2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Rotation_PHI As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Rotation_Phi1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents RBtn_show_PF_REC As System.Windows.Forms.RadioButton
    Friend WithEvents RBtn_show_PF_COR As System.Windows.Forms.RadioButton
    Friend WithEvents RBtn_show_PF_RAW As System.Windows.Forms.RadioButton
    Friend WithEvents btn_show_PF_REC As System.Windows.Forms.Button
    Friend WithEvents Panel_ODF_Discretization As System.Windows.Forms.Panel
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents btn_ref_bf12 As System.Windows.Forms.Button
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents RB_random As System.Windows.Forms.RadioButton
    Friend WithEvents NUD_random As System.Windows.Forms.NumericUpDown
    Friend WithEvents RB_nbor As System.Windows.Forms.RadioButton
    Friend WithEvents NUD_NbOr As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_nbor As System.Windows.Forms.Label
    Friend WithEvents RB_Regul As System.Windows.Forms.RadioButton
    Friend WithEvents NUD_PC_nbor As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_poidscst As System.Windows.Forms.Label
    Friend WithEvents NUD_Regul As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_regul As System.Windows.Forms.Label
    Friend WithEvents RB_AngRes As System.Windows.Forms.RadioButton
    Friend WithEvents NUD_AngRes As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_angres As System.Windows.Forms.Label
    Friend WithEvents RB_PoidsCst As System.Windows.Forms.RadioButton
    Friend WithEvents NUD_PoidsCst As System.Windows.Forms.NumericUpDown
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label19 As Label
    Friend WithEvents CB_lankford As CheckBox
    Friend WithEvents Tab_Simulation As TabPage
    Friend WithEvents Panel21 As Panel
    Friend WithEvents Label20 As Label
End Class
