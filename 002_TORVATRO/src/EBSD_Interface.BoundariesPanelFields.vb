' Declares control fields of the EBSD_Interface form: check boxes, numeric up-downs, buttons,
' combo boxes, labels, panels and a picture box. Because each is Friend WithEvents, handlers
' elsewhere in the partial class can attach through Handles clauses. Assigning a new control to a
' field moves those handlers to it. Until a control is assigned, each field is Nothing, so any
' access before then throws NullReferenceException.
Partial Public Class EBSD_Interface
    Inherits Form

    Friend WithEvents CB_IPF_allphase As CheckBox
    Friend WithEvents CB_BC_IPF As CheckBox
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal, so code that reads this or any other up-down here as
    ''' Integer or Double needs an explicit conversion, and values outside Minimum and Maximum are
    ''' rejected when set.
    ''' </summary>
    Friend WithEvents IPF_NUDPhase As NumericUpDown
    Friend WithEvents Label93 As Label
    Friend WithEvents Label94 As Label
    Friend WithEvents PB_diable As PictureBox
    Friend WithEvents Panel16 As Panel
    Friend WithEvents CB_plot_disor_axes As CheckBox
    Friend WithEvents Label73 As Label
    Friend WithEvents btn_show_phase_bound As Button
    Friend WithEvents ComboBoxColoringBG As ComboBox
    Friend WithEvents Label77 As Label
    Friend WithEvents Label75 As Label
    Friend WithEvents NUD_show_phase_bound As NumericUpDown
    Friend WithEvents CB_show_phase_bound As CheckBox
    Friend WithEvents Label71 As Label
    Friend WithEvents CB_nonindexed As CheckBox
    Friend WithEvents NUD_sizebound As NumericUpDown
    Friend WithEvents Panel_GB_All_Bound As Panel
    Friend WithEvents btn_bound As Button
    Friend WithEvents Label59 As Label
    Friend WithEvents lbl_GB_All_Bound As Label
    ''' <summary>
    ''' Declaration order carries no meaning. These two up-downs are independent fields, and nothing
    ''' here keeps the minimum below the maximum.
    ''' </summary>
    Friend WithEvents NUD_MaxBoundAngle As NumericUpDown
    Friend WithEvents NUD_MinBoundAngle As NumericUpDown
    Friend WithEvents Panel13 As Panel
    Friend WithEvents Btn_CSL_Detect As Button
    Friend WithEvents Label68 As Label
    Friend WithEvents Label185 As Label
    Friend WithEvents Label66 As Label
    Friend WithEvents CB_CSL As ComboBox
    Friend WithEvents NUD_axDes_w As NumericUpDown
    Friend WithEvents Label70 As Label
    Friend WithEvents NUD_axDes_u As NumericUpDown
    Friend WithEvents NUD_AxeTolAng As NumericUpDown
    Friend WithEvents NUD_MaxAngle_par As NumericUpDown
    Friend WithEvents NUD_axDes_v As NumericUpDown
    Friend WithEvents btn_boundpar As Button
    Friend WithEvents Label56 As Label
    Friend WithEvents Label60 As Label
    Friend WithEvents Label61 As Label
    Friend WithEvents Panel_GB_Custom As Panel
    ''' <summary>
    ''' The numbered colour fields below are declared out of numeric order. That has no effect,
    ''' because WithEvents wiring depends only on the field name, not on its position.
    ''' </summary>
    Friend WithEvents btn_color6 As Button
    Friend WithEvents btn_colorbound As Button
    Friend WithEvents Label244 As Label
    Friend WithEvents Label241 As Label
    Friend WithEvents CB_Custom_Bound_All_maps As CheckBox
    Friend WithEvents CB_colorbound6 As CheckBox
    Friend WithEvents Lbl_GB_Custom As Label
    Friend WithEvents CB_colorbound5 As CheckBox
    Friend WithEvents NUD_colorboundmin2 As NumericUpDown
    Friend WithEvents CB_colorbound4 As CheckBox
    Friend WithEvents CB_colorbound3 As CheckBox
    Friend WithEvents btn_color4 As Button
    Friend WithEvents NUD_colorboundmax2 As NumericUpDown
    Friend WithEvents NUD_colorboundmax6 As NumericUpDown
    Friend WithEvents NUD_Th_2 As NumericUpDown
    Friend WithEvents btn_color5 As Button
    Friend WithEvents CB_colorbound2 As CheckBox
    Friend WithEvents NUD_Th_6 As NumericUpDown
    Friend WithEvents NUD_colorboundmin1 As NumericUpDown

End Class
