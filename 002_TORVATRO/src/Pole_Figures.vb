''' <summary>
''' Module de diffraction des rayons X
''' </summary>
''' <remarks></remarks>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Pole_Figures
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declares the form's designer-managed controls (labels, buttons, radio buttons, numeric
    ''' selectors, check boxes, a flow layout panel and menu items) and then the private state
    ''' fields used by the form's other code. The controls are declared WithEvents, so event
    ''' handlers elsewhere in the partial class can attach to them with Handles clauses.
    ''' </summary>
    Friend WithEvents Label39 As Label
    Friend WithEvents Label42 As Label
    Friend WithEvents Label45 As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents btn_redraw_7 As Button
    Friend WithEvents Label46 As Label
    Friend WithEvents RB_normal_Z As RadioButton
    Friend WithEvents RB_normal_Y As RadioButton
    Friend WithEvents RB_normal_X As RadioButton
    Friend WithEvents lbl_2_1 As Label
    Friend WithEvents lbl_2_2 As Label
    Friend WithEvents lbl_1_1 As Label
    Friend WithEvents lbl_3_2 As Label
    Friend WithEvents lbl_4_2 As Label
    Friend WithEvents lbl_4_1 As Label
    Friend WithEvents lbl_3_1 As Label
    Friend WithEvents lbl_1_2 As Label
    Friend WithEvents btn_REP_4 As Button
    Friend WithEvents btn_REP_3 As Button
    Friend WithEvents btn_REP_1 As Button
    Friend WithEvents btn_REP_2 As Button
    Friend WithEvents Label47 As Label
    Friend WithEvents Save_As_Measured_PF As ToolStripMenuItem
    Friend WithEvents Btn_Save_Settings As Button
    Friend WithEvents Btn_Read_Settings As Button
    Friend WithEvents Label52 As Label
    Friend WithEvents Label48 As Label
    Friend WithEvents FlowLayoutPanel10 As FlowLayoutPanel
    Friend WithEvents Btn_menu_Plotting As Button
    Friend WithEvents Btn_menu_Options As Button
    Friend WithEvents Btn_menu_Factor As Button
    Friend WithEvents Panel_Select_ORLI As Panel
    Friend WithEvents Label49 As Label
    ''' <summary>
    ''' A NumericUpDown returns its Value as Decimal, so code reading a set index from it must
    ''' convert the value before using it as an Integer.
    ''' </summary>
    Friend WithEvents NUD_Select_Orientation_Set As NumericUpDown
    Friend WithEvents Label53 As Label
    Friend WithEvents NUD_Orientation_Set_Frames_per_sec As NumericUpDown
    Friend WithEvents Label54 As Label
    Friend WithEvents CB_add_images_in_h5 As CheckBox
    Friend WithEvents btn_plot_list As Button
    Friend WithEvents btn_makemovie As Button
    Friend WithEvents CB_make_movie As CheckBox
    Friend WithEvents ExportToPowerpointToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CB_keep_scale As CheckBox

    Private errtbox As Integer     'Code Erreur
    Private errphase As Integer     'Code Erreur
    Private la_Size_initiale As System.Drawing.Size 'Taille Initiale de l'image
    ''' <summary>
    ''' Integer fields start at zero and leresize starts False until code assigns them, so any logic
    ''' that reads them first sees those defaults.
    ''' </summary>
    Private nbclick As Integer
    Private ix1 As Integer
    Private iy1 As Integer
    Private ix2 As Integer
    Private iy2 As Integer
    Private leX As Integer
    Private leY As Integer
    Private leW As Integer
    Private leH As Integer
    Private leresize As Boolean
    ''' <summary>
    ''' Unlike the surrounding state fields this one is Public, so code outside the form can read or
    ''' change it directly.
    ''' </summary>
    Public La_Figure_Marque As Integer
    Private Coord_Marque As PointF
    ''' <summary>
    ''' These Single bounds are zero until assigned, so a range read before any assignment is empty.
    ''' </summary>
    Private intens_min_movie As Single
    Private intens_max_movie As Single
End Class
