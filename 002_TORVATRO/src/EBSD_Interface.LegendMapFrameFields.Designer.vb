Partial Class EBSD_Interface
    Inherits System.Windows.Forms.Form

    Friend WithEvents CB_legende_Info As Windows.Forms.CheckBox
    Friend WithEvents Label21 As Windows.Forms.Label
    Friend WithEvents NUD_legende_info_font As Windows.Forms.NumericUpDown
    Friend WithEvents Label30 As Windows.Forms.Label
    Friend WithEvents Label22 As Windows.Forms.Label
    Friend WithEvents NUD_legende_titre_font As Windows.Forms.NumericUpDown
    Friend WithEvents CB_show_legende As Windows.Forms.CheckBox
    Friend WithEvents Label32 As Windows.Forms.Label
    Friend WithEvents Panel20 As Windows.Forms.Panel
    Friend WithEvents Label33 As Windows.Forms.Label
    Friend WithEvents RB_no_legende As Windows.Forms.RadioButton
    Friend WithEvents btn_legende_color As Windows.Forms.Button
    Friend WithEvents Label34 As Windows.Forms.Label
    Friend WithEvents CB_legende_shadow As Windows.Forms.CheckBox
    Friend WithEvents Label35 As Windows.Forms.Label
    Friend WithEvents Panel23 As Windows.Forms.Panel
    Friend WithEvents CB_map_shadow As Windows.Forms.CheckBox
    Friend WithEvents CB_draw_unit_cell_faces As Windows.Forms.CheckBox
    Friend WithEvents btn_color_unitcell_faces As Windows.Forms.Button
    Friend WithEvents Label38 As Windows.Forms.Label
    Friend WithEvents Label36 As Windows.Forms.Label
    Friend WithEvents Label84 As Windows.Forms.Label
    Friend WithEvents Label83 As Windows.Forms.Label
    Friend WithEvents ComboBoxColoringBGInt As Windows.Forms.ComboBox
    Friend WithEvents Label81 As Windows.Forms.Label
    Friend WithEvents btn_show_phase_grain As Windows.Forms.Button
    Friend WithEvents CB_GB_Int As Windows.Forms.CheckBox
    Friend WithEvents NUD_show_phase_grain As Windows.Forms.NumericUpDown
    Friend WithEvents CB_show_phase_grain As Windows.Forms.CheckBox
    Friend WithEvents Panel47 As Windows.Forms.Panel
    Friend WithEvents Panel46 As Windows.Forms.Panel
    Friend WithEvents btn_save_maps As Windows.Forms.Button
    Friend WithEvents btn_load_maps As Windows.Forms.Button
    Friend WithEvents SaveFileDialog_resu_ebsd As Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog_resu_ebsd As Windows.Forms.OpenFileDialog
    Friend WithEvents NUD_DRX_disor_maximum As Windows.Forms.NumericUpDown
    Friend WithEvents Label40 As Windows.Forms.Label
    Friend WithEvents CopyLegendetoclipboardToolStripMenuItem As Windows.Forms.ToolStripMenuItem
    Friend WithEvents CB_Use_Step As Windows.Forms.CheckBox
    Friend WithEvents SaveAllMapsToImage As Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label41 As Windows.Forms.Label
    Friend WithEvents btn_showGB_grainint As Windows.Forms.Button
    Friend WithEvents CB_Map_Only As Windows.Forms.CheckBox
    Friend WithEvents btn_8_XG_YH_ZR As Windows.Forms.Button
    Friend WithEvents btn_6_XD_YB_ZR As Windows.Forms.Button
    Friend WithEvents btn_7_XH_YD_ZR As Windows.Forms.Button
    Friend WithEvents btn_5_XB_YG_ZR As Windows.Forms.Button
    Friend WithEvents btn_4_XH_YG_ZS As Windows.Forms.Button
    Friend WithEvents btn_3_XD_YH_ZS As Windows.Forms.Button
    Friend WithEvents btn_2_XB_YD_ZS As Windows.Forms.Button
    Friend WithEvents btn_1_XG_YB_ZS As Windows.Forms.Button
    Friend WithEvents Label23 As Windows.Forms.Label

End Class
