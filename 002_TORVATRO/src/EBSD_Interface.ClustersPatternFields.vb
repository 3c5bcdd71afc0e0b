' Holds part of the form's control fields, each a Friend WithEvents reference that code anywhere
' in the same assembly can reach. Any method whose Handles clause names one of these fields is
' attached to the object stored in it, and reassigning the field moves that handler to the new
' object. Each field is Nothing until a control is assigned to it. Inherits Form in this partial
' part must not conflict with another part's base class.
Imports Accord.Imaging
Imports Accord.Math
Imports Accord.MachineLearning
Partial Public Class EBSD_Interface

    Inherits Form


    Friend WithEvents NUD_arrows_axes_thick As NumericUpDown
    Friend WithEvents NUD_arrows_axes_size As NumericUpDown
    ''' <summary>
    ''' WithEvents works on this component as well, even though it is not a control.
    ''' </summary>
    Friend WithEvents ColorDialog_proj_axis As ColorDialog
    Friend WithEvents RB_WBV_proj_equalarea As RadioButton
    Friend WithEvents RB_WBV_proj_stereo As RadioButton
    Friend WithEvents PictureBox_Rotation As PictureBox
    Friend WithEvents Label8 As Label
    Friend WithEvents ToolStripBtnIsolignes As ToolStripButton
    Friend WithEvents Panel12 As Panel
    Friend WithEvents CB_Twin_phase_color As CheckBox
    Friend WithEvents NUD_Twin_phase_color As NumericUpDown
    Friend WithEvents Label10 As Label
    Friend WithEvents btn_Twin_phase_color As Button

    Friend WithEvents Label269 As Label
    Friend WithEvents Label245 As Label
    Friend WithEvents btn_PCA As Button
    Friend WithEvents Button9 As Button
    Friend WithEvents Panel33 As Panel
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Label266 As Label
    Friend WithEvents Label267 As Label
    Friend WithEvents Label268 As Label
    Friend WithEvents Label270 As Label
    Friend WithEvents CheckBox2 As CheckBox
    Friend WithEvents NUD_mini_size As NumericUpDown
    Friend WithEvents NUD_filter As NumericUpDown
    Friend WithEvents CB_draw_gradient_as_arrows As CheckBox
    Friend WithEvents Panel61 As Panel
    Friend WithEvents Label273 As Label
    Friend WithEvents Panel57 As Panel
    Friend WithEvents Label272 As Label
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal, so code that uses it as a cluster count must convert it to
    ''' an integer type.
    ''' </summary>
    Friend WithEvents NUD_nb_clusters As NumericUpDown
    Friend WithEvents Label18 As Label
    Friend WithEvents TreeView_pca_ebsd As TreeView
    Friend WithEvents btn_find_clusters As Button
    Friend WithEvents RB_On_grains As RadioButton
    Friend WithEvents RB_On_Pixels As RadioButton
    Friend WithEvents Label176 As Label
    Friend WithEvents CB_Kmeans_BC As CheckBox
    Friend WithEvents Button10 As Button
    Friend WithEvents Label274 As Label
    Friend WithEvents Panel63 As Panel
    Friend WithEvents Label271 As Label
    Friend WithEvents Panel62 As Panel
    Friend WithEvents CB_Kmeans_Export As CheckBox
    Friend WithEvents btn_export_phases_maps As Button
    Friend WithEvents btn_Internal_length As Button
    Friend WithEvents Label275 As Label
    Friend WithEvents Panel14 As Panel
    Friend WithEvents btn_pat_reset_minmax As Button
    ''' <summary>
    ''' These min and max fields hold plain text, so each value must be parsed, and failed parses
    ''' handled, before it can be used as a number.
    ''' </summary>
    Friend WithEvents TB_pat_min_PQ As TextBox
    Friend WithEvents TB_pat_max_PQ As TextBox
    Friend WithEvents TB_pat_min_PCY As TextBox
    Friend WithEvents TB_pat_max_PCY As TextBox
    Friend WithEvents TB_pat_min_PCX As TextBox
    Friend WithEvents TB_pat_max_PCX As TextBox
    Friend WithEvents TB_pat_min_DD As TextBox
    Friend WithEvents TB_pat_max_DD As TextBox
End Class
