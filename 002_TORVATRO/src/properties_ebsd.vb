Imports System.ComponentModel
Imports System.Threading.Thread
Imports System.IO
Imports System.Drawing.Bitmap

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class properties_ebsd
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents is what lets a Handles clause bind to these controls, so removing it from a
    ''' control breaks every handler declared with Handles on that control.
    ''' </summary>
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents btn_refresh As Button
    Friend WithEvents Label22 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Tab_Control_EBSD_PROP As TabControl
    Friend WithEvents TP_Elastic As TabPage
    ''' <summary>
    ''' In Windows Forms, RadioButtons that share one parent are mutually exclusive, so at most one
    ''' of these three is checked if they sit in the same container; the CB_Voigt, CB_Reuss and
    ''' CB_Hill check boxes below can all be ticked together.
    ''' </summary>
    Friend WithEvents RB_Hill As RadioButton
    Friend WithEvents RB_Reuss As RadioButton
    Friend WithEvents RB_Voigt As RadioButton
    Friend WithEvents Btn_prop_CE As Button
    Friend WithEvents GroupBoxVoigt As GroupBox
    ''' <summary>
    ''' These 36 labels carry suffixes 00 to 55, one per cell of a 6 by 6 grid read as row then
    ''' column; they are declared out of grid order, so nothing may assume that this list runs along
    ''' rows.
    ''' </summary>
    Friend WithEvents lbl_ResV_01 As Label
    Friend WithEvents lbl_ResV_55 As Label
    Friend WithEvents lbl_ResV_00 As Label
    Friend WithEvents lbl_ResV_54 As Label
    Friend WithEvents lbl_ResV_02 As Label
    Friend WithEvents lbl_ResV_53 As Label
    Friend WithEvents lbl_ResV_10 As Label
    Friend WithEvents lbl_ResV_45 As Label
    Friend WithEvents lbl_ResV_11 As Label
    Friend WithEvents lbl_ResV_44 As Label
    Friend WithEvents lbl_ResV_12 As Label
    Friend WithEvents lbl_ResV_43 As Label
    Friend WithEvents lbl_ResV_20 As Label
    Friend WithEvents lbl_ResV_35 As Label
    Friend WithEvents lbl_ResV_21 As Label
    Friend WithEvents lbl_ResV_34 As Label
    Friend WithEvents lbl_ResV_22 As Label
    Friend WithEvents lbl_ResV_33 As Label
    Friend WithEvents lbl_ResV_30 As Label
    Friend WithEvents lbl_ResV_25 As Label
    Friend WithEvents lbl_ResV_31 As Label
    Friend WithEvents lbl_ResV_24 As Label
    Friend WithEvents lbl_ResV_32 As Label
    Friend WithEvents lbl_ResV_23 As Label
    Friend WithEvents lbl_ResV_40 As Label
    Friend WithEvents lbl_ResV_15 As Label
    Friend WithEvents lbl_ResV_41 As Label
    Friend WithEvents lbl_ResV_14 As Label
    Friend WithEvents lbl_ResV_42 As Label
    Friend WithEvents lbl_ResV_13 As Label
    Friend WithEvents lbl_ResV_50 As Label
    Friend WithEvents lbl_ResV_05 As Label
    Friend WithEvents lbl_ResV_51 As Label
    Friend WithEvents lbl_ResV_04 As Label
    Friend WithEvents lbl_ResV_52 As Label
    Friend WithEvents lbl_ResV_03 As Label
    Friend WithEvents GroupBoxHill As GroupBox
    ''' <summary>
    ''' Same 6 by 6 suffix scheme as the Voigt labels, declared in a different order.
    ''' </summary>
    Friend WithEvents lbl_ResH_55 As Label
    Friend WithEvents lbl_ResH_45 As Label
    Friend WithEvents lbl_ResH_54 As Label
    Friend WithEvents lbl_ResH_35 As Label
    Friend WithEvents lbl_ResH_53 As Label
    Friend WithEvents lbl_ResH_25 As Label
    Friend WithEvents lbl_ResH_44 As Label
    Friend WithEvents lbl_ResH_15 As Label
    Friend WithEvents lbl_ResH_43 As Label
    Friend WithEvents lbl_ResH_05 As Label
    Friend WithEvents lbl_ResH_34 As Label
    Friend WithEvents lbl_ResH_33 As Label
    Friend WithEvents lbl_ResH_24 As Label
    Friend WithEvents lbl_ResH_23 As Label
    Friend WithEvents lbl_ResH_14 As Label
    Friend WithEvents lbl_ResH_13 As Label
    Friend WithEvents lbl_ResH_04 As Label
    Friend WithEvents lbl_ResH_03 As Label
    Friend WithEvents lbl_ResH_52 As Label
    Friend WithEvents lbl_ResH_51 As Label
    Friend WithEvents lbl_ResH_50 As Label
    Friend WithEvents TB_ER10 As TextBox
    Friend WithEvents TB_ER00 As TextBox
    Friend WithEvents TB_ER11 As TextBox
    Friend WithEvents TP_Mechanical As TabPage
    Friend WithEvents Btn_prop_ML As Button
    Friend WithEvents Label23 As Label
    Friend WithEvents NUD_prop_ML2 As NumericUpDown
    Friend WithEvents NUD_prop_ML1 As NumericUpDown
    Friend WithEvents GroupBoxML As GroupBox
    Friend WithEvents lbl_ML_01 As Label
    Friend WithEvents lbl_ML_00 As Label
    Friend WithEvents lbl_ML_02 As Label
    Friend WithEvents lbl_ML_10 As Label
    Friend WithEvents lbl_ML_11 As Label
    Friend WithEvents lbl_ML_12 As Label
    Friend WithEvents lbl_ML_20 As Label
    Friend WithEvents lbl_ML_21 As Label
    Friend WithEvents lbl_ML_22 As Label
    Friend WithEvents Label56 As Label
    Friend WithEvents TB_ML01 As TextBox
    Friend WithEvents TB_ML21 As TextBox
    Friend WithEvents TB_ML02 As TextBox
    Friend WithEvents TB_ML20 As TextBox
    Friend WithEvents TB_ML12 As TextBox
    Friend WithEvents TB_ML22 As TextBox
    Friend WithEvents TB_ML10 As TextBox
    Friend WithEvents TB_ML00 As TextBox
    Friend WithEvents TB_ML11 As TextBox
    Friend WithEvents btn_edit As Button
    Friend WithEvents CB_Material As ComboBox
    Friend WithEvents CB_GB_PROP As CheckBox
    Friend WithEvents CB_SSSS As CheckBox
    Friend WithEvents btn_colorbar_proertiesEBSD As Button
    Friend WithEvents Label24 As Label
    Friend WithEvents FlowLayoutPanel10 As FlowLayoutPanel
    Friend WithEvents Btn_menu_Elastic As Button
    Friend WithEvents Btn_menu_Thermal As Button
    Friend WithEvents Btn_menu_Electrical As Button
    Friend WithEvents Btn_menu_Mechanical As Button
    Friend WithEvents Panel_Texture_Hexa_Conv As Panel
    ''' <summary>
    ''' These map check boxes are independent of each other, so any mix of them, including none, can
    ''' be ticked at once.
    ''' </summary>
    Friend WithEvents CB_Prop_Map_Elastic_Matrix_Compo As CheckBox
    Friend WithEvents CB_Prop_Map_Vickers_Hardness As CheckBox
    Friend WithEvents Label3 As Label
    Friend WithEvents CB_Hill As CheckBox
    Friend WithEvents CB_Reuss As CheckBox
    Friend WithEvents CB_Voigt As CheckBox
    Friend WithEvents CB_Prop_Map_Poisson_Ratio As CheckBox
    Friend WithEvents CB_Prop_Map_Young_Modulus As CheckBox
    Friend WithEvents CB_Prop_Map_Shear_Modulus As CheckBox
    Friend WithEvents CB_Prop_Map_Bulk_Modulus As CheckBox
    Friend WithEvents Label_Texture_Hexa_Conv As Label

    'path of the file containing all the properties
    Dim listmat() As String

    'Declaration of local variables for export
    'components of the local elasticity matrix 
    Dim CC(,,,,) As Single 'dim 1=longitudinal link : see CB def order in MKSP manager, component i of phase SSSS;dim 2=vertic / dim 3= hor => length: numb of grain in layer; dim 4=phase; dim 5= number of phases 
    'ML (Mechanical Losse tangent- Delta)
    Dim ML(,,) As Single
    'TE thermal expansion
    Dim TE(,,) As Single
    'TC thermal conductivity
    Dim TC(,,) As Single
    'ER electrical resistivity
    Dim ER(,,) As Single
    'PE Piezoelectric constants
    Dim PE(,,) As Single

    'number of mat (minus the void)
    'temperatures
    Dim temperature() As Single


    ''' <summary>
    ''' String fields start as Nothing, so calling a member such as Length or Split on one before it
    ''' is assigned throws NullReferenceException.
    ''' </summary>
    Dim sline As String
    Dim Resu As String
    Dim Engt As String
    Dim Aig_Trv As Integer
    Dim ilen As Integer

    'directional properties

    'MAP property
    'Map of Vickers hardness in the layer (if available)
    'Map of bulk modulus in the layer (if available)
    'Map of shear modulus in the layer
    'Map of Young modulus in the layer (if available)
    'Map of Poisson ratio in the layer (if available)
    'Map of Vickers hardness modulus in the layer (if available)


    Dim leX As Integer
    Dim leY As Integer

    Dim leW As Integer
    Dim leH As Integer


End Class
