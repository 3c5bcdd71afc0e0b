Partial Class EBSD_Interface
    Inherits System.Windows.Forms.Form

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
    Friend WithEvents FlowLayoutPanel_menu As FlowLayoutPanel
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
    Friend WithEvents Btn_Tools As Button
    Friend WithEvents Btn_Options As Button
End Class
