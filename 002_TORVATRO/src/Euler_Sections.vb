' Declares, as one part of a partial Windows Forms form class, the controls of this form and a few
' private fields for its view state. Each control is a Friend WithEvents field. Handlers in the
' class can therefore bind to its events with Handles clauses, and other code in the same assembly
' can reach it. The plain fields hold an initial size, a marked section with a clicked point, a
' click counter with two corner pairs, a position-and-size quadruple and two single-precision
' intensity bounds. None of these fields is set here, so each keeps its type's default until other
' members of the class assign it.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Euler_Sections
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Renaming any of these WithEvents fields breaks every Handles clause and designer reference
    ''' that names it, so rename through the designer rather than by hand.
    ''' </summary>
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents Tab_Control_EULER As System.Windows.Forms.TabControl
    Friend WithEvents Tab_Plotting As System.Windows.Forms.TabPage
    Friend WithEvents Panel_Select_ODF_Sections As System.Windows.Forms.Panel
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Tab_Options As System.Windows.Forms.TabPage
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal, so reading NUD_minlevel, NUD_maxlevel, NUD_Increment or
    ''' NUD_nblevel into Single or Integer variables needs an explicit or implicit conversion.
    ''' </summary>
    Friend WithEvents NUD_maxlevel As System.Windows.Forms.NumericUpDown
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents NUD_minlevel As System.Windows.Forms.NumericUpDown
    Friend WithEvents Btn_ADPlevel As System.Windows.Forms.Button
    Friend WithEvents NUD_Increment As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_nblevel As System.Windows.Forms.NumericUpDown
    Friend WithEvents CB_evol_ODF As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents NUD_LineThick As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox11 As System.Windows.Forms.TextBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents TextBox8 As System.Windows.Forms.TextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents CB_ShowCompo_Only As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' RadioButtons that share a parent container are mutually exclusive, so RB_symbol, RB_letter
    ''' and RB_Points act as one choice only while they sit in the same parent.
    ''' </summary>
    Friend WithEvents RB_symbol As System.Windows.Forms.RadioButton
    Friend WithEvents NUD_compsize As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RB_letter As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Points As System.Windows.Forms.RadioButton
    Friend WithEvents CB_colorchannel As System.Windows.Forms.ComboBox
    Friend WithEvents NUD_directSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents Btn_menu_Options As System.Windows.Forms.Button
    Friend WithEvents Panel_Select_ORLI As System.Windows.Forms.Panel
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents NUD_Select_Orientation_Set As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents NUD_Orientation_Set_Frames_per_sec As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' From here the declarations use short type names such as Label, ToolTip and CheckBox instead
    ''' of full System.Windows.Forms names, which compiles only while that namespace is imported for
    ''' the file or the project.
    ''' </summary>
    Friend WithEvents Label15 As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents CB_add_images_in_h5 As CheckBox
    Friend WithEvents CB_make_movie As CheckBox
    Friend WithEvents btn_plot_list As Button
    Friend WithEvents btn_makemovie As Button
    Friend WithEvents Panel_gradient As Panel
    Friend WithEvents btn_plot_gradient As Button
    Friend WithEvents Label31 As Label
    Friend WithEvents ComboBox_grad_Colorby As ComboBox
    Friend WithEvents NUD_grad_arrows_size As NumericUpDown
    Friend WithEvents Label259 As Label
    Friend WithEvents Label136 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents NUD_grad_thickness As NumericUpDown
    Friend WithEvents NUD_grad_arrows_length As NumericUpDown
    Friend WithEvents Label258 As Label
    Friend WithEvents btn_colorbar_gradient As Button
    Friend WithEvents Label35 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents NUD_grad_seuil As NumericUpDown
    Friend WithEvents CB_show_gradient As CheckBox
    Friend WithEvents Panel_Stability As Panel
    Friend WithEvents btn_draw_stability As Button
    Friend WithEvents Label37 As Label
    ''' <summary>
    ''' The two stability radio buttons follow the same container rule as the other radio buttons,
    ''' so they form one exclusive pair only if they share a parent.
    ''' </summary>
    Friend WithEvents RB_stab_rate_of_change As RadioButton
    Friend WithEvents RB_stab_stability_param As RadioButton
    Friend WithEvents CB_velocity_field As CheckBox
    Friend WithEvents ExportToPowerpointToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CB_keep_scale As CheckBox
#End Region


    ''' <summary>
    ''' Both are private integers that start at zero.
    ''' </summary>
    Private errtbox As Integer
    Private errphase As Integer


    '************************* ZOOM ******************************
    ' Coefficients de zoom
    '************************************************************

#Region "Variables & Arrays"


    ''' <summary>
    ''' A class-level Dim declares a private field, and this Size starts as 0 by 0 until it is
    ''' assigned.
    ''' </summary>
    Dim la_Size_initiale As Size


    ' Coordonnees du point ou on clique sur une section
    Dim La_Section_Marque As Integer
    ''' <summary>
    ''' The section index and this PointF both default to zero, so the point holds floating
    ''' coordinates of 0,0 until a click is recorded.
    ''' </summary>
    Dim Coord_Marque As PointF

    ' Variables utilisees pour dessiner des rectangles
    Dim nbclick As Integer
    ''' <summary>
    ''' The two corners are stored as clicked and are not ordered by these fields, so a width taken
    ''' as ix2 - ix1 can be negative. For example, ix1 = 50 and ix2 = 20 give -30.
    ''' </summary>
    Dim ix1 As Integer
    Dim iy1 As Integer
    Dim ix2 As Integer
    Dim iy2 As Integer

    ' Flag for display of energy map


#End Region


    ''' <summary>
    ''' These four integers describe a position and a size. With leX = 10 and leW = 200, the right
    ''' edge is at 210.
    ''' </summary>
    Dim leX As Integer
    Dim leY As Integer
    Dim leW As Integer
    Dim leH As Integer

    ''' <summary>
    ''' Both bounds are Single and start at 0, so max minus min is 0 until they are set, and Single
    ''' division by that yields Infinity or NaN rather than an exception.
    ''' </summary>
    Dim intens_min_movie As Single
    Dim intens_max_movie As Single

End Class
