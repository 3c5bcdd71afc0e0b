' Declares the fields of a Windows Forms window marked as designer generated: two tree views, many
' labels, two text boxes, a link label, category check boxes, track bars, a numeric up-down, atom
' buttons, radio buttons, a combo box, panels and a user control field from WpfControlLibrary3D.
' Being Partial, the class merges with any other Partial phases_test declaration into one Form
' class. The controls are Friend WithEvents, so methods of that class can bind to their events
' with Handles clauses and code in the same assembly can reach them. A few private fields hold
' shared state: a list of Structure_Phase, one Structure_Phase, a mouse position, two Single
' values and a Boolean flag.
Imports System.Security.Permissions
Imports System.Threading
Imports System.Windows.Forms.DataVisualization.Charting
Imports Accord.MachineLearning
Imports Accord.Statistics.Analysis
Imports Accord.Controls
Imports System.Drawing.Printing


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class phases_test
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control field from here on except UserControl11 is Friend WithEvents, which is what
    ''' lets a Handles clause on a method subscribe to that control's events.
    ''' </summary>
    Friend WithEvents TreeView_Phases As System.Windows.Forms.TreeView
    Friend WithEvents Panel68 As System.Windows.Forms.Panel
    Friend WithEvents lbl_phase_formula As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TB_comments As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabel_link As System.Windows.Forms.LinkLabel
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
    Friend WithEvents lbl_temperature As System.Windows.Forms.Label
    Friend WithEvents lbl_system As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents lbl_phase_volume As System.Windows.Forms.Label
    Friend WithEvents lbl_phase_spg As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents Label306 As System.Windows.Forms.Label
    Friend WithEvents Label324 As System.Windows.Forms.Label
    Friend WithEvents Label307 As System.Windows.Forms.Label
    Friend WithEvents Label308 As System.Windows.Forms.Label
    Friend WithEvents Label309 As System.Windows.Forms.Label
    Friend WithEvents Label311 As System.Windows.Forms.Label
    Friend WithEvents Label310 As System.Windows.Forms.Label
    Friend WithEvents TB_source As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A second TreeView, separate from TreeView_Phases, so each tree keeps its own nodes,
    ''' selection and events.
    ''' </summary>
    Friend WithEvents TreeView_phase_atoms As System.Windows.Forms.TreeView
    ''' <summary>
    ''' Check boxes toggle independently, so any mix of these CB_CAT boxes can be checked at the
    ''' same time, including none or all of them.
    ''' </summary>
    Friend WithEvents CB_CAT_mineral As System.Windows.Forms.CheckBox
    Friend WithEvents CB_CAT_metals As System.Windows.Forms.CheckBox
    Friend WithEvents CB_CAT_oxides As System.Windows.Forms.CheckBox
    Friend WithEvents CB_CAT_hybrides As System.Windows.Forms.CheckBox
    Friend WithEvents CB_CAT_Steel As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Panel3D As System.Windows.Forms.Panel
    ''' <summary>
    ''' TrackBar positions are integers bounded by Minimum and Maximum, which default to 0 and 10
    ''' unless set otherwise.
    ''' </summary>
    Friend WithEvents TrB_Zoom As System.Windows.Forms.TrackBar
    Friend WithEvents TrB_Alpha As System.Windows.Forms.TrackBar
    ''' <summary>
    ''' Unlike the surrounding controls, this field is Public and has no WithEvents, so no Handles
    ''' clause can bind to its events and code outside the assembly can read or replace it.
    ''' </summary>
    Public UserControl11 As WpfControlLibrary3D.HostingWpfUserControlInWf.UserControl1
    Friend WithEvents lbl_HROT As System.Windows.Forms.Label
    Friend WithEvents lbl_ZOOM As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TrB_Theta As System.Windows.Forms.TrackBar
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lbl_VROT As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CB_CAT_rares As System.Windows.Forms.CheckBox
    Friend WithEvents Panel17 As System.Windows.Forms.Panel
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btn_color_face_or1 As System.Windows.Forms.Button
    ''' <summary>
    ''' NumericUpDown holds a Decimal Value, clamped to Minimum and Maximum, which default to 0 and
    ''' 100 unless set otherwise.
    ''' </summary>
    Friend WithEvents NUD_faces_transparency As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' The atom buttons run from btn_atom11 to btn_atom23, thirteen in all, with ToolTip1 declared
    ''' between btn_atom16 and btn_atom17.
    ''' </summary>
    Friend WithEvents btn_atom11 As System.Windows.Forms.Button
    Friend WithEvents btn_atom12 As System.Windows.Forms.Button
    Friend WithEvents btn_atom13 As System.Windows.Forms.Button
    Friend WithEvents btn_atom14 As System.Windows.Forms.Button
    Friend WithEvents btn_atom15 As System.Windows.Forms.Button
    Friend WithEvents btn_atom16 As System.Windows.Forms.Button
    ''' <summary>
    ''' A ToolTip is a component rather than a control and shows its text for any control it is
    ''' assigned to.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btn_atom17 As System.Windows.Forms.Button
    Friend WithEvents btn_atom18 As System.Windows.Forms.Button
    Friend WithEvents btn_atom19 As System.Windows.Forms.Button
    Friend WithEvents btn_atom20 As System.Windows.Forms.Button
    Friend WithEvents btn_atom21 As System.Windows.Forms.Button
    Friend WithEvents btn_atom22 As System.Windows.Forms.Button
    Friend WithEvents btn_atom23 As System.Windows.Forms.Button
    ''' <summary>
    ''' Radio buttons placed in the same parent container uncheck one another automatically, so at
    ''' most one of such a group is checked.
    ''' </summary>
    Friend WithEvents RB_No_Occupancy As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Occupancy As System.Windows.Forms.RadioButton
    Friend WithEvents CB_trans_Occupancy As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents CB_sortby As System.Windows.Forms.ComboBox
    Friend WithEvents CB_CAT_Nuclear As System.Windows.Forms.CheckBox
    Friend WithEvents btn_select_all As System.Windows.Forms.Button
    Friend WithEvents btn_unselect_all As System.Windows.Forms.Button
    Friend WithEvents CB_formule_first As System.Windows.Forms.CheckBox
    Friend WithEvents CB_CAT_biomed As System.Windows.Forms.CheckBox
    Friend WithEvents Panel_Hexa_Conv As System.Windows.Forms.Panel
    Friend WithEvents btn_Y_A As System.Windows.Forms.Button
    Friend WithEvents btn_X_A As System.Windows.Forms.Button
    ''' <summary>
    ''' RB_y_in_a and RB_x_in_a form a second radio pair beside btn_Y_A and btn_X_A.
    ''' </summary>
    Friend WithEvents RB_y_in_a As System.Windows.Forms.RadioButton
    Friend WithEvents RB_x_in_a As System.Windows.Forms.RadioButton
    Friend WithEvents Label_Texture_Hexa_Conv As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button

    'class phase to share
    Private fulllist_phases As List(Of Structure_Phase)
    ''' <summary>
    ''' fulllist_phases and laphase_common are Nothing or default until assigned, so any use before
    ''' assignment must expect that.
    ''' </summary>
    Private laphase_common As Structure_Phase


    ''' <summary>
    ''' A class-level Dim is Private; a PointF starts at X = 0 and Y = 0 until assigned.
    ''' </summary>
    Dim mouse_pos As System.Drawing.PointF
    ' ZOOM Haut en bas sur l'axe z le long duquel on travaile en première approximation par translation dans l'espace


    Dim ALPHA As Single
    ''' <summary>
    ''' ALPHA and BETA are Private Single fields starting at 0.
    ''' </summary>
    Dim BETA As Single


    ''' <summary>
    ''' ajoute is a Private Boolean that starts as False until code sets it.
    ''' </summary>
    Dim ajoute As Boolean
End Class
