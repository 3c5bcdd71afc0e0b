' Declares the designer half of a Windows Forms window: its input controls, labels, picture boxes
' and tab pages, and the private fields the rest of the form works with. The fields include
' single-precision scalars, several groups of unsized arrays, and two nested array structures of
' une_zone items. Because none of the fields has an initializer, every scalar starts at zero and
' every array, list or string reference starts as Nothing until other code of the class assigns
' it.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Dico_Indexation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The Windows Forms designer pattern registers non-visual components in this container so they
    ''' can be disposed along with the form.
    ''' </summary>
    Private components As System.ComponentModel.IContainer


    ''' <summary>
    ''' Friend WithEvents lets methods attach to these controls through Handles clauses. Assigning a
    ''' new control to one of these fields moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents NUD_Normalise_Threshold As NumericUpDown
    Friend WithEvents CB_Normalise As CheckBox
    Friend WithEvents lbl_CHECK_PATTERN_CORRECTIONS As Label
    Friend WithEvents TAB_Calibration As TabPage
    Friend WithEvents Panel23 As Panel
    Friend WithEvents Label74 As Label
    Friend WithEvents Label75 As Label
    Friend WithEvents Label73 As Label
    Friend WithEvents Label72 As Label
    Friend WithEvents PB_pcx As PictureBox
    Friend WithEvents PB_d_d As PictureBox
    Friend WithEvents PB_pcy As PictureBox
    Friend WithEvents Panel22 As Panel
    Friend WithEvents lbl_CHECK_CALIBRATION As Label
    Friend WithEvents TAB_Indexation As TabPage
    Friend WithEvents Panel14 As Panel
    Friend WithEvents Label54 As Label
    Friend WithEvents Label56 As Label
    Friend WithEvents Label70 As Label
    Friend WithEvents Label71 As Label
    Friend WithEvents Label76 As Label
    Friend WithEvents NUD_Y_max As NumericUpDown
    Friend WithEvents NUD_X_min As NumericUpDown
    Friend WithEvents NUD_X_max As NumericUpDown
    Friend WithEvents NUD_Y_min As NumericUpDown
    Friend WithEvents PB_phase_map As PictureBox
    Friend WithEvents PB_BC As PictureBox
    Friend WithEvents Label_temps As Label
    Friend WithEvents PB_MAD As PictureBox
    Friend WithEvents Panel12 As Panel
    Friend WithEvents Label77 As Label
    Friend WithEvents RB_IPF_Z As RadioButton
    Friend WithEvents RB_IPF_Y As RadioButton
    Friend WithEvents RB_IPF_X As RadioButton
    Friend WithEvents lbl_mapsize As Label
    Friend WithEvents lbl_indexation_rate As Label
    Friend WithEvents Label78 As Label
    Friend WithEvents Label79 As Label
    Friend WithEvents Label80 As Label
    Friend WithEvents TAB_Mode_Spot As TabPage
    Friend WithEvents Panel24 As Panel
    Friend WithEvents Label81 As Label
    Friend WithEvents Panel18 As Panel
    Friend WithEvents Label87 As Label
    Friend WithEvents Panel76 As Panel
    Friend WithEvents Panel78 As Panel
    Friend WithEvents Label60 As Label
    Friend WithEvents lbl_Euler_detector As Label
    Friend WithEvents lbl_Euler_Sample As Label
    Friend WithEvents Label61 As Label
    Friend WithEvents Panel11 As Panel
    Friend WithEvents Label19 As Label
    Friend WithEvents PB_Map2 As PictureBox
    Friend WithEvents Label26 As Label
    Friend WithEvents PB_Map3 As PictureBox
    Friend WithEvents Label2 As Label
    Friend WithEvents NUD_phase_spot As NumericUpDown

    Friend WithEvents SaveFileDialog_dicoindexation As SaveFileDialog

    ''' <summary>
    ''' The type reads outermost first: this is a one-dimensional array, and each element is a
    ''' three-dimensional array of List(Of une_zone). Each level, and each list, has to be created
    ''' before it is indexed.
    ''' </summary>
    Private le_dico As List(Of une_zone)()(,,)
    ''' <summary>
    ''' This is the reverse nesting of le_dico: a three-dimensional array whose cells each hold a
    ''' one-dimensional array of une_zone.
    ''' </summary>
    Private le_dico2 As une_zone(,,)()
    Private tini As Single
    Private rini As Single
    Private phi1 As Single
    Private phi As Single
    Private phi2 As Single
    Private dd As Single
    Private Taille_Pixel_Camera As Single
    Private length_field_of_view As Single
    Private PCX As Single
    Private PCY As Single
    Private hexplan_h As Single
    Private hexplan_l As Single
    Private tension As Single
    Private lambda As Single
    Private dhkl As Single
    Private dhklhex As Single
    Private bragghex As Single
    Private bragg As Single
    Private mat As String
    Private asy As Single
    Private bsy As Single
    Private csy As Single
    Private alphasy As Single
    Private gammasy As Single
    Private betasy As Single
    ''' <summary>
    ''' These angle and tilt arrays are declared without bounds, so they are Nothing until a ReDim
    ''' or an assignment gives them a size.
    ''' </summary>
    Private angle() As Single
    Private tilt() As Single
    Private angleHKL() As Single
    Private tiltHKL() As Single
    Private maxX As Single
    Private minX As Single
    Private maxY As Single
    Private minY As Single
    ''' <summary>
    ''' The plan_ arrays and the tous_plan_ arrays further down start unsized like the others. Any
    ''' code that walks them by index needs each one allocated to at least that length.
    ''' </summary>
    Private plan_h() As Single
    Private plan_k() As Single
    Private plan_l() As Single
    Private plan_phase() As Single
    Private plan_dhkl() As Single
    Private plan_Fact_Struct() As Single
    Private nbplan_to_plot As Integer
    Private tous_nbplan_to_plot As Integer
    Private tous_plan_dhkl() As Single
    Private tous_plan_Fact_Struct() As Single
    Private tous_plan_h() As Single
    Private tous_plan_k() As Single
    Private tous_plan_l() As Single
    Private tous_plan_phase() As Single
    Private tous_plan_rho() As Single
    Private tous_plan_theta() As Single
    Private plan_couleur() As Color
    Private nbplan_sel As Integer
    ''' <summary>
    ''' A ReDim of this array only creates empty slots. Each element must get its own New List(Of
    ''' un_plan) before items can be added to it.
    ''' </summary>
    Private les_plans() As List(Of un_plan)
    Private dalnofen As Single
    Private ccsy As Single
    Private LaSym As String
    Private les_phases() As Structure_Phase
    Private LesMatSyms() As DataTable
    Private nbphase As Integer
    ''' <summary>
    ''' These integer fields start at zero until other code sets them.
    ''' </summary>
    Private lepixcourant As Integer
    Private x_nbzone As Integer
    Private x_XX As Integer
    Private x_YY As Integer
    Private x_lepix As Integer
    Private x_zone_sur_deux As Integer
    Private x_iihhh As Integer
    Private PD2 As Integer
End Class
