Partial Class MAIN
    Inherits System.Windows.Forms.Form

    Friend WithEvents PB_selbevel As System.Windows.Forms.PictureBox
    Friend WithEvents PB_UL As System.Windows.Forms.PictureBox

    Friend WithEvents Label_contact As System.Windows.Forms.Label
    Friend WithEvents LinkLabel_contact As System.Windows.Forms.LinkLabel

    Friend WithEvents lbl_version_licence As System.Windows.Forms.Label
    Friend WithEvents lbl_licence As System.Windows.Forms.Label

    Friend WithEvents Panel_tools As System.Windows.Forms.Panel
    Friend WithEvents btn_tools_merge As System.Windows.Forms.Button
    Friend WithEvents btn_tools_discretize As System.Windows.Forms.Button
    Friend WithEvents Label337 As System.Windows.Forms.Label
    Friend WithEvents Label338 As System.Windows.Forms.Label
    Friend WithEvents Label339 As System.Windows.Forms.Label
    Friend WithEvents btn_tools_compare As System.Windows.Forms.Button
    Friend WithEvents btn_tools_calculator As System.Windows.Forms.Button
    Friend WithEvents Label340 As System.Windows.Forms.Label
    Friend WithEvents Btn_Small_maxi As System.Windows.Forms.Button
    Friend WithEvents btn_apt_get As System.Windows.Forms.Button
    Friend WithEvents Btn_Small_update As System.Windows.Forms.Button
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents Btn_DIC As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents lbl_ref As System.Windows.Forms.Label
    Friend WithEvents lbl_computer As System.Windows.Forms.Label
    Friend WithEvents Label316 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel_clement As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel_olivier As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel_vincent As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel_stephane As System.Windows.Forms.LinkLabel
    Friend WithEvents Label314 As System.Windows.Forms.Label
    Friend WithEvents Panel_save_param As System.Windows.Forms.Panel
    Friend WithEvents btn_default_param As System.Windows.Forms.Button
    Friend WithEvents Label329 As System.Windows.Forms.Label
    Friend WithEvents btn_save_project As System.Windows.Forms.Button
    Friend WithEvents Label330 As System.Windows.Forms.Label
    Friend WithEvents Label332 As System.Windows.Forms.Label
    Friend WithEvents btn_save_all_param As System.Windows.Forms.Button
    Friend WithEvents Btn_Save_Param As System.Windows.Forms.Button
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents LinkLabel_lorrania As System.Windows.Forms.LinkLabel
    Friend WithEvents Label363 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lbl_Analysis_tools As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_welcome As System.Windows.Forms.Panel
    Friend WithEvents Panel_Divers As System.Windows.Forms.Panel
    Friend WithEvents FlowLayoutPanel2 As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents Panel_references As Panel
    Friend WithEvents Panel_Unregistered As Panel
    Friend WithEvents Panel_contributors As Panel
End Class
