' Declares the controls of a designer-generated Windows Forms form, as one part of a partial
' class. The form hosts a WPF 3D user control with axis and grid check boxes, and an EBSD texture
' tab holding rotation inputs, texture-calculation settings and GND export buttons. Each
' WithEvents field lets handlers in any part of the class attach through Handles clauses. The four
' plain fields at the end hold form-level state shared by the members of that class.
Imports System.ComponentModel
Imports Accord.Imaging
Imports Accord.Imaging.Filters
Imports Accord.MachineLearning
Imports Flee.PublicTypes
Imports LiveCharts.Wpf
Imports PureHDF
Imports System.Windows.Forms.DataVisualization.Charting

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class EBSD3D
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared without WithEvents, so no Handles clause can bind to this hosted WPF control, and
    ''' any event subscription on it has to go through AddHandler.
    ''' </summary>
    Friend UserControl11 As WpfControlLibrary3D.HostingWpfUserControlInWf.UserControl1
    Friend WithEvents CB_Sample_Axis As CheckBox
    Friend WithEvents CB_Board_Axis As CheckBox
    Friend WithEvents CB_ShowGrid As CheckBox
    ''' <summary>
    ''' A TabPage shows only the controls added to its Controls collection, so declaring a field
    ''' here does not place a control on this tab.
    ''' </summary>
    Friend WithEvents EBSD_Textures As TabPage
    Friend WithEvents Btn_Export_ODF As Button
    Friend WithEvents Panel33 As Panel
    Friend WithEvents Lbl_Z_Phi2_ebsd As Label
    Friend WithEvents Lbl_Y_Phi0_ebsd As Label
    Friend WithEvents NUD_CLMN_Rot_Axe_Z_ebsd As NumericUpDown
    Friend WithEvents NUD_CLMN_Rot_Axe_Y_ebsd As NumericUpDown
    Friend WithEvents NUD_CLMN_Rot_Axe_X_ebsd As NumericUpDown
    Friend WithEvents NUD_CLMN_Rot_Angle_ebsd As NumericUpDown
    Friend WithEvents Lbl_Rot_Axis_Angle_ebsd As Label
    Friend WithEvents Lbl_X_Phi1_ebsd As Label
    Friend WithEvents Rb_Euler_Angle_ebsd As RadioButton
    Friend WithEvents Rb_Axis_Angle_ebsd As RadioButton
    Friend WithEvents btn_rot_data As Button
    Friend WithEvents CB_create_atmROT As CheckBox
    Friend WithEvents Label136 As Label
    Friend WithEvents Panel67 As Panel
    Friend WithEvents btn_Y_A As Button
    Friend WithEvents btn_X_A As Button
    Friend WithEvents RB_y_in_a As RadioButton
    Friend WithEvents RB_x_in_a As RadioButton
    Friend WithEvents Label304 As Label
    Friend WithEvents Panel_Textures As Panel
    Friend WithEvents Label242 As Label
    Friend WithEvents btn_Sections As Button
    Friend WithEvents btn_IPFs As Button
    Friend WithEvents btn_PolFig As Button
    Friend WithEvents Label174 As Label
    Friend WithEvents btn_compo As Button
    Friend WithEvents Label172 As Label
    Friend WithEvents Label166 As Label
    Friend WithEvents Label171 As Label
    Friend WithEvents Panel11 As Panel
    Friend WithEvents NUD_Isotropic_part_texture As NumericUpDown
    Friend WithEvents NUD_phase_tex_ebsd As NumericUpDown
    Friend WithEvents CB_Sample_Sym_Texture As ComboBox
    Friend WithEvents Label52 As Label
    Friend WithEvents Label50 As Label
    Friend WithEvents NUD_gauss_texture As NumericUpDown
    Friend WithEvents NUD_box_texture As NumericUpDown
    Friend WithEvents NUD_rang_pair_texture As NumericUpDown
    Friend WithEvents Label54 As Label
    Friend WithEvents Label55 As Label
    Friend WithEvents CB_Method_texture As ComboBox
    Friend WithEvents Label62 As Label
    Friend WithEvents Label63 As Label
    Friend WithEvents Label69 As Label
    Friend WithEvents Label234 As Label
    Friend WithEvents NUD_rang_impair_texture As NumericUpDown
    Friend WithEvents Label236 As Label
    Friend WithEvents Panel8 As Panel
    Friend WithEvents btn_GND As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents btn_gnd_to_vtk As Button

    ''' <summary>
    ''' Class-level Dim fields are Private and not WithEvents, and they hold their type defaults
    ''' until a member assigns them, with leX and leY starting at 0 and leresize at False.
    ''' </summary>
    Dim newpoint As Point
    Dim leX As Integer
    Dim leY As Integer
    Dim leresize As Boolean

End Class
