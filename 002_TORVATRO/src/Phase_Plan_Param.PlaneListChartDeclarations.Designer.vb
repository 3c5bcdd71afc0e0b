Partial Class Phase_Plan_Param
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents FlowLayoutPanel10 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown21 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown22 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Panel_Plane_List As System.Windows.Forms.Panel
    Friend WithEvents DataGridView_Planes As System.Windows.Forms.DataGridView
    Friend WithEvents btn_calcul_plans As System.Windows.Forms.Button
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CmB_Lambda As System.Windows.Forms.ComboBox
    Friend WithEvents Chart_prof As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents btn_color_planes As System.Windows.Forms.Button
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Lambda As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip_Diffracto As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ExportValuesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialogue As System.Windows.Forms.SaveFileDialog

#Region "button_side_menu"
    Friend WithEvents FlowLayoutPanel11 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Btn_menu_Phases As System.Windows.Forms.Button
    Friend WithEvents Btn_menu_Options As System.Windows.Forms.Button
#End Region
#Region "Tab_Control"
    Friend WithEvents Tab_Control_Diffraction As System.Windows.Forms.TabControl
    Friend WithEvents Tab_Phases As System.Windows.Forms.TabPage
    Friend WithEvents Tab_Options As System.Windows.Forms.TabPage
#End Region
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents PictureBox_torvatro As System.Windows.Forms.PictureBox
    Friend WithEvents Panel68 As System.Windows.Forms.Panel
    Friend WithEvents lbl_phase_ga As System.Windows.Forms.Label
    Friend WithEvents lbl_phase_be As System.Windows.Forms.Label
    Friend WithEvents lbl_phase_al As System.Windows.Forms.Label
    Friend WithEvents lbl_phase_a As System.Windows.Forms.Label
    Friend WithEvents lbl_phase_b As System.Windows.Forms.Label
    Friend WithEvents lbl_phase_c As System.Windows.Forms.Label
    Friend WithEvents lbl_phase_name As System.Windows.Forms.Label
    Friend WithEvents lbl_GR_ponc2 As System.Windows.Forms.Label
    Friend WithEvents lbl_GR_ponc1 As System.Windows.Forms.Label
    Friend WithEvents lbl_motif As System.Windows.Forms.Label
    Friend WithEvents lbl_source As System.Windows.Forms.Label
    Friend WithEvents lbl_temperature As System.Windows.Forms.Label
    Friend WithEvents lbl_system As System.Windows.Forms.Label
    Friend WithEvents lbl_phase_spg As System.Windows.Forms.Label
#Region "Panel_Departure"
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label306 As System.Windows.Forms.Label
    Friend WithEvents Label324 As System.Windows.Forms.Label
    Friend WithEvents Label307 As System.Windows.Forms.Label
    Friend WithEvents Label308 As System.Windows.Forms.Label
    Friend WithEvents Label309 As System.Windows.Forms.Label
    Friend WithEvents Label311 As System.Windows.Forms.Label
    Friend WithEvents Label310 As System.Windows.Forms.Label
    Friend WithEvents Panel16 As Panel
#End Region
    Friend WithEvents CB_show_label As CheckBox
    Friend WithEvents RB_Style2 As RadioButton
End Class
