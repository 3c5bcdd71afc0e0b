' Declares the controls of a designer-generated form and the working fields its members share; no
' field is initialised here, so arrays and strings start as Nothing and numeric fields as zero
' until assigned.
Imports System.Windows.Forms.DataVisualization.Charting
Imports Microsoft.Win32

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Properties_textures
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach event handlers to each control, and Friend makes the
    ''' controls reachable from anywhere in the same assembly.
    ''' </summary>
    Friend WithEvents Label41 As Label
    Friend WithEvents OpenFileDialog_properties As System.Windows.Forms.OpenFileDialog
    Friend WithEvents CB_Mprop As CheckBox
    Friend WithEvents CB_Tprop As CheckBox
    Friend WithEvents CB_Eprop As CheckBox
    Friend WithEvents CB_E As CheckBox
    Friend WithEvents NUD_phase_properties As NumericUpDown
    Friend WithEvents Label50 As Label
    Friend WithEvents CB_SSSS As CheckBox
    Friend WithEvents Label21 As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents FlowLayoutPanel10 As FlowLayoutPanel
    Friend WithEvents Btn_menu_Elastic As Button
    Friend WithEvents Btn_menu_Thermal As Button
    Friend WithEvents Btn_menu_Electrical As Button
    Friend WithEvents Btn_menu_Mechanical As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents Panel83 As Panel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Combo_dataset_type As ComboBox

    Dim listmat As String()
    ''' <summary>
    ''' Declared without bounds, so it must be sized with ReDim before any element is read or
    ''' written.
    ''' </summary>
    Dim CC As Single(,,,,)
    ''' <summary>
    ''' Like the other three-dimensional arrays below, it has no bounds until a ReDim sizes it.
    ''' </summary>
    Dim ML As Single(,,)
    Dim TE As Single(,,)
    Dim TC As Single(,,)
    Dim ER As Single(,,)
    Dim PE As Single(,,)
    Dim sline As String
    Dim Resu As String
    Dim Engt As String
    Dim Aig_Trv As Integer
    Dim ilen As Integer
    ''' <summary>
    ''' Unsized until a ReDim sets its length.
    ''' </summary>
    Dim temperature() As Single
    ''' <summary>
    ''' Public, unlike the other fields, so code outside the form can read or set it.
    ''' </summary>
    Public DirName_TORVATRO_properties As String
    Dim datafilefull_TORVATRO_properties As String
    Dim FileExtension_TORVATRO_properties As String
    Dim FileSansExt_properties As String
    Dim lo_odf_properties As CLMN
    Dim lo_ODF_Sections_properties As Euler_Section

    Dim leX As Integer
    Dim leY As Integer
    Dim leW As Integer
    Dim leH As Integer
    Dim volume As Single
    Dim nb_phi1 As Integer   'nombre de pas dans la variable interne phi1
    Dim nb_phi As Integer    'nombre de pas dans la variable interne phi
    Dim nb_phi2 As Integer  'nombre de pas dans la variable interne phi2

    Dim pas_fi1 As Single 'valeur du  pas angulaire en degrés 
    Dim pas_fi As Single
    Dim pas_fi2 As Single

    ''' <summary>
    ''' Each radian step corresponds to its degree step: for example, 5 degrees gives 5 × π / 180 ≈
    ''' 0.0873 radians.
    ''' </summary>
    Dim pas_fi1rad As Single 'valeur du  pas angulaire en radians
    Dim pas_fi0rad As Single
    Dim pas_fi2rad As Single

    ''' <summary>
    ''' Two-dimensional and unsized until a ReDim sets its bounds.
    ''' </summary>
    Dim SSSSH(,) As Single

    Dim rphi1 As Single
    Dim rphi0 As Single
    Dim rphi2 As Single

End Class
