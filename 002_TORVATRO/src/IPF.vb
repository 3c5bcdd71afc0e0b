' Declares the controls of a Windows Forms form and its private fields for flags, size, position
' and intensity range.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class IPF
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer


    ''' <summary>
    ''' WithEvents lets any method in this partial class handle these controls' events through
    ''' Handles clauses, and assigning a new control to one of these fields moves those handlers to
    ''' the new control.
    ''' </summary>
    Friend WithEvents SaveAsTextFileToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FlowLayoutPanel10 As FlowLayoutPanel
    Friend WithEvents Btn_menu_Plotting As Button
    Friend WithEvents Btn_menu_Options As Button
    Friend WithEvents Panel_Select_ORLI As Panel
    Friend WithEvents Label49 As Label
    Friend WithEvents NUD_Select_Orientation_Set As NumericUpDown
    Friend WithEvents Label53 As Label
    Friend WithEvents NUD_Orientation_Set_Frames_per_sec As NumericUpDown
    Friend WithEvents Label54 As Label
    Friend WithEvents CB_add_images_in_h5 As CheckBox
    Friend WithEvents btn_makemovie As Button
    Friend WithEvents CB_make_movie As CheckBox
    Friend WithEvents btn_plot_list As Button
    Friend WithEvents ExportToPowerpointToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CB_keep_scale As CheckBox

    ''' <summary>
    ''' Until assigned, Boolean fields start False and Single fields start 0.
    ''' </summary>
    Private leresize As Boolean
    Private Xray_Zoom_Factor As Single
    Private La_Figure_Marque As Integer

    ''' <summary>
    ''' As a structure, this Size starts at width 0 and height 0 rather than Nothing.
    ''' </summary>
    Private la_Size_initiale As System.Drawing.Size
    Private Init_Inv_Pole_Figure As Boolean

    Private newpoint As System.Drawing.Point
    Private leX, leY As Integer
    Private newsize As System.Drawing.Size
    Private leW, leH As Integer


    Private Rize_Done As Boolean

    ''' <summary>
    ''' This one declaration makes both names Single.
    ''' </summary>
    Private intens_min_movie, intens_max_movie As Single

End Class
