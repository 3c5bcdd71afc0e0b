' Declares a Windows Forms form's controls as fields, along with private integer, Point and Size
' fields that start at zero. The controls are declared as Friend WithEvents, so their events can
' be bound with Handles clauses.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class X2_D_Param
    Inherits System.Windows.Forms.Form

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents field holds Nothing until a control is assigned, and handlers bound with
    ''' Handles follow whichever control the field currently holds.
    ''' </summary>
    Friend WithEvents Label55 As Label
    Friend WithEvents Label56 As Label
    Friend WithEvents CheckBox3 As CheckBox
    Friend WithEvents FlowLayoutPanel8 As FlowLayoutPanel
    Friend WithEvents Label57 As Label
    Friend WithEvents NumericUpDown17 As NumericUpDown
    Friend WithEvents NumericUpDown18 As NumericUpDown
    Friend WithEvents Label58 As Label
    Friend WithEvents FlowLayoutPanel9 As FlowLayoutPanel
    Friend WithEvents Label59 As Label
    Friend WithEvents NumericUpDown19 As NumericUpDown
    Friend WithEvents NumericUpDown20 As NumericUpDown
    Friend WithEvents Label60 As Label
    Friend WithEvents FlowLayoutPanel10 As FlowLayoutPanel
    Friend WithEvents Label61 As Label
    Friend WithEvents NumericUpDown21 As NumericUpDown
    Friend WithEvents NumericUpDown22 As NumericUpDown
    Friend WithEvents Label62 As Label
    Friend WithEvents Label63 As Label
    Friend WithEvents Label64 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents lbl_Param_Nb_Cliches As Label
    Friend WithEvents CB_all_the_same_peak As CheckBox
    Friend WithEvents CB_same_2Theta As CheckBox
    Friend WithEvents CB_same_Theta As CheckBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Panel13 As Panel
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents CB_same_Khi As CheckBox
    Friend WithEvents CB_same_Phi As CheckBox
    Friend WithEvents Label27 As Label
    Friend WithEvents Label13 As Label

    ''' <summary>
    ''' Dim at class level makes these fields Private; Point and Size are structures, so assigning
    ''' newpoint or newsize copies the value rather than sharing it.
    ''' </summary>
    Dim newpoint As Point
    ''' <summary>
    ''' Integer fields default to 0.
    ''' </summary>
    Dim leX As Integer
    Dim leY As Integer
    Dim newsize As Size
    Dim leW As Integer
    Dim leH As Integer

End Class
