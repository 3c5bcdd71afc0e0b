Partial Class HR_EBSD
    Inherits System.Windows.Forms.Form

    Friend WithEvents NUD_TAB_Map_Area_Crit_Thr As NumericUpDown
    Friend WithEvents Lbl_TAB_Map_Area_Crit_Betw1 As Label
    Friend WithEvents RB_TAB_Map_Area_Rect As RadioButton
    Friend WithEvents Panel_TAB_Map_Area_Rect_Opt As Panel
    Friend WithEvents NUD_TAB_Map_Area_Rect_Y2 As NumericUpDown
    Friend WithEvents NUD_TAB_Map_Area_Rect_Y1 As NumericUpDown
    Friend WithEvents NUD_TAB_Map_Area_Rect_X2 As NumericUpDown
    Friend WithEvents NUD_TAB_Map_Area_Rect_X1 As NumericUpDown
    Friend WithEvents Label105 As Label
    Friend WithEvents Label131 As Label
    Friend WithEvents Label132 As Label
    Friend WithEvents Label133 As Label
    Friend WithEvents RB_TAB_Map_Area_Free As RadioButton
    Friend WithEvents Panel_TAB_Map_Area As Panel
    Friend WithEvents Lbl_Panel_TAB_Map_Area As Label
    Friend WithEvents FlowPanel_TAB_Map_Refs As FlowLayoutPanel
    Friend WithEvents Panel_TAB_Map_Refs_Unique_Opt As Panel
    Friend WithEvents Label14 As Label
    Friend WithEvents Btn_TAB_Map_Refs_Uniq_Color As Button
    Friend WithEvents NUD_TAB_Map_Refs_Uniq_Y As NumericUpDown
    Friend WithEvents NUD_TAB_Map_Refs_Uniq_X As NumericUpDown
    Friend WithEvents RB_TAB_Map_Refs_Uniq As RadioButton
    Friend WithEvents Btn_TAB_Map_Area_List_Clear As Button
    Friend WithEvents Panel_TAB_Map_Area_Free_Opt As Panel
    Friend WithEvents Btn_TAB_Map_Area_Free_Clear As Button
    Friend WithEvents Btn_TAB_Map_Area_Free_StartStop As Button
    Friend WithEvents Lbl_TAB_Map_Refs_Cust_Warning As Label
    Friend WithEvents Btn_TAB_Map_Area_List_StartEnd As Button
    Friend WithEvents Lbl_TAB_Map_Refs_Cust_MouseMove As Label
    Friend WithEvents Label86 As Label
    Friend WithEvents Label88 As Label
    Friend WithEvents Lbl_TAB_Map_Refs_Uniq_MouseMove As Label
    Friend WithEvents RB_TAB_Map_PlotRef_Auto As RadioButton
    Friend WithEvents RB_TAB_Map_PlotRef_Cust As RadioButton
    Friend WithEvents Panel_TAB_Map_PlotRef_Opt As Panel
    Friend WithEvents CB_TAB_Map_PlotArea As CheckBox
    Friend WithEvents Btn_TAB_Map_Area_Free_Edit As Button
    Friend WithEvents RB_TAB_Sol_Cmp_Infinitesimal As RadioButton
    Friend WithEvents RB_TAB_Sol_Cmp_FiniteRot As RadioButton
    Friend WithEvents CB_TAB_Sol_Material_TractionFree As CheckBox
    Friend WithEvents Label44 As Label
    Friend WithEvents NUD_TAB_Sol_Cmp_AutoSave As NumericUpDown
    Friend WithEvents Panel_TAB_Sol_Material_Opt As Panel
    Friend WithEvents CBox_TAB_Config_CS1_TiltAxis As ComboBox
End Class
